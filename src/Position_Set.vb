''' <summary>
''' Maps entries 80 and 81 onto two scroll bars, whose labels HScroll8_Change shows offset by 7, and
''' sends them back.
''' </summary>
Module Position_Set
	Public Sub Tab8_Draw()
		For i = 0 To 1
			MainForm.HScroll8(i).Value = Val(gsInfo(80 + i))
			Call MainForm.HScroll8_Change(i, MainForm.HScroll8(i).Value)
		Next
	End Sub

	Public Sub Tab8_Cmd8_Click()
		For i = 0 To 1
			gsInfo(80 + i) = MainForm.HScroll8(i).Value
		Next
		Call SetPrinterInfomation()
	End Sub
End Module
