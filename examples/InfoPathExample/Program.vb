' A stand-in InfoPath doing the host's part for the InfoPath signature control: it opens the form
' whose XML the first file holds, then takes the steps given, in order:
'   InfoPathExample <form.xml> <step>...
'   sign          the signer signs the form (with the mouse); the control hashes it through
'                 esInfoPath.InfoPathSign
'   verify        prints whether the form changed since it was signed
'   edit:<file>   the form as edited in the view: the XML in that file
'   open:<file>   opens another form, of the XML in that file
Imports InfoPath = Microsoft.Office.Interop.InfoPath

Module Program
	Function Main(ByVal args() As String) As Integer
		If args.Length < 1 Then
			Console.Error.WriteLine("usage: InfoPathExample <form.xml> [sign | verify | edit:<file> | open:<file>]...")
			Return 2
		End If
		Dim app As New InfoPath.Application()
		Dim form = app.XDocuments.Open(IO.File.ReadAllText(args(0)))
		Dim control As New Office.InfoPathSignatureControl()
		For Each [step] In args.Skip(1)
			If [step] = "sign" Then
				control.StartSign()
				Console.WriteLine("signed: " & (control.IsSigned() = 1))
			ElseIf [step] = "verify" Then
				Console.WriteLine("form: " & {"unchanged", "changed", "not signed"}(control.VerifyDocument()))
			ElseIf [step].StartsWith("edit:") Then
				form.View.Edited = IO.File.ReadAllText([step].Substring(5))
			ElseIf [step].StartsWith("open:") Then
				app.XDocuments.Open(IO.File.ReadAllText([step].Substring(5)))
			Else
				Console.Error.WriteLine("no such step: " & [step])
				Return 2
			End If
		Next
		Return 0
	End Function
End Module
