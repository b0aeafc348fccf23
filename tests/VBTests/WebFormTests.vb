Imports System.IO
Imports System.Net

Public Class WebFormTests
	''' <summary>The site folder of 010_esSDKSample, found from the tests' own folder.</summary>
	Private Shared Function Site() As String
		Dim folder = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
		While Not File.Exists(Path.Combine(folder.FullName, "SignaturePads.sln"))
			folder = folder.Parent
		End While
		Return Path.Combine(folder.FullName, "010_esSDKSample", "src")
	End Function

	<Fact>
	Public Sub ThePageAnswersWithItsFormAndLabel()
		Const Port = 8181
		' Runs the serve script directly under sh, without the shell, passing the port as its only
		' argument.
		Dim server = Process.Start(New ProcessStartInfo("sh", Path.Combine(Site(), "serve-web.sh") & " " & Port) With {.UseShellExecute = False})
		Try
			Dim page As String = Nothing
			' The server needs time to start, so download is retried up to 60 times 500 ms apart.
			' The When filter lets the 60th failure propagate.
			For attempt = 1 To 60
				Try
					page = New WebClient().DownloadString("http://127.0.0.1:" & Port & "/WebForm1.aspx")
					Exit For
				Catch e As WebException When attempt < 60
					Threading.Thread.Sleep(500)
				End Try
			Next
			Assert.Contains("<form method=""post"" action=""WebForm1.aspx"" id=""frmVeldaTix"">", page)
			Assert.Contains("<span id=""Label1""></span>", page)
			' Files under bin must not be served, so fetching the site's DLL has to fail.
			Assert.Throws(Of WebException)(Function() New WebClient().DownloadData("http://127.0.0.1:" & Port & "/bin/esSDKSampleWeb.dll"))
		Finally
			' Killing by process id in Finally stops the server even when an assertion fails.
			Process.Start("kill", server.Id.ToString()).WaitForExit()
		End Try
	End Sub
End Class
