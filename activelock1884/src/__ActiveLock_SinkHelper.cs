/*
 * Sink object handed to IConnectionPoint.Advise. The COM source calls its three methods, and each
 * forwards to its own delegate field. A helper built for one event leaves the other two fields
 * null and so ignores those events.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;

namespace activelock1884
{
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class __ActiveLock_SinkHelper : __ActiveLock
  {
    public __ActiveLock_RegistrationEventHandler m_RegistrationDelegate;
    public __ActiveLock_TransferenceEventHandler m_TransferenceDelegate;
    public __ActiveLock_InvalidDateEventHandler m_InvalidDateDelegate;
    /// <summary>
    /// Stays zero until the provider copies in the Advise cookie; remove and Release pass it to
    /// Unadvise.
    /// </summary>
    public int m_dwCookie;

    /// <summary>
    /// The null check also covers an event that arrives between Advise and the moment the provider
    /// stores the delegate.
    /// </summary>
    public void Registration(ref bool WasSuccessful)
    {
      if (this.m_RegistrationDelegate == null)
        return;
      this.m_RegistrationDelegate(ref WasSuccessful);
    }

    public void Transference(ref bool WasSuccessful, ref string LiberationKey)
    {
      if (this.m_TransferenceDelegate == null)
        return;
      this.m_TransferenceDelegate(ref WasSuccessful, ref LiberationKey);
    }

    public void InvalidDate()
    {
      if (this.m_InvalidDateDelegate == null)
        return;
      this.m_InvalidDateDelegate();
    }

    internal __ActiveLock_SinkHelper()
    {
      this.m_dwCookie = 0;
      this.m_RegistrationDelegate = (__ActiveLock_RegistrationEventHandler) null;
      this.m_TransferenceDelegate = (__ActiveLock_TransferenceEventHandler) null;
      this.m_InvalidDateDelegate = (__ActiveLock_InvalidDateEventHandler) null;
    }
  }
}
