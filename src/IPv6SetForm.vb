''' <summary>
''' Edits information entry 75, the one IPv6GetForm only shows, through the shared entry form.
''' </summary>
Friend Class IPv6SetForm
	Inherits EntryForm
	Public Sub New()
		MyBase.New(75, "IPv6アドレス")
	End Sub
End Class
