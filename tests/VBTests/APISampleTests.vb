Imports System.IO
Imports ePadInk_API_Sample

''' <summary>
''' xUnit builds a new instance for each test and disposes it afterwards, so every test gets a
''' freshly shown form.
''' </summary>
Public Class APISampleTests
	Implements IDisposable

	Private ReadOnly form As New frmSample()

	Public Sub New()
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
		' Clearing EPAD_CONNECTED undoes the "0" that WithNoPadStartIsEnabledAgainAtOnce sets, so
		' the next test starts with a pad connected again.
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", Nothing)
	End Sub

	''' <summary>Start, a button on screen 1, ink and a button on screen 2, then the signing window.</summary>
	Private Function RunBothScreens(Optional sign As Action(Of Form) = Nothing) As Form
		Dim dialog As Form = Nothing
		form.cmdStart.PerformClick()
		' The pad shows the form's own question texts: txtq1 first, then txtq2 after Accept is
		' tapped.
		Assert.Equal(form.txtq1.Text, Stylus.Pad.ScreenText)
		Stylus.TapPad("Accept")
		Assert.Equal(form.txtq2.Text, Stylus.Pad.ScreenText)
		Stylus.WriteOnPad()
		' The Next tap opens the signing window inside Desktop.Run. The handler keeps that window
		' for the caller, then signs it or passes it to the caller's sign action.
		Desktop.Run(Sub() Stylus.TapPad("Next"),
			Sub(d)
				dialog = d
				If sign Is Nothing Then Stylus.Sign(d) Else sign(d)
			End Sub)
		Return dialog
	End Function

	<Fact>
	Public Sub StartPushesBothScreensThenSigns()
		Dim buttons As New List(Of String)
		Dim caption = ""
		RunBothScreens(Sub(d)
			caption = d.Text
			buttons.AddRange(d.Controls.OfType(Of Button)().Select(Function(b) b.Text))
			' A custom action must still sign, because IsSigned is asserted to be 1 afterwards.
			Stylus.Sign(d)
		End Sub)
		Assert.Equal(EPADINKCTRLLib.FontNameS.MICROSOFT_SANS_SERIF, form.Pad1.FontName)
		Assert.NotNull(form.picPaper.Image)
		' Start leaves Paper.bmp in the application folder, and
		' ClosingDeletesPaperBmpAndClosesThePad checks that closing the form removes it.
		Assert.True(File.Exists(Path.Combine(My.Application.Info.DirectoryPath, "Paper.bmp")))
		Assert.Equal("VeldaTix", caption)
		Assert.Equal({"OK", "Cancel"}, buttons)
		Assert.Equal(1, form.esCapture1.IsSigned)
		Assert.False(Stylus.Pad.Visible)
		Assert.True(form.cmdStart.Enabled)
	End Sub

	<Fact>
	Public Sub WithoutSetButtonThePlainStartSignAsksOKOrCancel()
		form.chkbut.Checked = False
		form.cmbbut.SelectedIndex = 0
		Dim buttons As New List(Of String)
		RunBothScreens(Sub(d)
			buttons.AddRange(d.Controls.OfType(Of Button)().Select(Function(b) b.Text))
			' Cancel in the signing window leaves the capture unsigned, which is why IsSigned is 0
			' below.
			Stylus.Sign(d, "Cancel")
		End Sub)
		Assert.Equal({"OK", "Cancel"}, buttons)
		Assert.Equal(0, form.esCapture1.IsSigned)
	End Sub

	<Fact>
	Public Sub WithNoPadStartIsEnabledAgainAtOnce()
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", "0")
		form.cmdStart.PerformClick()
		Assert.True(form.cmdStart.Enabled)
	End Sub

	<Fact>
	Public Sub GetSignDataShowsTheSignData()
		RunBothScreens()
		Assert.Equal({form.esCapture1.GetSignData()}, Desktop.Run(Sub() form.cmdGetSignData.PerformClick()))
	End Sub

	<Fact>
	Public Sub VerifyDocumentSaysWhetherTheHashTextChanged()
		form.txtHashData.Text = "Room 12, two nights"
		RunBothScreens()
		Assert.Equal({"Hashed content not changed after signing."}, Desktop.Run(Sub() form.cmdVerifyDocument.PerformClick()))
		form.txtHashData.Text = "Room 12, five nights"
		Assert.Equal({"Hashed content changed after signing."}, Desktop.Run(Sub() form.cmdVerifyDocument.PerformClick()))
	End Sub

	<Fact>
	Public Sub ClosingDeletesPaperBmpAndClosesThePad()
		RunBothScreens()
		' Start is pressed again so that a session is under way when the form closes, and closing
		' must still hide the pad.
		form.cmdStart.PerformClick()
		form.Close()
		Assert.False(File.Exists(Path.Combine(My.Application.Info.DirectoryPath, "Paper.bmp")))
		Assert.False(Stylus.Pad.Visible)
	End Sub
End Class
