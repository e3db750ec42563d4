/*
 * Connects the single Progress event to the BlowFish connection point in the same way
 * __ActiveLock_EventProvider does for its three events. The first add finds the connection point
 * through the stored container. Each add advises a new __BlowFish_SinkHelper holding one delegate
 * and its cookie, and the remove that empties the list releases the connection point. Add and
 * remove lock on the instance, and Dispose or the finalizer unadvises any helpers left.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Security;

namespace activelock1884
{
  internal sealed class __BlowFish_EventProvider : __BlowFish_Event, IDisposable
  {
    private IConnectionPointContainer m_ConnectionPointContainer;
    private ArrayList m_aEventSinkHelpers;
    private IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Creates the connection point and the helper list together; both stay null until the first
    /// add.
    /// </summary>
    private void Init()
    {
      IConnectionPoint ppCP = (IConnectionPoint) null;
      Guid riid = new Guid(new byte[16]
      {
        (byte) 159,
        (byte) 191,
        (byte) 135,
        (byte) 246,
        (byte) 255,
        (byte) 103,
        (byte) 113,
        (byte) 68,
        (byte) 137,
        (byte) 124,
        (byte) 7,
        (byte) 63,
        (byte) 128,
        (byte) 52,
        (byte) 30,
        (byte) 41
      });
      this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
      this.m_ConnectionPoint = (IConnectionPoint) ppCP;
      this.m_aEventSinkHelpers = new ArrayList();
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void add_Progress(__BlowFish_ProgressEventHandler managedDelegate)
    {
      if (this.m_ConnectionPoint == null)
        this.Init();
      __BlowFish_SinkHelper blowFishSinkHelper = new __BlowFish_SinkHelper();
      int pdwCookie = 0;
      // A Progress call that arrives before the delegate is stored is dropped by the helper's null
      // check.
      this.m_ConnectionPoint.Advise((object) blowFishSinkHelper, out pdwCookie);
      blowFishSinkHelper.m_dwCookie = pdwCookie;
      blowFishSinkHelper.m_ProgressDelegate = managedDelegate;
      this.m_aEventSinkHelpers.Add((object) blowFishSinkHelper);
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void remove_Progress(__BlowFish_ProgressEventHandler managedDelegate)
    {
      // Removing without any prior add returns quietly.
      if (this.m_aEventSinkHelpers == null)
        return;
      int count = this.m_aEventSinkHelpers.Count;
      // Only the first helper with an equal delegate is removed; the break avoids indexing past
      // the list after RemoveAt.
      for (int index = 0; index < count; ++index)
      {
        __BlowFish_SinkHelper aEventSinkHelper = (__BlowFish_SinkHelper) this.m_aEventSinkHelpers[index];
        if (aEventSinkHelper.m_ProgressDelegate != null && aEventSinkHelper.m_ProgressDelegate.Equals((object) managedDelegate))
        {
          this.m_aEventSinkHelpers.RemoveAt(index);
          this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
          // count is the size before removal; at 1 the list is now empty, so the connection point
          // is released and the next add calls Init again.
          if (count <= 1)
          {
            Marshal.ReleaseComObject((object) this.m_ConnectionPoint);
            this.m_ConnectionPoint = (IConnectionPoint) null;
            this.m_aEventSinkHelpers = (ArrayList) null;
          }
          break;
        }
      }
    }

    public __BlowFish_EventProvider(object RCW)
    {
      this.m_ConnectionPointContainer = (IConnectionPointContainer) RCW;
    }

    event __BlowFish_ProgressEventHandler __BlowFish_Event.Progress { add { this.add_Progress(value); } remove { this.remove_Progress(value); } }

    /// <summary>
    /// Unadvises every helper still connected and releases the connection point; Dispose and the
    /// finalizer both end here (a finalizer must not throw).
    /// </summary>
    private void Release()
    {
      if (this.m_ConnectionPoint == null)
        return;
      foreach (__BlowFish_SinkHelper aEventSinkHelper in this.m_aEventSinkHelpers)
        this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
      Marshal.ReleaseComObject((object) this.m_ConnectionPoint);
      this.m_ConnectionPoint = (IConnectionPoint) null;
      this.m_aEventSinkHelpers = (ArrayList) null;
    }

    ~__BlowFish_EventProvider()
    {
      try { this.Release(); } catch (Exception) { }
    }

    /// <summary>
    /// A second Dispose finds the connection point null and does nothing.
    /// </summary>
    public void Dispose()
    {
      this.Release();
      GC.SuppressFinalize((object) this);
    }
  }
}
