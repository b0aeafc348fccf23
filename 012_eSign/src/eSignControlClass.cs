/*
 * Declares a managed class for a COM-creatable control in which no member has a body. Constructing
 * it makes the runtime create the COM object registered under the class GUID, and each extern call
 * is forwarded to that object through the matching interface. Strings cross the boundary as BSTRs,
 * image bytes return as a SAFEARRAY-backed System.Array, and events arrive through the source
 * interface named in ComSourceInterfaces. The public members and the explicit v5, v6, v7, v10 and
 * IGrabber members all reach the same underlying COM object. The runtime wrapper holds that object
 * until the wrapper is collected or released.
 */
namespace eSign {
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("12F4A97E-21DD-11D4-AE59-0050BAD438CD")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfaces("eSign.__eSignControl\0\0")]
    public partial class eSignControlClass : _eSignControl, eSignControl, __eSignControl_Event, eSignControl___v5, eSignControl___v6, eSignControl___v7, IGrabber 
    {
        /// <summary>
        /// DispId 2 is the number late-bound IDispatch callers use for this member. It has to equal
        /// the control's own type library entry, because a mismatch sends script or dynamic callers
        /// to a different member, while calls made through the interface vtable never consult it.
        /// The signature does not preserve the HRESULT, so a failure reported by the control
        /// surfaces here as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual extern void StartSign();

        /// <summary>
        /// Takes and returns nothing, so a failure can reach the caller only as an exception raised
        /// from the returned HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        public virtual extern void ShowDetails();

        /// <summary>
        /// The BSTR the control returns is copied into a managed string and then freed by the
        /// marshaler, so the caller owns the result and has nothing to release.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetSignData();

        /// <summary>
        /// All four values are out parameters filled by the control. The three strings arrive as
        /// managed copies of BSTRs, and Date comes back as a plain 32-bit int whose encoding
        /// belongs to the control. GetSignInfoEx takes the same parameters without bReserved, so
        /// moving to it means dropping the third argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        public virtual extern void GetSignInfo([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string bReserved, out int Date);

        /// <summary>
        /// The control's int is returned unchanged. C# does not convert int to bool implicitly, so
        /// callers must compare it explicitly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        public virtual extern int IsSigned();

        /// <summary>
        /// The In attribute makes the string one-way: it is marshaled to a BSTR for the call, and
        /// any change the control makes is not copied back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(7)]
        public virtual extern void OpenSign([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SignData);

        /// <summary>
        /// This is a distinct dispatch member from GetSignData (DispId 8 here, 4 there), so a
        /// late-bound call by number reaches only this one. Like GetSignData, it hands back a
        /// managed copy of a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetSign();

        /// <summary>
        /// The v5, v6 and v7 interfaces each declare their own ClearSign, and every one of them
        /// reaches this same COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        public virtual extern void ClearSign();

        /// <summary>
        /// Returns six int outs in the order Date, Location, Logo, Name, bReserved, Labels. In
        /// GetSignAppearancesEx there is no bReserved, so Labels is the fifth out argument there
        /// rather than the sixth.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(10)]
        public virtual extern void GetSignAppearances(out int Date, out int Location, out int Logo, out int Name, out int bReserved, out int Labels);

        /// <summary>
        /// The int result is passed through unchanged. The v6 and v7 interfaces each carry their
        /// own VerifyDocument, which reach the same object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        public virtual extern int VerifyDocument();

        /// <summary>
        /// Parameter order differs from GetImageData and GetImageBytes: here the file type comes
        /// second, ahead of width and height, while those two take width, height, type, then
        /// quality. The last three are marked Optional, so an early-bound C# call that omits them
        /// sends 0 for each.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        public virtual extern void SaveToFile([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int nWidth, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int nHeight, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int ImageQuality);

        /// <summary>
        /// UnmanagedType.Struct on an object return means a VARIANT. The result is whatever the
        /// variant holds: a COM object wrapper, a boxed value, or null for an empty variant. Test
        /// its type before casting.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(17)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetParent();

        /// <summary>
        /// Only Name lacks the Optional marker, and the method returns a short from the control.
        /// SetSignerDetailsEx has the same first eight parameters and stops before lpReserved. For
        /// that reason a call with eight positional strings, such as (n, u, o, c, s, co, e, loc),
        /// compiles against either, but each is a separate dispatch member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(18)]
        public virtual extern short SetSignerDetails([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrgUnit, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Organization, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string City, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string State, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Country, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string eMailID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Location, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string lpReserved);

        /// <summary>
        /// Fills nine out strings, each a managed copy of a BSTR allocated by the control. A null
        /// BSTR arrives as null, so no field is guaranteed to hold text.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(19)]
        public virtual extern void GetSignerDetails([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Name, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string OrgUnit, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Organization, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string City, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string State, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Country, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string eMailID, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string lpReserved);

        /// <summary>
        /// Every argument defaults to 0 when omitted. Positions matter because sReserved and
        /// sReserved1 sit first and third: SetSignPreferences(0, 1) sets LocationRequired to 1, and
        /// SetSignPreferencesEx(1) does the same with those slots gone. Named arguments such as
        /// LocationRequired: 1 avoid the shift.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(20)]
        public virtual extern void SetSignPreferences([System.Runtime.InteropServices.In] short sReserved = 0, [System.Runtime.InteropServices.In] short LocationRequired = 0, [System.Runtime.InteropServices.In] short sReserved1 = 0, [System.Runtime.InteropServices.In] short LockLocationFld = 0);

        /// <summary>
        /// Omitted arguments take the defaults shown: PenColor 0; ShowName, ShowDate and ShowLogo
        /// 1; the rest 0. PenColor is an OLE_COLOR laid out as 0x00BBGGRR, so 0 is black and pure
        /// red is 0x000000FF. The fifth slot is sReserved here but ShowLocation in the Ex form. As
        /// a result, (c, 1, 1, 1, 1) sets ShowLocation through SetSignAppearanceOptionsEx but only
        /// sReserved through this method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(21)]
        public virtual extern void SetSignAppearanceOptions([System.Runtime.InteropServices.In, System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")] uint PenColor = 0u, [System.Runtime.InteropServices.In] short ShowName = 1, [System.Runtime.InteropServices.In] short ShowDate = 1, [System.Runtime.InteropServices.In] short ShowLogo = 1, [System.Runtime.InteropServices.In] short sReserved = 0, [System.Runtime.InteropServices.In] short ShowLocation = 0, [System.Runtime.InteropServices.In] short ShowLabels = 0);

        /// <summary>
        /// Returns the control's 16-bit short as is. Widening it to int keeps negative values, so
        /// comparisons still hold after a cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(22)]
        public virtual extern short GetDocStatus();

        /// <summary>
        /// Returns the image as a BSTR-marshaled string rather than as bytes. GetImageBytes takes
        /// the identical four arguments in the same order. Unlike in SaveToFile, none of them is
        /// optional here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(23)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetImageData([System.Runtime.InteropServices.In] int nWidth, [System.Runtime.InteropServices.In] int nHeight, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [System.Runtime.InteropServices.In] int ImageQuality);

        /// <summary>
        /// With no MarshalAs on the return, System.Array receives whatever SAFEARRAY the control
        /// produces, and its element type is known only at run time. Check the element type before
        /// casting, because a cast to the wrong array type throws InvalidCastException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(24)]
        public virtual extern System.Array GetImageBytes([System.Runtime.InteropServices.In] int nWidth, [System.Runtime.InteropServices.In] int nHeight, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [System.Runtime.InteropServices.In] int ImageQuality);

        /// <summary>
        /// Takes no arguments, so whatever it acts on is decided inside the control. The int it
        /// returns is passed through unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(26)]
        public virtual extern int GenerateSignFile();

        /// <summary>
        /// The dispatch numbers here are not contiguous (26, 28, 29). They must match the control's
        /// type library as they stand and must not be renumbered to close the gaps.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(28)]
        public virtual extern int DeleteSignFile();

        /// <summary>
        /// Like GenerateSignFile and DeleteSignFile, it takes no path argument and returns the
        /// control's int unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(29)]
        public virtual extern int ReceiveSignFromFile();

        /// <summary>
        /// The value is passed by value as a 32-bit int, so anything the caller holds must fit in
        /// Int32 before the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(30)]
        public virtual extern void SetObjHandle([System.Runtime.InteropServices.In] int ObjHandle);

        /// <summary>
        /// Takes the same leading parameters as SetSignerDetails but ends at Location. DispId 31
        /// makes it a separate late-bound member, so the choice between the two is a choice of
        /// dispatch member, not of overload.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(31)]
        public virtual extern short SetSignerDetailsEx([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrgUnit, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Organization, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string City, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string State, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Country, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string eMailID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Location);

        /// <summary>
        /// Fills eight out strings, the same eight that GetSignerDetails fills ahead of its ninth,
        /// lpReserved.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(32)]
        public virtual extern void GetSignerDetailsEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Name, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string OrgUnit, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Organization, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string City, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string State, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Country, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string eMailID, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location);

        /// <summary>
        /// Both values default to 0, so calling it with no arguments sends LocationRequired 0 and
        /// LockLocationFld 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(33)]
        public virtual extern void SetSignPreferencesEx([System.Runtime.InteropServices.In] short LocationRequired = 0, [System.Runtime.InteropServices.In] short LockLocationFld = 0);

        /// <summary>
        /// Defaults match SetSignAppearanceOptions for every shared parameter. With no reserved
        /// slot, the fifth argument here is ShowLocation and the sixth is ShowLabels.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(34)]
        public virtual extern void SetSignAppearanceOptionsEx([System.Runtime.InteropServices.In, System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")] uint PenColor = 0u, [System.Runtime.InteropServices.In] short ShowName = 1, [System.Runtime.InteropServices.In] short ShowDate = 1, [System.Runtime.InteropServices.In] short ShowLogo = 1, [System.Runtime.InteropServices.In] short ShowLocation = 0, [System.Runtime.InteropServices.In] short ShowLabels = 0);

        /// <summary>
        /// Returns five int outs with Labels fifth. The non-Ex form puts bReserved fifth and Labels
        /// sixth, so switching between them means rebuilding the argument list, not only renaming
        /// the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(35)]
        public virtual extern void GetSignAppearancesEx(out int Date, out int Location, out int Logo, out int Name, out int Labels);

        /// <summary>
        /// Returns three outs, SignerName, Location and Date. Date is last in both forms, but here
        /// it is the third argument rather than the fourth.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(36)]
        public virtual extern void GetSignInfoEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, out int Date);

        /// <summary>
        /// The string is one-way, marshaled to a BSTR for the call. A null string is sent as a null
        /// BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(37)]
        public virtual extern void SetAffirmationText([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string AffirmationText);

        /// <summary>
        /// Returns a managed copy of the BSTR from the control. The text's format is set by the
        /// control, not by this declaration.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(38)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetThumbprint();

        /// <summary>
        /// A set-only property: through v5 there is no getter, so a value written here cannot be
        /// read back from managed code through this interface.
        /// </summary>
        extern string eSign.eSignControl___v5.AppID {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// These explicit implementations repeat the public members for the v5, v6 and v7
        /// interfaces, and the properties for v10. When a shared member changes, all copies must
        /// change in step, or calls made through an interface will disagree with calls made on the
        /// class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v5.StartSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v5.ShowDetails();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string eSign.eSignControl___v5.GetSignData();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v5.GetSignInfo([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string bReserved, out int Date);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int eSign.eSignControl___v5.IsSigned();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v5.OpenSign([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SignData);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string eSign.eSignControl___v5.GetSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v5.ClearSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v5.GetSignAppearances(out int Date, out int Location, out int Logo, out int Name, out int bReserved, out int Labels);

        /// <summary>
        /// Get-only, returning a managed copy of a BSTR. None of the explicit eSignID members in
        /// this class has a setter.
        /// </summary>
        extern string eSign.eSignControl___v5.eSignID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }

        /// <summary>
        /// Write-only, like AppID. An explicit implementation cannot be seen on the class type, so
        /// C# must hold the control as eSignControl___v5, v6, v7 or v10 to assign it.
        /// </summary>
        extern string eSign.eSignControl___v5.TagData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        extern string eSign.eSignControl___v6.AppID {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v6.StartSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v6.ShowDetails();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string eSign.eSignControl___v6.GetSignData();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v6.GetSignInfo([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string bReserved, out int Date);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int eSign.eSignControl___v6.IsSigned();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v6.OpenSign([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SignData);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string eSign.eSignControl___v6.GetSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v6.ClearSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v6.GetSignAppearances(out int Date, out int Location, out int Logo, out int Name, out int bReserved, out int Labels);

        extern string eSign.eSignControl___v6.eSignID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }

        extern string eSign.eSignControl___v6.TagData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Takes a _HashType value, which crosses to COM as the enum's underlying integer. The
        /// property is write-only, so the current setting cannot be queried through it.
        /// </summary>
        extern _HashType eSign.eSignControl___v6.HashType {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// A write-only BSTR string next to HashType. These declarations do not enforce an order
        /// between setting HashType and HashData, because each setter is a separate call to the
        /// control.
        /// </summary>
        extern string eSign.eSignControl___v6.HashData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// This explicit v6 entry returns the same int form as the public VerifyDocument at DispId
        /// 15.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int eSign.eSignControl___v6.VerifyDocument();

        extern string eSign.eSignControl___v7.AppID {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v7.StartSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v7.ShowDetails();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string eSign.eSignControl___v7.GetSignData();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v7.GetSignInfo([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string bReserved, out int Date);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int eSign.eSignControl___v7.IsSigned();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v7.OpenSign([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SignData);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string eSign.eSignControl___v7.GetSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v7.ClearSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v7.GetSignAppearances(out int Date, out int Location, out int Logo, out int Name, out int bReserved, out int Labels);

        extern string eSign.eSignControl___v7.eSignID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }

        extern string eSign.eSignControl___v7.TagData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        extern _HashType eSign.eSignControl___v7.HashType {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In]
            set;
        }

        extern string eSign.eSignControl___v7.HashData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int eSign.eSignControl___v7.VerifyDocument();

        extern string eSign.eSignControl___v10.AppID {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        extern string eSign.eSignControl___v10.eSignID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }

        extern string eSign.eSignControl___v10.TagData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        extern _HashType eSign.eSignControl___v10.HashType {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In]
            set;
        }

        extern string eSign.eSignControl___v10.HashData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// In this class, SaveToFile and GetParent have explicit entries for v7 only, not for v5 or
        /// v6.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void eSign.eSignControl___v7.SaveToFile([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int nWidth, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int nHeight, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int ImageQuality);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        extern object eSign.eSignControl___v7.GetParent();

        /// <summary>
        /// IGrabber's GetParent has the same VARIANT return, so code that holds only an IGrabber
        /// reference can still reach the parent object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        extern object eSign.IGrabber.GetParent();

        /// <summary>
        /// NextFeed is passed by reference with both In and Out. The array is marshaled to a
        /// SAFEARRAY on entry, and whatever the control leaves there is marshaled back into the
        /// caller's variable. Re-read that variable after the call rather than relying on an
        /// earlier reference to the array.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GrabBytes([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Array NextFeed);

        /// <summary>
        /// Takes no arguments and returns nothing, so an error from the control can only surface as
        /// an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void FinishGrab();
    }
}
