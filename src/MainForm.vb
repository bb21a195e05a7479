' Forwards the status monitor window's events to routines in the StatusMonitor modules, and keeps
' only guard checks and control coordination in the form itself. The shared flag bInitializing
' makes the tab and combo selection handlers return at once until MainForm_Load has finished
' MainForm_Load_Sub. Cmd0_1, Cmd1, Cmd2 and Cmd3 check giPrtMax first and only show a warning that
' no printer is connected when it is zero. On the settings tabs, button 0 asks for OK and then
' applies settings, while any other button asks for OK and then runs the Common inquiry, status
' and information calls before redrawing its tab.
Partial Class MainForm
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	''' <summary>
	''' Designer-declared controls; WithEvents lets handlers bind with a Handles clause, as the
	''' _HScroll1_6, Check2_0 and Check2_1 handlers below do.
	''' </summary>
	Public WithEvents _Cmd6_1 As System.Windows.Forms.Button
	Friend WithEvents Combo6_1 As System.Windows.Forms.ComboBox
	Public WithEvents _Frame6_6 As System.Windows.Forms.GroupBox
	Public WithEvents _Frame6_10 As System.Windows.Forms.GroupBox
	Public WithEvents _Opt6_3_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt6_3_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame6_7 As System.Windows.Forms.GroupBox
	Public WithEvents _HScroll6_0 As System.Windows.Forms.HScrollBar
	Public WithEvents _Label6_3_2 As System.Windows.Forms.Label
	Public WithEvents _Label6_3_0 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _Frame6_9 As System.Windows.Forms.GroupBox
	Public WithEvents Combo6_2 As System.Windows.Forms.ComboBox
	Public WithEvents _Frame1_22 As System.Windows.Forms.GroupBox
	Public WithEvents _Opt1_10_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt1_10_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame1_23 As System.Windows.Forms.GroupBox
	Public WithEvents _Frame1_25 As System.Windows.Forms.GroupBox
	Public WithEvents _HScroll1_5 As System.Windows.Forms.HScrollBar
	Public WithEvents _Label1_3_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_2_5 As System.Windows.Forms.Label
	Public WithEvents _Frame1_24 As System.Windows.Forms.GroupBox
	Public WithEvents _Frame4_9 As System.Windows.Forms.GroupBox
	Public WithEvents _Frame4_10 As System.Windows.Forms.GroupBox
	Public WithEvents _Label4_1_0 As System.Windows.Forms.Label
	Public WithEvents _Frame4_11 As System.Windows.Forms.GroupBox
	Public WithEvents _Label4_1_1 As System.Windows.Forms.Label
	Public WithEvents _Frame4_12 As System.Windows.Forms.GroupBox
	Public WithEvents _Label4_1_2 As System.Windows.Forms.Label
	Public WithEvents _HScroll2_3 As System.Windows.Forms.HScrollBar
	Public WithEvents _Label2_2_18 As System.Windows.Forms.Label
	Public WithEvents _HScroll2_2 As System.Windows.Forms.HScrollBar
	Public WithEvents _Label2_1_18 As System.Windows.Forms.Label
	Public WithEvents _Frame6_11 As System.Windows.Forms.GroupBox
	Public WithEvents _Cmd6_4 As System.Windows.Forms.Button
	Public WithEvents _Cmd6_5 As System.Windows.Forms.Button
	Public WithEvents _Label1_2_6 As System.Windows.Forms.Label
	Public WithEvents _HScroll1_6 As System.Windows.Forms.HScrollBar
	Public WithEvents _Label1_3_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_1_6 As System.Windows.Forms.Label
	Public WithEvents _Frame6_12 As System.Windows.Forms.GroupBox
	Public WithEvents _Opt6_4_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt6_4_1 As System.Windows.Forms.RadioButton
	Friend WithEvents Check2_0 As System.Windows.Forms.CheckBox
	Friend WithEvents Check2_1 As System.Windows.Forms.CheckBox
#End Region 
	Private Sub MainForm_Initialize()
		StatusMonitor.Main.MainForm_Initialize_Sub()
	End Sub
	
	Private Sub MainForm_Load(ByVal Sender As Object, ByVal Events As System.EventArgs)
		StatusMonitor.Main.MainForm_Load_Sub()
		' Cleared only after MainForm_Load_Sub returns, so any selection-change events raised
		' while it runs are ignored by the handlers that test bInitializing.
		bInitializing = False
	End Sub
	
	Private Sub MainForm_Activated(ByVal Sender As Object, ByVal Events As System.EventArgs)
		StatusMonitor.Main.MainForm_Activate_Sub()
	End Sub
	
	Private Sub MainForm_FormClosing(ByVal Sender As Object, ByVal Events As System.Windows.Forms.FormClosingEventArgs)
		' Passes the current Cancel value and a flag that is True only when the close reason is
		' UserClosing, not for shutdown or other reasons.
		StatusMonitor.Main.MainForm_Closing_Sub(Events.Cancel, Events.CloseReason = System.Windows.Forms.CloseReason.UserClosing)
	End Sub
	
	Private Sub MainForm_FormClosed(ByVal Sender As Object, ByVal Events As System.Windows.Forms.FormClosedEventArgs)
		StatusMonitor.Main.MainForm_Closed_Sub()
	End Sub
	
	Private Sub Timer1_Tick(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
		StatusMonitor.Main.MainTimer1()
	End Sub
	
	Private Sub Timer2_Tick(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
		StatusMonitor.Main.MainTimer2()
	End Sub
	
	Private Sub SSTab1_SelectedIndexChanged(ByVal Sender As Object, ByVal Events As System.EventArgs)
		If bInitializing = True Then Exit Sub
		StatusMonitor.Main.MainTab_Click()
		' Timer1 is switched on after every tab change that gets past the guard, whatever state it
		' was in before.
		Timer1.Enabled = True
	End Sub
	
	Private Sub CmdMin_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
		StatusMonitor.Main.MainMini_Click()
	End Sub
	
	Private Sub Combo2_SelectedIndexChanged(ByVal Sender As Object, ByVal Events As System.EventArgs)
		If bInitializing = True Then Exit Sub
		' GetIndex maps the sender to its position in the Combo2 array, so one handler serves both
		' boxes.
		Dim Index As Integer = Combo2.GetIndex(Sender)
		Dim iB As Integer = Combo2(Index).SelectedIndex
		' Writing the same index into both boxes keeps the two showing the same entry, whichever
		' one the user changed.
		Combo2(0).SelectedIndex = iB
		Combo2(1).SelectedIndex = iB
	End Sub
	
	Private Sub Combo2_DropDown(ByVal Sender As Object, ByVal Events As System.EventArgs)
		Dim Index As Integer = Combo2.GetIndex(Sender)
		Dim iB As Integer = Combo2(Index).SelectedIndex
		' Copies the selection of the box being opened into the other one; unlike the change
		' handler this runs even while bInitializing is set.
		If Index = 0 Then
			Combo2(1).SelectedIndex = iB
		Else
			Combo2(0).SelectedIndex = iB
		End If
	End Sub
	
	Private Sub Cmd0_1_Click(ByVal Sender As Object, ByVal Events As System.EventArgs)
		' With giPrtMax at zero, nothing is forwarded to Status_Display and only the warning box
		' appears.
		If giPrtMax = 0 Then
			MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
		Else 
			StatusMonitor.Status_Display.Tab0_Cmd0_1_Click()
		End If
	End Sub
	
	Private Sub Cmd0_2_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
		' Timer1 is stopped for the duration of MainCmd0_2_Click and switched on again afterwards,
		' even if it was off before the click.
		Timer1.Enabled = False
		StatusMonitor.Main.MainCmd0_2_Click()
		Timer1.Enabled = True
	End Sub
	
	Private Sub Combo0_SelectedIndexChanged(ByVal Sender As Object, ByVal Events As System.EventArgs)
		If bInitializing = True Then Exit Sub
		StatusMonitor.Main.MainCombo0_Click()
	End Sub
	
	Private Sub _Pic0_1_Paint(ByVal Sender As Object, ByVal Events As System.Windows.Forms.PaintEventArgs)
		' Both picture boxes share one paint routine; the second argument (1 here, 2 below) tells
		' it which one is being painted.
		StatusMonitor.Status_Display.Tab0_Pic0_Paint(Events, 1)
	End Sub
	
	Private Sub _Pic0_2_Paint(ByVal Sender As Object, ByVal Events As System.Windows.Forms.PaintEventArgs)
		StatusMonitor.Status_Display.Tab0_Pic0_Paint(Events, 2)
	End Sub
	
	Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
		' Runs the redraw each time the browser reports a document has finished loading.
		StatusMonitor.Status_Display.Tab0_WebBrowser1_ReDraw()
	End Sub
	
	Private Sub HScroll1_Scroll(ByVal Sender As Object, ByVal Events As System.Windows.Forms.ScrollEventArgs)
		' Only the final EndScroll event updates the label, so intermediate positions while
		' dragging are not shown; NewValue is the position where the thumb was released.
		If Events.Type = System.Windows.Forms.ScrollEventType.EndScroll Then
			Dim Index As Integer = HScroll1.GetIndex(Sender)
			HScroll1_Change(Index, Events.NewValue)
		End If
	End Sub
	
	''' <summary>
	''' Friend so it can also be called outside the scroll handler with a value; Index is read only,
	''' and indexes other than 0 to 5 change nothing.
	''' </summary>
	Friend Sub HScroll1_Change(ByRef Index As Integer, ByVal iValue As Integer)
		Select Case Index
			Case 0, 1, 2, 3
				' Scroll bars 0 to 3 show their value offset by three, e.g. 5 displays " 2" and 1
				' displays "-2"; Str puts a leading space before non-negative numbers.
				Label1_3(Index).Text = Str(iValue - 3)
			Case 4
				Label1_3(Index).Text = Str(iValue)
			Case 5
				Label1_3(Index).Text = Str(iValue)
		End Select
	End Sub
	
	''' <summary>
	''' Handled apart from the HScroll1 array handler; only the EndScroll value goes to
	''' Condition_Set, and no label is updated here.
	''' </summary>
	Private Sub HScroll1_6_Scroll(ByVal Sender As Object, ByVal Events As System.Windows.Forms.ScrollEventArgs) Handles _HScroll1_6.Scroll
		If Events.Type = System.Windows.Forms.ScrollEventType.EndScroll Then
			StatusMonitor.Condition_Set.Tab1_HScroll1_6_Change(Events.NewValue)
		End If
	End Sub
	
	Private Sub Cmd1_Click(ByVal Sender As Object, ByVal Events As System.EventArgs)
		If giPrtMax = 0 Then
			MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
		Else 
			Dim Index As Integer = Cmd1.GetIndex(Sender)
			Dim wMode As Integer
			' Button index 0 applies settings after confirmation; any other index re-reads the
			' printer and redraws tab 1 after confirmation. Cancel does nothing.
			If Index = 0 Then
				wMode = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
				If wMode = MsgBoxResult.Ok Then StatusMonitor.Condition_Set.Tab1_Cmd1_Click()
			Else 
				wMode = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
				If wMode = MsgBoxResult.Ok Then
					' The inquiry, the status fetch into giResult and giStatus, and the
					' information fetch all run before Tab1_Draw.
					StatusMonitor.Common.GetPrinterInquiry()
					StatusMonitor.Common.GetPrinterStatus(giResult, giStatus)
					StatusMonitor.Common.GetPrinterInfomation()
					StatusMonitor.Condition_Set.Tab1_Draw()
				End If
			End If
		End If
	End Sub
	
	Private Sub Label2_3_Click(ByVal Sender As Object, ByVal Events As System.EventArgs)
		Dim Index As Integer = Label2_3.GetIndex(Sender)
		' The label's array index is passed through unchanged, so Tab2_Label2_3_Click tells the
		' labels apart by it.
		StatusMonitor.Card_Retransfer.Tab2_Label2_3_Click(Index)
	End Sub
	
	Private Sub Label2_4_Click(ByVal Sender As Object, ByVal Events As System.EventArgs)
		Dim Index As Integer = Label2_4.GetIndex(Sender)
		StatusMonitor.Card_Retransfer.Tab2_Label2_4_Click(Index)
	End Sub
	
	Private Sub Check2_0_CheckedChanged(ByVal Sender As System.Object, ByVal Events As System.EventArgs) Handles Check2_0.CheckedChanged
		StatusMonitor.Card_Retransfer.Tab2_Check2_0_Changed()
	End Sub
	
	Private Sub Check2_1_CheckedChanged(ByVal Sender As System.Object, ByVal Events As System.EventArgs) Handles Check2_1.CheckedChanged
		StatusMonitor.Card_Retransfer.Tab2_Check2_1_Changed()
	End Sub
	
	Private Sub Cmd2_Click(ByVal Sender As Object, ByVal Events As System.EventArgs)
		If giPrtMax = 0 Then
			MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
		Else 
			Dim Index As Integer = Cmd2.GetIndex(Sender)
			Dim wMode As Integer
			' Same confirm-then-apply or confirm-then-refresh split as Cmd1, directed to the
			' Card_Retransfer routines.
			If Index = 0 Then
				wMode = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
				If wMode = MsgBoxResult.Ok Then StatusMonitor.Card_Retransfer.Tab2_Cmd2_Click()
			Else 
				wMode = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
				If wMode = MsgBoxResult.Ok Then
					StatusMonitor.Common.GetPrinterInquiry()
					StatusMonitor.Common.GetPrinterStatus(giResult, giStatus)
					StatusMonitor.Common.GetPrinterInfomation()
					StatusMonitor.Card_Retransfer.Tab2_Draw()
				End If
			End If
		End If
	End Sub
	
	Private Sub Label3_1_Click(ByVal Sender As Object, ByVal Events As System.EventArgs)
		Dim Index As Integer = Label3_1.GetIndex(Sender)
		StatusMonitor.Card_Fix.Tab3_Label3_1_Click(Index)
	End Sub
	
	Private Sub Opt3_1_CheckedChanged(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
		' CheckedChanged fires both when a radio button turns on and when it turns off; only the
		' newly checked one goes on, reusing the label-click routine with the fixed index 30.
		If Sender.Checked Then
			StatusMonitor.Card_Fix.Tab3_Label3_1_Click(30)
		End If
	End Sub
	
	Private Sub Cmd3_Click(ByVal Sender As Object, ByVal Events As System.EventArgs)
		If giPrtMax = 0 Then
			MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
		Else 
			Dim Index As Integer = Cmd3.GetIndex(Sender)
			Dim wMode As Integer
			' Same confirm-then-apply or confirm-then-refresh split as Cmd1, directed to the
			' Card_Fix routines and Tab3_Draw.
			If Index = 0 Then
				wMode = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
				If wMode = MsgBoxResult.Ok Then StatusMonitor.Card_Fix.Tab3_Cmd3_Click()
			Else 
				wMode = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
				If wMode = MsgBoxResult.Ok Then
					StatusMonitor.Common.GetPrinterInquiry()
					StatusMonitor.Common.GetPrinterStatus(giResult, giStatus)
					StatusMonitor.Common.GetPrinterInfomation()
					StatusMonitor.Card_Fix.Tab3_Draw()
				End If
			End If
		End If
	End Sub
	
End Class
