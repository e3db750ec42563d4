/*
 * Declares the dual COM interface through which managed code drives the ActiveLock component:
 * three methods plus configuration and status properties. Every member is marked InternalCall, so
 * none has a managed body, and the runtime's COM interop routes each call to the underlying
 * object. Strings cross as BSTRs. The events are not declared here; they live in the source
 * interface that the coclass interface adds. Early-bound calls go through the vtable in
 * declaration order, so members should not be reordered.
 */
using System;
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
        /// <summary>
        /// The three methods take DispIds counting up by one from 1610809374, while the property
        /// block below counts down, so any added member needs an ID that collides with neither run.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        void Reset();

        /// <summary>
        /// The string is passed by reference as both In and Out, so the component may write a new
        /// BSTR back, and the caller's variable can hold a different value after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        void Transfer([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string OtherSoftwareCode);

        /// <summary>
        /// As with Transfer, the key is passed by reference, so after the call the caller's
        /// variable holds whatever the component wrote back.
        /// </summary>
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

        /// <summary>
        /// The property DispIds count down by one, from 1745027099 here to 1745027072 for
        /// LastRunDate, which gives 28 properties. A getter and setter share one DispId, and the
        /// dispatch flags pick which one runs.
        /// </summary>
        [DispId(1745027099)]
        string EncKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027098)]
        string RegistryName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027097)]
        string RegCounterKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027096)]
        string RegLiberationKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027095)]
        string RegLastRunDateKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027094)]
        string RegInitialRunDateKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027093)]
        string RegRandomKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Unlike the string properties, this has no MarshalAs attribute, so THastType crosses in
        /// its default interop form.
        /// </summary>
        [DispId(1745027092)]
        THastType HashAlgorithm { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// This property has only a setter, so the value cannot be read back through this
        /// interface.
        /// </summary>
        [DispId(1745027091)]
        string LiberationKey { [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// A bool on a COM interface marshals as VARIANT_BOOL by default, and that type uses -1 for
        /// true. The other flag properties below work the same way.
        /// </summary>
        [DispId(1745027090)]
        bool LockToComputerName { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027089)]
        bool LockToHardDrive { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027088)]
        bool LockToWindowsSerial { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027087)]
        bool LockToRandomNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027086)]
        bool LockToMACAddress { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027085)]
        bool UseDataLock { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027084)]
        string RegistryHive { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027083)]
        string RegistryKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027082)]
        string RegistryPath { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// SoftwareCode, Counter, UsedDays, RegisteredUser and LastRunDate have only getters, so
        /// their values can come only from the component.
        /// </summary>
        [DispId(1745027081)]
        string SoftwareCode { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(1745027080)]
        int Counter { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(1745027079)]
        int UsedDays { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(1745027078)]
        bool RegisteredUser { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(1745027077)]
        string SoftwareName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027076)]
        string SoftwarePassword { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027075)]
        string LockToCustomString { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// A short is a 16-bit signed value, so this property and SoftwareCodeLength cannot carry a
        /// length above 32767.
        /// </summary>
        [DispId(1745027074)]
        short LiberationKeyLength { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027073)]
        short SoftwareCodeLength { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// By default, a DateTime crosses COM interop as an OLE DATE, which is a double counting
        /// days.
        /// </summary>
        [DispId(1745027072)]
        DateTime LastRunDate { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
