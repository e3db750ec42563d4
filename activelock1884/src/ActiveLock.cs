using System.Runtime.InteropServices;

namespace activelock1884
{
    /// <summary>
    /// Coclass interface of ActiveLock: the dual interface plus the events of its source interface.
    /// </summary>
    [ComImport]
    [Guid("5C72A993-C5C0-4D07-A882-F9D86C163D0B")]
    [CoClass(typeof(ActiveLockClass))]
    public interface ActiveLock : _ActiveLock, __ActiveLock_Event
    {
    }

    /// <summary>
    /// Managed events of the __ActiveLock source interface, relayed by __ActiveLock_EventProvider.
    /// </summary>
    [ComVisible(false)]
    [ComEventInterface(typeof(__ActiveLock), typeof(__ActiveLock_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ActiveLock_Event
    {
        event __ActiveLock_RegistrationEventHandler Registration;
        event __ActiveLock_TransferenceEventHandler Transference;
        event __ActiveLock_InvalidDateEventHandler InvalidDate;
    }
}
