/*
 * Hosts a COM licensing control inside a Windows Forms AxHost so that .NET code can read and set
 * the control's settings, call its methods and handle its events. AttachInterfaces casts the
 * hosted object to the _ActiveLock interface and stores it in ocx. Every property accessor and
 * wrapper method forwards to ocx, and each one throws InvalidActiveXStateException while ocx is
 * still null. CreateSink connects an AxActiveLockEventMulticaster to the control's __ActiveLock
 * event interface, and DetachSink disconnects it. When the control fires an event, the multicaster
 * wraps the arguments in an event object and raises the matching .NET event through the internal
 * Raise methods. It then copies any values the handlers changed back into the by-reference
 * arguments the control passed.
 */
namespace Axactivelock1884
{
    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using ComponentModel = System.ComponentModel;

    /// <summary>
    /// The class id in this attribute must stay equal to the string passed to the base constructor
    /// below, since both name the COM class being wrapped. DefaultEvent makes Registration the
    /// event a designer picks first for this control.
    /// </summary>
    [AxHost.ClsidAttribute("{ee3ce890-4258-4fd6-abe6-285fbf949912}")]
    [ComponentModel.DefaultEvent("Registration")]
    [ComponentModel.DesignTimeVisible(true)]
    public class AxActiveLock : AxHost
    {
        /// <summary>
        /// Typed reference to the hosted control, assigned only in AttachInterfaces. It stays null
        /// before the control is created or if the cast there fails, which is why every getter,
        /// setter and wrapper method checks it first.
        /// </summary>
        private activelock1884._ActiveLock ocx = null;

        /// <summary>
        /// Receives the control's outgoing event calls. It is created in CreateSink and holds a
        /// back reference to this host so it can raise the events declared below.
        /// </summary>
        private AxActiveLockEventMulticaster eventMulticaster = null;

        /// <summary>
        /// Connection handle created in CreateSink and disconnected in DetachSink. It is unassigned
        /// if CreateSink failed before the cookie was built.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Delegate chains behind the three public events. Each field is null while no handler is
        /// attached, which is the state the Raise methods test for before invoking.
        /// </summary>
        private __ActiveLock_RegistrationEventHandler registrationHandler = null;
        private __ActiveLock_TransferenceEventHandler transferenceHandler = null;
        private System.EventHandler invalidDateHandler = null;


        /// <summary>
        /// The string passed to AxHost identifies the COM class to instantiate. It must match the
        /// ClsidAttribute on the class.
        /// </summary>
        public AxActiveLock() : 
                base("ee3ce890-4258-4fd6-abe6-285fbf949912")
        {
            // Routes AxHost's about box request to the About wrapper. That wrapper calls the
            // control's own About and throws if the control has not been created yet.
            SetAboutBoxDelegate(new AboutBoxDelegate(About));
        }
        
        /// <summary>
        /// DispId maps this member onto the control's automation interface. Hidden stops the
        /// designer from writing the property into generated initialization code, so the value has
        /// to be assigned in code once the control exists.
        /// </summary>
        [DispId(1745027099)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String EncKey
        {
            get
            {
                // This guard is repeated by every member below. With no hosted control yet, it
                // throws an InvalidActiveXStateException naming the member and whether it was a
                // get, a set or a method call, instead of dereferencing a null ocx.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EncKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value is read from the control on every access; this wrapper caches nothing.
                return this.ocx.EncKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EncKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The assigned value is forwarded unchanged. No validation happens here, so any
                // checks on the value belong to the control.
                this.ocx.EncKey = value;
            }
        }

        /// <summary>
        /// Like EncKey, the registry-related string properties that follow are plain pass-throughs.
        /// How the control uses the names and keys stored in them is not visible here.
        /// </summary>
        [DispId(1745027098)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegistryName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegistryName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegistryName;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegistryName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegistryName = value;
            }
        }

        [DispId(1745027097)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegCounterKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegCounterKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegCounterKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegCounterKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegCounterKey = value;
            }
        }

        [DispId(1745027096)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegLiberationKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegLiberationKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegLiberationKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegLiberationKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegLiberationKey = value;
            }
        }

        [DispId(1745027095)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegLastRunDateKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegLastRunDateKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegLastRunDateKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegLastRunDateKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegLastRunDateKey = value;
            }
        }

        [DispId(1745027094)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegInitialRunDateKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegInitialRunDateKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegInitialRunDateKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegInitialRunDateKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegInitialRunDateKey = value;
            }
        }

        [DispId(1745027093)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegRandomKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegRandomKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegRandomKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegRandomKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegRandomKey = value;
            }
        }

        /// <summary>
        /// THastType is an enum from the control's interop types. The chosen value is passed
        /// through as is, with no mapping in the wrapper.
        /// </summary>
        [DispId(1745027092)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual activelock1884.THastType HashAlgorithm
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("HashAlgorithm", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HashAlgorithm;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("HashAlgorithm", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HashAlgorithm = value;
            }
        }

        /// <summary>
        /// LiberationKey has only a setter and is hidden from the property grid by
        /// Browsable(false). A value can be written to the control but cannot be read back through
        /// this wrapper.
        /// </summary>
        [DispId(1745027091)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        [ComponentModel.Browsable(false)]
        public virtual System.String LiberationKey
        {
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LiberationKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LiberationKey = value;
            }
        }

        /// <summary>
        /// Each LockTo boolean forwards to the matching flag on the control independently. Any
        /// interplay between these options is handled inside the control, not here.
        /// </summary>
        [DispId(1745027090)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToComputerName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToComputerName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToComputerName;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToComputerName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToComputerName = value;
            }
        }

        [DispId(1745027089)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToHardDrive
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToHardDrive", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToHardDrive;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToHardDrive", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToHardDrive = value;
            }
        }

        [DispId(1745027088)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToWindowsSerial
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToWindowsSerial", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToWindowsSerial;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToWindowsSerial", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToWindowsSerial = value;
            }
        }

        [DispId(1745027087)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToRandomNumber
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToRandomNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToRandomNumber;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToRandomNumber", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToRandomNumber = value;
            }
        }

        [DispId(1745027086)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToMACAddress
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToMACAddress", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToMACAddress;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToMACAddress", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToMACAddress = value;
            }
        }

        /// <summary>
        /// UseDataLock forwards to the control like the LockTo flags. Its effect on the control's
        /// behavior is decided by the control.
        /// </summary>
        [DispId(1745027085)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool UseDataLock
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("UseDataLock", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UseDataLock;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("UseDataLock", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UseDataLock = value;
            }
        }

        /// <summary>
        /// RegistryHive, RegistryKey and RegistryPath are stored on the control as plain strings.
        /// This wrapper does not check that they form a valid registry location.
        /// </summary>
        [DispId(1745027084)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegistryHive
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegistryHive", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegistryHive;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegistryHive", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegistryHive = value;
            }
        }

        [DispId(1745027083)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegistryKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegistryKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegistryKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegistryKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegistryKey = value;
            }
        }

        [DispId(1745027082)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String RegistryPath
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegistryPath", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegistryPath;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegistryPath", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegistryPath = value;
            }
        }

        /// <summary>
        /// This property is read-only and hidden from the property grid. Like Counter, UsedDays,
        /// RegisteredUser and LastRunDate below, it only reports state held by the control and has
        /// no setter here.
        /// </summary>
        [DispId(1745027081)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        [ComponentModel.Browsable(false)]
        public virtual System.String SoftwareCode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SoftwareCode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SoftwareCode;
            }
        }

        /// <summary>
        /// The counter is read fresh from the control on every access. Reading it twice may give
        /// different values if the control changed it in between.
        /// </summary>
        [DispId(1745027080)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        [ComponentModel.Browsable(false)]
        public virtual int Counter
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Counter", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Counter;
            }
        }

        [DispId(1745027079)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        [ComponentModel.Browsable(false)]
        public virtual int UsedDays
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("UsedDays", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UsedDays;
            }
        }

        /// <summary>
        /// RegisteredUser reports the control's current registration state. A successful Register
        /// call is expected to be reflected here only after the control updates its own state.
        /// </summary>
        [DispId(1745027078)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        [ComponentModel.Browsable(false)]
        public virtual bool RegisteredUser
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RegisteredUser", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegisteredUser;
            }
        }

        [DispId(1745027077)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String SoftwareName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SoftwareName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SoftwareName;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SoftwareName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SoftwareName = value;
            }
        }

        /// <summary>
        /// The password is forwarded as a plain string in both directions; the wrapper neither
        /// hides nor transforms it.
        /// </summary>
        [DispId(1745027076)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String SoftwarePassword
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SoftwarePassword", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SoftwarePassword;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SoftwarePassword", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SoftwarePassword = value;
            }
        }

        [DispId(1745027075)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.String LockToCustomString
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToCustomString", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToCustomString;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LockToCustomString", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToCustomString = value;
            }
        }

        /// <summary>
        /// Both length properties are 16-bit shorts as the control exposes them. Values are
        /// forwarded without range checks.
        /// </summary>
        [DispId(1745027074)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short LiberationKeyLength
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LiberationKeyLength", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LiberationKeyLength;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LiberationKeyLength", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LiberationKeyLength = value;
            }
        }

        [DispId(1745027073)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short SoftwareCodeLength
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SoftwareCodeLength", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SoftwareCodeLength;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SoftwareCodeLength", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SoftwareCodeLength = value;
            }
        }

        /// <summary>
        /// The DateTime is returned exactly as the interop layer converts it from the control. The
        /// wrapper does no time zone or validity handling.
        /// </summary>
        [DispId(1745027072)]
        [ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)]
        [ComponentModel.Browsable(false)]
        public virtual System.DateTime LastRunDate
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastRunDate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastRunDate;
            }
        }

        // Custom Events

        public event __ActiveLock_RegistrationEventHandler Registration
        {
            // Synchronized locks on this instance during add and remove, so two threads
            // subscribing at once cannot lose each other's delegate while the chain is rebuilt.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Delegate.Combine returns the new handler alone when the field is null, so the
                // first subscription needs no special case.
                this.registrationHandler = (__ActiveLock_RegistrationEventHandler)System.Delegate.Combine(this.registrationHandler, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                // Delegate.Remove leaves the chain unchanged if the handler was never added, and
                // returns null once the last handler is removed. That null is the state
                // RaiseOnRegistration checks for.
                this.registrationHandler = (__ActiveLock_RegistrationEventHandler)System.Delegate.Remove(this.registrationHandler, value);
            }
        }

        /// <summary>
        /// Uses the same locked add and remove scheme as Registration, applied to
        /// transferenceHandler.
        /// </summary>
        public event __ActiveLock_TransferenceEventHandler Transference
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.transferenceHandler = (__ActiveLock_TransferenceEventHandler)System.Delegate.Combine(this.transferenceHandler, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.transferenceHandler = (__ActiveLock_TransferenceEventHandler)System.Delegate.Remove(this.transferenceHandler, value);
            }
        }

        /// <summary>
        /// InvalidDate carries no data, so it uses the plain EventHandler type with EventArgs.
        /// </summary>
        public event System.EventHandler InvalidDate
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.invalidDateHandler = (System.EventHandler)System.Delegate.Combine(this.invalidDateHandler, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.invalidDateHandler = (System.EventHandler)System.Delegate.Remove(this.invalidDateHandler, value);
            }
        }


        // Wrapper Methods

        public virtual void About()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("About", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The call is forwarded only after the null check above. Any exception raised by the
            // control passes through to the caller.
            this.ocx.About();
        }

        /// <summary>
        /// Forwards to the control's Reset with no arguments and no return value. What Reset clears
        /// or restores is decided by the control.
        /// </summary>
        public virtual void Reset()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Reset", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Reset();
        }

        /// <summary>
        /// The software code is passed by reference, so the control may replace the caller's
        /// string. The caller sees any such change after the call returns. Results are reported
        /// through the Transference event rather than a return value.
        /// </summary>
        public virtual void Transfer(ref System.String otherSoftwareCode)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Transfer", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Transfer(ref otherSoftwareCode);
        }

        /// <summary>
        /// The liberation key is also passed by reference, so the control can rewrite the caller's
        /// variable. The outcome is reported through the Registration event, whose handlers receive
        /// a wasSuccessful flag.
        /// </summary>
        public virtual void Register(ref System.String liberationKey)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Register", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Register(ref liberationKey);
        }

        /// <summary>
        /// Builds the event sink and connects it to the control's connection point for the
        /// __ActiveLock source interface, using ocx as the source. Any exception is discarded. If
        /// this fails, the property and method wrappers still work, but none of the three events is
        /// ever raised.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxActiveLockEventMulticaster(this);
                // The multicaster must exist before the cookie is created, because the cookie
                // connects that object as the sink.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(activelock1884.__ActiveLock));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Disconnect ends the connection set up in CreateSink. If cookie was never assigned, the
        /// resulting exception is discarded like any other, so detaching never throws.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary> Called when the ActiveX control is created, this sets up the com to .net proxy. </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the underlying COM object, and the cast yields the interface that
                // every wrapper calls. If the cast fails, the exception is discarded and ocx stays
                // null, so later member calls throw InvalidActiveXStateException.
                this.ocx = ((activelock1884._ActiveLock)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Called by the multicaster when the control fires Registration. The sender passed on is
        /// the AxActiveLock, not the COM object. Handlers run in chain order on the same event
        /// object, so a later handler sees, and can override, a value set by an earlier one.
        /// </summary>
        internal void RaiseOnRegistration(object sender, __ActiveLock_RegistrationEvent e)
        {
            if ((this.registrationHandler != null))
            {
                this.registrationHandler(sender, e);
            }
        }

        /// <summary>
        /// Same dispatch as RaiseOnRegistration for Transference. Handlers share one event object,
        /// so the last handler to write wasSuccessful or liberationKey decides what goes back to
        /// the control.
        /// </summary>
        internal void RaiseOnTransference(object sender, __ActiveLock_TransferenceEvent e)
        {
            if ((this.transferenceHandler != null))
            {
                this.transferenceHandler(sender, e);
            }
        }

        /// <summary>
        /// With no handlers attached, the notification is dropped silently.
        /// </summary>
        internal void RaiseOnInvalidDate(object sender, System.EventArgs e)
        {
            if ((this.invalidDateHandler != null))
            {
                this.invalidDateHandler(sender, e);
            }
        }
    }

    /// <summary>
    /// wasSuccessful is a public mutable field so that handlers can change it and the multicaster
    /// can copy the final value back to the control.
    /// </summary>
    public class __ActiveLock_RegistrationEvent
    {
        public bool wasSuccessful;

        public __ActiveLock_RegistrationEvent(bool wasSuccessful)
        {
            this.wasSuccessful = wasSuccessful;
        }
    }

    /// <summary>
    /// Follows the same write-back scheme as the registration data, with two values. A handler may
    /// replace liberationKey or flip wasSuccessful, and both are returned to the control.
    /// </summary>
    public class __ActiveLock_TransferenceEvent
    {
        public bool wasSuccessful;

        public System.String liberationKey;

        public __ActiveLock_TransferenceEvent(bool wasSuccessful, System.String liberationKey)
        {
            this.wasSuccessful = wasSuccessful;
            this.liberationKey = liberationKey;
        }
    }

    /// <summary>
    /// ClassInterfaceType.None stops interop from generating a class interface. COM reaches this
    /// sink only through the __ActiveLock interface it implements.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxActiveLockEventMulticaster : activelock1884.__ActiveLock
    {

        /// <summary>
        /// The host whose Raise methods receive each event. It is set once in the constructor and
        /// used as the sender for every event.
        /// </summary>
        private AxActiveLock parent;

        public AxActiveLockEventMulticaster(AxActiveLock parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// Example: the control calls with wasSuccessful false, and a handler sets e.wasSuccessful
        /// to true. The assignment after raising writes true into the ref parameter, so the control
        /// receives true. With no handlers, the original value goes back unchanged.
        /// </summary>
        public virtual void Registration(ref bool wasSuccessful)
        {
            __ActiveLock_RegistrationEvent e = new __ActiveLock_RegistrationEvent(wasSuccessful);
            this.parent.RaiseOnRegistration(parent, e);
            wasSuccessful = e.wasSuccessful;
        }

        /// <summary>
        /// Both ref arguments round-trip through the event object. For example, a handler that
        /// replaces e.liberationKey causes the control to receive the new string once this method
        /// returns.
        /// </summary>
        public virtual void Transference(ref bool wasSuccessful, ref System.String liberationKey)
        {
            __ActiveLock_TransferenceEvent e = new __ActiveLock_TransferenceEvent(wasSuccessful, liberationKey);
            this.parent.RaiseOnTransference(parent, e);
            wasSuccessful = e.wasSuccessful;
            liberationKey = e.liberationKey;
        }

        /// <summary>
        /// The control passes no arguments, so a new EventArgs is created for each call and nothing
        /// is written back.
        /// </summary>
        public virtual void InvalidDate()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnInvalidDate(parent, e);
        }
    }

    /// <summary>
    /// Handler signature for Registration. Handlers report back by writing to the event object
    /// rather than by returning a value.
    /// </summary>
    public delegate void __ActiveLock_RegistrationEventHandler(object sender, __ActiveLock_RegistrationEvent e);

    /// <summary>
    /// Handler signature for Transference. Both fields of the event object are read back after all
    /// handlers have run.
    /// </summary>
    public delegate void __ActiveLock_TransferenceEventHandler(object sender, __ActiveLock_TransferenceEvent e);
}
