''' <summary>
''' Holds the state that all tabs share: the scanned printer names and interfaces, the selected
''' printer, and its information block of 100 strings (0 to 99). It also wraps the driver calls on
''' the selected printer. PrinterScan must run before PrinterList, which fills both printer combos
''' and selects the first printer. SelectPrinter then refreshes the status tab from the printer.
''' </summary>
Module Common
	Public giPrtMax As Integer
	Public giPrtNo As Integer
	Public gsPrtName() As String
	Public giPrtIF() As Integer
	Public giPrinterSelectIF As Integer
	Public giResult As Integer
	Public giStatus As Integer
	Public gsInquiry As String
	Public gsInfo(99) As String
	Public gbComboFlg As Boolean

	Public Sub GetPrinterInquiry()
		Call PrtInquiry(giPrtNo, gsInquiry)
	End Sub

	Public Sub GetPrinterStatus(ByRef iResult As Integer, ByRef iStatus As Integer)
		iResult = PrtStatus(giPrtNo, iStatus)
	End Sub

	Public Sub GetPrinterInfomation()
		Call PrtGetInfo(giPrtNo, gsInfo)
	End Sub

	Public Sub SetPrinterInfomation()
		If PrtSetInfo(giPrtNo, gsInfo) <> 0 Then
			MsgBox("プリンターの設定に失敗しました。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
		End If
	End Sub

	Public Sub PrinterScan()
		giPrtMax = PrtScan(gsPrtName, giPrtIF)
	End Sub

	Public Sub PrinterList()
		' While gbComboFlg is set, the combo handlers ignore the selection changes made here in
		' code.
		gbComboFlg = True
		MainForm.Combo0.Items.Clear()
		MainForm.Combo7_1.Items.Clear()
		For i = 0 To giPrtMax - 1
			MainForm.Combo0.Items.Add(gsPrtName(i))
			MainForm.Combo7_1.Items.Add(gsPrtName(i))
		Next
		gbComboFlg = False
		' With no printers found, nothing is selected and giPrtNo keeps its old value.
		If giPrtMax > 0 Then Call SelectPrinter(0)
	End Sub

	Public Sub SelectPrinter(ByVal iNo As Integer)
		giPrtNo = iNo
		giPrinterSelectIF = giPrtIF(iNo)
		gbComboFlg = True
		MainForm.Combo0.SelectedIndex = iNo
		MainForm.Combo7_1.SelectedIndex = iNo
		gbComboFlg = False
		Call Tab0_Cmd0_1_Click()
	End Sub
End Module
