/*
 * WasSuccessful is by reference, so a handler's assignment flows back.
 */
using System.Runtime.InteropServices;

namespace activelock1884
{
    [ComVisible(false)]
    public delegate void __ActiveLock_RegistrationEventHandler([In] [Out] ref bool WasSuccessful);
}
