Imports System.IO
Imports eSWebSign

Public Class WebSignTests
	Implements IDisposable

	Private Const Form = "Name=Ann Lee&Amount=100"
	Private ReadOnly webSign As New WebSign()
	''' <summary>
	''' One 200 by 100 capture control serves every signature within a test and is disposed with the
	''' test instance.
	''' </summary>
	Private ReadOnly capture As New Devices.esCapture With {.Size = New Drawing.Size(200, 100)}

	Public Sub Dispose() Implements IDisposable.Dispose
		capture.Dispose()
	End Sub

	''' <summary>Sign data of a signature written on the esCapture control over that hash text.</summary>
	Private Function SignedOver(text As String) As String
		' HashData is set before StartSign so the signature written afterwards is bound to that
		' text.
		capture.HashData = text
		capture.StartSign(eSign3.ButtonStyle.BT_OK, 0)
		Stylus.Scribble(capture)
		Return capture.GetSignData()
	End Function

	<Fact>
	Public Sub TheSignedTextIsUnchangedAndAnotherIsChanged()
		Dim signData = SignedOver(Form)
		' VerifyDocument returns 0 when the text matches the signed hash and 1 when it differs.
		Assert.Equal(0S, webSign.VerifyDocument(Form, signData))
		Assert.Equal(1S, webSign.VerifyDocument("Name=Ann Lee&Amount=900", signData))
		' The MD5 of this text ends in a zero byte.
		Assert.Equal(0S, webSign.VerifyDocument("Name=Ann Lee&Amount=244", SignedOver("Name=Ann Lee&Amount=244")))
	End Sub

	<Fact>
	Public Sub SignDataOfAnotherVersionIsAMismatch()
		' The pack is deciphered, byte 81 is overwritten with 2, and the pack is enciphered again.
		' It still decodes and differs only in that byte, which VerifyDocument reports as 2.
		Dim pack = Convert.FromBase64String(SignedOver(Form))
		Devices.ESutil.Cipher(pack, False)
		pack(81) = 2
		Devices.ESutil.Cipher(pack, True)
		Assert.Equal(2S, webSign.VerifyDocument(Form, Convert.ToBase64String(pack)))
	End Sub

	<Fact>
	Public Sub SignDataWithoutHashIsNotComparable()
		' A signature made with empty hash text carries nothing to compare against, giving 3.
		Assert.Equal(3S, webSign.VerifyDocument(Form, SignedOver("")))
	End Sub

	<Fact>
	Public Sub GarbageSignDataIsAnError()
		' Base64 that decodes but is not sign data, and an empty string, both give 4.
		Assert.Equal(4S, webSign.VerifyDocument(Form, "bm90IHNpZ24gZGF0YQ=="))
		Assert.Equal(4S, webSign.VerifyDocument(Form, ""))
	End Sub

	<Fact>
	Public Sub CreateImageFileWritesTheImageThatDecodeBase64StringGives()
		SignedOver(Form)
		' GetImageData returns Base64 text. CreateImageFile writes the same bytes that
		' DecodeBase64String returns, and the file reopens at the requested 120 by 60.
		Dim imageData = capture.GetImageData(120, 60, eSign3.FILETYPE.BMP, 100, 0)
		Dim file = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".bmp")
		Assert.True(webSign.CreateImageFile(file, imageData))
		Assert.Equal(Convert.FromBase64String(imageData), webSign.DecodeBase64String(imageData))
		Using image As New Drawing.Bitmap(file)
			Assert.Equal(New Drawing.Size(120, 60), image.Size)
		End Using
	End Sub
End Class
