Namespace My
	Partial Friend Class MyApplication
		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = Global.prjCheckDevice.frmCheck
		End Sub
	End Class
End Namespace
