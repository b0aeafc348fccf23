/*
 * Hosts a COM ActiveX control inside Windows Forms by deriving from AxHost, forwarding each
 * property and method to the control's dispatch interface and turning its COM events into .NET
 * events. AxHost drives the order of calls: it creates the control from the class id,
 * AttachInterfaces stores the interface in ocx, CreateSink connects a multicaster as the event
 * sink, and DetachSink disconnects it at teardown. Every forwarded member first checks ocx and
 * throws InvalidActiveXStateException while it is null, so nothing works before attachment or
 * after a failed attach. Incoming events reach the host's handlers through the internal Raise
 * methods.
 */
namespace AxePadLSActiveXLib
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using ePadLSActiveXLib;

    /// <summary>
    /// This class contains the wrapper code for hosting and communicating with an ActiveX control. 
    /// The name of this class is the name of the control, prefixed by "Ax".
    /// This Windows Forms control class (sometimes called a "wrapper" class) 
    /// derives from the System.Windows.Forms.AxHost class. See this class for additional functionality, 
    /// such as getting/setting the control's persisted state.
    /// The wrapper class holds an instance of the actual ActiveX control in the 'ocx' member variable. 
    /// </summary>
    [DesignTimeVisible(true)]
    [AxHost.ClsidAttribute("{10cdac68-97c4-4ddd-9140-e1fab97b31fa}")]
    [DefaultEvent("FirePadData")]
    public class AxePadLSActiveX : AxHost
    {
        /// <summary>
        /// Typed handle to the control's dispatch interface. It is null from construction until
        /// AttachInterfaces succeeds, and it stays null if that cast fails, so every member below
        /// guards on it instead of assuming attachment.
        /// </summary>
        private _DePadLSActiveX ocx = null;
        /// <summary>
        /// Sink object handed to the connection point in CreateSink. It receives this control
        /// instance, which is the object here that exposes the internal Raise methods.
        /// </summary>
        private AxePadLSActiveXEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Connection returned by ConnectionPointCookie, which DetachSink needs in order to
        /// disconnect the sink. If CreateSink did not get that far it is still null, Disconnect
        /// then throws, and the catch in DetachSink absorbs the exception.
        /// </summary>
        private ConnectionPointCookie cookie = null;
        #pragma warning disable
        /// <summary>
        /// RaiseOnFirePadData forwards sender and args to this event unchanged. DefaultEvent makes
        /// this the event a designer wires when the control is double-clicked.
        /// </summary>
        public event _DePadLSActiveXEvents_FirePadDataEventHandler FirePadData;
        /// <summary>
        /// Like every event here, this stays null until a handler subscribes, which is why each
        /// Raise method tests for null before invoking.
        /// </summary>
        public event _DePadLSActiveXEvents_WidgetCheckEventHandler WidgetCheck;
        public event _DePadLSActiveXEvents_WidgetPressEventHandler WidgetPress;
        public event _DePadLSActiveXEvents_KeyboardOutputEventHandler KeyboardOutput;
        public event _DePadLSActiveXEvents_PinpadOutputEventHandler PinpadOutput;

        /// <summary>
        /// Passes the control's class id string to AxHost, which uses it to create the ActiveX
        /// object later rather than in this constructor. The string must match the ClsidAttribute
        /// above.
        /// </summary>
        public AxePadLSActiveX() : 
                base("10cdac68-97c4-4ddd-9140-e1fab97b31fa")
        {
        }

        /// <summary>
        /// The Hidden serialization setting keeps the designer from writing this value into
        /// generated form code, so it can only be set at run time once the control exists.
        /// BrowsableAttribute(false) also keeps it out of the property grid.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual ePadLSActiveXLib.lsBitmapCollection Bitmaps
        {
            // Example: reading Bitmaps before AttachInterfaces has run finds ocx null and throws
            // InvalidActiveXStateException naming Bitmaps and PropertyGet, rather than a
            // NullReferenceException from the COM call.
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("Bitmaps", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Bitmaps;
            }
            // The setter uses the same guard with PropertySet as the invoke kind, so the exception
            // tells the caller which direction of access failed.
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("Bitmaps", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes to the control as given; the wrapper adds no range or null check
                // of its own.
                this.ocx.Bitmaps = value;
            }
        }

        /// <summary>
        /// Unlike Bitmaps, this property has no BrowsableAttribute(false), so it can appear in the
        /// property grid while still never being serialized by the designer.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        public virtual ePadLSActiveXLib.lsEncryptionType CurrentEncryptionMode
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("CurrentEncryptionMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CurrentEncryptionMode;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("CurrentEncryptionMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CurrentEncryptionMode = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(3)]
        public virtual ePadLSActiveXLib.lsDataRange DataRange
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("DataRange", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataRange;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("DataRange", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataRange = value;
            }
        }

        /// <summary>
        /// DataRateIndex carries an enumeration value from the control's type library, and the
        /// wrapper passes it through in both directions without conversion.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual ePadLSActiveXLib.lsDataRate DataRateIndex
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("DataRateIndex", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataRateIndex;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("DataRateIndex", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataRateIndex = value;
            }
        }

        /// <summary>
        /// EncryptionType shares its enum type with CurrentEncryptionMode but has its own DispId,
        /// so the two are distinct members on the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
        public virtual ePadLSActiveXLib.lsEncryptionType EncryptionType
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("EncryptionType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EncryptionType;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("EncryptionType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EncryptionType = value;
            }
        }

        /// <summary>
        /// The DispId values skip numbers (5 then 7 here), so each must match the control's own id
        /// for that member rather than its position in this class.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(7)]
        public virtual ePadLSActiveXLib.lsInkRegion InkRegion
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("InkRegion", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.InkRegion;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("InkRegion", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.InkRegion = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [BrowsableAttribute(false)]
        [DispId(8)]
        public virtual ePadLSActiveXLib.lsKeyboard KeyboardWidget
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("KeyboardWidget", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.KeyboardWidget;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("KeyboardWidget", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.KeyboardWidget = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [BrowsableAttribute(false)]
        [DispId(10)]
        public virtual ePadLSActiveXLib.lsDisplay PadDisplay
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("PadDisplay", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PadDisplay;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("PadDisplay", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PadDisplay = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(11)]
        public virtual ePadLSActiveXLib.lsPinpad PinpadWidget
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("PinpadWidget", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PinpadWidget;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("PinpadWidget", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PinpadWidget = value;
            }
        }

        /// <summary>
        /// A plain bool property; interop converts the value to and from the control's boolean type
        /// on each access.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(12)]
        public virtual bool PressureEnabled
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("PressureEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PressureEnabled;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("PressureEnabled", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PressureEnabled = value;
            }
        }

        /// <summary>
        /// The wrapper passes any string, including null, straight through and leaves validation to
        /// the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(13)]
        public virtual string SerialNumber
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("SerialNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SerialNumber;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("SerialNumber", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SerialNumber = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(14)]
        public virtual ePadLSActiveXLib.lsTouchscreenType TouchscreenType
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("TouchscreenType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TouchscreenType;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("TouchscreenType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TouchscreenType = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(15)]
        [BrowsableAttribute(false)]
        public virtual ePadLSActiveXLib.lsWidgetContainer WidgetContainer
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("WidgetContainer", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.WidgetContainer;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("WidgetContainer", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.WidgetContainer = value;
            }
        }

        /// <summary>
        /// FWVersion, like PICFWVersion below, has a setter that forwards to the control; whether a
        /// write takes effect is decided by the control, not by this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(23)]
        public virtual string FWVersion
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("FWVersion", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FWVersion;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("FWVersion", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FWVersion = value;
            }
        }

        /// <summary>
        /// Mode reads and writes an lsOpMode value directly; a write triggers no event or refresh
        /// inside the wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(24)]
        public virtual ePadLSActiveXLib.lsOpMode Mode
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("Mode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Mode;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("Mode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Mode = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(25)]
        public virtual string PICFWVersion
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("PICFWVersion", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PICFWVersion;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("PICFWVersion", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PICFWVersion = value;
            }
        }

        [DispId(26)]
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ePadLSActiveXLib.lsUserFonts UserFonts
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("UserFonts", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UserFonts;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("UserFonts", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UserFonts = value;
            }
        }

        /// <summary>
        /// The type is written with its full namespace, which keeps it distinct from the property
        /// of the same name.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(27)]
        public virtual ePadLSActiveXLib.IEFSF IEFSF
        {
            get
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("IEFSF", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IEFSF;
            }
            set
            {
                if (((this.ocx == null)))
                {
                    throw new AxHost.InvalidActiveXStateException("IEFSF", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.IEFSF = value;
            }
        }

        /// <summary>
        /// Methods use MethodInvoke as the invoke kind in the guard. The call is forwarded with no
        /// state kept in this class, so the wrapper does not track whether a device is open.
        /// </summary>
        public virtual void CloseDevice()
        {
            if (((this.ocx == null)))
            {
                throw new AxHost.InvalidActiveXStateException("CloseDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CloseDevice();
        }

        /// <summary>
        /// Returns the control's count as a short; a result of 0 comes back as is, and no exception
        /// is raised here for it.
        /// </summary>
        public virtual short GetNumDevices()
        {
            if (((this.ocx == null)))
            {
                throw new AxHost.InvalidActiveXStateException("GetNumDevices", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetNumDevices();
        }

        /// <summary>
        /// Arguments reach the control in the same order, and the bool result is returned
        /// unchanged. The wrapper throws only when ocx is missing, so callers have to check the
        /// result themselves.
        /// </summary>
        public virtual bool OpenDevice(short deviceNumber, bool showInk, bool exclusiveOpen)
        {
            if (((this.ocx == null)))
            {
                throw new AxHost.InvalidActiveXStateException("OpenDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.OpenDevice(deviceNumber, showInk, exclusiveOpen);
        }

        /// <summary>
        /// As with OpenDevice, a false result is passed back rather than turned into an exception.
        /// </summary>
        public virtual bool ResetDevice()
        {
            if (((this.ocx == null)))
            {
                throw new AxHost.InvalidActiveXStateException("ResetDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ResetDevice();
        }

        /// <summary>
        /// Both arguments are forwarded untouched, and SendSettings below forwards its persistent
        /// flag the same way; what persistence means is left to the control.
        /// </summary>
        public virtual void RestoreDefaultSettings(ePadLSActiveXLib.lsResetCode resetCode, bool persistent)
        {
            if (((this.ocx == null)))
            {
                throw new AxHost.InvalidActiveXStateException("RestoreDefaultSettings", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RestoreDefaultSettings(resetCode, persistent);
        }

        public virtual void SendSettings(bool persistent)
        {
            if (((this.ocx == null)))
            {
                throw new AxHost.InvalidActiveXStateException("SendSettings", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SendSettings(persistent);
        }

        /// <summary>
        /// AxHost calls this after the control is created and its interfaces attached. It has to
        /// come after AttachInterfaces because the connection point is looked up on ocx.
        /// </summary>
        protected override void CreateSink()
        {
            // Create an instance of the event multicaster class that contains the event handler methods
            // to raise the events for the hosting control
            try
            {
                // The multicaster gets this control instance so that incoming COM events can be
                // turned into calls on it.
                this.eventMulticaster = new AxePadLSActiveXEventMulticaster(this);

                // Wire-up the event multicaster to expose COM events as .NET delegates for the hosting control.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(_DePadLSActiveXEvents));
            }
            catch (Exception ex)
            {
                // Failure is reported only through Debug.Fail, whose calls are compiled out of
                // builds without DEBUG. The control then keeps working without events, since
                // properties and methods depend on ocx and not on the sink.
                Debug.Fail("Unable to create sink: " + ex.ToString());
            }
        }

        /// <summary>
        /// AxHost calls this when the control is being detached, so the sink stops receiving events
        /// before the control goes away.
        /// </summary>
        protected override void DetachSink()
        {
            // Detach the event sink
            try
            {
                // Disconnect releases the connection made in CreateSink; after it returns, no
                // further events reach the multicaster.
                this.cookie.Disconnect();
            }
            catch (Exception ex)
            {
                // Errors are swallowed here as in CreateSink, so teardown continues even if
                // disconnecting fails.
                Debug.Fail("Unable to detach from sink: " + ex.ToString());
            }
        }

        /// <summary>
        /// AxHost calls this once the ActiveX object exists. It runs before CreateSink, which needs
        /// the interface stored here.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // Attach to COM interfaces of the underlying ActiveX control
            try
            {
                // GetOcx returns the raw control object. The cast throws InvalidCastException if
                // that object does not support the dispatch interface, and the catch below then
                // leaves ocx null.
                this.ocx = ((ePadLSActiveXLib._DePadLSActiveX)(this.GetOcx()));
            }
            catch (Exception ex)
            {
                // Because this failure only reaches Debug.Fail, later calls show it as
                // InvalidActiveXStateException from the guards.
                Debug.Fail("Unable to attach interface: " + ex.ToString());
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can raise the event. The sender and args are
        /// forwarded untouched, so handlers see exactly the objects passed in.
        /// </summary>
        internal void RaiseOnFirePadData(object sender, _DePadLSActiveXEvents_FirePadDataEvent e)
        {
            // The null test skips the call when no handler is subscribed, since invoking a null
            // delegate throws NullReferenceException.
            if ((this.FirePadData != null))
            {
                FirePadData(sender, e);
            }
        }

        /// <summary>
        /// WidgetCheck args carry a widget id and a checked flag, which reach the handlers
        /// unchanged.
        /// </summary>
        internal void RaiseOnWidgetCheck(object sender, _DePadLSActiveXEvents_WidgetCheckEvent e)
        {
            if ((this.WidgetCheck != null))
            {
                WidgetCheck(sender, e);
            }
        }

        /// <summary>
        /// WidgetPress args carry only a widget id, passed through the same way.
        /// </summary>
        internal void RaiseOnWidgetPress(object sender, _DePadLSActiveXEvents_WidgetPressEvent e)
        {
            if ((this.WidgetPress != null))
            {
                WidgetPress(sender, e);
            }
        }

        /// <summary>
        /// KeyboardOutput and PinpadOutput args both hold an output string and a public
        /// outputAccepted field. Handlers receive the same object, so a change to that field stays
        /// visible to the code that raised the event once the handlers return.
        /// </summary>
        internal void RaiseOnKeyboardOutput(object sender, _DePadLSActiveXEvents_KeyboardOutputEvent e)
        {
            if ((this.KeyboardOutput != null))
            {
                KeyboardOutput(sender, e);
            }
        }

        /// <summary>
        /// Same shape as RaiseOnKeyboardOutput, for the pinpad event.
        /// </summary>
        internal void RaiseOnPinpadOutput(object sender, _DePadLSActiveXEvents_PinpadOutputEvent e)
        {
            if ((this.PinpadOutput != null))
            {
                PinpadOutput(sender, e);
            }
        }
    }
}
