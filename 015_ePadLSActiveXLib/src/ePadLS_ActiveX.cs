/*
 * Declares the managed side of a COM type library: classes marked ComImport whose members have no
 * managed body, plus the enums passed to and from them. Creating one of the classes makes the
 * runtime create the COM object registered under its Guid. Each extern member call is then
 * forwarded to that object. The classes hold no managed state of their own. Enum values cross the
 * boundary as plain integers, so the numbers must stay as they are.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ePadLSActiveXLib;

/// <summary>
/// The class declares no managed fields, so all collection state lives in the COM object created
/// from this Guid.
/// </summary>
[ClassInterface(ClassInterfaceType.None), Guid("76C58D1C-F91C-4355-86D1-AC3D4B70CAC1")]
[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
public class lsBitmapCollectionClass : IlsBitmapCollection, lsBitmapCollection
{
  /// <summary>
  /// The runtime supplies the body and forwards the call to the COM object. PreserveSig keeps the
  /// declared byte return rather than rewriting the call around an HRESULT. Because the result is a
  /// byte, it can only range from 0 to 255, and Delete takes the same type.
  /// </summary>
  [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
  public virtual extern byte Add([MarshalAs(UnmanagedType.Interface)] lsBitmap bitmap);

  [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
  public virtual extern void Delete(byte bitmapID);

  /// <summary>
  /// The path is marshalled as a BSTR for the COM side.
  /// </summary>
  [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
  public virtual extern void LoadDefault([MarshalAs(UnmanagedType.BStr)] string ImagePath);

  /// <summary>
  /// DispId 0 is the COM default member, so late-bound callers can index the collection directly.
  /// The byte position limits it to 256 slots.
  /// </summary>
  [DispId(0)]
  public virtual extern lsBitmap this[byte position] { get; }
}

/// <summary>
/// Values follow the Win32 COLORREF layout 0x00BBGGRR. Red 255 is 0x0000FF, blue 16711680 is
/// 0xFF0000, and orange 42495 is 0x00A5FF, giving red FF, green A5 and blue 00.
/// </summary>
[Guid("D26B39C7-24FA-4F7B-8950-F5B59C4E421E")]
public enum lsColorName
{
  lscolRed = 255,
  lscolGreen = 65280,
  lscolBlue = 16711680,
  lscolYellow = 65535,
  lscolOrange = 42495,
  lscolPurple = 8388736,
  lscolCyan = 16776960,
  lscolMagenta = 16711935,
  lscolBlack = 0,
  lscolWhite = 16777215,
  lscolGray = 8421504
}

/// <summary>
/// Members start at 1, so a default-initialized lsDataRate holds 0, which matches no member.
/// </summary>
[Guid("F9125C6E-9D84-4938-892D-E334E9EFB09E")]
public enum lsDataRate
{
  lsRate100 = 1,
  lsRate200 = 2,
  lsRate300 = 3,
  lsRate400 = 4
}

[Guid("AB93231F-2F01-45E3-8AAA-EC7C2AF0AA05")]
public enum lsEncryptionType
{
  /// <summary>
  /// Zero is lsEncNone, so an uninitialized value means no encryption.
  /// </summary>
  lsEncNone = 0,
  lsEncAES256 = 1
}

[Guid("AC6F853C-7F27-4736-9F43-D8ECE7908B01")]
public enum lsFilterType
{
  lsFilter_none = 0,
  lsFilter_5_2 = 1,
  lsFilter_7_3 = 2,
  lsFilter_9_4 = 3,
  lsFilter_11_5 = 4,
  lsFilter_13_5 = 5
}

[Guid("623A230F-4713-48BF-AEBD-56449936791D")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
public class lsInkRegionClass : IlsInkRegion, lsInkRegion
{
  [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
  public virtual extern void Clear();

  public virtual extern bool Enabled { get; set; }
  public virtual extern bool ShowInkTrails { get; set; }
  public virtual extern short Height { get; set; }
  public virtual extern short Width { get; set; }
  public virtual extern short Left { get; set; }
  public virtual extern short Top { get; set; }
}

[Guid("F58764B1-C498-4F8E-BADE-B286D5C940CF")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
public class lsKeyboardClass : IlsKeyboard, lsKeyboard
{
  /// <summary>
  /// With PreserveSig the lsResult comes back as a value, so callers compare it against lsresOK.
  /// </summary>
  [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
  public virtual extern lsResult Show(bool Asynchronous);

  public virtual extern string Caption { get; set; }
  public virtual extern string AcceptButtonCaption { get; set; }
  public virtual extern short MaxLength { get; set; }
}

[Guid("DADDA827-6E0C-465F-B7C4-539024E24C77")]
public enum lsOpMode
{
  lsOpStartup = 1,
  lsOpReady = 2,
  lsOpInking = 3,
  lsOpError = 4
}

[Guid("68FB7C89-B6E3-470D-AB22-C1355CCEC704")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
public class lsPinpadClass : IlsPinpad, lsPinpad
{
  [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
  public virtual extern lsResult Show(bool Asynchronous);

  public virtual extern string Caption { get; set; }
  public virtual extern string AcceptButtonCaption { get; set; }
  public virtual extern short MaxLength { get; set; }
}

/// <summary>
/// Each value is a separate bit, and 16 is unused. OR-ing 1 and 8 gives 9, which collides with no
/// single member. Since the enum carries no Flags attribute, ToString shows that combination as 9.
/// </summary>
[Guid("A642BCE8-8FE3-4DE1-9F16-36DC8C632CED")]
public enum lsResetCode
{
  lsdefSysCal = 1,
  lsdefReportRate = 2,
  lsdefUseFactory = 4,
  lsdefEEPROM = 8,
  lsdefInkRegion = 32,
  lsdefAllTuned = 64
}

/// <summary>
/// The failure values are standard HRESULTs: 0x80004004 (E_ABORT), 0x80004005 (E_FAIL), 0x80070006
/// (E_HANDLE) and 0x80070005 (E_ACCESSDENIED). Any other code from the COM object matches no named
/// member.
/// </summary>
[Guid("24C0ED75-DBAC-4758-B0E0-891C0DA1272A")]
public enum lsResult
{
  lsresOK = 0,
  lsresABORT = -2147467260,
  lsresFAILED = -2147467259,
  lsresINVALID_HANDLE = -2147024890,
  lsresACCESS_DENIED = -2147024891
}

[Guid("CD55A4BF-C163-4A06-BDD6-33C359180FDC")]
public enum lsTmpFileType
{
  lsTmpFileBitmap = 2,
  /// <summary>
  /// This member implicitly takes the value 3, one more than lsTmpFileBitmap. lsTmpFileMultiPtCal
  /// then jumps to 5, leaving 4 unnamed.
  /// </summary>
  lsTmpFileText,
  lsTmpFileMultiPtCal = 5
}

[Guid("15078261-2FCA-4625-BBF3-2B99598C821B")]
public enum lsTouchscreenType
{
  /// <summary>
  /// lsTS5Wire is 0, so a default-initialized value reads as lsTS5Wire rather than lsTSUnknown.
  /// </summary>
  lsTS5Wire = 0,
  lsTS4Wire = 1,
  lsTSUnknown = 2
}

[Guid("B496C3F5-E867-4066-9D92-37368B2FBBA6")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
public class lsUserFontsClass : IlsUserFonts, lsUserFonts
{
  /// <summary>
  /// Both strings are marshalled as BSTRs. Delete takes a font name of the same form as the first
  /// argument here.
  /// </summary>
  [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
  public virtual extern void Add([MarshalAs(UnmanagedType.BStr)] string FontName, [MarshalAs(UnmanagedType.BStr)] string FontFilename);

  [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
  public virtual extern void Delete([MarshalAs(UnmanagedType.BStr)] string FontName);
}

[Guid("5059078D-2EEE-4259-8F40-C62E2C93A84D")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
public class lsWidgetCollectionClass : IlsWidgetCollection, lsWidgetCollection
{
  /// <summary>
  /// This works like lsBitmapCollectionClass.Add: the widget crosses as a COM interface pointer,
  /// and a byte comes back in the type Delete accepts.
  /// </summary>
  [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
  public virtual extern byte Add([MarshalAs(UnmanagedType.Interface)] lsWidget widget);

  [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
  public virtual extern void Delete(byte widgetID);
}

[ClassInterface(ClassInterfaceType.None), Guid("4C34BC36-CE51-4B5F-A5CF-1B07FEA63926")]
[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
public class lsWidgetContainerClass : IlsWidgetContainer, lsWidgetContainer
{
  [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
  public virtual extern void Create();

  [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
  public virtual extern void Destroy();

  public virtual extern lsWidgetCollection Widgets { get; }
}

[Guid("78969F9F-84B9-4928-A553-EAB2A0948E75")]
public enum lsWidgetType
{
  lswidgButton = 1,
  lswidgCheckBox = 2,
  lswidgRadioButton = 3,
  lswidgTextBox = 4,
  /// <summary>
  /// This member alone uses the lsWidgetType prefix. Only its value 5 crosses to the COM side.
  /// </summary>
  lsWidgetTypeHTML = 5
}
