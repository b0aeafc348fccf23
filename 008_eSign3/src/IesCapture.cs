/*
 * Declares the managed contract for the capture control. IesCapture carries the calls a wrapper
 * makes into the control, and _ICaptureEvents with its six delegates carries the calls the control
 * makes back. The control reaches an event sink by DispId through IDispatch. _ICaptureEvents_Event
 * exposes each event as an add/remove pair typed by the matching delegate. Several methods come in
 * pairs where the Ex form drops a reserved argument, so the two forms of a pair take different
 * argument counts.
 */
namespace eSign3
{
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Whether the control draws a cross over the signature when the hashed content changed.
	/// </summary>
	public enum _CrossStatus
	{
		/// <summary>
		/// This member is zero, so a default-initialised _CrossStatus field means no cross.
		/// </summary>
		SIGN_CROSS_NONE = 0,
		SIGN_CROSS_MODIFIED = 1,
	}

	/// <summary>
	/// The esCapture control's interface, as the AxesCapture wrapper calls it.
	/// </summary>
	public interface IesCapture
	{
		/// <summary>
		/// Both colours are held as uint, the same type as penColor in the appearance setters.
		/// </summary>
		uint BackColor { get; set; }
		uint ForeColor { get; set; }
		/// <summary>
		/// HashData has no getter, so a value set here cannot be read back through this interface.
		/// </summary>
		string HashData { set; }
		int IsSigned { get; }
		_CrossStatus Cross { get; set; }
		string SignDlgCaption { get; set; }
		bool ShowSignerName { get; set; }
		int ImageThickness { get; set; }
		string ConnectedDevice { get; }
		string DisplayName { get; set; }
		int AvailableStartY { get; }
		int AvailableEndY { get; }
		HASHINGTYPE HashType { get; set; }
		/// <summary>
		/// SignThickness and the next four members are set-only as well.
		/// </summary>
		int SignThickness { set; }
		bool EnableAntiAliasing { set; }
		bool EnableWhiteSpaceRemoval { set; }
		bool EnableMaxEnlargementFeature { set; }
		double MaxEnlargementFactor { set; }
		/// <summary>
		/// This Ex form takes eight strings, while SetSignerDetails below takes a ninth, bReserved,
		/// at the end.
		/// </summary>
		void SetSignerDetailsEx(string name, string orgUnit, string orgName, string city, string state, string country, string eMail, string signLocation);
		/// <summary>
		/// The strings are passed by ref, so the caller must pass initialised variables and then
		/// read the values the call leaves in them.
		/// </summary>
		void GetSignerDetailsEx(ref string name, ref string orgUnit, ref string orgName, ref string city, ref string state, ref string country, ref string eMail, ref string signLocation);
		/// <summary>
		/// The out values come in the order date, location, logo, name, labels. GetSignAppearances
		/// returns the same values with bReserved between name and labels.
		/// </summary>
		void GetSignAppearancesEx(out int date, out int location, out int logo, out int name, out int labels);
		/// <summary>
		/// The order here is name, date, logo, location, labels, which is not the order the Get
		/// methods return. Match the flags by name when copying between the two.
		/// </summary>
		void SetSignAppearanceOptionsEx(uint penColor, short showName, short showDate, short showLogo, short showLocation, short showLabels);
		string StartSignEx(BUTTON_TYPE_EX bTypeEx, string captions);
		int SetAffirmationText(string affirmationText);
		int SetUserInfo(string userInfo);
		int SetBkImageEx(string fileName, int startX, int startY, int endX, int endY, string folderName);
		void SetHashInfo(string folderName, string wildCard, string excludeExt);
		void SetSignRect(int widthPercent, int heightPercent);
		string GetSignData();
		ButtonPressed StartSign(ButtonStyle bs, int signDlgReq);
		ERROR_TYPE OpenSign(string bstrData);
		void SetSignerDetails(string name, string orgUnit, string orgName, string city, string state, string country, string eMail, string signLocation, string bReserved);
		void GetSignerDetails(ref string name, ref string orgUnit, ref string orgName, ref string city, ref string state, ref string country, ref string eMail, ref string signLocation, ref string bReserved);
		void ClearSign();
		/// <summary>
		/// SaveToFile, GetImageData and GetImageBytes take the same trailing size, file type,
		/// quality and transparency arguments. They differ in where the image goes: a file, a
		/// string or an array.
		/// </summary>
		void SaveToFile(string fileName, int nWidth, int nHeight, FILETYPE fileType, int imageQuality, int gifTransparency);
		short VerifyContents();
		string GetImageData(int nWidth, int nHeight, FILETYPE fileType, int imageQuality, int gifTransparency);
		/// <summary>
		/// The result is an untyped System.Array, so the caller must cast it to its element type
		/// before use.
		/// </summary>
		Array GetImageBytes(int nWidth, int nHeight, FILETYPE fileType, int imageQuality, int gifTransparency);
		void GetSignAppearances(out int date, out int location, out int logo, out int name, out int bReserved, out int labels);
		void SetSignAppearanceOptions(uint penColor, short showName, short showDate, short showLogo, short sReserved, short showLocation, short showLabels);
		void SetBkImage(string fileName, int leftX, int topY, int rightX, int bottomY);
		int GenerateImageFromBase64(string imageStr, string filePath);
		/// <summary>
		/// imageData is passed by ref, so the array the caller holds after the call may not be the
		/// one it passed in.
		/// </summary>
		void GenerateImageFromBinary(ref Array imageData, string fileName);
		void setePadDevice(string classID);
		Array GetDevices();
		void CloseConnection();
	}

	/// <summary>
	/// The control's outgoing events. Dispatch only: the control calls sinks by DispId.
	/// </summary>
	[ComImport]
	[Guid("32BA4613-9CBC-4ADD-8D59-39AD95F8EBAD")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _ICaptureEvents
	{
		/// <summary>
		/// The control calls sinks by these DispIds, so renumbering one changes which sink method
		/// an event reaches.
		/// </summary>
		[DispId(1)] void DblClick();
		[DispId(2)] void MouseDown();
		[DispId(3)] void MouseMove();
		[DispId(4)] void MouseUp();
		/// <summary>
		/// This is the only event that carries an argument, an int status. Its delegate below takes
		/// the same int.
		/// </summary>
		[DispId(5)] void SignCompleteStatus(int bSignStatus);
		[DispId(6)] void OnFirstTouch();
	}

	/// <summary>
	/// The events of _ICaptureEvents as add/remove pairs, which _ICaptureEvents_EventProvider
	/// implements.
	/// </summary>
	[ComVisible(false)]
	public interface _ICaptureEvents_Event
	{
		/// <summary>
		/// Each pair takes the delegate declared for that event below, in the same order as the
		/// sink methods.
		/// </summary>
		void add_DblClick(_ICaptureEvents_DblClickEventHandler handler);
		void remove_DblClick(_ICaptureEvents_DblClickEventHandler handler);
		void add_MouseDown(_ICaptureEvents_MouseDownEventHandler handler);
		void remove_MouseDown(_ICaptureEvents_MouseDownEventHandler handler);
		void add_MouseMove(_ICaptureEvents_MouseMoveEventHandler handler);
		void remove_MouseMove(_ICaptureEvents_MouseMoveEventHandler handler);
		void add_MouseUp(_ICaptureEvents_MouseUpEventHandler handler);
		void remove_MouseUp(_ICaptureEvents_MouseUpEventHandler handler);
		void add_SignCompleteStatus(_ICaptureEvents_SignCompleteStatusEventHandler handler);
		void remove_SignCompleteStatus(_ICaptureEvents_SignCompleteStatusEventHandler handler);
		void add_OnFirstTouch(_ICaptureEvents_OnFirstTouchEventHandler handler);
		void remove_OnFirstTouch(_ICaptureEvents_OnFirstTouchEventHandler handler);
	}

	/// <summary>
	/// These delegates mirror the sink method signatures one for one.
	/// </summary>
	[ComVisible(false)] public delegate void _ICaptureEvents_DblClickEventHandler();
	[ComVisible(false)] public delegate void _ICaptureEvents_MouseDownEventHandler();
	[ComVisible(false)] public delegate void _ICaptureEvents_MouseMoveEventHandler();
	[ComVisible(false)] public delegate void _ICaptureEvents_MouseUpEventHandler();
	[ComVisible(false)] public delegate void _ICaptureEvents_SignCompleteStatusEventHandler(int bSignStatus);
	[ComVisible(false)] public delegate void _ICaptureEvents_OnFirstTouchEventHandler();
}
