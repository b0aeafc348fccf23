' A stand-in Word or Excel doing the host's part for the add-in: it makes a document, loads the
' add-in by ProgId (OnConnection), reads its ribbon (GetCustomUI) and calls the callback of each
' ribbon button the user names, in order. Between the buttons the user can also act on the
' document:
'   OfficeExample word "<document text>" <step>...
'   OfficeExample excel <sheet>=<value>,<value>... <step>...
' where a step is a ribbon button's label, or
'   sign          click the first unsigned signature control (the signer signs with the mouse)
'   verify        ask each signature control whether the document changed since it was signed
'   edit:<text>   Word: add the text to the document; Excel: edit:<sheet>!<row>,<column>=<value>
'   save, print   Word: save or print the document (the add-in may verify first)
Imports System.Xml.Linq
Imports Word = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel

Module Program
	Function Main(ByVal args() As String) As Integer
		If args.Length < 2 OrElse (args(0) <> "word" AndAlso args(0) <> "excel") Then
			Console.Error.WriteLine("usage: OfficeExample word ""<text>"" <step>... | excel <sheet>=<value>,... <step>...")
			Return 2
		End If
		Dim host As Object
		Dim controls As Func(Of IEnumerable(Of Object))
		Dim steps As IEnumerable(Of String)
		If args(0) = "word" Then
			Dim wordApp As New Word.Application()
			Dim document = wordApp.Documents.Add()
			document.Text = args(1)
			host = wordApp
			controls = Function() document.InlineShapes.Cast(Of Word.InlineShape)().Select(Function(s) s.OLEFormat.Object)
			steps = args.Skip(2)
		Else
			Dim excelApp As New Excel.Application()
			Dim book = excelApp.Workbooks.Add()
			Dim sheets = args.Skip(1).TakeWhile(Function(a) a.Contains("=") AndAlso Not a.StartsWith("edit:")).ToList()
			For i = 0 To sheets.Count - 1
				Dim sheet As Excel.Worksheet = If(i = 0, book.Worksheets.Item(1), book.Worksheets.Add(After:=book.Worksheets.Item(i)))
				sheet.Name = sheets(i).Split("="c)(0)
				Dim values = sheets(i).Split("="c)(1).Split(","c)
				For c = 0 To values.Length - 1
					sheet.Cells(1, c + 1).Formula = values(c)
				Next
			Next
			book.Worksheets.Item(1).Activate()
			host = excelApp
			controls = Function() book.Worksheets.Cast(Of Excel.Worksheet)().SelectMany(Function(s) Enumerable.Range(1, s.OLEObjects.Count).Select(Function(n) s.OLEObjects.Item(n).Object))
			steps = args.Skip(1 + sheets.Count)
		End If

		Dim addIn As Object = CreateObject("VeldaTixOfficeAddIn.Connect")
		addIn.OnConnection(host, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
		Dim ribbon = XDocument.Parse(addIn.GetCustomUI("VeldaTix"))
		Dim buttons = ribbon.Descendants().Where(Function(e) e.Name.LocalName = "button").ToList()
		Console.WriteLine("Ribbon: " & String.Join(", ", buttons.Select(Function(b) b.Attribute("label").Value)))

		For Each [step] In steps
			Dim button = buttons.FirstOrDefault(Function(b) b.Attribute("label").Value = [step])
			If button IsNot Nothing Then
				CallByName(addIn, button.Attribute("onAction").Value, CallType.Method, New RibbonControl(button.Attribute("id").Value))
			ElseIf [step] = "sign" Then
				Dim unsigned = controls().FirstOrDefault(Function(c) c.IsSigned() = 0)
				If unsigned IsNot Nothing Then unsigned.StartSign()
			ElseIf [step] = "verify" Then
				For Each control In controls()
					Console.WriteLine("Signature: " & {"unchanged", "changed", "not signed"}(control.VerifyDocument()))
				Next
			ElseIf [step].StartsWith("edit:") AndAlso args(0) = "word" Then
				host.ActiveDocument.Text &= [step].Substring(5)
			ElseIf [step].StartsWith("edit:") Then
				Dim target = [step].Substring(5).Split("!"c, ","c, "="c)
				host.ActiveWorkbook.Sheets(target(0)).Cells(CInt(target(1)), CInt(target(2))).Formula = target(3)
			ElseIf [step] = "save" Then
				host.ActiveDocument.Save()
			ElseIf [step] = "print" Then
				host.ActiveDocument.PrintOut()
			Else
				Console.Error.WriteLine("no such button or step: " & [step])
				Return 2
			End If
			Console.WriteLine("done: " & [step])
		Next
		Return 0
	End Function

	''' <summary>The ribbon control a host hands to a button's callback.</summary>
	Private Class RibbonControl
		Implements Microsoft.Office.Core.IRibbonControl

		Public Sub New(id As String)
			Me.Id = id
		End Sub

		Public ReadOnly Property Id As String Implements Microsoft.Office.Core.IRibbonControl.Id
		Public ReadOnly Property Context As Object Implements Microsoft.Office.Core.IRibbonControl.Context
		Public ReadOnly Property Tag As String Implements Microsoft.Office.Core.IRibbonControl.Tag
	End Class
End Module
