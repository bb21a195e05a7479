' The small forms that edit one entry of the information block: a text box and OK.
Friend MustInherit Class EntryForm
	Inherits Form
	Friend Text1 As New TextBox With {.Left = 10, .Top = 10, .Width = 260}
	Friend WithEvents Command1 As New Button With {.Left = 10, .Top = 40, .Text = "OK"}
	Private ReadOnly iEntry As Integer

	Protected Sub New(ByVal iNo As Integer, ByVal sText As String)
		iEntry = iNo
		Text = sText
		ClientSize = New Size(280, 70)
		Controls.Add(Text1)
		Controls.Add(Command1)
	End Sub

	Private Sub EntryForm_Load(ByVal Sender As Object, ByVal Events As EventArgs) Handles MyBase.Load
		Call GetPrinterInfomation()
		Text1.Text = gsInfo(iEntry)
	End Sub

	Private Sub Command1_Click(ByVal Sender As Object, ByVal Events As EventArgs) Handles Command1.Click
		gsInfo(iEntry) = Text1.Text
		Call SetPrinterInfomation()
		Close()
	End Sub
End Class
