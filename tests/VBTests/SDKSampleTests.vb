Imports System.Drawing
Imports System.IO
Imports esSDKSample

''' <summary>
''' xUnit builds a new instance of this class for every test. Each test therefore starts from its
''' own freshly shown form, and Dispose tears that form down afterwards.
''' </summary>
Public Class SDKSampleTests
	Implements IDisposable

	Private ReadOnly form As frmSDKSample

	Public Sub New()
		form = New frmSDKSample()
		' Showing the form runs its Load handler, which fills lblConnectedDevices before any test
		' reads it.
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
		' Environment variables are process-wide. Clearing the "0" set by LoadNamesTheConnectedPad
		' stops it from leaking into later tests, whose forms would otherwise see no pad.
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", Nothing)
	End Sub

	''' <summary>
	''' Ticking chkShowSignDlg makes StartSign open a dialog. Desktop.Run clicks the button, hands
	''' each dialog to Stylus.Sign, and returns the collected strings, which other tests compare
	''' with message texts.
	''' </summary>
	Private Function SignInDialog() As List(Of String)
		form.chkShowSignDlg.Checked = True
		Return Desktop.Run(Sub() form.cmdStartSign.PerformClick(), Sub(dialog) Stylus.Sign(dialog))
	End Function

	Private Function Verify() As List(Of String)
		' Returns the messages raised by cmdVerifyDocument, so an empty list means verification
		' said nothing.
		Return Desktop.Run(Sub() form.cmdVerifyDocument.PerformClick())
	End Function

	<Fact>
	Public Sub LoadNamesTheConnectedPad()
		' The shared form loaded before the variable was set, so it names the pad. A second form
		' built after setting "0" loads with the label left empty.
		Assert.Equal("ePadInk - USB", form.lblConnectedDevices.Text)
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", "0")
		Using unplugged As New frmSDKSample()
			unplugged.Show()
			Assert.Equal("", unplugged.lblConnectedDevices.Text)
		End Using
	End Sub

	<Fact>
	Public Sub SignerDetailsComeBack()
		' There are eight boxes, so Range(0, 8) yields exactly "field 0" to "field 7" in the same
		' order.
		Dim boxes = {form.txtSignerName, form.txtOrgUnit, form.txtOrg, form.txtCity, form.txtState, form.txtCountry, form.txteMail, form.txtLocation}
		For i = 0 To boxes.Length - 1
			boxes(i).Text = "field " & i
		Next
		' The boxes are blanked between storing and fetching, so the final values can only come
		' back from the control. Storing also disables cmdSignerDetails.
		form.cmdSignerDetails.PerformClick()
		For Each box In boxes
			box.Text = ""
		Next
		form.cmdGetSignDetails.PerformClick()
		Assert.Equal(Enumerable.Range(0, 8).Select(Function(i) "field " & i), boxes.Select(Function(b) b.Text))
		Assert.False(form.cmdSignerDetails.Enabled)
	End Sub

	<Fact>
	Public Sub SigningInTheDialogShowsTheSignature()
		SignInDialog()
		Assert.Equal(1, form.VeldaTix1.IsSigned)
		Assert.NotEqual("", form.VeldaTix1.GetSignData())
	End Sub

	<Fact>
	Public Sub SigningInTheBoxSaysScribblingStarted()
		' Unticking the dialog option makes signing happen in the embedded box. Its first child
		' control is the surface Stylus scribbles on, and IsSigned stays 0 until ink arrives.
		form.chkShowSignDlg.Checked = False
		form.cmdStartSign.PerformClick()
		Assert.Equal(0, form.VeldaTix1.IsSigned)
		Stylus.Scribble(form.VeldaTix1.Controls(0))
		Assert.Equal("Scribbling started...", form.lblft1.Text)
		Assert.Equal(1, form.VeldaTix1.IsSigned)
	End Sub

	<Fact>
	Public Sub EnlargementFactorOutsideItsRangeFallsBackTo125()
		form.chkEnableWhiteSpaceRemoval.Checked = True
		form.chkMaxEnlargementFactor.Checked = True
		' With both options ticked, 3 lies above the 1.0 to 2.0 range. That gives exactly one
		' message and resets the box to 1.25, while 1.5 lies inside and gives no message.
		form.txtEnlargementFactor.Text = "3"
		Assert.Equal({"The Maximum Enlargement Factor can only be in the range of 1.0 to 2.0. The default value of 1.25 will be used."},
			Desktop.Run(Sub() form.cmdStartSign.PerformClick()))
		Assert.Equal("1.25", form.txtEnlargementFactor.Text)
		form.txtEnlargementFactor.Text = "1.5"
		Assert.Empty(Desktop.Run(Sub() form.cmdStartSign.PerformClick()))
	End Sub

	<Fact>
	Public Sub VerifySaysWhetherTheHashedTextChanged()
		' The hash text is set before signing so the signature covers it. Editing 100 to 900
		' afterwards flips the verify message from "not changed" to "changed".
		form.txtHashData.Text = "Pay 100 to Ann"
		SignInDialog()
		Assert.Equal({"Hashed content not changed after signing."}, Verify())
		form.txtHashData.Text = "Pay 900 to Ann"
		Assert.Equal({"Hashed content changed after signing."}, Verify())
	End Sub

	<Fact>
	Public Sub VerifyWithoutHashDataSaysHashingWasNotImplemented()
		' No hash text is typed here, so verification reports that hashing was not implemented
		' rather than comparing anything.
		SignInDialog()
		Assert.Equal({"Hashing was not implemented"}, Verify())
	End Sub

	<Fact>
	Public Sub VerifyWithoutASignatureSaysNothing()
		' With nothing signed, verifying raises no message at all.
		Assert.Empty(Verify())
	End Sub

	<Fact>
	Public Sub OpenSignRedrawsWhatGetSignDataShowed()
		form.txtSignerName.Text = "Ann Lee"
		form.cmdSignerDetails.PerformClick()
		SignInDialog()
		' GetSignData shows exactly one message, equal to the control's sign data. OpenSign then
		' restores both the signature and the signer name after ClearAll emptied them.
		Dim shown = Desktop.Run(Sub() form.cmdGetSignData.PerformClick())
		Assert.Equal({form.VeldaTix1.GetSignData()}, shown)
		form.cmdClearAll.PerformClick()
		Assert.Equal(0, form.VeldaTix1.IsSigned)
		form.cmdOpenSign.PerformClick()
		Assert.Equal(1, form.VeldaTix1.IsSigned)
		form.cmdGetSignDetails.PerformClick()
		Assert.Equal("Ann Lee", form.txtSignerName.Text)
	End Sub

	<Fact>
	Public Sub SaveSignatureImageWritesSampleJpg()
		' A fresh random temp folder becomes the current directory because saving writes
		' sample.jpg there. The expected message joins that folder and the file name with a
		' backslash.
		Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
		Directory.SetCurrentDirectory(folder)
		SignInDialog()
		Assert.Equal({"Saved the signature image as " & folder & "\sample.jpg."}, Desktop.Run(Sub() form.cmdSaveImage.PerformClick()))
		Using saved = Image.FromFile(Path.Combine(folder, "sample.jpg"))
			Assert.Equal(New Size(170, 110), saved.Size)
			Assert.Equal(Imaging.ImageFormat.Jpeg, saved.RawFormat)
		End Using
	End Sub

	<Fact>
	Public Sub AppearanceOptionsDrawTheSignatureInThePenColour()
		' The pen colour is read from txtColor's BackColor. Thickness 9 gives strokes wide enough
		' to exceed 100 strongly red pixels (R above 200, G and B below 60).
		form.txtColor.BackColor = Color.Red
		form.optThickness.Checked = True
		form.txtThickness.Value = 9
		form.cmdSetAppOptions.PerformClick()
		Assert.False(form.cmdSetAppOptions.Enabled)
		SignInDialog()
		Dim png = Path.GetTempFileName()
		' The file is written as BMP despite the variable name, and Bitmap loads it by its
		' content.
		form.VeldaTix1.SaveToFile(png, 200, 100, eSign3.FILETYPE.BMP)
		Using image As New Bitmap(png)
			Assert.True(Pixels.Count(image, Function(c) c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60) > 100, "no red ink")
		End Using
	End Sub

	<Fact>
	Public Sub PrintMakesAPdfOfTheForm()
		Dim pdfs = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
		Dim before = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
		' The print dialog is confirmed with OK. A new file in the PDF folder under the user
		' profile is then awaited by polling every 500 ms for up to 30000 ms, which is 60 polls.
		Desktop.Run(Sub() form.cmdPrint.PerformClick(), Sub(dialog) Desktop.Press(dialog, "OK"))
		Dim waited = 0
		While (Not Directory.Exists(pdfs) OrElse Directory.GetFiles(pdfs).Length = before) AndAlso waited < 30000
			Threading.Thread.Sleep(500)
			waited += 500
		End While
		Assert.True(Directory.GetFiles(pdfs).Length > before, "no PDF printed in " & pdfs)
	End Sub

	<Fact>
	Public Sub ClearAllWipesTheSignatureAndTheFields()
		form.txtSignerName.Text = "Ann Lee"
		form.cmdSignerDetails.PerformClick()
		SignInDialog()
		form.cmdClearAll.PerformClick()
		Assert.Equal(0, form.VeldaTix1.IsSigned)
		Assert.Equal("", form.txtSignerName.Text)
		Assert.True(form.cmdSignerDetails.Enabled)
		' Besides wiping signature and name, ClearAll re-enables storing details and resets cmbBut
		' to index 3.
		Assert.Equal(3, form.cmbBut.SelectedIndex)
	End Sub

	<Fact>
	Public Sub CloseConnectionEndsSigningInTheBox()
		form.chkShowSignDlg.Checked = False
		form.cmdStartSign.PerformClick()
		' After the connection is closed, scribbling in the box no longer produces a signature.
		form.cmdCloseConnection.PerformClick()
		Stylus.Scribble(form.VeldaTix1.Controls(0))
		Assert.Equal(0, form.VeldaTix1.IsSigned)
	End Sub
End Class
