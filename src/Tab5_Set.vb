''' <summary>
''' Maps entries 50 and 51 onto two text boxes and sends them back.
''' </summary>
Module Tab5_Set
	Public Sub Tab5_Draw()
		For i = 0 To 1
			MainForm.Text5(i).Text = gsInfo(50 + i)
		Next
	End Sub

	Public Sub Tab5_Cmd5_Click()
		For i = 0 To 1
			gsInfo(50 + i) = MainForm.Text5(i).Text
		Next
		Call SetPrinterInfomation()
	End Sub
End Module
