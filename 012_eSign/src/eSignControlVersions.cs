/*
 * Declares the managed view of a COM signing control as a chain of six interface versions, v5
 * through v10, with each version after v5 inheriting the one before it and carrying its own
 * interface identifier. Casting a runtime-callable wrapper to one of them issues a QueryInterface
 * for that identifier, and the cast fails with InvalidCastException if the object lacks that
 * version. Versions re-list members of their base because the runtime builds an imported
 * interface's vtable only from the members it declares, in declaration order, so reordering,
 * inserting or removing one shifts every later slot. Late-bound callers reach the same members by
 * DispId, so those numbers must not change. An enum of four signing-method values follows the
 * interfaces.
 */
namespace eSign {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// _eSignControl Interface
    /// </summary>
    [Guid("5F2E9A60-427D-4E9E-8A0D-8547A2C5B670")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    public interface eSignControl___v10 : eSignControl___v9 {
        
        /// <summary>
        /// Write-only: no getter is declared, so C# code cannot read AppID back through this
        /// interface and must keep its own copy. The value crosses as a BSTR. As the first member
        /// declared in v10, its setter takes the first slot after the IUnknown and IDispatch
        /// entries that a dual interface starts with.
        /// </summary>
        [DispId(1)]
        string AppID {
            // This mirrors the AppID setter, which has DispId 1.
            [DispId(1)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        ///  Shows the floating sign panel
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartSign();
        
        /// <summary>
        /// Takes and returns nothing, so its outcome shows only as a change in the control or as an
        /// exception. No member here uses PreserveSig, so a failing HRESULT from any call is raised
        /// as a COMException.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDetails();
        
        /// <summary>
        /// The marshaler turns the returned BSTR into a managed string and frees the native buffer.
        /// A null BSTR from the control arrives as null, so check for it before use.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSignData();
        
        /// <summary>
        /// Returns four values and takes no input; any value the caller puts in the variables
        /// beforehand is ignored. The three strings are converted from BSTRs, and Date comes back
        /// as a plain 32-bit int whose encoding this declaration does not define.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignInfo([MarshalAs(UnmanagedType.BStr)] [Out()] out string SignerName, [MarshalAs(UnmanagedType.BStr)] [Out()] out string Location, [MarshalAs(UnmanagedType.BStr)] [Out()] out string bReserved, [Out()] out int Date);
        
        /// <summary>
        /// The result is a raw int with no value mapping declared here. Compare it against the
        /// codes the control defines rather than treating it as a bool.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int IsSigned();
        
        /// <summary>
        ///  Entry point for signing. This is the method that has to be called to provide sign details from UI command line or script.  Recommended to use VB script for command line signing
        /// </summary>
        /// <param name="SignData">
        ///  Token received from SIGNServer. Or pass a empty string to sign an PDF document without signing workflow.  If no token is passed to sign a PDF the chosen aplpearance needs to be set by control methods (SetSignAppearanceOptions), if passing an workflow token the appearance is set in backend
        /// </param>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OpenSign([In()] [MarshalAs(UnmanagedType.BStr)] string SignData);
        
        /// <summary>
        ///  Appends signature to the opened PDF document
        /// </summary>
        /// <returns>
        ///  xml message with status and meassage. Successfull if status = 0 otherwise not successfull.
        /// </returns>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSign();
        
        /// <summary>
        /// Parameterless and void, so a failure is reported to the caller only as an exception
        /// raised from the HRESULT.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearSign();
        
        /// <summary>
        ///  Gets the types of visibility options active for the signature. This is determined by the signing workflow parameter
        /// </summary>
        /// <param name="Date">
        ///  =0 not visible =1 visible
        /// </param>
        /// <param name="Location">
        ///  =0 not visible =1 visible
        /// </param>
        /// <param name="Logo">
        ///  =0 not visible =1 visible
        /// </param>
        /// <param name="Name">
        ///  =0 not visible =1 visible
        /// </param>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignAppearances([Out()] out int Date, [Out()] out int Location, [Out()] out int Logo, [Out()] out int Name, [Out()] out int bReserved, [Out()] out int Labels);
        
        /// <summary>
        /// Read-only, unlike AppID, TagData, HashType and HashData, which are write-only. Assigning
        /// to it will not compile.
        /// </summary>
        [DispId(11)]
        string eSignID {
            // The getter returns a BSTR, and a null result from the control becomes a null managed
            // string.
            [DispId(11)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Write-only, like AppID. The value set here cannot be read back through this interface.
        /// </summary>
        [DispId(12)]
        string TagData {
            // Marshaled one way as an [In] BSTR, so changes the control makes to its copy never
            // reach the caller's string.
            [DispId(12)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Takes a value of the _HashType enum. There is no getter, so the hash type currently set
        /// cannot be queried here.
        /// </summary>
        [DispId(13)]
        _HashType HashType {
            // Enum values cross by their underlying integer, so the numeric values of the
            // _HashType members must match what the control expects.
            [DispId(13)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Write-only string declared next to HashType. The interface itself does not link the two
        /// or check that they agree.
        /// </summary>
        [DispId(14)]
        string HashData {
            // Passing null sends a null BSTR pointer, not an empty string.
            [DispId(14)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        ///  Validate signatures in the PDF document. The valdidation is done in the backend SignServer
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int VerifyDocument();
        
        /// <summary>
        ///  Save the opened PDF document to image format.  works for PDFDocuments only otherwise error message
        /// </summary>
        /// <param name="FileName">
        ///  The image file name. It is Mandatory that image file name should have a image extension such as 'test.png' 'or test.jpg etc.
        /// </param>
        /// <param name="FILETYPE">
        ///  Always FILETYPE_PNG
        /// </param>
        /// <param name="nWidth">
        ///  Ouput image width property. Recommended to set width value as -1 to maintain the aspect ratio proportionals to hight
        /// </param>
        /// <param name="nHeight">
        ///  Output image height property
        /// </param>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveToFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] [ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [In()] [Optional()] int nWidth, [In()] [Optional()] int nHeight, [In()] [Optional()] int ImageQuality);
        
        /// <summary>
        ///  return parent of this object
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetParent();
        
        /// <summary>
        /// Only Name is required. The eight strings after it carry [Optional] without a default
        /// value, so C# passes null for any that are omitted, and null marshals as a null BSTR. The
        /// short result is a status code whose values are not defined here. GetSignerDetails
        /// returns the same nine fields in the same order.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short SetSignerDetails([In()] [MarshalAs(UnmanagedType.BStr)] string Name, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string OrgUnit, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Organization, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string City, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string State, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Country, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string eMailID, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Location, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string lpReserved);
        
        /// <summary>
        /// Returns the nine signer fields in the order SetSignerDetails takes them, each as an out
        /// BSTR converted to a managed string. Use out discards (out _) for fields the caller does
        /// not need.
        /// </summary>
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignerDetails([MarshalAs(UnmanagedType.BStr)] [Out()] out string Name, [MarshalAs(UnmanagedType.BStr)] [Optional()] [Out()] out string OrgUnit, [MarshalAs(UnmanagedType.BStr)] [Optional()] [Out()] out string Organization, [MarshalAs(UnmanagedType.BStr)] [Optional()] [Out()] out string City, [MarshalAs(UnmanagedType.BStr)] [Optional()] [Out()] out string State, [MarshalAs(UnmanagedType.BStr)] [Optional()] [Out()] out string Country, [MarshalAs(UnmanagedType.BStr)] [Optional()] [Out()] out string eMailID, [MarshalAs(UnmanagedType.BStr)] [Optional()] [Out()] out string Location, [MarshalAs(UnmanagedType.BStr)] [Optional()] [Out()] out string lpReserved);
        
        /// <summary>
        /// All four shorts default to 0, so a call with no arguments sends zero for every
        /// preference. Arguments are positional across COM: setting only LockLocationFld from C#
        /// needs a named argument, or the value lands in an earlier slot.
        /// </summary>
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetSignPreferences([In()] short sReserved = ((short)(0)), [In()] short LocationRequired = ((short)(0)), [In()] short sReserved1 = ((short)(0)), [In()] short LockLocationFld = ((short)(0)));
        
        /// <summary>
        /// Called with no arguments, it sends PenColor 0 (black), Name, Date and Logo as 1, and
        /// Location and Labels as 0. PenColor is an OLE_COLOR laid out like a COLORREF, 0x00BBGGRR,
        /// so pure red is 0x000000FF and not 0xFF0000. The order here is Name, Date, Logo,
        /// reserved, Location, Labels, while GetSignAppearances returns Date, Location, Logo, Name,
        /// reserved, Labels. Values must not be copied between the two by position.
        /// </summary>
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetSignAppearanceOptions([In()] [ComAliasName("stdole.OLE_COLOR")] uint PenColor = ((uint)(0)), [In()] short ShowName = ((short)(1)), [In()] short ShowDate = ((short)(1)), [In()] short ShowLogo = ((short)(1)), [In()] short sReserved = ((short)(0)), [In()] short ShowLocation = ((short)(0)), [In()] short ShowLabels = ((short)(0)));
        
        /// <summary>
        /// Returns a short status for the open document. The meaning of each value comes from the
        /// control, not from this declaration.
        /// </summary>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short GetDocStatus();
        
        /// <summary>
        /// Takes the same four inputs as GetImageBytes but returns one BSTR string instead of an
        /// array. All four arguments are required here, while in SaveToFile width, height and
        /// quality are optional.
        /// </summary>
        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetImageData([In()] int nWidth, [In()] int nHeight, [In()] [ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [In()] int ImageQuality);
        
        /// <summary>
        /// System.Array is marshaled from a SAFEARRAY whose element type is known only at run time.
        /// Callers should check the actual type, for example that it is byte[], before casting. A
        /// null return arrives as null.
        /// </summary>
        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Array GetImageBytes([In()] int nWidth, [In()] int nHeight, [In()] [ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [In()] int ImageQuality);
        
        /// <summary>
        /// Returns an int status with no meaning defined here. The DispIds skip 25 here and 27
        /// after this method, so late-bound callers must use these exact numbers rather than count
        /// members.
        /// </summary>
        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GenerateSignFile();
        
        /// <summary>
        /// Parameterless and returns an int status, like GenerateSignFile and ReceiveSignFromFile
        /// on either side of it.
        /// </summary>
        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int DeleteSignFile();
        
        /// <summary>
        /// Declared after DeleteSignFile, so its vtable slot comes right after that method's.
        /// Moving it would change which native method a call reaches.
        /// </summary>
        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int ReceiveSignFromFile();
        
        /// <summary>
        /// DispId 30 appears nowhere in the base interfaces; it is what v10 adds to the chain.
        /// ObjHandle is passed by value as a 32-bit int. The method returns nothing, so a rejected
        /// handle can be reported only through an exception.
        /// </summary>
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetObjHandle([In()] int ObjHandle);
    }
    
    /// <summary>
    /// _eSignControl Interface
    /// </summary>
    [Guid("44712681-779B-11D5-AD8E-0050BAD43752")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    public interface eSignControl___v5 {
        
        /// <summary>
        ///  pintura license token string
        /// </summary>
        [DispId(1)]
        string AppID {
            // v5 is the root of the chain. This setter takes the first slot after IUnknown and
            // IDispatch, and the derived versions that re-list AppID keep it first so their shared
            // slots line up.
            [DispId(1)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        ///  Shows the floating sign panel
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartSign();
        
        /// <summary>
        /// Directly follows StartSign in every version of the interface. Each re-declaration
        /// depends on keeping that order.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDetails();
        
        /// <summary>
        /// A call through a v5 reference uses this slot. A call through a derived reference uses
        /// that interface's own re-declaration, which hides this one in C#.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSignData();
        
        /// <summary>
        /// The signature is the same in every version: three out BSTR strings and an out int.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignInfo([MarshalAs(UnmanagedType.BStr)] [Out()] out string SignerName, [MarshalAs(UnmanagedType.BStr)] [Out()] out string Location, [MarshalAs(UnmanagedType.BStr)] [Out()] out string bReserved, [Out()] out int Date);
        
        /// <summary>
        /// Raw int result; this file defines no mapping for its values.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int IsSigned();
        
        /// <summary>
        ///  Entry point for signing. This is the method that has to be called to provide sign details from UI command line or script.  Recommended to use VB script for command line signing
        /// </summary>
        /// <param name="SignData">
        ///  Token received from SIGNServer. Or pass a empty string to sign an PDF document without signing workflow.  If no token is passed to sign a PDF the chosen aplpearance needs to be set by control methods (SetSignAppearanceOptions), if passing an workflow token the appearance is set in backend
        /// </param>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OpenSign([In()] [MarshalAs(UnmanagedType.BStr)] string SignData);
        
        /// <summary>
        ///  Appends signature to the opened PDF document
        /// </summary>
        /// <returns>
        ///  xml message with status and meassage. Successfull if status = 0 otherwise not successfull.
        /// </returns>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSign();
        
        /// <summary>
        /// Void and parameterless. Its place between GetSign and GetSignAppearances fixes its slot
        /// in the v5 vtable.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearSign();
        
        /// <summary>
        ///  Gets the types of visibility options active for the signature. This is determined by the signing workflow parameter
        /// </summary>
        /// <param name="Date">
        ///  =0 not visible =1 visible
        /// </param>
        /// <param name="Location">
        ///  =0 not visible =1 visible
        /// </param>
        /// <param name="Logo">
        ///  =0 not visible =1 visible
        /// </param>
        /// <param name="Name">
        ///  =0 not visible =1 visible
        /// </param>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignAppearances([Out()] out int Date, [Out()] out int Location, [Out()] out int Logo, [Out()] out int Name, [Out()] out int bReserved, [Out()] out int Labels);
        
        /// <summary>
        ///  Workflow token ID
        /// </summary>
        [DispId(11)]
        string eSignID {
            // Only a getter is declared, so this id can be read from the control but not set
            // through this interface.
            [DispId(11)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        ///  Additional information. Optional. Saved as comment in PDF document while signing
        /// </summary>
        [DispId(12)]
        string TagData {
            // Setter only. The string is sent as an [In] BSTR and cannot be read back through this
            // interface.
            [DispId(12)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
    }
    
    /// <summary>
    /// _eSignControl Interface
    /// </summary>
    [Guid("C1EC54BE-68A4-42C0-82A5-B4BB53A6FC19")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    public interface eSignControl___v6 : eSignControl___v5 {
        
        /// <summary>
        /// v6 first repeats the whole v5 list, DispIds 1 to 12, in the same order, so those members
        /// keep the same relative slots before v6 appends its own.
        /// </summary>
        [DispId(1)]
        string AppID {
            // Same write-only setter as in v5, declared again so that it has a slot in v6's own
            // vtable.
            [DispId(1)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Re-declared in its v5 position, so a call through a v6 reference goes to v6's slot for
        /// it.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartSign();
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDetails();
        
        /// <summary>
        /// The string result is converted from a BSTR, and a null BSTR becomes null.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSignData();
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignInfo([MarshalAs(UnmanagedType.BStr)] [Out()] out string SignerName, [MarshalAs(UnmanagedType.BStr)] [Out()] out string Location, [MarshalAs(UnmanagedType.BStr)] [Out()] out string bReserved, [Out()] out int Date);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int IsSigned();
        
        /// <summary>
        /// The [In] BSTR argument is one way. Passing null sends a null pointer, which is not the
        /// same as the empty string the v10 notes describe.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OpenSign([In()] [MarshalAs(UnmanagedType.BStr)] string SignData);
        
        /// <summary>
        /// Returns a BSTR converted to a managed string. The status inside it has to be parsed by
        /// the caller; the marshaler does not check it.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSign();
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearSign();
        
        /// <summary>
        /// Six plain out ints, in the order Date, Location, Logo, Name, reserved, Labels.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignAppearances([Out()] out int Date, [Out()] out int Location, [Out()] out int Logo, [Out()] out int Name, [Out()] out int bReserved, [Out()] out int Labels);
        
        /// <summary>
        /// Getter only, at DispId 11, kept in the same place as in v5.
        /// </summary>
        [DispId(11)]
        string eSignID {
            [DispId(11)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Setter only, at DispId 12. It is the last member inherited from v5, so the v6 additions
        /// start right after it.
        /// </summary>
        [DispId(12)]
        string TagData {
            [DispId(12)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// First member v6 adds beyond v5, placed after TagData so the v5 part of the slot order
        /// stays intact.
        /// </summary>
        [DispId(13)]
        _HashType HashType {
            // Setter only. The enum value is passed as its integer.
            [DispId(13)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Second v6 addition. Like HashType, it has only a setter.
        /// </summary>
        [DispId(14)]
        string HashData {
            // [In] BSTR; a null string crosses as a null pointer.
            [DispId(14)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Last v6 addition. It returns a raw int from the control, with no mapping defined here.
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int VerifyDocument();
    }
    
    /// <summary>
    /// _eSignControl Interface
    /// </summary>
    [Guid("6F1C2BFB-7428-4119-A50A-C62CA82D32C0")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    public interface eSignControl___v7 : eSignControl___v6 {
        
        /// <summary>
        /// v7 repeats the full v6 list in order, DispIds 1 to 15, then appends SaveToFile and
        /// GetParent.
        /// </summary>
        [DispId(1)]
        string AppID {
            // Same write-only setter again, declared so that v7's vtable has its own slot for it.
            [DispId(1)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartSign();
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDetails();
        
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSignData();
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignInfo([MarshalAs(UnmanagedType.BStr)] [Out()] out string SignerName, [MarshalAs(UnmanagedType.BStr)] [Out()] out string Location, [MarshalAs(UnmanagedType.BStr)] [Out()] out string bReserved, [Out()] out int Date);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int IsSigned();
        
        /// <summary>
        /// Takes the token or an empty string as an [In] BSTR; nothing is returned to the caller.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OpenSign([In()] [MarshalAs(UnmanagedType.BStr)] string SignData);
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSign();
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearSign();
        
        /// <summary>
        /// Same six out ints as in v5 and v6. Only the names tie them to the ShowName, ShowDate and
        /// similar inputs of SetSignAppearanceOptions.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetSignAppearances([Out()] out int Date, [Out()] out int Location, [Out()] out int Logo, [Out()] out int Name, [Out()] out int bReserved, [Out()] out int Labels);
        
        [DispId(11)]
        string eSignID {
            [DispId(11)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(12)]
        string TagData {
            [DispId(12)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Still write-only here. Setting HashType through v7 or through v6 reaches the same
        /// property, by different vtable slots.
        /// </summary>
        [DispId(13)]
        _HashType HashType {
            [DispId(13)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(14)]
        string HashData {
            [DispId(14)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Last member v7 keeps from v6. Its two additions follow, so this slot keeps its position.
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int VerifyDocument();
        
        /// <summary>
        /// Added in v7. The three trailing ints are [Optional] with no default, so an omitted
        /// argument is sent as 0, not -1. To get the -1 width described on the v10 declaration,
        /// pass it explicitly. FILETYPE crosses as its enum integer.
        /// </summary>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveToFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] [ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [In()] [Optional()] int nWidth, [In()] [Optional()] int nHeight, [In()] [Optional()] int ImageQuality);
        
        /// <summary>
        /// Added in v7. The result is a VARIANT unwrapped to object, so check its runtime type
        /// before casting.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetParent();
    }
}
namespace eSign
{
    using System;

    /// <summary>
    /// The runtime supplies this interface from the registered COM object; it has no managed
    /// implementation. It is dual (FDual plus FDispatchable), so the object can be called through
    /// its vtable or through IDispatch using the DispIds below.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("01979AB8-31B2-46A5-B212-79D47B900B54")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface eSignControl___v8 : eSignControl___v7
    {
        /// <summary>
        /// v8 starts its own list at StartSign, not AppID, and declares only methods, no
        /// properties. Its vtable is built from this member onward.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        void StartSign();

        /// <summary>
        /// Keeps its place right after StartSign, as in every other version.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        void ShowDetails();

        /// <summary>
        /// Returns a BSTR converted to a managed string, or null when the control returns a null
        /// BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSignData();

        /// <summary>
        /// A C# out parameter already implies [Out], so these marshal the same way as the ones in
        /// v10 that carry the attribute explicitly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        void GetSignInfo([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string bReserved, out int Date);

        /// <summary>
        /// Raw int result, the same as in the earlier versions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        int IsSigned();

        /// <summary>
        /// Written here with [In] and BStr in bracket form; the argument is marshaled just as in
        /// the other versions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(7)]
        void OpenSign([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SignData);

        /// <summary>
        /// Returns the control's result string; null is possible if the control returns a null
        /// BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSign();

        /// <summary>
        /// Void and parameterless, still at DispId 9 between GetSign and GetSignAppearances.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        void ClearSign();

        /// <summary>
        /// No [Out] attribute is written, but out gives the same one-way return of all six ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(10)]
        void GetSignAppearances(out int Date, out int Location, out int Logo, out int Name, out int bReserved, out int Labels);

        /// <summary>
        /// The DispIds jump from 10 to 15 because v8 declares none of the members numbered 11 to
        /// 14. Late-bound calls look ids up by number, so the gap does not affect them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        int VerifyDocument();

        /// <summary>
        /// Same optional trailing ints as in v7. Omitted values are sent as 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        void SaveToFile([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional] int nWidth, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional] int nHeight, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional] int ImageQuality);

        /// <summary>
        /// Returns a VARIANT as object. Test the type before casting.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(17)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetParent();

        /// <summary>
        /// First interface in the chain to declare signer details, at DispId 18. GetSignerDetails
        /// returns the same nine-field order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(18)]
        short SetSignerDetails([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrgUnit, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Organization, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string City, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string State, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Country, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string eMailID, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Location, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string lpReserved);

        /// <summary>
        /// The nine out strings match SetSignerDetails field by field. Discards work for fields the
        /// caller does not need.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(19)]
        void GetSignerDetails([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Name, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string OrgUnit, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Organization, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string City, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string State, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Country, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string eMailID, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string lpReserved);

        /// <summary>
        /// First appearance of the sign preferences. All four shorts default to 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(20)]
        void SetSignPreferences([System.Runtime.InteropServices.In] short sReserved = 0, [System.Runtime.InteropServices.In] short LocationRequired = 0, [System.Runtime.InteropServices.In] short sReserved1 = 0, [System.Runtime.InteropServices.In] short LockLocationFld = 0);

        /// <summary>
        /// First appearance of the appearance options. The defaults match v10: black pen, with
        /// name, date and logo set to 1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(21)]
        void SetSignAppearanceOptions([System.Runtime.InteropServices.In][System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")] uint PenColor = 0u, [System.Runtime.InteropServices.In] short ShowName = 1, [System.Runtime.InteropServices.In] short ShowDate = 1, [System.Runtime.InteropServices.In] short ShowLogo = 1, [System.Runtime.InteropServices.In] short sReserved = 0, [System.Runtime.InteropServices.In] short ShowLocation = 0, [System.Runtime.InteropServices.In] short ShowLabels = 0);

        /// <summary>
        /// Short status of the open document. The values are defined by the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(22)]
        short GetDocStatus();
    }

    /// <summary>
    /// Extends v8 with image export and the three sign-file calls, DispIds 23 to 29. Every v8
    /// member is first listed again in the same order, so the shared slots line up and the new
    /// methods follow GetDocStatus.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("0A67DB9A-28AA-4BB5-BA1B-FB407E13B1A0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface eSignControl___v9 : eSignControl___v8
    {
        /// <summary>
        /// First slot of v9's own vtable after the IUnknown and IDispatch entries, as in v8.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        void StartSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        void ShowDetails();

        /// <summary>
        /// BSTR result becomes a managed string; a null BSTR becomes null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSignData();

        /// <summary>
        /// Four out values: three strings and an int Date.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        void GetSignInfo([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string SignerName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string bReserved, out int Date);

        /// <summary>
        /// Raw int result, the same as in the base versions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        int IsSigned();

        /// <summary>
        /// One-way [In] BSTR argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(7)]
        void OpenSign([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SignData);

        /// <summary>
        /// Returns the control's result string unparsed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSign();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        void ClearSign();

        /// <summary>
        /// The out order Date, Location, Logo, Name, reserved, Labels differs from the input order
        /// of SetSignAppearanceOptions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(10)]
        void GetSignAppearances(out int Date, out int Location, out int Logo, out int Name, out int bReserved, out int Labels);

        /// <summary>
        /// DispId 15 follows 10 directly, as in v8, because the property ids 11 to 14 are not
        /// declared in this interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        int VerifyDocument();

        /// <summary>
        /// Width, height and quality are optional here, but an omitted one is sent as 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        void SaveToFile([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional] int nWidth, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional] int nHeight, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional] int ImageQuality);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(17)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetParent();

        /// <summary>
        /// Only Name is required. Omitted optional strings are sent as null BSTRs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(18)]
        short SetSignerDetails([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrgUnit, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Organization, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string City, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string State, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Country, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string eMailID, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Location, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string lpReserved);

        /// <summary>
        /// Returns the nine signer fields in the setter's order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(19)]
        void GetSignerDetails([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Name, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string OrgUnit, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Organization, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string City, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string State, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Country, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string eMailID, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Location, [System.Runtime.InteropServices.Optional][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string lpReserved);

        /// <summary>
        /// Defaults of 0 for all four shorts. Use a named argument to set a later one alone.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(20)]
        void SetSignPreferences([System.Runtime.InteropServices.In] short sReserved = 0, [System.Runtime.InteropServices.In] short LocationRequired = 0, [System.Runtime.InteropServices.In] short sReserved1 = 0, [System.Runtime.InteropServices.In] short LockLocationFld = 0);

        /// <summary>
        /// The OLE_COLOR pen color uses the 0x00BBGGRR layout, and the show flags default to 1, 1,
        /// 1, 0, 0, 0 after the reserved slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(21)]
        void SetSignAppearanceOptions([System.Runtime.InteropServices.In][System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")] uint PenColor = 0u, [System.Runtime.InteropServices.In] short ShowName = 1, [System.Runtime.InteropServices.In] short ShowDate = 1, [System.Runtime.InteropServices.In] short ShowLogo = 1, [System.Runtime.InteropServices.In] short sReserved = 0, [System.Runtime.InteropServices.In] short ShowLocation = 0, [System.Runtime.InteropServices.In] short ShowLabels = 0);

        /// <summary>
        /// Last member carried over from v8. The v9 additions begin with the next declaration.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(22)]
        short GetDocStatus();

        /// <summary>
        /// First v9 addition. All four arguments are required, and FILETYPE is passed as its enum
        /// integer. The image comes back as a single BSTR string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(23)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetImageData([System.Runtime.InteropServices.In] int nWidth, [System.Runtime.InteropServices.In] int nHeight, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [System.Runtime.InteropServices.In] int ImageQuality);

        /// <summary>
        /// Returns a SAFEARRAY surfaced as System.Array. Check the element type before casting, and
        /// handle a null result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(24)]
        Array GetImageBytes([System.Runtime.InteropServices.In] int nWidth, [System.Runtime.InteropServices.In] int nHeight, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.ComAliasName("eSign.FILETYPE")] FILETYPE FILETYPE, [System.Runtime.InteropServices.In] int ImageQuality);

        /// <summary>
        /// Int status result. Its DispId of 26 leaves 25 unused in this interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(26)]
        int GenerateSignFile();

        /// <summary>
        /// DispId 28 follows 26, skipping 27. Late-bound callers must use the declared number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(28)]
        int DeleteSignFile();

        /// <summary>
        /// Last member of v9, so v10's SetObjHandle is the only DispId that v10 adds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(29)]
        int ReceiveSignFromFile();
    }

    /// <summary>
    /// Numbered 1 to 4 with no member at 0, so default(esSignedMethod) and any uninitialized field
    /// hold 0, which is not a named value. Code that switches on it needs a default branch. The
    /// Guid attribute gives the enum its identity in a type library.
    /// </summary>
    [System.Runtime.InteropServices.Guid("12F4A971-21DD-11D4-AE59-0050BAD438CD")]
    public enum esSignedMethod
    {
        /// <summary>
        /// Each value crosses COM as its integer, so these numbers must stay fixed for code on both
        /// sides to agree.
        /// </summary>
        esSignNow = 1,
        /// <summary>
        /// Fixed at 2, so the values continue in sequence from the first member.
        /// </summary>
        esStandardize = 2,
        /// <summary>
        /// Fixed at 3. Inserting a member above it without an explicit value would not renumber it,
        /// because every member states its number.
        /// </summary>
        esImportSign = 3,
        /// <summary>
        /// Highest value, 4. A value above it, like 0, matches no named member.
        /// </summary>
        esNoRestrict = 4
    }
}
