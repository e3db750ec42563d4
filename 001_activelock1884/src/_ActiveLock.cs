using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace activelock1884
{
    /// <summary>
    /// Dual interface of the ActiveLock coclass. DispIds must stay in step with ActiveLockClass,
    /// because late-bound calls dispatch by them.
    /// </summary>
    [Guid("5C72A993-C5C0-4D07-A882-F9D86C163D0B")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _ActiveLock
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        void Reset();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        void Transfer([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string OtherSoftwareCode);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809376)]
        void Register([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string LiberationKey);

        /// <summary>
        /// -552 is the standard About box dispatch ID, and flag 64 hides it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(64)]
        [DispId(-552)]
        void About();
    }
}
