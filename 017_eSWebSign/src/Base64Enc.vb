Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module Base64Enc
    Declare Function MD5_Create Lib "ESutil.dll" () As Integer
    Declare Sub MD5_Update Lib "ESutil.dll" (ByVal context As Integer, ByVal Data() As Byte, ByVal DataLen As Integer)
    Declare Sub MD5_Final Lib "ESutil.dll" (ByVal MD5Digest() As Byte, ByVal context As Integer)
    Declare Sub MD5_Reset Lib "ESutil.dll" (ByVal context As Integer)
    Declare Sub MD5_Destroy Lib "ESutil.dll" (ByVal context As Integer)
    Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef lpvDest() As Byte, ByRef lpvSource() As Byte, ByVal cbCopy As Integer)
    Declare Sub Encrypt Lib "ESutil.dll" (ByRef Key As Byte, ByVal kl As Integer, ByVal Data() As Byte, ByVal nb As Integer)
    Declare Sub Decrypt Lib "ESutil.dll" (ByRef Key As Byte, ByVal kl As Integer, ByVal Data() As Byte, ByVal nb As Integer)
    ''' <summary>
    ''' Lookup table from 6-bit value to Base64 character; index 64 holds the "=" padding character,
    ''' so it has 65 entries, and InitBase64Index fills it on first use.
    ''' </summary>
    Private Base64Index(64) As String
    ''' <summary>
    ''' Encodes each full 3-byte group as four characters, then encodes the one or two leftover
    ''' bytes with "=" padding; e.g. 5 bytes give one full group plus a 2-byte tail, 8 characters in
    ''' all.
    ''' </summary>
    Function GetBase64String(ByRef TheseBytes() As Byte) As String
        Dim i As Integer, NumBytes As Integer
        Dim TmpRet As String
        ' The first entry is "A" only after the table is filled, so the first call fills it.
        If Base64Index(0) <> "A" Then InitBase64Index()
        NumBytes = UBound(TheseBytes) + 1
        For i = 0 To (NumBytes \ 3) - 1
            TmpRet = TmpRet & Process24bitPacket(TheseBytes(3 * i), TheseBytes(3 * i + 1), TheseBytes(3 * i + 2))
        Next i
        Select Case NumBytes Mod 3
            Case 1
                TmpRet = TmpRet & Process8bitPacket(TheseBytes(NumBytes - 1))
            Case 2
                TmpRet = TmpRet & Process16bitPacket(TheseBytes(NumBytes - 2), TheseBytes(NumBytes - 1))
            Case Else
        End Select

        GetBase64String = TmpRet

    End Function
    ''' <summary>
    ''' Splits 24 bits into four 6-bit indexes by masking and shifting; e.g. bytes 77, 97, 110 give
    ''' 19, 22, 5, 46, which is "TWFu".
    ''' </summary>
    Private Function Process24bitPacket(ByRef b1 As Byte, ByRef b2 As Byte, ByRef b3 As Byte) As String
        Dim SixBits1 As Int16, SixBits2 As Int16, SixBits3 As Int16, SixBits4 As Int16
        Dim tmpRet As String

        SixBits1 = (252 And b1) \ 4
        tmpRet = Base64Index(SixBits1)
        SixBits2 = ((3 And b1) * 16) + ((240 And b2) \ 16)
        tmpRet = tmpRet & Base64Index(SixBits2)
        SixBits3 = ((15 And b2) * 4) + ((192 And b3) \ 64)
        tmpRet = tmpRet & Base64Index(SixBits3)
        SixBits4 = 63 And b3
        tmpRet = tmpRet & Base64Index(SixBits4)
        Process24bitPacket = tmpRet
    End Function
    Private Function Process16bitPacket(ByRef b1 As Byte, ByRef b2 As Byte) As String
        Dim SixBits1 As Int16, SixBits2 As Int16, SixBits3 As Int16, SixBits4 As Int16
        Dim tmpRet As String

        SixBits1 = (252 And b1) \ 4
        tmpRet = Base64Index(SixBits1)
        SixBits2 = ((3 And b1) * 16) + ((240 And b2) \ 16)
        tmpRet = tmpRet & Base64Index(SixBits2)
        ' Only the low four bits of b2 remain here, shifted left two, so the third digit's bottom
        ' two bits are zero.
        SixBits3 = ((15 And b2) * 4)
        tmpRet = tmpRet & Base64Index(SixBits3)
        tmpRet = tmpRet & Base64Index(64)
        Process16bitPacket = tmpRet
    End Function
    Private Function Process8bitPacket(ByRef b1 As Byte) As String
        Dim SixBits1 As Int16, SixBits2 As Int16
        Dim tmpRet As String

        SixBits1 = (252 And b1) \ 4
        tmpRet = Base64Index(SixBits1)
        ' The low two bits of b1 become the top of the second digit, and the rest of that digit is
        ' zero.
        SixBits2 = ((3 And b1) * 16)
        tmpRet = tmpRet & Base64Index(SixBits2)
        tmpRet = tmpRet & Base64Index(64) & Base64Index(64)
        Process8bitPacket = tmpRet
    End Function
    Private Sub InitBase64Index()
        Dim i As Int16
        For i = 0 To 25
            Base64Index(i) = Chr(65 + i)
            Base64Index(i + 26) = Chr(97 + i)
        Next i
        For i = 0 To 9
            Base64Index(52 + i) = Chr(48 + i)
        Next i
        Base64Index(62) = "+"
        Base64Index(63) = "/"
        Base64Index(64) = "="
    End Sub
    ''' <summary>
    ''' Maps each character to a 6-bit value, rebuilds three bytes from each group of four values,
    ''' then drops one byte for each trailing "=".
    ''' </summary>
    Function GetDataFromBase64String(ByRef Base64Str As String) As Byte()
        Dim Digits() As Byte
        Dim tmpDigits() As Byte
        Dim tmpRet() As Byte
        Dim i As Integer, j As Integer, k As Integer, ByteCount As Integer

        Dim NumBytes As Integer
        If Base64Index(0) <> "A" Then InitBase64Index()

        tmpDigits = System.Text.Encoding.Unicode.GetBytes(Base64Str)
        ByteCount = (UBound(tmpDigits) + 1) / 2
        ReDim Digits(ByteCount - 1)

        ' Stepping by 2 reads only the low byte of each UTF-16LE character; characters outside the
        ' alphabet leave their digit at 0.
        For i = 0 To UBound(tmpDigits) Step 2
            If tmpDigits(i) >= 65 And tmpDigits(i) <= 90 Then
                Digits(i / 2) = tmpDigits(i) - 65
            ElseIf tmpDigits(i) >= 97 And tmpDigits(i) <= 122 Then
                ' 'a' (97) minus 71 gives 26, and '0' (48) plus 4 gives 52, matching the encoding
                ' table.
                Digits(i / 2) = tmpDigits(i) - 71
            ElseIf tmpDigits(i) >= 48 And tmpDigits(i) <= 57 Then
                Digits(i / 2) = tmpDigits(i) + 4
            ElseIf tmpDigits(i) = 43 Then
                Digits(i / 2) = 62
            ElseIf tmpDigits(i) = 47 Then
                Digits(i / 2) = 63
            ElseIf tmpDigits(i) = 61 Then
                Digits(i / 2) = 64
            End If
        Next i
        ' Each four characters yield three bytes before trimming, e.g. 8 characters give 6.
        NumBytes = ByteCount * 0.75
        ReDim tmpRet(NumBytes - 1)
        j = 0
        For i = 0 To ByteCount - 1 Step 4
            ' Padding digits hold 64, whose masked bits are all zero, so they add nothing to the
            ' rebuilt bytes.
            tmpRet(j) = ((Digits(i) And 63) * 4) + ((Digits(i + 1) And 48) \ 16)
            tmpRet(j + 1) = ((Digits(i + 1) And 15) * 16) + ((Digits(i + 2) And 60) \ 4)
            tmpRet(j + 2) = ((Digits(i + 2) And 3) * 64) + (Digits(i + 3) And 63)
            j = j + 3
        Next i
        Dim iEnd As Integer
        ' Two trailing "=" drop two bytes and one drops one; e.g. "TQ==" decodes to 3 bytes,
        ' trimmed to the single byte 77.
        If ByteCount > 0 Then iEnd = IIf(Digits(ByteCount - 1) = 64, IIf(Digits(ByteCount - 2) = 64, 2, 1), 0)
        If iEnd Then
            ReDim Preserve tmpRet(NumBytes - 1 - iEnd)
        End If
        GetDataFromBase64String = VB6.CopyArray(tmpRet)
    End Function
End Module
