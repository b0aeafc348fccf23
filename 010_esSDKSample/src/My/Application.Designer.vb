Namespace My
	Partial Friend Class MyApplication
		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = Global.esSDKSample.frmSDKSample
		End Sub
	End Class
End Namespace
