' Handles the buttons, option buttons, scroll bars and combo box on tabs 4 to 9 of the main form,
' and passes each action to a per-tab routine that does the work. Most buttons first check
' giPrtMax, the shared count of connected printers. They then ask for OK or Cancel and either
' change settings (button index 0) or query the printer and redraw the tab. The tab 7 handlers use
' giPrinterSelectIF to choose between paths or dialogs. They also switch Timer1 off while the user
' works with the printer list.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' These VB6 control arrays let one handler serve several controls, and GetIndex turns the
    ''' Sender back into that control's index in the array.
    ''' </summary>
    Public WithEvents Cmd4 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Cmd5 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Cmd7 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Cmd8 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Cmd9 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents HScroll8 As Microsoft.VisualBasic.Compatibility.VB6.HScrollBarArray
    Public WithEvents Label8 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Opt9 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Option7_2 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Option7_3 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Option7_4 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
#End Region
    ''' <summary>
    ''' While this is True, Combo7_1 selection changes are ignored, so they do not switch the
    ''' current printer.
    ''' </summary>
    Dim bInitializing As Boolean
    ''' <summary>
    ''' Every tab button handler first refuses to act while giPrtMax is 0, then asks for
    ''' confirmation, and changes nothing unless OK is chosen.
    ''' </summary>
    Private Sub Cmd4_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Index As Integer
        Dim Ret As Integer

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        ' Index 0 is the change-settings button; any other index is treated as the display button.
        Index = Cmd4.GetIndex(Sender)
        If Index = 0 Then
            Ret = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                Call Tab4_Cmd4_Click()
            End If
        Else
            Ret = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                ' The tab is drawn only after the inquiry, the status query (into the shared
                ' giResult and giStatus) and the information query have all run, in that order.
                Call GetPrinterInquiry()

                Call GetPrinterStatus(giResult, giStatus)

                Call GetPrinterInfomation()

                Call Tab4_Draw()
            End If
        End If
    End Sub
    Private Sub Cmd5_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Index As Integer
        ' MsgBox returns a MsgBoxResult. With Option Strict Off it converts implicitly to Short.
        Dim Ret As Short

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        Index = Cmd5.GetIndex(Sender)
        If Index = 0 Then
            Ret = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                Call Tab5_Cmd5_Click()
            End If
        Else
            Ret = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                ' Unlike tabs 4, 7, 8 and 9, this display path queries nothing first; it only
                ' redraws tab 5.
                Call Tab5_Draw()
            End If
        End If
    End Sub
    Private Sub Cmd6_4_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs) Handles _Cmd6_4.Click
        Dim Ret As Short

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        Ret = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
        If Ret = MsgBoxResult.Ok Then
            Call Tab6_Cmd6_4_Click()
        End If
    End Sub
    Private Sub Cmd6_5_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs) Handles _Cmd6_5.Click
        Dim Ret As Short

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        Ret = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
        If Ret = MsgBoxResult.Ok Then
            ' Only the information query runs before tab 6 is redrawn; inquiry and status are not
            ' refreshed here.
            Call GetPrinterInfomation()
            Call Tab6_Draw()

        End If
    End Sub
    Private Sub _Cmd6_0_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Ret As Short

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        Ret = MsgBox("テスト印刷を開始します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
        If Ret = MsgBoxResult.Ok Then
            ' The dialog asks to start a test print, and the print runs only after OK.
            Call Tab6_Cmd6_TestPrint_Click()

        End If
    End Sub
    Private Sub _Cmd6_1_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs) Handles _Cmd6_1.Click

        ' File selection runs at once, with no connection check and no confirmation.
        Call Tab6_Cmd6_FileSelect_Click()

    End Sub
    Private Sub _Cmd6_2_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Ret As Short

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        Ret = MsgBox("ファームウェアをダウンロードします。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
        If Ret = MsgBoxResult.Ok Then
            ' The dialog asks to download firmware, and the download runs only after OK.
            Call Tab6_Cmd6_Download_Click()

        End If
    End Sub
    Private Sub HScroll6_0_Scroll(ByVal Sender As System.Object, ByVal Events As System.Windows.Forms.ScrollEventArgs) Handles _HScroll6_0.Scroll
        Select Case Events.Type
            ' Only EndScroll is acted on, so the positions passed through while dragging are
            ' ignored and only the value where the thumb stops is applied.
            Case ScrollEventType.EndScroll
                Call Tab6_HScroll6_0_Change(Events.NewValue)
        End Select
    End Sub
    Private Sub _Cmd6_3_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        ' Opens AdminForm modally (style 1) with this form as owner, with no connection check.
        Call VB6.ShowForm(AdminForm, 1, Me)

    End Sub
    Private Sub Cmd7_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Ret As Integer
        Dim Index As Integer

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        Index = Me.Cmd7.GetIndex(Sender)
        If Index = 0 Then
            Ret = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                Call Tab7_Cmd7_Click()
            End If
        Else
            Ret = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                Call GetPrinterInquiry()

                Call GetPrinterStatus(giResult, giStatus)

                Call GetPrinterInfomation()

                Call Tab7_Draw()
            End If
        End If
        ' Timer1 is turned back on whether the user chose OK or Cancel. The early exit above skips
        ' this line, so the timer stays off when no printer is connected.
        Timer1.Enabled = True
    End Sub
    Private Sub Combo7_1_SelectedIndexChanged(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        ' Either flag being True suppresses the selection change, so a change switches the current
        ' printer only when both flags are False.
        If bInitializing = True Then Exit Sub
        If gbComboFlg = True Then Exit Sub
        Call PrinterSelect_CurrentPrinter()

    End Sub
    Private Sub Combo7_1_Enter(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        ' Stops Timer1 ticking while the combo box has focus; Cmd7_Click and Command7_1_Click turn
        ' it back on.
        Timer1.Enabled = False

    End Sub
    Private Sub Command7_1_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)


        ' Timer1 is off for the whole scan and turned on again afterwards, so no tick fires while
        ' the scan runs.
        Timer1.Enabled = False

        Call PrinterSelect_Scan_Click()

        Timer1.Enabled = True


    End Sub
    Private Sub Option7_2_CheckedChanged(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Index As Integer

        ' CheckedChanged fires for the button losing its check as well as the one gaining it, so
        ' this guard makes only the newly checked button act, once per change.
        If Not Sender.Checked Then Exit Sub
        If giPrinterSelectIF = 0 Then
            ' When giPrinterSelectIF is 0 the chosen button's index is passed on; for any other
            ' value index 0 is always passed.
            Index = Me.Option7_2.GetIndex(Sender)
            Call PrinterSelect_DHCPv4_Click(Index)
        Else
            Call PrinterSelect_DHCPv4_Click(0)
        End If


    End Sub
    Private Sub Option7_3_CheckedChanged(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Index As Integer

        If Not Sender.Checked Then Exit Sub
        Index = Me.Option7_3.GetIndex(Sender)

        Call PrinterSelect_IPSec0_Click(Index)

    End Sub
    Private Sub Option7_4_CheckedChanged(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        If Not Sender.Checked Then Exit Sub

        Call PrinterSelect_IPSec_Type()

    End Sub
    Private Sub Command7_2_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)

        ' For any giPrinterSelectIF other than 0 the button does nothing, not even the connection
        ' check.
        If giPrinterSelectIF = 0 Then
            If giPrtMax = 0 Then
                MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
                Exit Sub
            End If
            ' Shows IPSecForm modally, owned by this form.
            Call VB6.ShowForm(IPSecForm, 1, Me)
        End If

    End Sub
    Private Sub Command7_3_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)

        Call PrinterSelect_SyncTime_Click()
    End Sub
    Private Sub Command7_4_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)


        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        ' The same button opens the IPv6 set form when giPrinterSelectIF is 0 and the IPv6 get
        ' form otherwise, both modally.
        If giPrinterSelectIF = 0 Then
            Call VB6.ShowForm(IPv6SetForm, 1, Me)
        Else
            Call VB6.ShowForm(IPv6GetForm, 1, Me)
        End If
    End Sub
    Private Sub HScroll8_Scroll(ByVal Sender As System.Object, ByVal Events As System.Windows.Forms.ScrollEventArgs)
        Dim Index As Integer
        Select Case Events.Type
            Case ScrollEventType.EndScroll
                Index = Me.HScroll8.GetIndex(Sender)
                Call HScroll8_Change(Index, Events.NewValue)
        End Select
    End Sub
    ''' <summary>
    ''' Shows a scroll bar's value offset by 7 in its paired label. Scroll bar 0 writes Label8(8)
    ''' and scroll bar 1 writes Label8(11); any other index changes nothing. For example, a value of
    ''' 10 gives Str(3), which is " 3" because Str adds a leading space for non-negative numbers,
    ''' while a value of 0 shows "-7". Index is ByRef but never changed. The method is Friend, so
    ''' other code in the assembly can refresh a label without a scroll event.
    ''' </summary>
    Friend Sub HScroll8_Change(ByRef Index As Integer, ByVal iValue As Integer)
        Select Case Index
            Case 0
                Me.Label8(8).Text = Str(iValue - 7)
            Case 1
                Me.Label8(11).Text = Str(iValue - 7)
        End Select
    End Sub
    Private Sub Cmd8_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Ret As Integer
        Dim Index As Integer

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        Index = Me.Cmd8.GetIndex(Sender)
        If Index = 0 Then
            Ret = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                Call Tab8_Cmd8_Click()

            End If
        Else
            Ret = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                Call GetPrinterInquiry()

                Call GetPrinterStatus(giResult, giStatus)

                Call GetPrinterInfomation()

                Call Tab8_Draw()
            End If
        End If
    End Sub
    Private Sub Opt9_CheckedChanged(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Index As Integer

        If Not Sender.Checked Then Exit Sub
        Index = Me.Opt9.GetIndex(Sender)

        ' Only the newly checked option's index reaches the tab 9 routine.
        Call Tab9_Opt9_Click(Index)

    End Sub
    Private Sub Cmd9_Click(ByVal Sender As System.Object, ByVal Events As System.EventArgs)
        Dim Ret As Integer
        Dim Index As Integer

        If giPrtMax = 0 Then
            MsgBox("プリンターが接続されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CX-7650ステータスモニター")
            Exit Sub
        End If
        Index = Me.Cmd9.GetIndex(Sender)
        If Index = 0 Then
            Ret = MsgBox("プリンターの設定を変更します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                Call Tab9_Cmd9_Click()
                ' After a change, tab 9 re-reads printer information and redraws, so the tab shows
                ' the result without pressing the display button.
                Call GetPrinterInfomation()
                Call Tab9_Draw()
            End If
        Else
            Ret = MsgBox("プリンターの設定を表示します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "CX-7650ステータスモニター")
            If Ret = MsgBoxResult.Ok Then
                Call GetPrinterInquiry()

                Call GetPrinterStatus(giResult, giStatus)

                Call GetPrinterInfomation()

                Call Tab9_Draw()
            End If
        End If
    End Sub

End Class
