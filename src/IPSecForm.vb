''' <summary>
''' Edits information entry 74 of the current printer through the shared entry form.
''' </summary>
Friend Class IPSecForm
	Inherits EntryForm
	Public Sub New()
		MyBase.New(74, "IPSecキー")
	End Sub
End Class
