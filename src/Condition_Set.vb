''' <summary>
''' Maps entries 10 to 16 onto seven scroll bars and entry 17 onto an option pair. Tab1_Draw loads
''' them, and Tab1_Cmd1_Click sends them back.
''' </summary>
Module Condition_Set
	Public Sub Tab1_Draw()
		For i = 0 To 6
			MainForm.HScroll1(i).Value = Val(gsInfo(10 + i))
			Call MainForm.HScroll1_Change(i, MainForm.HScroll1(i).Value)
		Next
		Call Tab1_HScroll1_6_Change(MainForm.HScroll1(6).Value)
		MainForm._Opt1_10_1.Checked = (gsInfo(17) = "1")
		MainForm._Opt1_10_0.Checked = Not MainForm._Opt1_10_1.Checked
	End Sub

	Public Sub Tab1_Cmd1_Click()
		For i = 0 To 6
			gsInfo(10 + i) = MainForm.HScroll1(i).Value
		Next
		gsInfo(17) = If(MainForm._Opt1_10_1.Checked, 1, 0)
		Call SetPrinterInfomation()
	End Sub

	Public Sub Tab1_HScroll1_6_Change(ByVal iValue As Integer)
		MainForm.Label1_3(6).Text = Str(iValue)
	End Sub
End Module
