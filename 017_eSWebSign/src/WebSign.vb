Imports System.Runtime.InteropServices
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' The ProgId attribute gives COM callers a name under which they can create this class.
''' </summary>
<ProgId("eSWebSign.WebSign")> Public Class WebSign
    Private Const LEVEL1_SIGNTYPE As Byte = &H1
    Private RegNo As Integer
    ''' <summary>
    ''' The argument order is swapped when passing on: the form text is hashed and the signature
    ''' string is decoded, always checked against sign type 1.
    ''' </summary>
    Public Function VerifyDocument(ByVal FormString As String, ByVal eSignStr As String) As Short
        VerifyDocument = VerifyDocument1(eSignStr, FormString, LEVEL1_SIGNTYPE)
    End Function
    Private Declare Function GetTickCount Lib "kernel32" () As Integer
    Private m_FormString As String

    Private Sub Class_Initialize()

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize()
    End Sub
    ''' <summary>
    ''' Returns 0 when the MD5 of the content's UTF-16LE bytes equals bytes 49–64 of the decrypted
    ''' packet. It returns 1 when they differ, 2 when byte 81 differs from HVersion, and 3 when the
    ''' stored hash is all zeros. It returns 4 for an empty signature, a failed MD5 context or any
    ''' runtime error, such as a packet shorter than 82 bytes.
    ''' </summary>
    Private Function VerifyDocument1(ByRef SignString As String, ByRef ContentString As String, ByRef HVersion As Byte) As Short
        On Error GoTo errHnd
        Dim signpack() As Byte
        Dim bMatch As Boolean
        Dim eSignVersion As Byte
        Dim ContentMD5() As Byte
        ReDim ContentMD5(15)
        Dim ContextMD5Index As Integer
        Dim ByteIndex As Short
        Dim SignHex As String
        Dim ContentHex As String
        If (SignString <> vbNullString) Then
            signpack = GetDataFromBase64String(SignString)

            Const SignKey As String = "YOUR_SIGN_KEY"
            Dim KeyBytes() As Byte
            KeyBytes = System.Text.Encoding.Unicode.GetBytes(SignKey)

            ' The last argument is the count of whole 8-byte blocks; e.g. a 96-byte packet gives
            ' 12.
            Decrypt(KeyBytes(0), UBound(KeyBytes) + 1, signpack, (UBound(signpack) + 1) \ 8)

            eSignVersion = signpack(81)

            If (eSignVersion = HVersion) Then

                ' The context is created, updated, finalized and then destroyed in that order;
                ' zero means creation failed.
                ContextMD5Index = MD5_Create()
                If (ContextMD5Index = 0) Then
                    VerifyDocument1 = 4
                    Exit Function
                End If

                ' An empty content string is hashed as zero bytes.
                If (ContentString <> vbNullString) Then
                    Dim Bytes() As Byte
                    Bytes = System.Text.Encoding.Unicode.GetBytes(ContentString)
                    MD5_Update(ContextMD5Index, Bytes, UBound(Bytes) + 1)
                End If
                MD5_Final(ContentMD5, ContextMD5Index)
                MD5_Destroy(ContextMD5Index)

                bMatch = True
                ' Checked before the match result, so an all-zero stored hash reports 3 and never
                ' 0 or 1.
                Dim bNoHash As Boolean = True
                For ByteIndex = 0 To 15
                    bMatch = bMatch And (ContentMD5(ByteIndex) = signpack(ByteIndex + 49))

                    bNoHash = bNoHash And (signpack(ByteIndex + 49) = 0)
                    SignHex = SignHex & VB6.Format(Hex(signpack(ByteIndex + 49)), "@@")
                    ContentHex = ContentHex & VB6.Format(Hex(ContentMD5(ByteIndex)), "@@")
                Next

                If (bNoHash = True) Then
                    VerifyDocument1 = 3
                ElseIf (bMatch) Then
                    VerifyDocument1 = 0
                Else
                    VerifyDocument1 = 1
                End If
            Else
                VerifyDocument1 = 2 '署名バージョン不一致
            End If
        Else
            VerifyDocument1 = 4
        End If
        SignHex = Replace(SignHex, " ", "0")
        ContentHex = Replace(ContentHex, " ", "0")
        Exit Function

errHnd:
        VerifyDocument1 = 4
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty string, otherwise the decoded bytes.
    ''' </summary>
    Public Function DecodeBase64String(ByRef basestr As String) As Byte()
        If (basestr <> vbNullString) Then
            DecodeBase64String = GetDataFromBase64String(basestr)
        End If
    End Function

    ''' <summary>
    ''' Decodes the Base64 image text and writes the bytes to ImageFilename, replacing any existing
    ''' file; any error closes file number 1 and returns False.
    ''' </summary>
    Public Function CreateImageFile(ByRef ImageFilename As String, ByRef ImageString As String) As Boolean
        On Error GoTo errHnd
        Dim bytes() As Byte
        bytes = DecodeBase64String(ImageString)

        System.IO.File.Delete(ImageFilename)
        FileOpen(1, ImageFilename, OpenMode.Binary)
        FilePut(1, bytes)
        FileClose(1)

        CreateImageFile = True
        Exit Function

errHnd:
        FileClose(1)
        CreateImageFile = False

    End Function

End Class
