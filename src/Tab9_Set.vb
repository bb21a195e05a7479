''' <summary>
''' Maps entry 90 onto an option pair and entry 91 onto a text box, which is enabled only for option
''' 1.
''' </summary>
Module Tab9_Set
	Public Sub Tab9_Draw()
		MainForm.Opt9(Val(gsInfo(90))).Checked = True
		MainForm.Text9.Text = gsInfo(91)
	End Sub

	Public Sub Tab9_Cmd9_Click()
		gsInfo(90) = If(MainForm.Opt9(1).Checked, 1, 0)
		gsInfo(91) = MainForm.Text9.Text
		Call SetPrinterInfomation()
	End Sub

	Public Sub Tab9_Opt9_Click(ByVal Index As Integer)
		MainForm.Text9.Enabled = (Index = 1)
	End Sub
End Module
