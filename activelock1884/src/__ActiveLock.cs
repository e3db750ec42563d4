/*
 * Dispatch-only event interface raised by ActiveLock. Each advised __ActiveLock_SinkHelper
 * receives Registration, Transference and InvalidDate under DispIds 1 to 3 and relays them to
 * delegates. Parameters marked [In][Out] are by reference, so changes made by a handler return to
 * the caller.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace activelock1884
{
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("1CB6EB28-B1C5-4FEB-B2AC-6EFD4EBE9E8A")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport]
    public interface __ActiveLock
    {
        /// <summary>
        /// TypeLibFunc(64) is the FHidden flag; InvalidDate carries no such flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        [TypeLibFunc(64)]
        void Registration([In] [Out] ref bool WasSuccessful);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(64)]
        [DispId(2)]
        void Transference([In] [Out] ref bool WasSuccessful, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string LiberationKey);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void InvalidDate();
    }
}
