Imports AffirmationText_Demo

Public Class AffirmationTextTests
	Implements IDisposable

	Private ReadOnly form As New frmSample()

	Public Sub New()
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", Nothing)
	End Sub

	''' <summary>Starts the demo and pages with Next to the last page; the pages shown, in order.</summary>
	Private Function PageThrough() As List(Of String)
		form.cmdStart.PerformClick()
		Dim pages As New List(Of String) From {Stylus.Pad.ScreenText}
		' The first page is recorded before the loop, so the count includes it. Paging stops on
		' the page that no longer offers Next.
		While Stylus.Pad.Buttons.ContainsKey("Next")
			Stylus.TapPad("Next")
			pages.Add(Stylus.Pad.ScreenText)
		End While
		Return pages
	End Function

	<Fact>
	Public Sub SmallPrintPagesTheWholeTextOnThreePages()
		Dim pages = PageThrough()
		Assert.Equal(3, pages.Count)
		' Joining the pages with single spaces must give back the whole text, so the pages split
		' at spaces and lose or repeat nothing.
		Assert.Equal(form.txtDisplayText.Text, String.Join(" ", pages))
		' On the last page the pad offers exactly Done and OK, in that order.
		Assert.Equal({"Done", "OK"}, Stylus.Pad.Buttons.Keys)
	End Sub

	<Fact>
	Public Sub LargePrintPagesTheWholeTextOnSixPages()
		form.optLarge.Checked = True
		Dim pages = PageThrough()
		Assert.Equal(6, pages.Count)
		Assert.Equal(form.txtDisplayText.Text, String.Join(" ", pages))
	End Sub

	<Fact>
	Public Sub PreviousGoesBackAPage()
		form.cmdStart.PerformClick()
		Dim first = Stylus.Pad.ScreenText
		Stylus.TapPad("Next")
		Stylus.TapPad("Prev")
		Assert.Equal(first, Stylus.Pad.ScreenText)
	End Sub

	<Fact>
	Public Sub DoneClosesThePadAndSignsInTheBox()
		PageThrough()
		' The print-size option is locked while paging and unlocked again once Done closes the
		' pad.
		Assert.False(form.optLarge.Enabled)
		Stylus.TapPad("Done")
		Assert.False(Stylus.Pad.Visible)
		Assert.True(form.cmdStart.Enabled)
		Assert.True(form.optLarge.Enabled)
		' After Done, signing happens in the box on the form: scribbling on its first child
		' control signs it.
		Stylus.Scribble(form.esCapture1.Controls(0))
		Assert.Equal(1, form.esCapture1.IsSigned)
	End Sub

	<Fact>
	Public Sub OKClosesThePadWithoutSigning()
		PageThrough()
		Stylus.TapPad("OK")
		Assert.False(Stylus.Pad.Visible)
		Assert.True(form.cmdStart.Enabled)
		' After OK the same scribble leaves the capture unsigned.
		Stylus.Scribble(form.esCapture1.Controls(0))
		Assert.Equal(0, form.esCapture1.IsSigned)
	End Sub

	<Fact>
	Public Sub WithNoPadStartIsEnabledAgainAtOnce()
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", "0")
		form.cmdStart.PerformClick()
		Assert.True(form.cmdStart.Enabled)
	End Sub

	<Fact>
	Public Sub ClosingTurnsThePadOff()
		form.cmdStart.PerformClick()
		' Start turns the pad's light on, and closing the form must turn it off and hide the pad.
		Assert.True(Stylus.Pad.Light)
		form.Close()
		Assert.False(Stylus.Pad.Light)
		Assert.False(Stylus.Pad.Visible)
	End Sub
End Class
