/*
 * Both arguments are by reference; LiberationKey is marshalled as a BSTR.
 */
using System.Runtime.InteropServices;

namespace activelock1884
{
    [ComVisible(false)]
    public delegate void __ActiveLock_TransferenceEventHandler([In] [Out] ref bool WasSuccessful, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string LiberationKey);
}
