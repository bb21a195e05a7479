Partial Class MainForm
	Friend SSTab1 As TabControl
	Friend Timer2 As Timer
	Friend CmdMin, Cmd0_1, Cmd0_2, _Cmd6_0, _Cmd6_2, _Cmd6_3, Command7_1, Command7_2, Command7_3, Command7_4 As Button
	Friend Combo0, Combo7_1 As ComboBox
	Friend _Pic0_1, _Pic0_2 As PictureBox
	Friend WebBrowser1 As WebBrowser
	Friend Text7_1, Text9 As TextBox
	Friend Cmd1, Cmd2, Cmd3 As New VB6.ButtonArray
	Friend HScroll1 As New VB6.HScrollBarArray
	Friend Label1_3, Label2_3, Label2_4, Label3_1 As New VB6.LabelArray
	Friend Combo2 As New VB6.ComboBoxArray
	Friend Opt3_1 As New VB6.RadioButtonArray
	Friend Text4, Text5 As New VB6.TextBoxArray

	Public Sub New()
		bInitializing = True
		InitializeComponent()
		MainForm_Initialize()
	End Sub

	' Places a control on its parent and returns it.
	Private Function Add(ByVal oControl As Control, ByVal oParent As Control, ByVal iLeft As Integer, ByVal iTop As Integer, Optional ByVal sText As String = "", Optional ByVal iWidth As Integer = 90) As Object
		oControl.SetBounds(iLeft, iTop, iWidth, oControl.Height)
		If sText <> "" Then oControl.Text = sText
		oParent.Controls.Add(oControl)
		Return oControl
	End Function

	' A frame holding two option buttons, optionally as an array with its handler.
	Private Function Pair(ByVal oParent As Control, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal sCaption As String, ByVal sTexts As String, Optional ByVal oArray As VB6.RadioButtonArray = Nothing, Optional ByVal oHandler As EventHandler = Nothing) As RadioButton()
		Dim oFrame As Control = Add(New GroupBox With {.Height = 48}, oParent, iLeft, iTop, sCaption, 210)
		Dim oOption(1) As RadioButton
		For j = 0 To 1
			oOption(j) = Add(New RadioButton, oFrame, 10 + j * 100, 18, Split(sTexts)(j))
			If oArray IsNot Nothing Then oArray.SetIndex(oOption(j), j) : AddHandler oOption(j).CheckedChanged, oHandler
		Next
		Return oOption
	End Function

	Private Sub InitializeComponent()
		Dim oPage(9) As TabPage
		Dim oOption() As RadioButton
		Text = "ステータスモニター"
		ClientSize = New Size(660, 428)
		SSTab1 = Add(New TabControl With {.Height = 380}, Me, 8, 8, , 644)
		For i = 0 To 9
			oPage(i) = New TabPage(Split("ステータス 印刷条件 再転写 カード補正 設定1 設定2 メンテナンス プリンター選択 印刷位置 設定3")(i))
			SSTab1.TabPages.Add(oPage(i))
		Next
		CmdMin = Add(New Button, Me, 562, 396, "最小化")
		Timer1 = New Timer
		Timer2 = New Timer
		AddHandler Load, AddressOf MainForm_Load
		AddHandler Activated, AddressOf MainForm_Activated
		AddHandler FormClosing, AddressOf MainForm_FormClosing
		AddHandler FormClosed, AddressOf MainForm_FormClosed
		AddHandler Timer1.Tick, AddressOf Timer1_Tick
		AddHandler Timer2.Tick, AddressOf Timer2_Tick
		AddHandler SSTab1.SelectedIndexChanged, AddressOf SSTab1_SelectedIndexChanged
		AddHandler CmdMin.Click, AddressOf CmdMin_Click

		Combo0 = Add(New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}, oPage(0), 10, 10, , 200)
		Cmd0_1 = Add(New Button, oPage(0), 220, 9, "更新")
		Cmd0_2 = Add(New Button, oPage(0), 316, 9, "再検索")
		_Pic0_1 = Add(New PictureBox With {.Height = 32}, oPage(0), 10, 44, , 520)
		_Pic0_2 = Add(New PictureBox With {.Height = 52}, oPage(0), 10, 84, , 520)
		WebBrowser1 = Add(New WebBrowser With {.Height = 200}, oPage(0), 10, 144, , 520)
		AddHandler Combo0.SelectedIndexChanged, AddressOf Combo0_SelectedIndexChanged
		AddHandler Cmd0_1.Click, AddressOf Cmd0_1_Click
		AddHandler Cmd0_2.Click, AddressOf Cmd0_2_Click
		AddHandler _Pic0_1.Paint, AddressOf _Pic0_1_Paint
		AddHandler _Pic0_2.Paint, AddressOf _Pic0_2_Paint
		AddHandler WebBrowser1.DocumentCompleted, AddressOf WebBrowser1_DocumentCompleted

		Cmd4 = New VB6.ButtonArray
		Cmd5 = New VB6.ButtonArray
		Cmd7 = New VB6.ButtonArray
		Cmd8 = New VB6.ButtonArray
		Cmd9 = New VB6.ButtonArray
		Dim oCmd() As VB6.ButtonArray = {Nothing, Cmd1, Cmd2, Cmd3, Cmd4, Cmd5, Nothing, Cmd7, Cmd8, Cmd9}
		Dim oClick() As EventHandler = {Nothing, AddressOf Cmd1_Click, AddressOf Cmd2_Click, AddressOf Cmd3_Click, AddressOf Cmd4_Click, AddressOf Cmd5_Click, Nothing, AddressOf Cmd7_Click, AddressOf Cmd8_Click, AddressOf Cmd9_Click}
		For i = 1 To 9
			For j = 0 To 1
				Dim oButton As Button = Add(New Button, oPage(i), 10 + j * 100, 296, If(j = 0, "設定変更", "設定表示"))
				If i <> 6 Then
					oCmd(i).SetIndex(oButton, j)
					AddHandler oButton.Click, oClick(i)
				ElseIf j = 0 Then
					_Cmd6_4 = oButton
				Else
					_Cmd6_5 = oButton
				End If
			Next
		Next

		For i = 0 To 6
			HScroll1.SetIndex(Add(New HScrollBar With {.LargeChange = 1, .Maximum = If(i < 4, 6, 10)}, oPage(1), 10, 14 + i * 30, , 200), i)
			Label1_3.SetIndex(Add(New Label, oPage(1), 220, 14 + i * 30, , 40), i)
			AddHandler HScroll1(i).Scroll, AddressOf HScroll1_Scroll
		Next
		_HScroll1_5 = HScroll1(5)
		_HScroll1_6 = HScroll1(6)
		_Label1_3_5 = Label1_3(5)
		_Label1_3_6 = Label1_3(6)
		oOption = Pair(oPage(1), 10, 230, "", "標準 高速")
		_Opt1_10_0 = oOption(0)
		_Opt1_10_1 = oOption(1)

		Check2_0 = Add(New CheckBox With {.Checked = True}, oPage(2), 10, 44, "温度を調整する", 200)
		Check2_1 = Add(New CheckBox With {.Checked = True}, oPage(2), 10, 114, "速度を調整する", 200)
		_HScroll2_2 = Add(New HScrollBar With {.LargeChange = 1, .Maximum = 10}, oPage(2), 10, 74, , 200)
		_HScroll2_3 = Add(New HScrollBar With {.LargeChange = 1, .Maximum = 10}, oPage(2), 10, 144, , 200)
		_Label2_1_18 = Add(New Label, oPage(2), 270, 74, , 40)
		_Label2_2_18 = Add(New Label, oPage(2), 270, 144, , 40)
		For i = 0 To 1
			Combo2.SetIndex(Add(New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}, oPage(2), 10 + i * 250, 10, , 200), i)
			Combo2(i).Items.AddRange({"標準", "強", "弱"})
			Label2_3.SetIndex(Add(New Label, oPage(2), 220, 74 + i * 70, "▲", 20), i)
			Label2_4.SetIndex(Add(New Label, oPage(2), 244, 74 + i * 70, "▼", 20), i)
			AddHandler Combo2(i).SelectedIndexChanged, AddressOf Combo2_SelectedIndexChanged
			AddHandler Combo2(i).DropDown, AddressOf Combo2_DropDown
			AddHandler Label2_3(i).Click, AddressOf Label2_3_Click
			AddHandler Label2_4(i).Click, AddressOf Label2_4_Click
		Next

		For i = 0 To 3
			Label3_1.SetIndex(Add(New Label, oPage(3), 10 + i * 40, 14, "○", 30), i)
			AddHandler Label3_1(i).Click, AddressOf Label3_1_Click
		Next
		Pair(oPage(3), 10, 50, "", "標準 個別", Opt3_1, AddressOf Opt3_1_CheckedChanged)

		For i = 0 To 2
			Text4.SetIndex(Add(New TextBox, oPage(4), 10, 14 + i * 30, , 200), i)
		Next
		For i = 0 To 1
			Text5.SetIndex(Add(New TextBox, oPage(5), 10, 14 + i * 30, , 200), i)
		Next

		_Cmd6_0 = Add(New Button, oPage(6), 10, 10, "テスト印刷")
		Combo6_2 = Add(New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}, oPage(6), 110, 11, , 150)
		Combo6_2.Items.AddRange({"パターン1", "パターン2", "パターン3"})
		Combo6_2.SelectedIndex = 0
		_Cmd6_3 = Add(New Button, oPage(6), 430, 10, "管理者")
		_Cmd6_1 = Add(New Button, oPage(6), 10, 44, "ファイル選択")
		Combo6_1 = Add(New ComboBox, oPage(6), 110, 45, , 310)
		_Cmd6_2 = Add(New Button, oPage(6), 430, 44, "ダウンロード")
		Label3 = Add(New Label, oPage(6), 10, 80, , 300)
		oOption = Pair(oPage(6), 10, 110, "", "オフ オン")
		_Opt6_3_0 = oOption(0)
		_Opt6_3_1 = oOption(1)
		oOption = Pair(oPage(6), 230, 110, "", "オフ オン")
		_Opt6_4_0 = oOption(0)
		_Opt6_4_1 = oOption(1)
		_HScroll6_0 = Add(New HScrollBar With {.LargeChange = 1, .Maximum = 10}, oPage(6), 10, 174, , 200)
		_Label6_3_0 = Add(New Label, oPage(6), 220, 174, , 40)
		AddHandler _Cmd6_0.Click, AddressOf _Cmd6_0_Click
		AddHandler _Cmd6_2.Click, AddressOf _Cmd6_2_Click
		AddHandler _Cmd6_3.Click, AddressOf _Cmd6_3_Click

		Option7_2 = New VB6.RadioButtonArray
		Option7_3 = New VB6.RadioButtonArray
		Option7_4 = New VB6.RadioButtonArray
		Combo7_1 = Add(New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}, oPage(7), 10, 10, , 200)
		Command7_1 = Add(New Button, oPage(7), 220, 9, "検索")
		Pair(oPage(7), 10, 44, "DHCP", "オン オフ", Option7_2, AddressOf Option7_2_CheckedChanged)
		Text7_1 = Add(New TextBox, oPage(7), 230, 62, , 200)
		Pair(oPage(7), 10, 100, "IPSec", "オフ オン", Option7_3, AddressOf Option7_3_CheckedChanged)
		Pair(oPage(7), 230, 100, "種類", "自動 手動", Option7_4, AddressOf Option7_4_CheckedChanged)
		Command7_2 = Add(New Button, oPage(7), 10, 160, "IPSec")
		Command7_3 = Add(New Button, oPage(7), 110, 160, "時刻合わせ")
		Command7_4 = Add(New Button, oPage(7), 210, 160, "IPv6")
		AddHandler Combo7_1.SelectedIndexChanged, AddressOf Combo7_1_SelectedIndexChanged
		AddHandler Combo7_1.Enter, AddressOf Combo7_1_Enter
		AddHandler Command7_1.Click, AddressOf Command7_1_Click
		AddHandler Command7_2.Click, AddressOf Command7_2_Click
		AddHandler Command7_3.Click, AddressOf Command7_3_Click
		AddHandler Command7_4.Click, AddressOf Command7_4_Click

		HScroll8 = New VB6.HScrollBarArray
		Label8 = New VB6.LabelArray
		For i = 0 To 1
			HScroll8.SetIndex(Add(New HScrollBar With {.LargeChange = 1, .Maximum = 14}, oPage(8), 10, 14 + i * 30, , 200), i)
			Label8.SetIndex(Add(New Label, oPage(8), 220, 14 + i * 30, , 40), 8 + i * 3)
			AddHandler HScroll8(i).Scroll, AddressOf HScroll8_Scroll
		Next

		Opt9 = New VB6.RadioButtonArray
		Pair(oPage(9), 10, 10, "", "標準 指定", Opt9, AddressOf Opt9_CheckedChanged)
		Text9 = Add(New TextBox, oPage(9), 10, 70, , 200)
	End Sub
End Class
