''' <summary>
''' Turns the last result and status into a lamp colour and a message. The two pictures paint these,
''' and the browser shows them with the printer name and inquiry. Tab0_Cmd0_1_Click rereads the
''' inquiry, status and information from the printer before drawing.
''' </summary>
Module Status_Display
	Friend oLampColor As Color = Color.Gray
	Friend sMessage As String = ""

	Public Sub Tab0_Draw()
		Dim sName As String = ""
		If giPrtMax = 0 Then
			oLampColor = Color.Gray
			sMessage = "プリンターが接続されていません。"
		Else
			sName = gsPrtName(giPrtNo)
			' A failed status call takes precedence over the status value. Status 1 gives the
			' first missing-supply message, and any other nonzero value gives the second.
			If giResult <> 0 Then
				oLampColor = Color.Red
				sMessage = "プリンターと通信できません。"
			ElseIf giStatus = 0 Then
				oLampColor = Color.Lime
				sMessage = "印刷できます。"
			Else
				oLampColor = Color.Red
				sMessage = If(giStatus = 1, "リボンがありません。", "フィルムがありません。")
			End If
		End If
		MainForm._Pic0_1.Invalidate()
		MainForm._Pic0_2.Invalidate()
		Dim sHtml As String = "<html><body><h3>" & sName & "</h3><p>" & gsInquiry & "</p><p>" & sMessage & "</p></body></html>"
		' Assigning identical HTML again is skipped, so an unchanged page is not reloaded on every
		' redraw.
		If MainForm.WebBrowser1.DocumentText <> sHtml Then MainForm.WebBrowser1.DocumentText = sHtml
	End Sub

	Public Sub Tab0_Cmd0_1_Click()
		Call GetPrinterInquiry()
		Call GetPrinterStatus(giResult, giStatus)
		Call GetPrinterInfomation()
		Call Tab0_Draw()
	End Sub

	Public Sub Tab0_Pic0_Paint(ByVal e As PaintEventArgs, ByVal n As Integer)
		If n = 1 Then
			e.Graphics.FillEllipse(New SolidBrush(oLampColor), 4, 4, 24, 24)
			e.Graphics.DrawString(sMessage, MainForm.Font, Brushes.Black, 36, 10)
			Exit Sub
		End If
		For i = 0 To 1
			e.Graphics.DrawString(If(i = 0, "リボン", "フィルム"), MainForm.Font, Brushes.Black, 4, 6 + i * 24)
			' Entries 0 and 1 are percentages drawn on a 300-pixel bar at 3 pixels per percent, so
			' 40 fills 120 pixels.
			e.Graphics.FillRectangle(Brushes.RoyalBlue, 70, 4 + i * 24, CInt(Val(gsInfo(i)) * 3), 18)
			e.Graphics.DrawRectangle(Pens.Black, 70, 4 + i * 24, 300, 18)
			e.Graphics.DrawString(Val(gsInfo(i)) & "%", MainForm.Font, Brushes.Black, 380, 6 + i * 24)
		Next
	End Sub

	Public Sub Tab0_WebBrowser1_ReDraw()
		MainForm.WebBrowser1.Document.BackColor = oLampColor
	End Sub
End Module
