''' <summary>
''' Maps entries 40 to 42 onto three text boxes and sends them back.
''' </summary>
Module Tab4_Set
	Public Sub Tab4_Draw()
		For i = 0 To 2
			MainForm.Text4(i).Text = gsInfo(40 + i)
		Next
	End Sub

	Public Sub Tab4_Cmd4_Click()
		For i = 0 To 2
			gsInfo(40 + i) = MainForm.Text4(i).Text
		Next
		Call SetPrinterInfomation()
	End Sub
End Module
