using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace activelock1884
{
    /// <summary>
    /// COM coclass wrapper whose members are implemented by the runtime and forwarded to the native
    /// object. The DispIds must match _ActiveLock.
    /// </summary>
    [ComImport]
    [Guid("EE3CE890-4258-4FD6-ABE6-285FBF949912")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("activelock1884.__ActiveLock\0\0")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    public class ActiveLockClass : _ActiveLock, ActiveLock, __ActiveLock_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        public virtual extern void Reset();

        /// <summary>
        /// The code passes by reference as a BSTR, so the component may overwrite it on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        public virtual extern void Transfer([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string OtherSoftwareCode);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809376)]
        public virtual extern void Register([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string LiberationKey);

        /// <summary>
        /// DispId -552 is the standard About box dispatch ID, and flag 64 hides the member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(64)]
        [DispId(-552)]
        public virtual extern void About();
    }
}
