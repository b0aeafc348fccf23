namespace AxeSign3
{
	using System;
	using System.ComponentModel;
	using System.Runtime.InteropServices;
	using System.Diagnostics;
	using System.Windows.Forms;
	using System.Drawing;


	/// <summary>
	///Event data for the SignCompleteStatus event.
	/// </summary>
	public class _ICaptureEvents_SignCompleteStatusEvent
	{
	
		/// <summary>
		/// Status value copied from the control's SignCompleteStatus callback, stored as the int
		/// the control supplied.
		/// </summary>
		public int bSignStatus;
		
		public _ICaptureEvents_SignCompleteStatusEvent(int bSignStatus)
		{
			this.bSignStatus = bSignStatus;
		}
	}
	
	/// <summary>
	///This class contains the methods used by the ActiveX control.  A user will instantiate this class in their application.
	/// </summary>
	[DesignTimeVisible(true)]
	[DefaultEvent("DblClick")]
	[ClsidAttribute("{84c046a7-4370-4d91-8737-87c12f4c63c5}")]
	public class AxesCapture: AxHost
	{
		/// <summary>
		/// Null until AttachInterfaces succeeds. Every member below checks it before forwarding a
		/// call.
		/// </summary>
		private eSign3.IesCapture ocx = null;		
		/// <summary>
		/// Allows sinking and unsinking of COM events.
		/// </summary>
		private AxesCaptureEventMulticaster eventMulticaster = null;
		
		/// <summary>
		/// The cookie returned from AxHost.ConnectionPointCookie.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;
		
		/// <summary>
		///Create a new instance of the ActiveX control.
		/// </summary>
		public AxesCapture() : 
                base("84c046a7-4370-4d91-8737-87c12f4c63c5")
                
		{
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-501)]
		[Browsable(true)]
		[ComAliasName("System.UInt32")]
		public override Color BackColor 
		{
			get 
			{
				// The control's colour is read only once it exists and PropsValid reports its
				// properties are usable. Before that, the value kept in the base control is
				// returned.
				return (((ocx != null) && this.PropsValid()) ? 
                            GetColorFromOleColor(this.ocx.BackColor) : 
                            base.BackColor);
			}
			set 
			{
				// The base value is stored first, so a colour set before the control is created is
				// kept and returned by the getter.
				base.BackColor = value;
				if ((ocx != null))
				{
					// The control takes an OLE colour as a uint, so the Color is converted before
					// it is passed across.
					this.ocx.BackColor = GetOleColorFromColor(value);
				}
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[ComAliasName("System.UInt32")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-513)]
		public override Color ForeColor 
		{
			get 
			{
				// Same rule as BackColor: the control's colour is used only when it exists and its
				// properties are valid.
				return (((ocx != null) && this.PropsValid()) ? 
                            GetColorFromOleColor(this.ocx.ForeColor) : 
                            base.ForeColor);
			}
			set 
			{
				// Stored in the base control first, so the value survives while ocx is null.
				base.ForeColor = value;
				if ((ocx != null))
				{
					// The Color is converted to the OLE colour value the control expects.
					this.ocx.ForeColor = GetOleColorFromColor(value);
				}
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DispId(7)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual string HashData 
		{
			set 
			{
				if ((ocx == null))
				{
					// Unlike the colour properties, the remaining members have no fallback and
					// throw when the control is not yet created.
					throw new AxHost.InvalidActiveXStateException("HashData", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.HashData = value;
			}
		}

		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(10)]
		public virtual int IsSigned 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("IsSigned", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.IsSigned;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(17)]
		public virtual eSign3._CrossStatus Cross 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("Cross", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Cross;
			}
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("Cross", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Cross = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DispId(18)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string SignDlgCaption 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("SignDlgCaption", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SignDlgCaption;
			}
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("SignDlgCaption", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SignDlgCaption = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(19)]
		public virtual bool ShowSignerName 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("ShowSignerName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ShowSignerName;
			}
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("ShowSignerName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ShowSignerName = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(25)]
		public virtual int ImageThickness 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("ImageThickness", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ImageThickness;
			}
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("ImageThickness", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ImageThickness = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(26)]
		public virtual string ConnectedDevice 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("ConnectedDevice", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConnectedDevice;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(27)]
		public virtual string DisplayName 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("DisplayName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DisplayName;
			}
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("DisplayName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.DisplayName = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(36)]
		public virtual int AvailableStartY 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("AvailableStartY", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AvailableStartY;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DispId(37)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int AvailableEndY 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("AvailableEndY", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AvailableEndY;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(38)]
		public virtual eSign3.HASHINGTYPE HashType 
		{
			get 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("HashType", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.HashType;
			}
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("HashType", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.HashType = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DispId(41)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual int SignThickness 
		{
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("SignThickness", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SignThickness = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DispId(42)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual bool EnableAntiAliasing 
		{
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("EnableAntiAliasing", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.EnableAntiAliasing = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[Browsable(false)]
		[DispId(43)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool EnableWhiteSpaceRemoval 
		{
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("EnableWhiteSpaceRemoval", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.EnableWhiteSpaceRemoval = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[DispId(44)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool EnableMaxEnlargementFeature 
		{
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("EnableMaxEnlargementFeature", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.EnableMaxEnlargementFeature = value;
			}
		}
		
		/// <summary>
		///Setter/Getters for ActiveX control properties. The user can call this from their application.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(45)]
		public virtual double MaxEnlargementFactor 
		{
			set 
			{
				if ((ocx == null))
				{
					throw new AxHost.InvalidActiveXStateException("MaxEnlargementFactor", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.MaxEnlargementFactor = value;
			}
		}
		
		/// <summary>
		///This event is issued when the control reports a double click.
		/// </summary>
		public event System.EventHandler DblClick;
		
		/// <summary>
		///This event is issued when the control reports a mouse button being pressed.
		/// </summary>
		public event System.EventHandler MouseDownEvent;
		
		/// <summary>
		///This event is issued when the control reports a mouse move.
		/// </summary>
		public event System.EventHandler MouseMoveEvent;
		
		/// <summary>
		///This event is issued when the control reports a mouse button being released.
		/// </summary>
		public event System.EventHandler MouseUpEvent;
		
		/// <summary>
		///SignCompleteStatus - This event is issued when the control reports the status of a completed signing.
		/// </summary>
		public event _ICaptureEvents_SignCompleteStatusEventHandler SignCompleteStatus;
		
		/// <summary>
		///This event is issued when the control reports the first touch on the signing tablet.
		/// </summary>
		public event System.EventHandler OnFirstTouch;
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void SetSignerDetailsEx(string name, string orgUnit, string orgName, string city, 
				string state, string country, string eMail, string signLocation)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetSignerDetailsEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetSignerDetailsEx(name, orgUnit, orgName, 
					city, state, country, eMail, signLocation);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void GetSignerDetailsEx(ref string name, 
				ref string orgUnit, ref string orgName, 
				ref string city, ref string state, ref string 
				country, ref string eMail, ref string signLocation)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetSignerDetailsEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The strings are passed by reference, so the control overwrites the caller's
			// variables with the stored signer details.
			ocx.GetSignerDetailsEx(ref name, ref orgUnit, ref orgName, ref 
					city, ref state, ref country, ref eMail, ref signLocation);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void GetSignAppearancesEx(out int date, out int location, out int logo, out int name, 
				out int labels)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetSignAppearancesEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// All five values are out parameters, so the caller need not initialise them.
			ocx.GetSignAppearancesEx(out date, out location, out logo, out 
					name, out labels);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void SetSignAppearanceOptionsEx()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetSignAppearanceOptionsEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Defaults, by the parameter order of the other overload: pen colour 0, name, date and
			// logo shown (1), location and labels hidden (0).
			ocx.SetSignAppearanceOptionsEx(0, 1, 1, 1, 0, 0);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void SetSignAppearanceOptionsEx(System.UInt32 penColor, short showName, short showDate, 
				short showLogo, short showLocation, short showLabels)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetSignAppearanceOptionsEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The shorts are passed through unchanged. The defaults above use 1 for shown and 0
			// for hidden.
			ocx.SetSignAppearanceOptionsEx(penColor, showName, showDate, 
					showLogo, showLocation, showLabels);
		}
		
		///Displays the signature capture dialog box with the given button type and captions and returns the resulting string.
		public virtual string StartSignEx(eSign3.BUTTON_TYPE_EX bTypeEx, string captions)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("StartSignEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The string returned by the control is passed back unchanged.
			return ocx.StartSignEx(bTypeEx, captions);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual int SetAffirmationText(string affirmationText)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetAffirmationText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The control's int result is returned unchanged. No status check is made here.
			return ocx.SetAffirmationText(affirmationText);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual int SetUserInfo(string userInfo)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetUserInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The control's int result is returned unchanged.
			return ocx.SetUserInfo(userInfo);
		}
		
		///Use this method to set the background image of the signing dialog box before calling one of the methods to capture a signature.
		public virtual int SetBkImageEx(string fileName, int startX, int startY, int endX, int endY)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetBkImageEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The sixth element is the folder name, passed as an empty string. Element order must
			// match the parameter order of the interface method, because Invoke maps the array
			// positionally.
			object[] arguments = new object[] {
   		        fileName,
     		    startX,
     		    startY,
     		    endX,
     		    endY,
     		    ""};
			// The interface type is used through reflection here, so the call is bound by name at
			// run time. If the interface ever has more than one method named SetBkImageEx,
			// GetMethod throws AmbiguousMatchException instead of returning a match.
			System.Reflection.MethodInfo setBkImageEx = typeof(eSign3.IesCapture).GetMethod("SetBkImageEx");
			// MethodInfo.Invoke wraps any exception thrown by the control in a
			// TargetInvocationException. Callers of this overload therefore see a different
			// exception type than callers of the six-argument overload. The boxed result is cast
			// straight to int, so the interface method must return an int.
			return (int)setBkImageEx.Invoke(ocx, arguments);
		}
		
		///Use this method to set the background image of the signing dialog box before calling one of the methods to capture a signature.
		public virtual int SetBkImageEx(string fileName, int startX, int startY, int endX, int endY, 
				string folderName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetBkImageEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The folder name is passed as given. The five-argument overload sends an empty string
			// instead.
			return ocx.SetBkImageEx(fileName, startX, startY, endX, 
					endY, folderName);
		}

		///This method sets the folder, the wild card and the excluded extensions of the files whose content is hashed.
		public virtual void SetHashInfo(string folderName, string wildCard, string excludeExt)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetHashInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetHashInfo(folderName, wildCard, excludeExt);
		}

		///This method is used to set the signing area in % of the bounding rectangle.
		public virtual void SetSignRect(int widthPercent, int heightPercent)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetSignRect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetSignRect(widthPercent, heightPercent);
		}

		///This method returns the signature data string.
		public virtual string GetSignData()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetSignData", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetSignData();
		}
		
		///This function displays a signing dialog box with OK/Cancel buttons when called without parameters.
		public virtual eSign3.ButtonPressed StartSign()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("StartSign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The parameterless form always uses the OK/Cancel button style with signDlgReq set to
			// 1.
			return ocx.StartSign(eSign3.ButtonStyle.BT_OK_CANCEL, 1);
		}
		
		///Displays a signing dialog box with the given button style, allowing a person to sign a document or form electronically.
		public virtual eSign3.ButtonPressed StartSign(eSign3.ButtonStyle bs, int signDlgReq)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("StartSign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The button the signer pressed is returned as reported by the control.
			return ocx.StartSign(bs, signDlgReq);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual eSign3.ERROR_TYPE OpenSign(string bstrData)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("OpenSign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The error code from the control is returned rather than thrown, so callers must
			// inspect it.
			return ocx.OpenSign(bstrData);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void SetSignerDetails(string name, string orgUnit, string orgName, string city, 
				string state, string country, string eMail, string signLocation, string bReserved)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetSignerDetails", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetSignerDetails(name, orgUnit, orgName, 
					city, state, country, eMail, signLocation, 
					bReserved);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void GetSignerDetails(ref string name, 
				ref string orgUnit, ref string orgName, 
				ref string city, ref string state, ref string 
				country, ref string eMail, ref string signLocation, 
				ref string bReserved)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetSignerDetails", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Like GetSignerDetailsEx, but with a ninth reserved string that is also passed by
			// reference.
			ocx.GetSignerDetails(ref name, ref orgUnit, ref orgName, ref 
					city, ref state, ref country, ref eMail, ref signLocation, 
					ref bReserved);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void ClearSign()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("ClearSign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ClearSign();
		}
		
		///This function writes the signature to an image file with the given file name, using an image quality of 80 and no GIF transparency.
		public virtual void SaveToFile(string fileName, int nWidth, int nHeight, eSign3.FILETYPE fileType)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SaveToFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Fixed values: image quality 80 and GIF transparency 0. Use the six-argument overload
			// to choose other values.
			ocx.SaveToFile(fileName, nWidth, nHeight, fileType, 80, 0);
		}
		
		///This is an extended version of the method. It also takes the image quality and the GIF transparency.
		public virtual void SaveToFile(string fileName, int nWidth, int nHeight, eSign3.FILETYPE fileType, int imageQuality, 
				int gifTransparency)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SaveToFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SaveToFile(fileName, nWidth, nHeight, fileType, imageQuality, 
					gifTransparency);
		}
		
		///This function verifies the signed contents.
		public virtual short VerifyContents()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("VerifyContents", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The control's short result is returned unchanged. This wrapper gives it no meaning.
			return ocx.VerifyContents();
		}
		
		/// This function is used to obtain the signed image as a string, without GIF transparency.
		public virtual string GetImageData(int nWidth, int nHeight, eSign3.FILETYPE fileType, int imageQuality)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetImageData", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// GIF transparency is fixed at 0 in this overload.
			return ocx.GetImageData(nWidth, nHeight, fileType, imageQuality, 
					0);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual string GetImageData(int nWidth, int nHeight, eSign3.FILETYPE fileType, int imageQuality, 
				int gifTransparency)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetImageData", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetImageData(nWidth, nHeight, fileType, imageQuality, 
					gifTransparency);
		}
		
		/// This function is used to obtain the signed image as an array, without GIF transparency.
		public virtual System.Array GetImageBytes(int nWidth, int nHeight, eSign3.FILETYPE fileType, int imageQuality)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetImageBytes", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// GIF transparency is fixed at 0 in this overload.
			return ocx.GetImageBytes(nWidth, nHeight, fileType, imageQuality, 
					0);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual System.Array GetImageBytes(int nWidth, int nHeight, eSign3.FILETYPE fileType, int imageQuality, 
				int gifTransparency)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetImageBytes", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetImageBytes(nWidth, nHeight, fileType, imageQuality, 
					gifTransparency);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void GetSignAppearances(out int date, out int location, out int logo, out int name, 
				out int bReserved, out int labels)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetSignAppearances", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// This older form returns an extra reserved value between name and labels.
			ocx.GetSignAppearances(out date, out location, out logo, out 
					name, out bReserved, out labels);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void SetSignAppearanceOptions()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetSignAppearanceOptions", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Defaults by parameter order: pen colour 0, name, date and logo shown (1), then the
			// reserved value, location and labels all 0.
			ocx.SetSignAppearanceOptions(0, 1, 1, 1, 0, 
					0, 0);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual void SetSignAppearanceOptions(System.UInt32 penColor, short showName, short showDate, 
				short showLogo, short sReserved, short showLocation, short showLabels)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetSignAppearanceOptions", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The reserved short sits between showLogo and showLocation, so arguments must be
			// supplied in exactly this order.
			ocx.SetSignAppearanceOptions(penColor, showName, showDate, 
					showLogo, sReserved, showLocation, showLabels);
		}

		///This method is used to set a background image of the signing dialog box before calling one of the methods to capture a signature.
		public virtual void SetBkImage(string fileName, int leftX, int topY, int rightX, int bottomY)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetBkImage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetBkImage(fileName, leftX, topY, rightX, bottomY);
		}

		///This function is used to convert a base-64 encoded image string into a file.
		public virtual int GenerateImageFromBase64(string imageStr, string filePath)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GenerateImageFromBase64", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The control's int result is returned unchanged.
			return ocx.GenerateImageFromBase64(imageStr, filePath);
		}
		
		/// This function is used to convert an array containing an image into a file on the disk.
		///string fileName - path and name of the file on user disk.
		public virtual void GenerateImageFromBinary(ref System.Array imageData, string fileName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GenerateImageFromBinary", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The array is passed by reference, so the control may replace the caller's array
			// variable.
			ocx.GenerateImageFromBinary(ref imageData, fileName);
		}

		///This method is used to choose the device to connect to by its class id.
		public virtual void setePadDevice(string classID)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("setePadDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.setePadDevice(classID);
		}
		
		/// <summary>
		///Public methods for ActiveX control. The user can call this from their application.
		/// </summary>
		public virtual System.Array GetDevices()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetDevices", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The array comes straight from the control. Its element type is whatever the control
			// supplies.
			return ocx.GetDevices();
		}

		///This method is used to close the pad device.
		public virtual void CloseConnection()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("CloseConnection", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.CloseConnection();
		}

		/// <summary>
		///Called to create the sink for the connection point. 
		/// </summary>
		protected override void CreateSink()
		{
			try 
			{
				this.eventMulticaster = new AxesCaptureEventMulticaster(this);
				// The cookie ties the multicaster to the control's _ICaptureEvents connection
				// point. Until this succeeds, none of the DblClick, mouse, SignCompleteStatus or
				// OnFirstTouch events are raised.
				this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(eSign3._ICaptureEvents));
			}
			catch (System.Exception )
			{
				// Debug.Fail has effect only in builds where DEBUG is defined. In other builds a
				// failed sink is silent, and the control works without raising any events.
				Debug.Fail("Couldn\'t Sink Event: eSign3._ICaptureEvents");
			}
			
		}
		
		/// <summary>
		///Called to detach the sink for the connection point. 
		/// </summary>
		protected override void DetachSink()
		{
			try 
			{
				// If CreateSink failed, cookie is still null. The resulting exception is caught
				// below rather than escaping from DetachSink.
				this.cookie.Disconnect();
			}
			catch (System.Exception )
			{
				// As in CreateSink, a failure here is reported only in builds where DEBUG is
				// defined.
				Debug.Fail("Couldn\'t Unsink Event: eSign3._ICaptureEvents");
			}
			
		}
		
		/// <summary>
		///Called when the ocx is created. 
		/// </summary>
		protected override void AttachInterfaces()
		{
			try 
			{
				// If the cast fails, the exception is swallowed and ocx stays null. Every member
				// that checks ocx will then throw InvalidActiveXStateException, and the colour
				// properties fall back to the base values.
				this.ocx = ((eSign3.IesCapture)(this.GetOcx()));
			}
			catch (System.Exception )
			{
				Debug.Fail("Couldn\'t get eSign3.IesCapture");
			}
			
		}
		
		/// <summary>
		///These methods are used to raise events. The methods are internal to allow the COM event callbacks to raise the .NET events.
		/// </summary>
		internal void RaiseOnDblClick(object sender, System.EventArgs e)
		{
			// The null check avoids a NullReferenceException when no handler is attached. The
			// delegate is read twice, so a handler removed on another thread between the check and
			// the call could still cause one.
			if ((this.DblClick != null))
			{
				this.DblClick(sender, e);
			}
		}
		
		/// <summary>
		///These methods are used to raise events. The methods are internal to allow the COM event callbacks to raise the .NET events.
		/// </summary>
		internal void RaiseOnMouseDownEvent(object sender, System.EventArgs e)
		{
			if ((this.MouseDownEvent != null))
			{
				this.MouseDownEvent(sender, e);
			}
		}
		
		/// <summary>
		///These methods are used to raise events. The methods are internal to allow the COM event callbacks to raise the .NET events.
		/// </summary>
		internal void RaiseOnMouseMoveEvent(object sender, System.EventArgs e)
		{
			if ((this.MouseMoveEvent != null))
			{
				this.MouseMoveEvent(sender, e);
			}
		}
		
		/// <summary>
		///These methods are used to raise events. The methods are internal to allow the COM event callbacks to raise the .NET events.
		/// </summary>
		internal void RaiseOnMouseUpEvent(object sender, System.EventArgs e)
		{
			if ((this.MouseUpEvent != null))
			{
				this.MouseUpEvent(sender, e);
			}
		}
		
		/// <summary>
		///These methods are used to raise events. The methods are internal to allow the COM event callbacks to raise the .NET events.
		/// </summary>
		internal void RaiseOnSignCompleteStatus(object sender, _ICaptureEvents_SignCompleteStatusEvent e)
		{
			if ((this.SignCompleteStatus != null))
			{
				// The event data object is passed through as built by the multicaster.
				this.SignCompleteStatus(sender, e);
			}
		}
		
		/// <summary>
		///These methods are used to raise events. The methods are internal to allow the COM event callbacks to raise the .NET events.
		/// </summary>
		internal void RaiseOnOnFirstTouch(object sender, System.EventArgs e)
		{
			if ((this.OnFirstTouch != null))
			{
				this.OnFirstTouch(sender, e);
			}
		}
	}
}
