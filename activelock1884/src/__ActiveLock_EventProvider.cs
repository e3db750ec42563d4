/*
 * Bridges the managed events of __ActiveLock_Event to the ActiveLock COM object's connection
 * point. The constructor keeps the object as an IConnectionPointContainer, and the first add looks
 * up the connection point. Each add then advises a fresh __ActiveLock_SinkHelper that holds one
 * delegate and its cookie. A remove unadvises the first helper whose delegate is equal, and drops
 * the connection point once no helpers remain, so a later add starts over. Add and remove are
 * synchronized on the instance, and Dispose or the finalizer unadvises whatever is left.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Security;

namespace activelock1884
{
  internal sealed class __ActiveLock_EventProvider : __ActiveLock_Event, IDisposable
  {
    /// <summary>
    /// Set once by the constructor and never cleared, so Init can run again after the connection
    /// point is released.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// One entry per add; null before the first add and after the last remove or Release.
    /// </summary>
    private ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Null doubles as the not-initialized flag checked by every add and by Release.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;

    private void Init()
    {
      IConnectionPoint ppCP = (IConnectionPoint) null;
      Guid riid = new Guid(new byte[16]
      {
        (byte) 40,
        (byte) 235,
        (byte) 182,
        (byte) 28,
        (byte) 197,
        (byte) 177,
        (byte) 235,
        (byte) 79,
        (byte) 178,
        (byte) 172,
        (byte) 110,
        (byte) 253,
        (byte) 78,
        (byte) 190,
        (byte) 158,
        (byte) 138
      });
      this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
      this.m_ConnectionPoint = (IConnectionPoint) ppCP;
      // The list is created together with the connection point, so the two are always null or
      // non-null together.
      this.m_aEventSinkHelpers = new ArrayList();
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void add_Registration(__ActiveLock_RegistrationEventHandler managedDelegate)
    {
      // Lazy setup: the first add, or the first add after everything was removed, finds the
      // connection point.
      if (this.m_ConnectionPoint == null)
        this.Init();
      __ActiveLock_SinkHelper activeLockSinkHelper = new __ActiveLock_SinkHelper();
      int pdwCookie = 0;
      // Advise comes before the delegate is stored; an event fired in between reaches a helper
      // with a null delegate and is ignored there.
      this.m_ConnectionPoint.Advise((object) activeLockSinkHelper, out pdwCookie);
      activeLockSinkHelper.m_dwCookie = pdwCookie;
      activeLockSinkHelper.m_RegistrationDelegate = managedDelegate;
      // A delegate added twice gets two helpers and two cookies, so it runs twice per event until
      // it is removed twice.
      this.m_aEventSinkHelpers.Add((object) activeLockSinkHelper);
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void remove_Registration(__ActiveLock_RegistrationEventHandler managedDelegate)
    {
      // If nothing was ever added, or everything was released, removing is a no-op.
      if (this.m_aEventSinkHelpers == null)
        return;
      // count is read before RemoveAt; the break right after the removal keeps the loop from
      // indexing past the shortened list.
      int count = this.m_aEventSinkHelpers.Count;
      for (int index = 0; index < count; ++index)
      {
        __ActiveLock_SinkHelper aEventSinkHelper = (__ActiveLock_SinkHelper) this.m_aEventSinkHelpers[index];
        // Delegate equality compares target and method, so an equivalent delegate is enough; only
        // the first match is removed.
        if (aEventSinkHelper.m_RegistrationDelegate != null && aEventSinkHelper.m_RegistrationDelegate.Equals((object) managedDelegate))
        {
          this.m_aEventSinkHelpers.RemoveAt(index);
          this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
          // count is the size before removal, so 1 means the list is now empty; the connection
          // point is released and both fields are reset. Example: after two adds and two removes,
          // the second remove sees count 1 and releases.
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

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void add_Transference(__ActiveLock_TransferenceEventHandler managedDelegate)
    {
      if (this.m_ConnectionPoint == null)
        this.Init();
      __ActiveLock_SinkHelper activeLockSinkHelper = new __ActiveLock_SinkHelper();
      int pdwCookie = 0;
      this.m_ConnectionPoint.Advise((object) activeLockSinkHelper, out pdwCookie);
      activeLockSinkHelper.m_dwCookie = pdwCookie;
      activeLockSinkHelper.m_TransferenceDelegate = managedDelegate;
      this.m_aEventSinkHelpers.Add((object) activeLockSinkHelper);
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void remove_Transference(__ActiveLock_TransferenceEventHandler managedDelegate)
    {
      if (this.m_aEventSinkHelpers == null)
        return;
      int count = this.m_aEventSinkHelpers.Count;
      for (int index = 0; index < count; ++index)
      {
        __ActiveLock_SinkHelper aEventSinkHelper = (__ActiveLock_SinkHelper) this.m_aEventSinkHelpers[index];
        // Helpers added for the other events have a null Transference delegate here and are
        // skipped.
        if (aEventSinkHelper.m_TransferenceDelegate != null && aEventSinkHelper.m_TransferenceDelegate.Equals((object) managedDelegate))
        {
          this.m_aEventSinkHelpers.RemoveAt(index);
          this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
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

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void add_InvalidDate(__ActiveLock_InvalidDateEventHandler managedDelegate)
    {
      if (this.m_ConnectionPoint == null)
        this.Init();
      __ActiveLock_SinkHelper activeLockSinkHelper = new __ActiveLock_SinkHelper();
      int pdwCookie = 0;
      this.m_ConnectionPoint.Advise((object) activeLockSinkHelper, out pdwCookie);
      activeLockSinkHelper.m_dwCookie = pdwCookie;
      activeLockSinkHelper.m_InvalidDateDelegate = managedDelegate;
      this.m_aEventSinkHelpers.Add((object) activeLockSinkHelper);
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void remove_InvalidDate(__ActiveLock_InvalidDateEventHandler managedDelegate)
    {
      if (this.m_aEventSinkHelpers == null)
        return;
      int count = this.m_aEventSinkHelpers.Count;
      for (int index = 0; index < count; ++index)
      {
        __ActiveLock_SinkHelper aEventSinkHelper = (__ActiveLock_SinkHelper) this.m_aEventSinkHelpers[index];
        if (aEventSinkHelper.m_InvalidDateDelegate != null && aEventSinkHelper.m_InvalidDateDelegate.Equals((object) managedDelegate))
        {
          this.m_aEventSinkHelpers.RemoveAt(index);
          this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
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

    /// <summary>
    /// RCW must implement IConnectionPointContainer, or this cast throws InvalidCastException.
    /// </summary>
    public __ActiveLock_EventProvider(object RCW)
    {
      this.m_ConnectionPointContainer = (IConnectionPointContainer) RCW;
    }

    /// <summary>
    /// Explicit interface events; each accessor forwards to the synchronized add or remove method.
    /// </summary>
    event __ActiveLock_RegistrationEventHandler __ActiveLock_Event.Registration { add { this.add_Registration(value); } remove { this.remove_Registration(value); } }
    event __ActiveLock_TransferenceEventHandler __ActiveLock_Event.Transference { add { this.add_Transference(value); } remove { this.remove_Transference(value); } }
    event __ActiveLock_InvalidDateEventHandler __ActiveLock_Event.InvalidDate { add { this.add_InvalidDate(value); } remove { this.remove_InvalidDate(value); } }

    /// <summary>
    /// Unadvises every helper still connected and releases the connection point; Dispose and the
    /// finalizer both end here (a finalizer must not throw).
    /// </summary>
    private void Release()
    {
      if (this.m_ConnectionPoint == null)
        return;
      foreach (__ActiveLock_SinkHelper aEventSinkHelper in this.m_aEventSinkHelpers)
        this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
      Marshal.ReleaseComObject((object) this.m_ConnectionPoint);
      this.m_ConnectionPoint = (IConnectionPoint) null;
      this.m_aEventSinkHelpers = (ArrayList) null;
    }

    ~__ActiveLock_EventProvider()
    {
      try { this.Release(); } catch (Exception) { }
    }

    /// <summary>
    /// A second Dispose is harmless, because Release then sees a null connection point and returns.
    /// </summary>
    public void Dispose()
    {
      this.Release();
      GC.SuppressFinalize((object) this);
    }
  }
}
