''' <summary>
''' Maps entries 30 to 34 onto an option pair and four labels. A filled circle stands for 1 and a
''' hollow one for 0.
''' </summary>
Module Card_Fix
	Public Sub Tab3_Draw()
		MainForm.Opt3_1(Val(gsInfo(30))).Checked = True
		For i = 0 To 3
			MainForm.Label3_1(i).Text = If(gsInfo(31 + i) = "1", "●", "○")
		Next
	End Sub

	Public Sub Tab3_Cmd3_Click()
		gsInfo(30) = If(MainForm.Opt3_1(1).Checked, 1, 0)
		For i = 0 To 3
			gsInfo(31 + i) = If(MainForm.Label3_1(i).Text = "●", 1, 0)
		Next
		Call SetPrinterInfomation()
	End Sub

	Public Sub Tab3_Label3_1_Click(ByVal Index As Integer)
		' Index 30 means the option changed. The labels stay enabled only while option 1 is
		' checked.
		If Index = 30 Then
			For i = 0 To 3
				MainForm.Label3_1(i).Enabled = MainForm.Opt3_1(1).Checked
			Next
		Else
			MainForm.Label3_1(Index).Text = If(MainForm.Label3_1(Index).Text = "●", "○", "●")
		End If
	End Sub
End Module
