Imports Microsoft.Win32
Imports VeldaTixOfficeAddIn
Imports Word = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel

Public Class OfficeAddInTests
	''' <summary>
	''' This is the current-user registry key holding the Word add-in's validation settings. The
	''' constructor writes "False" to both values, so printing and saving do not verify unless a
	''' test turns them on.
	''' </summary>
	Private Const Settings = "Software\VeldaTix\Desktop\8.0\Plug-in Settings\Word"
	Private ReadOnly word As New Word.Application()
	Private ReadOnly document As Word.Document
	Private ReadOnly addIn As New Connect()

	Public Sub New()
		document = word.Documents.Add()
		document.Text = "I agree to pay 100."
		' The add-in is connected to Word as at startup before any ribbon callback. Callbacks here
		' take Nothing as their ribbon control.
		addIn.OnConnection(word, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
		Using key = Registry.CurrentUser.CreateSubKey(Settings)
			key.SetValue("ValidateOnPrint", "False")
			key.SetValue("ValidateOnSave", "False")
		End Using
	End Sub

	Private Function Field(n As Integer) As Object
		' The nth inline shape's OLE object is the signature control inside that field.
		Return document.InlineShapes.Cast(Of Word.InlineShape)().ElementAt(n).OLEFormat.Object
	End Function

	''' <summary>Sign Signature Field; the field list is answered by choose, then the signing window signs.</summary>
	Private Function SignField(choose As Action(Of Form)) As List(Of String)
		Return Desktop.Run(Sub() addIn.MSWordSignSignatureField(Nothing),
			Sub(window)
				' The field list window, frmSignatures, goes to the choose action. Any other
				' window that opens is the signing window and is signed.
				If TypeOf window Is frmSignatures Then choose(window) Else Stylus.Sign(window)
			End Sub)
	End Function

	Private Shared Sub ChooseFirst(list As Form)
		' Sign is pressed without changing the list's selection.
		Desktop.Press(list, "Sign")
	End Sub

	Private Function InsertAndSign() As Object
		addIn.MSWordInsertSignatureField(Nothing)
		SignField(AddressOf ChooseFirst)
		Return Field(0)
	End Function

	<Fact>
	Public Sub TheRibbonIsTheHostsOwn()
		' The ribbon depends on the host given to OnConnection, not on the ID passed in: the Excel
		' host gets only Excel callbacks.
		Assert.Contains("onAction=""MSWordSignSignatureField""", addIn.GetCustomUI("x"))
		Dim excelAddIn As New Connect()
		excelAddIn.OnConnection(New Excel.Application(), Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
		Dim ribbon = excelAddIn.GetCustomUI("x")
		Assert.Contains("onAction=""MSExcelInsertSignatureField""", ribbon)
		Assert.DoesNotContain("MSWord", ribbon)
	End Sub

	<Fact>
	Public Sub ANamedOrUnknownRibbonImageIsGiven()
		For Each name In {"Insert.ico", "Unknown.ico"}
			' A known image name and an unknown one both give a 16 by 16 image.
			Assert.Equal(New Drawing.Size(16, 16), addIn.GetImage(name).Image.Size)
		Next
	End Sub

	<Fact>
	Public Sub FieldsAreInsertedThenTheChosenOneIsSigned()
		addIn.MSWordInsertSignatureField(Nothing)
		addIn.MSWordInsertSignatureField(Nothing)
		Dim shapes = document.InlineShapes.Cast(Of Word.InlineShape)().ToList()
		' Each insertion adds one inline shape holding the eSign.eSignObj.1 control.
		Assert.Equal({"eSign.eSignObj.1", "eSign.eSignObj.1"}, shapes.Select(Function(s) s.OLEFormat.ProgID))
		Dim listed As New List(Of String)
		Dim selected As Boolean
		SignField(Sub(list)
					  Dim fields = DirectCast(Stylus.Find(list, "lstSignatures"), ListBox)
					  listed.AddRange(fields.Items.Cast(Of String)())
					  fields.SelectedIndex = 1
					  ' Choosing list index 1 selects the matching shape in the document, and only
					  ' that shape, before Sign is pressed.
					  selected = shapes(1).Selected AndAlso Not shapes(0).Selected
					  Desktop.Press(list, "Sign")
				  End Sub)
		Assert.Equal({"Signature1", "Signature2"}, listed)
		Assert.True(selected)
		' Only the chosen second field is signed.
		Assert.Equal({0, 1}, shapes.Select(Function(s) CInt(s.OLEFormat.Object.IsSigned())))
	End Sub

	<Fact>
	Public Sub WithNoUnsignedFieldSigningSaysSo()
		InsertAndSign()
		' The only field is already signed, so the add-in reports there is nothing to sign.
		Assert.Equal({"There are no unsigned Signature Fields to Sign."}, SignField(AddressOf ChooseFirst))
	End Sub

	<Fact>
	Public Sub WithNoDocumentSigningDoesNothing()
		' A Word application with no document open makes signing return without showing anything.
		Dim empty As New Word.Application()
		Dim other As New Connect()
		other.OnConnection(empty, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
		Assert.Empty(Desktop.Run(Sub() other.MSWordSignSignatureField(Nothing)))
	End Sub

	<Fact>
	Public Sub CancelOrClosingTheListSignsNothing()
		addIn.MSWordInsertSignatureField(Nothing)
		Dim windows = 0
		Desktop.Run(Sub() addIn.MSWordSignSignatureField(Nothing),
			Sub(window)
				windows += 1
				' Closing the list ends the attempt before any signing window opens, so exactly
				' one window appears.
				If TypeOf window Is frmSignatures Then window.Close() Else Stylus.Sign(window)
			End Sub)
		Assert.Equal(1, windows)
		SignField(Sub(list) Desktop.Press(list, "Cancel"))
		Assert.Equal(0, Field(0).IsSigned())
	End Sub

	<Fact>
	Public Sub VerifyAllSaysSoOnlyWhileTheDocumentIsUnchanged()
		InsertAndSign()
		Assert.Equal({"Signature(s) verified successfully."}, Desktop.Run(Sub() addIn.MSWordVerifyAllSignatures(Nothing)))
		document.Text &= " Or 900."
		' The message counts the signatures that no longer match; here that is the single field.
		Assert.Equal({"1 signature(s) do not match the document: it changed after signing."}, Desktop.Run(Sub() addIn.MSWordVerifyAllSignatures(Nothing)))
	End Sub

	''' <summary>Prints and saves a signed document after changing it; what verification says.</summary>
	Private Function PrintAndSaveAfterAChange() As List(Of String)
		InsertAndSign()
		document.Text &= " Or 900."
		' Printing and saving run inside Desktop.Run so that any verification message the add-in
		' shows is collected.
		Return Desktop.Run(Sub()
							   document.PrintOut()
							   document.Save()
						   End Sub)
	End Function

	<Fact>
	Public Sub ConfigurationTurnsVerifyingOnPrintAndSaveOn()
		Desktop.Run(Sub() addIn.MSWordConfiguration(Nothing),
			Sub(dialog)
				' The checkboxes carry the same names as the registry values, and OK turns both
				' settings on.
				DirectCast(Stylus.Find(dialog, "ValidateOnPrint"), CheckBox).Checked = True
				DirectCast(Stylus.Find(dialog, "ValidateOnSave"), CheckBox).Checked = True
				Desktop.Press(dialog, "OK")
			End Sub)
		' With both settings on, print and save each give one message after the change, two in
		' all.
		Assert.Equal(2, PrintAndSaveAfterAChange().Count)
	End Sub

	<Fact>
	Public Sub PrintingAndSavingDoNotVerifyUnlessTheRegistrySays()
		' With the constructor's "False" values, neither print nor save verifies, so no message
		' appears.
		Assert.Empty(PrintAndSaveAfterAChange())
	End Sub

	<Fact>
	Public Sub ExcelsInsertSignatureHandsOverToTheExcelSigner()
		Dim excelApp As New Excel.Application()
		excelApp.Workbooks.Add()
		Dim excelAddIn As New Connect()
		excelAddIn.OnConnection(excelApp, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
		Dim asked = ""
		' Excel's Insert Signature opens the same Authenticate sheets dialog as the Excel signer.
		' Cancelling it adds nothing.
		Desktop.Run(Sub() excelAddIn.MSExcelInsertSignatureField(Nothing), Sub(dialog)
																			   asked = dialog.Text
																			   Desktop.Press(dialog, "&Cancel")
																		   End Sub)
		Assert.Equal("Authenticate", asked)
	End Sub
End Class
