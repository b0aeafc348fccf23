/*
 * Declares the .NET view of two COM types so that managed code can call a native control object
 * and a card object through the runtime's COM interop layer. _eSignControl is a dual interface.
 * Each member carries a DispId for late-bound IDispatch calls, and the order of declaration fixes
 * the vtable slots that early-bound calls use. Members must therefore stay in the same order as
 * the native interface; reordering, removing or inserting one breaks the mapping. Every method is
 * extern to managed code (InternalCall), so the runtime builds the marshaling stub from the
 * attributes and forwards each call to the object behind the runtime callable wrapper.
 */
namespace eSign
{

    /// <summary>
    /// The GUID is the IID that the runtime passes to QueryInterface when a COM object is cast to
    /// _eSignControl; if the object does not answer to it, the cast throws InvalidCastException. No
    /// member uses PreserveSig, so any failing HRESULT from the server becomes an exception. Each
    /// managed return value is the native [out, retval] result, not the HRESULT.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [global::System.Runtime.InteropServices.GuidAttribute("3D283694-FD24-4F43-81CB-BD0C3508B589")]
    [global::System.Runtime.InteropServices.ComImport()]
    public interface _eSignControl : eSignControl___v10
    {
        /// <summary>
        /// No data crosses the boundary in either direction; a failure reported by the server
        /// arrives only as an exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(2))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void StartSign();

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(3))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShowDetails();

        /// <summary>
        /// The marshaler copies the returned BSTR into a managed string and then frees it. A null
        /// BSTR arrives as null, so check for null before using the result.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(4))]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetSignData();

        /// <summary>
        /// Each BSTR output is converted to a managed string and freed by the marshaler. If the
        /// call throws, none of the outputs are usable. Date comes back as a bare int whose
        /// encoding this signature does not define. GetSignInfoEx returns the same values without
        /// bReserved.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(5))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetSignInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] out string bReserved, out int Date);

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(6))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int IsSigned();

        /// <summary>
        /// With [In] and BStr, the managed string is copied into a fresh BSTR for the duration of
        /// the call and nothing is copied back. Passing null sends a null BSTR.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(7))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OpenSign([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string SignData);

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(8))]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetSign();

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(9))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ClearSign();

        /// <summary>
        /// The outputs come back in the order Date, Location, Logo, Name, bReserved, Labels. This
        /// is not the order of the Show flags in SetSignAppearanceOptions (Name, Date, Logo, …), so
        /// match the values by name rather than by position.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(10))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetSignAppearances(out int Date, out int Location, out int Logo, out int Name, out int bReserved, out int Labels);

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(15))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int VerifyDocument();

        /// <summary>
        /// The arguments run FileName, type, then sizes and quality, while GetImageData and
        /// GetImageBytes take the sizes first. The three trailing ints are optional, so
        /// SaveToFile(path, type) in C# sends nWidth=0, nHeight=0 and ImageQuality=0. FILETYPE
        /// crosses as its underlying integer.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(16))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SaveToFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.ComAliasNameAttribute("eSign.FILETYPE")] FILETYPE FILETYPE, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] int nWidth, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] int nHeight, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] int ImageQuality);

        /// <summary>
        /// UnmanagedType.Struct on an object return means the server hands back a VARIANT. The
        /// marshaler turns it into a boxed value, string, COM wrapper or null according to its
        /// variant type, so test the runtime type before casting.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(17))]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object GetParent();

        /// <summary>
        /// Name is the only required argument; the other eight strings carry OptionalAttribute.
        /// SetSignerDetailsEx takes the same list in the same order without lpReserved. The short
        /// result is passed through unchanged, and this declaration gives its values no meaning.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(18))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        short SetSignerDetails([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string OrgUnit, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Organization, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string City, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string State, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Country, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string eMailID, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Location, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string lpReserved);

        /// <summary>
        /// The nine outputs follow the parameter list of SetSignerDetails in the same order. Each
        /// BSTR is copied into a managed string and freed by the marshaler.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(19))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetSignerDetails([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] out string Name, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string OrgUnit, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string Organization, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string City, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string State, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string Country, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string eMailID, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string Location, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string lpReserved);

        /// <summary>
        /// Every default is 0, so a bare SetSignPreferences() sends four zeros. To set a single
        /// flag, use a named argument: SetSignPreferences(LockLocationFld: 1) sends 0,0,0,1. The Ex
        /// form drops both reserved slots, so the positional call (1, 1) means LocationRequired=1,
        /// LockLocationFld=1 there, but sReserved=1, LocationRequired=1 here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(20))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetSignPreferences([global::System.Runtime.InteropServices.InAttribute()] short sReserved = (short)(0), [global::System.Runtime.InteropServices.InAttribute()] short LocationRequired = (short)(0), [global::System.Runtime.InteropServices.InAttribute()] short sReserved1 = (short)(0), [global::System.Runtime.InteropServices.InAttribute()] short LockLocationFld = (short)(0));

        /// <summary>
        /// PenColor is an OLE_COLOR held in a uint with the layout 0x00BBGGRR, so the default 0 is
        /// black and pure red is 0x000000FF. A call with no arguments sends 0,1,1,1,0,0,0. Because
        /// sReserved is the fifth argument, a positional list written for the Ex form shifts by one
        /// here: (c,1,1,1,1,0) sets sReserved=1 and ShowLocation=0.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(21))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetSignAppearanceOptions([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")] uint PenColor = (uint)(0), [global::System.Runtime.InteropServices.InAttribute()] short ShowName = (short)(1), [global::System.Runtime.InteropServices.InAttribute()] short ShowDate = (short)(1), [global::System.Runtime.InteropServices.InAttribute()] short ShowLogo = (short)(1), [global::System.Runtime.InteropServices.InAttribute()] short sReserved = (short)(0), [global::System.Runtime.InteropServices.InAttribute()] short ShowLocation = (short)(0), [global::System.Runtime.InteropServices.InAttribute()] short ShowLabels = (short)(0));

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(22))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        short GetDocStatus();

        /// <summary>
        /// Here the sizes come before the file type, the reverse of SaveToFile, and none of the
        /// four parameters is optional. The image arrives as a BSTR converted to a managed string;
        /// the signature does not describe its encoding.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(23))]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetImageData([global::System.Runtime.InteropServices.InAttribute()] int nWidth, [global::System.Runtime.InteropServices.InAttribute()] int nHeight, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.ComAliasNameAttribute("eSign.FILETYPE")] FILETYPE FILETYPE, [global::System.Runtime.InteropServices.InAttribute()] int ImageQuality);

        /// <summary>
        /// Takes the same arguments as GetImageData, but the result is a SAFEARRAY exposed as
        /// System.Array, so its element type is known only at run time. Check the array's type
        /// before casting it, for example to byte[].
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(24))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        global::System.Array GetImageBytes([global::System.Runtime.InteropServices.InAttribute()] int nWidth, [global::System.Runtime.InteropServices.InAttribute()] int nHeight, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.ComAliasNameAttribute("eSign.FILETYPE")] FILETYPE FILETYPE, [global::System.Runtime.InteropServices.InAttribute()] int ImageQuality);

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(26))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GenerateSignFile();

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(28))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int DeleteSignFile();

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(29))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ReceiveSignFromFile();

        [global::System.Runtime.InteropServices.DispIdAttribute((int)(30))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetObjHandle([global::System.Runtime.InteropServices.InAttribute()] int ObjHandle);

        /// <summary>
        /// Takes the first eight fields of SetSignerDetails, with the same order and optional
        /// markings, and drops lpReserved. A call written for the longer form compiles here only if
        /// it stops at Location.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(31))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        short SetSignerDetailsEx([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string OrgUnit, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Organization, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string City, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string State, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Country, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string eMailID, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Location);

        /// <summary>
        /// Read-back form with the same eight outputs as the first eight of GetSignerDetails; each
        /// BSTR is converted to a managed string and freed by the marshaler.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(32))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetSignerDetailsEx([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] out string Name, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string OrgUnit, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string Organization, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string City, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string State, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string Country, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string eMailID, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.OptionalAttribute()] out string Location);

        /// <summary>
        /// Keeps the two named flags of SetSignPreferences and drops both reserved slots, so
        /// SetSignPreferencesEx(1, 0) means LocationRequired=1, LockLocationFld=0. Both default to
        /// 0.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(33))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetSignPreferencesEx([global::System.Runtime.InteropServices.InAttribute()] short LocationRequired = (short)(0), [global::System.Runtime.InteropServices.InAttribute()] short LockLocationFld = (short)(0));

        /// <summary>
        /// Uses the same defaults as SetSignAppearanceOptions but has no sReserved. ShowLocation is
        /// therefore the fifth argument here and the sixth there, and a call with no arguments
        /// sends 0,1,1,1,0,0.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(34))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetSignAppearanceOptionsEx([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")] uint PenColor = (uint)(0), [global::System.Runtime.InteropServices.InAttribute()] short ShowName = (short)(1), [global::System.Runtime.InteropServices.InAttribute()] short ShowDate = (short)(1), [global::System.Runtime.InteropServices.InAttribute()] short ShowLogo = (short)(1), [global::System.Runtime.InteropServices.InAttribute()] short ShowLocation = (short)(0), [global::System.Runtime.InteropServices.InAttribute()] short ShowLabels = (short)(0));

        /// <summary>
        /// Returns GetSignAppearances without bReserved, so Labels is the fifth output here but the
        /// sixth in the longer form.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(35))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetSignAppearancesEx(out int Date, out int Location, out int Logo, out int Name, out int Labels);

        /// <summary>
        /// Keeps SignerName, Location and the int Date of GetSignInfo and drops the bReserved
        /// string, so Date moves from the fourth out argument to the third.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(36))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetSignInfoEx([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, out int Date);

        /// <summary>
        /// The text goes one way as a BSTR and nothing comes back; a rejection by the server
        /// surfaces as an exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(37))]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetAffirmationText([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string AffirmationText);

        /// <summary>
        /// The BSTR result becomes a managed string, and a null BSTR arrives as null.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute((int)(38))]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetThumbprint();
    }
}

namespace eSign
{

    /// <summary>
    /// Because the class is ComImport with a CLSID and ClassInterfaceType.None, new
    /// eSignCardClass() asks COM to create the object registered under that CLSID and returns a
    /// runtime callable wrapper. If no class is registered under it, creation throws COMException.
    /// Members are extern, so Show runs in the COM object, and DispId 1 identifies it to late-bound
    /// callers.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("79BA7287-37E8-11D5-AE5B-0050BAD438CD")]
    public class eSignCardClass : _eSignCard, eSignCard
    {
        /// <summary>
        /// Method Show (ID 1)
        /// </summary>
        /// <remarks>
        /// This method does not return a value.
        /// </remarks>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1)]
        public virtual extern void Show();
    }
}
