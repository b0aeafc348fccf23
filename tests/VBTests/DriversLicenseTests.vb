Imports System.IO
Imports Drivers_License_Application

Public Class DriversLicenseTests
	Implements IDisposable

	''' <summary>
	''' These are pad-screen coordinates for the Yes, No and Next buttons. Every tap in these tests
	''' lands on these points, so the pad layout must keep its buttons there.
	''' </summary>
	Private Shared ReadOnly Yes As New Drawing.Point(104, 154), No As New Drawing.Point(202, 154), NextButton As New Drawing.Point(267, 213)
	Private ReadOnly form As New frmSample()

	Public Sub New()
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", Nothing)
	End Sub

	Private Shared Sub Tap(p As Drawing.Point)
		Stylus.Tap(Stylus.Pad.Screen, p.X, p.Y)
	End Sub

	''' <summary>Taps the answer; the last one (Q4) opens the signing window, which is signed.</summary>
	Private Shared Sub Answer(ParamArray taps As Drawing.Point())
		' The taps run inside Desktop.Run so that the signing window the final answer opens
		' reaches Stylus.Sign.
		Desktop.Run(Sub()
						For Each p In taps
							Tap(p)
						Next
					End Sub, Sub(dialog) Stylus.Sign(dialog))
	End Sub

	''' <summary>
	''' A Yes to Q1 or Q2 asks for a date written on the pad. Next takes it, which fills picDate1 or
	''' picDate2 and writes date1.bmp or date2.bmp.
	''' </summary>
	Private Shared Sub WriteDate()
		Stylus.WriteOnPad()
		Tap(NextButton)
	End Sub

	''' <summary>
	''' The date images are kept in the application folder.
	''' </summary>
	Private Function DataFile(name As String) As String
		Return Path.Combine(My.Application.Info.DirectoryPath, name)
	End Function

	<Fact>
	Public Sub YesAnswersTakeBothDatesAndEndInASignature()
		form.txtHashData.Text = "Licence 1234"
		Tap(Yes)
		Assert.True(form.optYes1.Checked)
		WriteDate()
		Assert.NotNull(form.picDate1.Image)
		Assert.True(File.Exists(DataFile("date1.bmp")))
		Tap(Yes)
		Assert.True(form.optYes2.Checked)
		WriteDate()
		Assert.NotNull(form.picDate2.Image)
		' Q3 and Q4 take no date. The Yes to Q4 opens the signing window, which Answer signs.
		Answer(Yes, Yes)
		Assert.True(form.optYes3.Checked)
		Assert.True(form.optYes4.Checked)
		' Once signed, the question marker and the pad are hidden and Reset becomes available.
		Assert.False(form.shpCur.Visible)
		Assert.False(Stylus.Pad.Visible)
		Assert.Equal(1, form.esCapture1.IsSigned)
		Assert.True(form.cmdReset.Enabled)
		' The hash text was set before signing and has not changed since, so verifying reports it
		' unchanged.
		Assert.Equal({"Hashed content not changed after signing."}, Desktop.Run(Sub() form.cmdVerifyDocument.PerformClick()))
	End Sub

	<Fact>
	Public Sub NoAnswersSkipTheDatesAndMoveTheMarkerDown()
		' The marker's top is recorded before the first answer and after each one.
		Dim tops As New List(Of Integer) From {form.shpCur.Top}
		For Each question In {1, 2, 3}
			Tap(No)
			tops.Add(form.shpCur.Top)
		Next
		Answer(No)
		Assert.True(form.optNo1.Checked AndAlso form.optNo2.Checked AndAlso form.optNo3.Checked AndAlso form.optNo4.Checked)
		Assert.Null(form.picDate1.Image)
		Assert.Null(form.picDate2.Image)
		' Sorted order equals recorded order and there are no duplicates, so each answer moves the
		' marker strictly down.
		Assert.Equal(tops.OrderBy(Function(t) t), tops)
		Assert.Equal(tops.Count, tops.Distinct().Count())
		Assert.Equal(1, form.esCapture1.IsSigned)
	End Sub

	<Fact>
	Public Sub ResetClearsEverythingAndAsksQ1Again()
		form.txtHashData.Text = "Licence 1234"
		form.txtSignDet(0).Text = "Ann Lee"
		Tap(Yes)
		WriteDate()
		Tap(No)
		' This is Q1 Yes with a date, then No to Q2, and Answer gives No to Q3 and No to Q4, which
		' signs.
		Answer(No, No)
		form.cmdReset.PerformClick()
		Assert.False(form.optYes1.Checked OrElse form.optNo2.Checked OrElse form.optNo4.Checked)
		Assert.Equal("", form.txtHashData.Text)
		Assert.Equal("", form.txtSignDet(0).Text)
		Assert.Null(form.picDate1.Image)
		Assert.Equal(0, form.esCapture1.IsSigned)
		' Reset is disabled after use until the questionnaire is signed again. With no pad it
		' stays enabled, as WithNoPadResetStaysEnabled shows.
		Assert.False(form.cmdReset.Enabled)
		Tap(Yes)
		Assert.True(form.optYes1.Checked)
	End Sub

	<Fact>
	Public Sub WithNoPadResetStaysEnabled()
		form.Close()
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", "0")
		Using unplugged As New frmSample()
			unplugged.Show()
			Assert.True(unplugged.cmdReset.Enabled)
			unplugged.cmdReset.PerformClick()
			Assert.True(unplugged.cmdReset.Enabled)
		End Using
	End Sub

	<Fact>
	Public Sub TheSignatureCarriesTheSignerDetails()
		' All eight signer detail boxes are filled. The first is padded with spaces, and the
		' assertion expects it trimmed.
		For i As Short = 0 To 7
			form.txtSignDet(i).Text = "detail " & i
		Next
		form.txtSignDet(0).Text = "  Ann Lee  "
		' Set must be pressed before signing so that the details go into the signature.
		form.cmdSet.PerformClick()
		Answer(No, No, No, No)
		Dim name = "", unit = "", org = "", city = "", state = "", country = "", mail = "", place = ""
		form.esCapture1.GetSignerDetailsEx(name, unit, org, city, state, country, mail, place)
		' The outputs of GetSignerDetailsEx follow txtSignDet indexes 0 to 7.
		Assert.Equal({"Ann Lee", "detail 1", "detail 2", "detail 3", "detail 4", "detail 5", "detail 6", "detail 7"}, {name, unit, org, city, state, country, mail, place})
	End Sub

	<Fact>
	Public Sub VerifySaysChangedOrNotHashed()
		form.txtHashData.Text = "Licence 1234"
		Answer(No, No, No, No)
		form.txtHashData.Text = "Licence 9999"
		Assert.Equal({"Hashed content changed after signing."}, Desktop.Run(Sub() form.cmdVerifyDocument.PerformClick()))
		' Reset empties txtHashData, as ResetClearsEverythingAndAsksQ1Again shows. The next
		' signature therefore has no hash text, and verifying reports that hashing was not done.
		form.cmdReset.PerformClick()
		Answer(No, No, No, No)
		Assert.Equal({"Hashing was not implemented"}, Desktop.Run(Sub() form.cmdVerifyDocument.PerformClick()))
	End Sub

	<Fact>
	Public Sub GetSignDataShowsTheSignData()
		Answer(No, No, No, No)
		Assert.Equal({form.esCapture1.GetSignData()}, Desktop.Run(Sub() form.cmdGetSignData.PerformClick()))
	End Sub

	<Fact>
	Public Sub DoubleClickOnTheSignatureSetsTheHashData()
		form.txtHashData.Text = "Licence 1234"
		' The first child of esCapture1 is the Devices.esCapture box itself. Double-clicking it
		' copies txtHashData into its HashData.
		Dim box = DirectCast(form.esCapture1.Controls(0), Devices.esCapture)
		Stylus.DoubleClick(box)
		Assert.Equal("Licence 1234", box.HashData)
	End Sub

	<Fact>
	Public Sub ClosingDeletesTheDatesAndClosesThePad()
		Tap(Yes)
		WriteDate()
		Tap(Yes)
		WriteDate()
		form.Close()
		' Closing deletes both date files and closes the pad.
		Assert.False(File.Exists(DataFile("date1.bmp")))
		Assert.False(File.Exists(DataFile("date2.bmp")))
		Assert.False(Stylus.Pad.Visible)
	End Sub
End Class
