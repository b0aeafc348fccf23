Imports esExcel
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' There is no Dispose. Each test starts its own Excel application and workbook in the constructor.
''' </summary>
Public Class ExcelSignerTests
	Private ReadOnly excel As New Excel.Application()
	Private ReadOnly book As Excel.Workbook

	''' <summary>A workbook of three sheets, Sales, Costs and Notes, with a few cells each.</summary>
	Public Sub New()
		book = excel.Workbooks.Add()
		' The sheets are Sales, Costs and Notes at positions 1 to 3. Each holds its own name in A1
		' and 100 in B2, and Sales is left active.
		book.Worksheets.Item(1).Name = "Sales"
		book.Worksheets.Add(After:=book.Worksheets.Item(1)).Name = "Costs"
		book.Worksheets.Add(After:=book.Worksheets.Item(2)).Name = "Notes"
		For Each sheet As Excel.Worksheet In book.Worksheets
			sheet.Cells(1, 1).Formula = sheet.Name
			sheet.Cells(2, 2).Formula = "100"
		Next
		book.Worksheets.Item(1).Activate()
	End Sub

	''' <summary>Presses Insert signature; the sheets dialog is answered by choose.</summary>
	Private Function Insert(choose As Action(Of Form)) As List(Of String)
		' A new signer is given the Excel application before SignNow opens the sheets dialog,
		' which the choose action answers inside Desktop.Run.
		Dim signer As New eSignExcel()
		signer.SetMSExcelObject(excel)
		Return Desktop.Run(Sub() signer.SignNow(), choose)
	End Function

	''' <summary>Clicks the sheets at those positions in the list, as the mouse would: selected and checked.</summary>
	Private Shared Sub Choose(dialog As Form, ParamArray positions As Integer())
		Dim sheets = DirectCast(Stylus.Find(dialog, "lstSections"), CheckedListBox)
		For Each i In positions
			sheets.SetSelected(i, True)
			' A mouse click both selects and checks an item, so both states are set.
			sheets.SetItemChecked(i, True)
		Next
		' "&OK" includes the ampersand of the button's access key, as the button text has it.
		Desktop.Press(dialog, "&OK")
	End Sub

	Private Shared Sub WholeWorkbook(dialog As Form)
		DirectCast(Stylus.Find(dialog, "chkWholeDoc"), CheckBox).Checked = True
		Desktop.Press(dialog, "&OK")
	End Sub

	Private Function Control() As Object
		' The first OLE object on the active sheet is the signature control Insert placed there.
		Return excel.ActiveWorkbook.ActiveSheet.OLEObjects.Item(1).Object
	End Function

	Private Shared Sub Sign(control As Object)
		Desktop.Run(Sub() control.StartSign(), Sub(dialog) Stylus.Sign(dialog))
	End Sub

	<Fact>
	Public Sub TheControlLandsOnTheActiveSheetWithItsSheets()
		Insert(Sub(dialog)
				   Dim sheets = DirectCast(Stylus.Find(dialog, "lstSections"), CheckedListBox)
				   Assert.Equal({"Sales", "Costs", "Notes"}, sheets.Items.Cast(Of String)())
				   Assert.Equal("Authenticate", dialog.Text)
				   ' List positions 0 and 2 are Sales and Notes. They are stored as TagData "1,3":
				   ' one-based sheet numbers joined by commas.
				   Choose(dialog, 0, 2)
			   End Sub)
		Dim shape = excel.ActiveWorkbook.ActiveSheet.Shapes.Item(1)
		Assert.Equal(Microsoft.Office.Core.MsoShapeType.msoOLEControlObject, shape.Type)
		' The inserted shape is an OLE control whose name begins with eSignControl.
		Assert.StartsWith("eSignControl", shape.Name)
		Assert.Equal("02820D9EB9FE11D3B3BC0080ADB885A2", Control().AppID)
		Assert.Equal("1,3", Control().TagData)
		Assert.Equal(0, Control().IsSigned())
	End Sub

	<Fact>
	Public Sub CancelInsertsNothing()
		Insert(Sub(dialog) Desktop.Press(dialog, "&Cancel"))
		Assert.Equal(0, excel.ActiveWorkbook.ActiveSheet.Shapes.Count)
	End Sub

	<Fact>
	Public Sub NoSheetChosenIsAsked()
		Dim said = Insert(Sub(dialog)
							  DirectCast(Stylus.Find(dialog, "chkWholeDoc"), CheckBox).Checked = False
							  Desktop.Press(dialog, "&OK")
							  ' OK with no sheet chosen shows a message and leaves the dialog
							  ' open, so Cancel closes it.
							  Desktop.Press(dialog, "&Cancel")
						  End Sub)
		Assert.Equal({"You may select multiple reports or ""Whole Workbook"" to Authenticate"}, said)
	End Sub

	<Fact>
	Public Sub ASheetThatProtectsDrawingObjectsIsRefused()
		' If the active sheet protects drawing objects, the control cannot be placed. A message is
		' shown and no shape is added, even for the whole workbook.
		book.Worksheets.Item(1).ProtectDrawingObjects = True
		Assert.Equal({"Select the reports to authenticate."}, Insert(AddressOf WholeWorkbook))
		Assert.Equal(0, excel.ActiveWorkbook.ActiveSheet.Shapes.Count)
	End Sub

	<Fact>
	Public Sub ASignatureOverTheWholeWorkbookSeesAnyChange()
		Insert(AddressOf WholeWorkbook)
		Sign(Control())
		Assert.Equal(1, Control().IsSigned())
		Assert.Equal(0, Control().VerifyDocument())
		' A signature over the whole workbook covers every sheet, so a change on sheet 3, which is
		' not the active sheet, is still seen.
		book.Worksheets.Item(3).Cells(2, 2).Formula = "900"
		Assert.Equal(1, Control().VerifyDocument())
	End Sub

	<Fact>
	Public Sub ASignatureSeesAChangedFontColour()
		Insert(AddressOf WholeWorkbook)
		Sign(Control())
		' Formatting is covered too: changing only B2's font colour to 255 makes verifying return
		' 1.
		book.Worksheets.Item(1).Cells(2, 2).Font.Color = 255
		Assert.Equal(1, Control().VerifyDocument())
	End Sub

	<Fact>
	Public Sub ASignatureOverChosenSheetsSeesOnlyTheirChanges()
		' Position 1 is Costs, sheet 2. Changing Notes leaves verifying at 0, and changing Costs
		' makes it 1.
		Insert(Sub(dialog) Choose(dialog, 1))
		Sign(Control())
		book.Worksheets.Item(3).Cells(2, 2).Formula = "900"
		Assert.Equal(0, Control().VerifyDocument())
		book.Worksheets.Item(2).Cells(2, 2).Formula = "900"
		Assert.Equal(1, Control().VerifyDocument())
	End Sub
End Class
