''' <summary>
''' Shows information entry 75 as read-only text, reread from the current printer each time the form
''' loads.
''' </summary>
Friend Class IPv6GetForm
	Inherits Form
	Friend Label1 As New Label With {.Dock = DockStyle.Fill}

	Public Sub New()
		Text = "IPv6アドレス"
		ClientSize = New Size(280, 40)
		Controls.Add(Label1)
	End Sub

	Private Sub IPv6GetForm_Load(ByVal Sender As Object, ByVal Events As EventArgs) Handles MyBase.Load
		Call GetPrinterInfomation()
		Label1.Text = gsInfo(75)
	End Sub
End Class
