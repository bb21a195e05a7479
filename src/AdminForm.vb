''' <summary>
''' Edits information entry 63 of the current printer through the shared entry form.
''' </summary>
Friend Class AdminForm
	Inherits EntryForm
	Public Sub New()
		MyBase.New(63, "管理者パスワード")
	End Sub
End Class
