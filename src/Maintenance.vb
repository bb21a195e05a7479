''' <summary>
''' Maps entries 60 and 61 onto two option pairs and entry 62 onto a scroll bar, and shows the
''' inquiry text beside them. It also runs a test print with the pattern chosen in a combo box, lets
''' the user pick a file, and downloads that file to the printer.
''' </summary>
Module Maintenance
	Public Sub Tab6_Draw()
		MainForm._Opt6_3_1.Checked = (gsInfo(60) = "1")
		MainForm._Opt6_3_0.Checked = Not MainForm._Opt6_3_1.Checked
		MainForm._Opt6_4_1.Checked = (gsInfo(61) = "1")
		MainForm._Opt6_4_0.Checked = Not MainForm._Opt6_4_1.Checked
		MainForm._HScroll6_0.Value = Val(gsInfo(62))
		Call Tab6_HScroll6_0_Change(MainForm._HScroll6_0.Value)
		MainForm.Label3.Text = gsInquiry
	End Sub

	Public Sub Tab6_Cmd6_4_Click()
		gsInfo(60) = If(MainForm._Opt6_3_1.Checked, 1, 0)
		gsInfo(61) = If(MainForm._Opt6_4_1.Checked, 1, 0)
		gsInfo(62) = MainForm._HScroll6_0.Value
		Call SetPrinterInfomation()
	End Sub

	Public Sub Tab6_HScroll6_0_Change(ByVal iValue As Integer)
		MainForm._Label6_3_0.Text = Str(iValue)
	End Sub

	Public Sub Tab6_Cmd6_TestPrint_Click()
		If PrtPrint(giPrtNo, MainForm.Combo6_2.SelectedIndex) <> 0 Then
			MsgBox("テスト印刷に失敗しました。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
		End If
	End Sub

	Public Sub Tab6_Cmd6_FileSelect_Click()
		Dim oDialog As New OpenFileDialog
		If oDialog.ShowDialog() = DialogResult.OK Then MainForm.Combo6_1.Text = oDialog.FileName
	End Sub

	Public Sub Tab6_Cmd6_Download_Click()
		If PrtDownload(giPrtNo, MainForm.Combo6_1.Text) = 0 Then
			MsgBox("ダウンロードが完了しました。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
		Else
			MsgBox("ダウンロードに失敗しました。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
		End If
		' The inquiry is reread and the tab redrawn after a download whether or not it worked, so
		' the shown text follows the printer.
		Call GetPrinterInquiry()
		Call Tab6_Draw()
	End Sub
End Module
