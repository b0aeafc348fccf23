Imports System.IO
Imports ImgGrab

Public Class ImgGrabTests
	Implements IDisposable

	''' <summary>
	''' Each constructor overwrites this file with a copy of EmptyImgGrab.accdb, so every test
	''' starts with no records.
	''' </summary>
	Private Shared ReadOnly Database As String = Path.Combine(Application.StartupPath, "ImgGrab.accdb")
	Private form As frmSample

	Public Sub New()
		File.Copy(Path.Combine(Application.StartupPath, "EmptyImgGrab.accdb"), Database, True)
		form = New frmSample()
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
	End Sub

	''' <summary>Load alone, not shown: with the database unusable the code ends the program on activation.</summary>
	Private Shared Function LoadSays() As List(Of String)
		Using f As New frmSample()
			' OnLoad is protected, so it is called through reflection. It runs inside Desktop.Run
			' so that whatever Load reports is collected.
			Return Desktop.Run(Sub() GetType(Form).GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty}))
		End Using
	End Function

	Private Sub SignAs(name As String)
		form.txtSignerName.Text = name
		form.cmdStartSign.PerformClick()
		' Start Sign must come first; scribbling on esCapture1's first child control then signs.
		Stylus.Scribble(form.esCapture1.Controls(0))
	End Sub

	Private Function Save() As List(Of String)
		Return Desktop.Run(Sub() form.cmdSaveRecord.PerformClick())
	End Function

	<Fact>
	Public Sub LoadListsThePadsAndChoosesTheFirst()
		' Two providers are listed and the first is chosen. Its text begins with the pad's
		' DeviceId followed by a space.
		Assert.Equal(2, form.cmbProviders.Items.Count)
		Assert.Equal(0, form.cmbProviders.SelectedIndex)
		Assert.StartsWith(Devices.Pad.DeviceId & " ", form.cmbProviders.Text)
	End Sub

	<Fact>
	Public Sub AMissingOrBadDatabaseIsReported()
		' A missing file and a text file that is not a database are each reported with exactly one
		' message.
		File.Delete(Database)
		Assert.Single(LoadSays())
		File.WriteAllText(Database, "not a database at all, just text that is long enough to be read")
		Dim said = LoadSays()
		Assert.Single(said)
		' CStr turns the Integer literal &H80004005 into its decimal text, -2147467259, which the
		' message must contain.
		Assert.Contains(CStr(&H80004005), said(0))
	End Sub

	<Fact>
	Public Sub SavingNeedsANameASignatureAndAFolderThatExists()
		' The checks come in order (name, then signature, then folder), so each step fixes the
		' earlier condition before testing the next.
		Assert.Equal({"Please enter your name to proceed."}, Save())
		form.txtSignerName.Text = "Ann"
		Assert.Equal({"Please input your signature to proceed for saving the record."}, Save())
		SignAs("Ann")
		form.txtFolderName.Text = Path.Combine(Path.GetTempPath(), "no such folder here")
		Assert.Equal({"Please select a valid folder to save the Image files."}, Save())
	End Sub

	<Fact>
	Public Sub SaveAddsThenUpdatesAndWritesTheImageFile()
		' A fresh, uniquely named temp folder keeps image files from other runs out of the way.
		Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
		SignAs("Ann")
		form.txtFolderName.Text = folder
		Assert.Equal({"User Information added successfully."}, Save())
		' The image is written as the signer's name followed by Signature.jpg, and a successful
		' save clears the name box.
		Assert.True(File.Exists(Path.Combine(folder, "AnnSignature.jpg")))
		Assert.Equal("", form.txtSignerName.Text)
		SignAs("Ann")
		' Saving under the same name again updates that record instead of adding one.
		Assert.Equal({"User Information updated successfully."}, Save())
		form.cmdFirst.PerformClick()
		form.cmdNext.PerformClick()
		Assert.Equal("Ann", form.txtSignerName.Text)
	End Sub

	<Fact>
	Public Sub BrowsingShowsEachRecordsNameSignatureAndImage()
		For Each name In {"Ann", "Bob", "Cy"}
			SignAs(name)
			Save()
		Next
		form.cmdFirst.PerformClick()
		Assert.Equal("Ann", form.txtSignerName.Text)
		Assert.Equal(1, form.esCapture1.IsSigned)
		Assert.NotNull(form.picSign.Image)
		' Previous on the first record stays on it, and Next on the last stays on it.
		form.cmdPrevious.PerformClick()
		Assert.Equal("Ann", form.txtSignerName.Text)
		form.cmdNext.PerformClick()
		Assert.Equal("Bob", form.txtSignerName.Text)
		form.cmdLast.PerformClick()
		Assert.Equal("Cy", form.txtSignerName.Text)
		form.cmdNext.PerformClick()
		Assert.Equal("Cy", form.txtSignerName.Text)
		form.cmdPrevious.PerformClick()
		Assert.Equal("Bob", form.txtSignerName.Text)
	End Sub

	<Fact>
	Public Sub LastShowsTheRecordJustSaved()
		' First is pressed while the database is still empty. Last must still find each record
		' right after it is saved.
		form.cmdFirst.PerformClick()
		SignAs("Ann")
		Save()
		form.cmdLast.PerformClick()
		Assert.Equal("Ann", form.txtSignerName.Text)
		SignAs("Bob")
		Save()
		form.cmdLast.PerformClick()
		Assert.Equal("Bob", form.txtSignerName.Text)
	End Sub

	<Fact>
	Public Sub TheNameTakesLettersDigitsAndSomeMarksOnly()
		Dim typed = ""
		' Each key goes through the box's OnKeyPress, and only keys left unhandled are typed. The
		' text is updated after each key because the handler can depend on what is already there.
		For Each key In "1 A-b'\_. "
			Dim press As New KeyPressEventArgs(key)
			GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.txtSignerName, {press})
			If Not press.Handled Then
				typed &= press.KeyChar
				form.txtSignerName.Text = typed
			End If
		Next
		' The apostrophe and the backslash are refused; letters, digits, space, hyphen, underscore
		' and period pass.
		Assert.Equal("1 A-b_. ", typed)
		form.txtSignerName.Text = ""
		Dim space As New KeyPressEventArgs(" "c)
		GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.txtSignerName, {space})
		' A space into an empty name is refused, although the same space was accepted after other
		' text.
		Assert.True(space.Handled)
	End Sub

	<Fact>
	Public Sub ClearSignAndClearAllWipe()
		SignAs("Ann")
		form.txtFolderName.Text = Path.GetTempPath()
		' Clear Sign removes only the signature. Clear All also empties the name and folder boxes.
		form.cmdClearSign.PerformClick()
		Assert.Equal(0, form.esCapture1.IsSigned)
		Assert.Equal("Ann", form.txtSignerName.Text)
		SignAs("Ann")
		form.cmdClearAll.PerformClick()
		Assert.Equal(0, form.esCapture1.IsSigned)
		Assert.Equal("", form.txtSignerName.Text)
		Assert.Equal("", form.txtFolderName.Text)
	End Sub

	<Fact>
	Public Sub BrowseCancelledKeepsTheFolder()
		form.txtFolderName.Text = "/tmp"
		' Cancelling the folder browser leaves the folder box as it was.
		Desktop.Run(Sub() form.cmdBrowse.PerformClick(), Sub(dialog) Desktop.Press(dialog, "Cancel"))
		Assert.Equal("/tmp", form.txtFolderName.Text)
	End Sub
End Class
