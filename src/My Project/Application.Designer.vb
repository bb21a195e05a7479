Namespace My
	Partial Friend Class MyApplication
		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = Global.StatusMonitor.MainForm
		End Sub
	End Class
End Namespace
