' Creates the verifier as a web page would and checks a signature against the form text it signed.
'   WebSignExample <form text file> <sign data file> [<image data file> <image file to write>]
' The sign data is what 010_esSDKSample's "Get Sign Data" shows; the image data is Base64 image
' data such as the esCapture control's GetImageData gives.
Module Program
	Function Main(ByVal args() As String) As Integer
		If args.Length <> 2 AndAlso args.Length <> 4 Then
			Console.Error.WriteLine("usage: WebSignExample <form text file> <sign data file> [<image data file> <image file>]")
			Return 2
		End If
		Dim webSign As Object = CreateObject("eSWebSign.WebSign")
		Console.WriteLine("VerifyDocument: " & webSign.VerifyDocument(IO.File.ReadAllText(args(0)), IO.File.ReadAllText(args(1)).Trim()))
		If args.Length = 4 Then
			Console.WriteLine("CreateImageFile: " & webSign.CreateImageFile(args(3), IO.File.ReadAllText(args(2)).Trim()))
		End If
		Return 0
	End Function
End Module
