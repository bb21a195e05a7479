''' <summary>
''' Maps entries 70 to 73 onto an option pair, a text box and two more option pairs. It also rescans
''' the printers, switches the current printer from this tab's combo box, enables controls to match
''' the option choices and sets the printer's clock.
''' </summary>
Module Printer_Select
	Public Sub Tab7_Draw()
		MainForm.Option7_2(Val(gsInfo(70))).Checked = True
		MainForm.Text7_1.Text = gsInfo(71)
		MainForm.Option7_3(Val(gsInfo(72))).Checked = True
		MainForm.Option7_4(Val(gsInfo(73))).Checked = True
	End Sub

	Public Sub Tab7_Cmd7_Click()
		gsInfo(70) = If(MainForm.Option7_2(1).Checked, 1, 0)
		gsInfo(71) = MainForm.Text7_1.Text
		gsInfo(72) = If(MainForm.Option7_3(1).Checked, 1, 0)
		gsInfo(73) = If(MainForm.Option7_4(1).Checked, 1, 0)
		Call SetPrinterInfomation()
	End Sub

	Public Sub PrinterSelect_CurrentPrinter()
		Call SelectPrinter(MainForm.Combo7_1.SelectedIndex)
		Call Tab7_Draw()
	End Sub

	Public Sub PrinterSelect_Scan_Click()
		Call PrinterScan()
		Call PrinterList()
		If giPrtMax = 0 Then MsgBox("プリンターが見つかりません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
	End Sub

	Public Sub PrinterSelect_DHCPv4_Click(ByVal Index As Integer)
		MainForm.Text7_1.Enabled = (Index = 1)
	End Sub

	Public Sub PrinterSelect_IPSec0_Click(ByVal Index As Integer)
		MainForm.Option7_4(0).Enabled = (Index = 1)
		MainForm.Option7_4(1).Enabled = (Index = 1)
		Call PrinterSelect_IPSec_Type()
	End Sub

	Public Sub PrinterSelect_IPSec_Type()
		' The IPSec button is enabled only when the second option of both pairs is checked.
		MainForm.Command7_2.Enabled = MainForm.Option7_3(1).Checked And MainForm.Option7_4(1).Checked
	End Sub

	Public Sub PrinterSelect_SyncTime_Click()
		' On success, the block is reread so the message shows the time the printer stored in
		' entry 9.
		If PrtSetTime(giPrtNo, Now) = 0 Then
			Call GetPrinterInfomation()
			MsgBox("プリンターの時刻を合わせました。" & vbCrLf & gsInfo(9), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
		Else
			MsgBox("時刻合わせに失敗しました。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
		End If
	End Sub
End Module
