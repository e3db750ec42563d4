/*
 * Sink passed to Advise for Progress. Calls from the BlowFish source forward Percent by reference
 * to m_ProgressDelegate, and are dropped while that delegate is null, as between Advise and its
 * assignment.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;

namespace activelock1884
{
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  public sealed class __BlowFish_SinkHelper : __BlowFish
  {
    public __BlowFish_ProgressEventHandler m_ProgressDelegate;
    public int m_dwCookie;

    public void Progress(ref int Percent)
    {
      if (this.m_ProgressDelegate == null)
        return;
      this.m_ProgressDelegate(ref Percent);
    }

    internal __BlowFish_SinkHelper()
    {
      this.m_dwCookie = 0;
      this.m_ProgressDelegate = (__BlowFish_ProgressEventHandler) null;
    }
  }
}
