/*
 * Declares the .NET side of an ActiveX pad control so managed code can drive it through COM
 * automation. Every interface here is dispatch-only, so each call or property access goes through
 * IDispatch using the member's DispId, and the numbers must match what the COM object expects.
 * ePadLSActiveXClass and IEFSFClass are creatable classes with extern members that the runtime
 * binds to the live COM object. Events flow the other way: the control calls the five methods of
 * _DePadLSActiveXEvents on a sink object. _DePadLSActiveXEvents_SinkHelper is such a sink and
 * forwards each call, with its arguments unchanged, to the matching delegate field, or drops the
 * call when that field is null.
 */
namespace ePadLSActiveXLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Kept out of COM with ComVisible(false). The parameter list must match
    /// _DePadLSActiveXEvents.FirePadData one for one, because the sink passes the six values
    /// straight through.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DePadLSActiveXEvents_FirePadDataEventHandler(int abs_x, int abs_y, int abs_z, short fTouch, int dwTimestamp, int dwSeqenceNum);
    
    /// <summary>
    /// Fields named widgetID are typed short in these event delegates, but IlsWidgetCollection
    /// hands out and takes IDs as byte, so comparisons need a widening conversion.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DePadLSActiveXEvents_WidgetCheckEventHandler(short widgetID, bool Checked);
    
    [ComVisible(false)]
    public delegate void _DePadLSActiveXEvents_WidgetPressEventHandler(short widgetID);
    
    /// <summary>
    /// Output arrives as a COM BSTR and is marshaled to a managed string. The same signature is
    /// used for the pinpad event.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DePadLSActiveXEvents_KeyboardOutputEventHandler([MarshalAs(UnmanagedType.BStr)] string Output, bool OutputAccepted);
    
    [ComVisible(false)]
    public delegate void _DePadLSActiveXEvents_PinpadOutputEventHandler([MarshalAs(UnmanagedType.BStr)] string Output, bool OutputAccepted);
    
    /// <summary>
    /// Implements the event dispatch interface so the COM control can call into managed code.
    /// FHidden keeps it out of type-library browsing. ClassInterface None means only
    /// _DePadLSActiveXEvents is exposed and no class interface is generated.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DePadLSActiveXEvents_SinkHelper : _DePadLSActiveXEvents {
        
        /// <summary>
        /// One public delegate field per event. Whoever wires up the sink assigns these; a null
        /// field makes the matching event a no-op.
        /// </summary>
        public _DePadLSActiveXEvents_FirePadDataEventHandler m_FirePadDataDelegate;
        
        public _DePadLSActiveXEvents_WidgetCheckEventHandler m_WidgetCheckDelegate;
        
        public _DePadLSActiveXEvents_WidgetPressEventHandler m_WidgetPressDelegate;
        
        public _DePadLSActiveXEvents_KeyboardOutputEventHandler m_KeyboardOutputDelegate;
        
        public _DePadLSActiveXEvents_PinpadOutputEventHandler m_PinpadOutputDelegate;
        
        public int m_dwCookie;
        
        /// <summary>
        /// Called by the control through DispId 1. It invokes the handler only when one is
        /// assigned, so an event raised before wiring, or after clearing, is silently discarded
        /// rather than throwing.
        /// </summary>
        public void FirePadData(int abs_x, int abs_y, int abs_z, short fTouch, int dwTimestamp, int dwSeqenceNum) {
            if ((this.m_FirePadDataDelegate != null)) {
                this.m_FirePadDataDelegate(abs_x, abs_y, abs_z, fTouch, dwTimestamp, dwSeqenceNum);
                return;
            }
        }
        
        /// <summary>
        /// Same null-check-then-forward pattern as FirePadData. All five sink methods behave
        /// identically apart from their parameters.
        /// </summary>
        public void WidgetCheck(short widgetID, bool Checked) {
            if ((this.m_WidgetCheckDelegate != null)) {
                this.m_WidgetCheckDelegate(widgetID, Checked);
                return;
            }
        }
        
        public void WidgetPress(short widgetID) {
            if ((this.m_WidgetPressDelegate != null)) {
                this.m_WidgetPressDelegate(widgetID);
                return;
            }
        }
        
        /// <summary>
        /// Output is the already-marshaled managed string. It is handed on as-is, together with
        /// OutputAccepted, so a null BSTR from the control reaches the handler as whatever the
        /// marshaler produced.
        /// </summary>
        public void KeyboardOutput(string Output, bool OutputAccepted) {
            if ((this.m_KeyboardOutputDelegate != null)) {
                this.m_KeyboardOutputDelegate(Output, OutputAccepted);
                return;
            }
        }
        
        public void PinpadOutput(string Output, bool OutputAccepted) {
            if ((this.m_PinpadOutputDelegate != null)) {
                this.m_PinpadOutputDelegate(Output, OutputAccepted);
                return;
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create a sink. It starts with the cookie at
        /// zero and every handler null, so no event is delivered until a delegate is assigned.
        /// </summary>
        internal _DePadLSActiveXEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_FirePadDataDelegate = null;
            this.m_WidgetCheckDelegate = null;
            this.m_WidgetPressDelegate = null;
            this.m_KeyboardOutputDelegate = null;
            this.m_PinpadOutputDelegate = null;
        }
    }
    
    /// <summary>
    /// Dispatch interface for IEFSFClass. Its DispIds are 2 and 5, and IEFSFClass repeats them, so
    /// any change must be made in both places.
    /// </summary>
    [ComImport()]
    [Guid("B39844AF-C6DA-48FE-86E4-28E8044F438A")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IIEFSF {
        
        /// <summary>
        /// The buffer is passed as a VARIANT, because UnmanagedType.Struct on an object means
        /// VARIANT. With [In], changes the callee makes are not copied back into the managed
        /// reference. file_length is passed separately from the buffer and is not derived from it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void SendTmpFileData(int file_length, [In()] [MarshalAs(UnmanagedType.Struct)] ref object buffer, lsTmpFileType file_type);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void SendCalData(bool FactCalFlag);
    }
    
    /// <summary>
    /// Show and Hide take no arguments. Move takes Top before Left, the reverse of the x-then-y
    /// order DrawLine uses.
    /// </summary>
    [ComImport()]
    [Guid("1289CB5A-BA33-4D8C-8492-96454EF9577C")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IlsBitmap {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        void Show();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        void Hide();
        
        /// <summary>
        /// The colour travels as an lsColor COM interface pointer, Width as a single byte, and the
        /// coordinates as 16-bit shorts. For example, a line from (10,20) to (200,20) is
        /// DrawLine(color, w, 10, 20, 200, 20).
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        void DrawLine([MarshalAs(UnmanagedType.Interface)] lsColor LineColor, byte Width, short xStart, short yStart, short xEnd, short yEnd);
        
        /// <summary>
        /// The argument order is (Top, Left). To place a bitmap at x=50, y=30, call Move(30, 50),
        /// not Move(50, 30).
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        void Move(short Top, short Left);
    }
    
    /// <summary>
    /// Exposes a single DispId 9 member that takes no arguments and returns nothing.
    /// </summary>
    [ComImport()]
    [Guid("0813D383-0045-45CF-98C5-D6893514DC3C")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IlsInkRegion {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        void Clear();
    }
    
    [ComImport()]
    [Guid("3C53DE87-06E4-4747-A01C-F90498A58E1C")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IlsKeyboard {
        
        /// <summary>
        /// Returns an lsResult value rather than void. The Asynchronous flag is passed straight to
        /// the control; IlsPinpad.Show has the same shape.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        lsResult Show(bool Asynchronous);
    }
    
    [ComImport()]
    [Guid("269982E5-C00A-4522-8925-17B8940A846E")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IlsPinpad {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        lsResult Show(bool Asynchronous);
    }
    
    [ComImport()]
    [Guid("C0742A84-DB78-4647-918A-154FE0A2B2A1")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IlsUserFonts {
        
        /// <summary>
        /// Both strings are marshaled as BSTRs. Delete identifies an entry only by FontName, so
        /// that name is the key used to refer to a font after Add.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Add([MarshalAs(UnmanagedType.BStr)] string FontName, [MarshalAs(UnmanagedType.BStr)] string FontFilename);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Delete([MarshalAs(UnmanagedType.BStr)] string FontName);
    }
    
    [ComImport()]
    [Guid("F4162909-6777-4C26-9D6D-208CE874E25A")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IlsWidgetContainer {
        
        /// <summary>
        /// Create and Destroy are paired members with no arguments and no return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Create();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Destroy();
    }
    
    [ComImport()]
    [Guid("8123FB30-11DD-4D58-9446-A095C5477C37")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IlsWidgetCollection {
        
        /// <summary>
        /// Add returns a byte and Delete takes a byte. Values outside 0 to 255 cannot be passed
        /// here, even though the widget events report IDs as short.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        byte Add([MarshalAs(UnmanagedType.Interface)] lsWidget widget);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Delete(byte widgetID);
    }
    
    /// <summary>
    /// Default dispatch interface of the control. Methods use DispIds 16 to 22 and properties use 1
    /// to 15 and 23 to 27. ePadLSActiveXClass redeclares every member with the same DispId, so the
    /// two must be kept in step.
    /// </summary>
    [ComImport()]
    [Guid("2F3E0AF2-2D8D-4352-8097-C9D2A26CBE95")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DePadLSActiveX {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(16)]
        void CloseDevice();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(18)]
        short GetNumDevices();
        
        /// <summary>
        /// DeviceNumber is a short, the same type GetNumDevices returns. The bool result is
        /// returned by the control, and the two flags are passed to it unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(19)]
        bool OpenDevice(short DeviceNumber, bool ShowInk, bool ExclusiveOpen);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(20)]
        bool ResetDevice();
        
        /// <summary>
        /// Takes an lsResetCode plus a Persistent flag, the same flag SendSettings takes.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(21)]
        void RestoreDefaultSettings(lsResetCode ResetCode, bool Persistent);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(22)]
        void SendSettings(bool Persistent);
        
        /// <summary>
        /// Each property's get and set go through the same DispId as a property-get or property-put
        /// dispatch call. Several return further COM objects, such as the bitmap collection or the
        /// widget container, rather than plain values.
        /// </summary>
        [DispId(1)]
        lsBitmapCollection Bitmaps { get; set; }
        
        [DispId(2)]
        lsEncryptionType CurrentEncryptionMode { get; set; }
        
        [DispId(3)]
        lsDataRange DataRange { get; set; }
        
        [DispId(4)]
        lsDataRate DataRateIndex { get; set; }
        
        [DispId(5)]
        lsEncryptionType EncryptionType { get; set; }
        
        [DispId(7)]
        lsInkRegion InkRegion { get; set; }
        
        [DispId(8)]
        lsKeyboard KeyboardWidget { get; set; }
        
        [DispId(10)]
        lsDisplay PadDisplay { get; set; }
        
        [DispId(11)]
        lsPinpad PinpadWidget { get; set; }
        
        [DispId(12)]
        bool PressureEnabled { get; set; }
        
        [DispId(13)]
        string SerialNumber { get; set; }
        
        [DispId(14)]
        lsTouchscreenType TouchscreenType { get; set; }
        
        [DispId(15)]
        lsWidgetContainer WidgetContainer { get; set; }
        
        [DispId(23)]
        string FWVersion { get; set; }
        
        [DispId(24)]
        lsOpMode Mode { get; set; }
        
        [DispId(25)]
        string PICFWVersion { get; set; }
        
        [DispId(26)]
        lsUserFonts UserFonts { get; set; }
        
        [DispId(27)]
        IEFSF IEFSF { get; set; }
    }
    
    /// <summary>
    /// Source interface for the control's events, with DispIds 1 to 5. The sink helper implements
    /// it, so adding or renumbering an event means changing this interface, the sink, the delegate
    /// and the class event together.
    /// </summary>
    [ComImport()]
    [Guid("584338DD-7515-4708-BF56-DBC795DA6967")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DePadLSActiveXEvents {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void FirePadData(int abs_x, int abs_y, int abs_z, short fTouch, int dwTimestamp, int dwSeqenceNum);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void WidgetCheck(short widgetID, bool Checked);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void WidgetPress(short widgetID);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void KeyboardOutput([MarshalAs(UnmanagedType.BStr)] string Output, bool OutputAccepted);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void PinpadOutput([MarshalAs(UnmanagedType.BStr)] string Output, bool OutputAccepted);
    }
    
    /// <summary>
    /// ComSourceInterfaces names _DePadLSActiveXEvents as the event source in a
    /// double-null-terminated list. FControl with FCanCreate marks it as a creatable control.
    /// ClassInterface None means only the listed interfaces are exposed.
    /// </summary>
    [Guid("10CDAC68-97C4-4DDD-9140-E1FAB97B31FA")]
    [ComImport()]
    [ComSourceInterfaces("ePadLSActiveXLib._DePadLSActiveXEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class ePadLSActiveXClass : _DePadLSActiveX, ePadLSActiveX, _DePadLSActiveXEvents_Event {
        
        /// <summary>
        /// Extern with no managed body; each call is routed by the runtime to the underlying COM
        /// object through DispId 16. The other extern methods below follow the same rule with their
        /// own ids.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern void CloseDevice();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern short GetNumDevices();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern bool OpenDevice(short DeviceNumber, bool ShowInk, bool ExclusiveOpen);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern bool ResetDevice();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(21)]
        public virtual extern void RestoreDefaultSettings(lsResetCode ResetCode, bool Persistent);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern void SendSettings(bool Persistent);
        
        /// <summary>
        /// These properties repeat the _DePadLSActiveX declarations exactly, with the same types
        /// and DispIds, so calls through the class and through the interface reach the same
        /// dispatch member.
        /// </summary>
        [DispId(1)]
        public virtual extern lsBitmapCollection Bitmaps { get; set; }
        
        [DispId(2)]
        public virtual extern lsEncryptionType CurrentEncryptionMode { get; set; }
        
        [DispId(3)]
        public virtual extern lsDataRange DataRange { get; set; }
        
        [DispId(4)]
        public virtual extern lsDataRate DataRateIndex { get; set; }
        
        [DispId(5)]
        public virtual extern lsEncryptionType EncryptionType { get; set; }
        
        [DispId(7)]
        public virtual extern lsInkRegion InkRegion { get; set; }
        
        [DispId(8)]
        public virtual extern lsKeyboard KeyboardWidget { get; set; }
        
        [DispId(10)]
        public virtual extern lsDisplay PadDisplay { get; set; }
        
        [DispId(11)]
        public virtual extern lsPinpad PinpadWidget { get; set; }
        
        [DispId(12)]
        public virtual extern bool PressureEnabled { get; set; }
        
        [DispId(13)]
        public virtual extern string SerialNumber { get; set; }
        
        [DispId(14)]
        public virtual extern lsTouchscreenType TouchscreenType { get; set; }
        
        [DispId(15)]
        public virtual extern lsWidgetContainer WidgetContainer { get; set; }
        
        [DispId(23)]
        public virtual extern string FWVersion { get; set; }
        
        [DispId(24)]
        public virtual extern lsOpMode Mode { get; set; }
        
        [DispId(25)]
        public virtual extern string PICFWVersion { get; set; }
        
        [DispId(26)]
        public virtual extern lsUserFonts UserFonts { get; set; }
        
        [DispId(27)]
        public virtual extern IEFSF IEFSF { get; set; }
        
        /// <summary>
        /// Extern events: adding or removing a handler is carried out by the runtime against the
        /// COM event source. The handler's signature must match the delegate declared at the top of
        /// the namespace.
        /// </summary>
        public virtual extern event _DePadLSActiveXEvents_FirePadDataEventHandler FirePadData;
        
        public virtual extern event _DePadLSActiveXEvents_WidgetCheckEventHandler WidgetCheck;
        
        public virtual extern event _DePadLSActiveXEvents_WidgetPressEventHandler WidgetPress;
        
        public virtual extern event _DePadLSActiveXEvents_KeyboardOutputEventHandler KeyboardOutput;
        
        public virtual extern event _DePadLSActiveXEvents_PinpadOutputEventHandler PinpadOutput;
    }
    
    /// <summary>
    /// Creatable class behind the IEFSF property. It implements IIEFSF and IEFSF, and its two
    /// members carry the same DispIds, 2 and 5, as IIEFSF.
    /// </summary>
    [Guid("3084056C-7104-41D5-AAC0-BC7B774A459E")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class IEFSFClass : IIEFSF, IEFSF {
        
        /// <summary>
        /// Same marshaling as the interface member: buffer goes as an in-only VARIANT, and
        /// file_length and file_type are passed alongside it unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void SendTmpFileData(int file_length, [In()] [MarshalAs(UnmanagedType.Struct)] ref object buffer, lsTmpFileType file_type);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void SendCalData(bool FactCalFlag);
    }
    
    /// <summary>
    /// Collection interface returned through the Bitmaps property. Add and Delete mirror the widget
    /// collection, with byte IDs.
    /// </summary>
    [Guid("905F93E7-37B0-428E-B557-C6DBA0B25F8B")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    public interface IlsBitmapCollection {
        
        /// <summary>
        /// Takes the bitmap as an lsBitmap interface pointer and returns a byte. Delete accepts a
        /// byte bitmapID, so only values from 0 to 255 can be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        byte Add([MarshalAs(UnmanagedType.Interface)] lsBitmap bitmap);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Delete(byte bitmapID);
        
        /// <summary>
        /// ImagePath is passed as a single BSTR and nothing is returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void LoadDefault([MarshalAs(UnmanagedType.BStr)] string ImagePath);
    }
}
