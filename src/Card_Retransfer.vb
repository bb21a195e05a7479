''' <summary>
''' Maps entries 20 to 24 onto a combo box, two scroll bars with value labels and two check boxes.
''' Tab2_Draw loads them from the information block, and Tab2_Cmd2_Click writes them back and sends
''' the block to the printer. The step labels move a bar by one, and each check box enables its own
''' bar and step labels.
''' </summary>
Module Card_Retransfer
	Private Function Tab2_Bar(ByVal Index As Integer) As HScrollBar
		Return If(Index = 0, MainForm._HScroll2_2, MainForm._HScroll2_3)
	End Function

	Private Sub Tab2_Step(ByVal Index As Integer, ByVal iStep As Integer)
		Dim oBar As HScrollBar = Tab2_Bar(Index)
		' A step that would leave the bar's range is dropped, for example 1 more at the maximum,
		' but the label is still refreshed. Tab2_Draw steps by 0 only to refresh the labels.
		If oBar.Value + iStep >= oBar.Minimum And oBar.Value + iStep <= oBar.Maximum Then oBar.Value += iStep
		Dim oLabel As Label = If(Index = 0, MainForm._Label2_1_18, MainForm._Label2_2_18)
		oLabel.Text = Str(oBar.Value)
	End Sub

	Private Sub Tab2_Enable(ByVal Index As Integer, ByVal bEnabled As Boolean)
		Tab2_Bar(Index).Enabled = bEnabled
		MainForm.Label2_3(Index).Enabled = bEnabled
		MainForm.Label2_4(Index).Enabled = bEnabled
	End Sub

	Public Sub Tab2_Draw()
		MainForm.Combo2(0).SelectedIndex = Val(gsInfo(20))
		MainForm._HScroll2_2.Value = Val(gsInfo(21))
		MainForm._HScroll2_3.Value = Val(gsInfo(22))
		Call Tab2_Step(0, 0)
		Call Tab2_Step(1, 0)
		MainForm.Check2_0.Checked = (gsInfo(23) = "1")
		MainForm.Check2_1.Checked = (gsInfo(24) = "1")
	End Sub

	Public Sub Tab2_Cmd2_Click()
		gsInfo(20) = MainForm.Combo2(0).SelectedIndex
		gsInfo(21) = MainForm._HScroll2_2.Value
		gsInfo(22) = MainForm._HScroll2_3.Value
		gsInfo(23) = If(MainForm.Check2_0.Checked, 1, 0)
		gsInfo(24) = If(MainForm.Check2_1.Checked, 1, 0)
		Call SetPrinterInfomation()
	End Sub

	Public Sub Tab2_Label2_3_Click(ByVal Index As Integer)
		Call Tab2_Step(Index, 1)
	End Sub

	Public Sub Tab2_Label2_4_Click(ByVal Index As Integer)
		Call Tab2_Step(Index, -1)
	End Sub

	Public Sub Tab2_Check2_0_Changed()
		Call Tab2_Enable(0, MainForm.Check2_0.Checked)
	End Sub

	Public Sub Tab2_Check2_1_Changed()
		Call Tab2_Enable(1, MainForm.Check2_1.Checked)
	End Sub
End Module
