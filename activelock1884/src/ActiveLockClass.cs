/*
 * Exposes a COM component to managed code as a class whose methods, properties and events have no
 * managed bodies. Each call goes through the runtime to the native object, and the DispId on the
 * member picks the target. The class implements _ActiveLock, ActiveLock and the __ActiveLock_Event
 * event interface. ComSourceInterfaces names __ActiveLock as the outgoing interface, and its
 * callbacks surface as the Registration, Transference and InvalidDate events. Settings are written
 * through read-write properties, and Reset, Transfer and Register act on the object. SoftwareCode,
 * Counter, UsedDays, RegisteredUser and LastRunDate have no setter, so they can only be read.
 */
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
        /// <summary>
        /// Takes no arguments and returns nothing. The DispIds of Reset, Transfer and Register run
        /// consecutively, and late-bound callers dispatch by these numbers, so renumbering any one
        /// of them breaks those callers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        public virtual extern void Reset();

        /// <summary>
        /// The code passes by reference as a BSTR, so the component may overwrite it on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        public virtual extern void Transfer([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string OtherSoftwareCode);

        /// <summary>
        /// As with Transfer, the argument is by reference, so callers must pass a variable rather
        /// than a literal. They should reread it after the call if they need what the component
        /// left in it.
        /// </summary>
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

        /// <summary>
        /// Property DispIds count down by one per member, from this value to the one on
        /// LastRunDate. Each string getter and setter carries its own BStr attribute, on the return
        /// value and on the parameter respectively.
        /// </summary>
        [DispId(1745027099)]
        public virtual extern string EncKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// This and the other Reg and Registry string properties are plain read-write pairs.
        /// Whatever is assigned is passed to the component unchanged, with no checking on the
        /// managed side.
        /// </summary>
        [DispId(1745027098)]
        public virtual extern string RegistryName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027097)]
        public virtual extern string RegCounterKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027096)]
        public virtual extern string RegLiberationKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027095)]
        public virtual extern string RegLastRunDateKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027094)]
        public virtual extern string RegInitialRunDateKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027093)]
        public virtual extern string RegRandomKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// No marshaling attribute is given here or on the bool, short and int members below, so
        /// the runtime's default COM marshaling for each type applies.
        /// </summary>
        [DispId(1745027092)]
        public virtual extern THastType HashAlgorithm { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Write-only: with no getter, managed code cannot read this value back once it is set.
        /// </summary>
        [DispId(1745027091)]
        public virtual extern string LiberationKey { [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Each flag from here through UseDataLock has its own DispId and get/set pair, so each
        /// assignment is a separate call to the component.
        /// </summary>
        [DispId(1745027090)]
        public virtual extern bool LockToComputerName { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027089)]
        public virtual extern bool LockToHardDrive { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027088)]
        public virtual extern bool LockToWindowsSerial { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027087)]
        public virtual extern bool LockToRandomNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027086)]
        public virtual extern bool LockToMACAddress { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027085)]
        public virtual extern bool UseDataLock { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027084)]
        public virtual extern string RegistryHive { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027083)]
        public virtual extern string RegistryKey { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027082)]
        public virtual extern string RegistryPath { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Read-only, as are Counter, UsedDays, RegisteredUser and LastRunDate below. Only the
        /// component can change these values.
        /// </summary>
        [DispId(1745027081)]
        public virtual extern string SoftwareCode { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(1745027080)]
        public virtual extern int Counter { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(1745027079)]
        public virtual extern int UsedDays { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(1745027078)]
        public virtual extern bool RegisteredUser { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(1745027077)]
        public virtual extern string SoftwareName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027076)]
        public virtual extern string SoftwarePassword { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027075)]
        public virtual extern string LockToCustomString { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Both length properties are 16-bit, so they hold only values from -32768 to 32767. For
        /// example, casting 40000 to short gives -25536 unless the cast is checked.
        /// </summary>
        [DispId(1745027074)]
        public virtual extern short LiberationKeyLength { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1745027073)]
        public virtual extern short SoftwareCodeLength { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// With no marshaling attribute, DateTime crosses COM as an OLE Automation DATE value.
        /// </summary>
        [DispId(1745027072)]
        public virtual extern DateTime LastRunDate { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// The events are extern as well. Adding or removing a handler goes through the event
        /// interface, which connects to the component's outgoing __ActiveLock interface.
        /// </summary>
        public virtual extern event __ActiveLock_RegistrationEventHandler Registration;
        public virtual extern event __ActiveLock_TransferenceEventHandler Transference;
        public virtual extern event __ActiveLock_InvalidDateEventHandler InvalidDate;
    }
}
