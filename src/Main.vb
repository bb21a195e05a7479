''' <summary>
''' Bodies of the main form's events. Loading lists the printers and starts two timers. MainTimer1
''' polls the status and redraws the status tab only when the result or status changed. MainTimer2
''' rereads the information block and repaints the level picture. Switching tabs rereads the block
''' and draws the chosen tab, unless no printer was found.
''' </summary>
Module Main
	Public Sub MainForm_Initialize_Sub()
		Call PrinterScan()
	End Sub

	Public Sub MainForm_Load_Sub()
		Call PrinterList()
		MainForm.Timer1.Interval = 1000
		MainForm.Timer1.Enabled = True
		MainForm.Timer2.Interval = 5000
		MainForm.Timer2.Enabled = True
	End Sub

	Public Sub MainForm_Activate_Sub()
		Call Tab0_Draw()
	End Sub

	Public Sub MainForm_Closing_Sub(ByRef Cancel As Boolean, ByVal UserClosing As Boolean)
		' Only closes flagged as the user's own ask for confirmation. Other closes go ahead with
		' Cancel untouched.
		If Not UserClosing Then Exit Sub
		If MsgBox("ステータスモニターを終了します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) <> MsgBoxResult.Ok Then Cancel = True
	End Sub

	Public Sub MainForm_Closed_Sub()
		MainForm.Timer1.Enabled = False
		MainForm.Timer2.Enabled = False
	End Sub

	Public Sub MainTimer1()
		Dim iResult, iStatus As Integer
		Call GetPrinterStatus(iResult, iStatus)
		If iResult <> giResult Or iStatus <> giStatus Then
			giResult = iResult
			giStatus = iStatus
			Call Tab0_Draw()
		End If
	End Sub

	Public Sub MainTimer2()
		Call GetPrinterInfomation()
		MainForm._Pic0_2.Invalidate()
	End Sub

	Public Sub MainTab_Click()
		If giPrtMax = 0 Then Exit Sub
		Call GetPrinterInfomation()
		Select Case MainForm.SSTab1.SelectedIndex
			Case 0 : Call Tab0_Draw()
			Case 1 : Call Tab1_Draw()
			Case 2 : Call Tab2_Draw()
			Case 3 : Call Tab3_Draw()
			Case 4 : Call Tab4_Draw()
			Case 5 : Call Tab5_Draw()
			Case 6 : Call Tab6_Draw()
			Case 7 : Call Tab7_Draw()
			Case 8 : Call Tab8_Draw()
			Case 9 : Call Tab9_Draw()
		End Select
	End Sub

	Public Sub MainMini_Click()
		MainForm.WindowState = FormWindowState.Minimized
	End Sub

	Public Sub MainCmd0_2_Click()
		Call PrinterSelect_Scan_Click()
	End Sub

	Public Sub MainCombo0_Click()
		' Skips the selection changes that PrinterList and SelectPrinter make themselves while
		' gbComboFlg is set.
		If gbComboFlg Then Exit Sub
		Call SelectPrinter(MainForm.Combo0.SelectedIndex)
	End Sub
End Module
