''' <summary>
''' Covers tab 7, the printer selection and network tab. It checks that Combo7_1 and Combo0 stay in
''' step, and that a search of an empty PRINTERS list clears the list. It also checks which options
''' enable which controls, time sync and its failure without a printer, the IPv6 set and get forms,
''' and a round trip of the network settings.
''' </summary>
Public Class PrinterSelectTests
	<Fact>
	Public Sub Combo7_1SelectsAndSearchFindsNone()
		Dim oForm = Start("USB001;LAN001", 7)
		oForm.Combo7_1.SelectedIndex = 1
		Assert.Equal(1, giPrtNo)
		' Selecting on Combo7_1 sets giPrtNo and mirrors the choice into Combo0.
		Assert.Equal(1, oForm.Combo0.SelectedIndex)
		Environment.SetEnvironmentVariable("PRINTERS", "")
		' A search of an empty list opens one box and leaves Combo7_1 empty.
		Assert.Equal("プリンターが見つかりません。" & vbLf, Answer("OK", AddressOf oForm.Command7_1.PerformClick))
		Assert.Equal(0, oForm.Combo7_1.Items.Count)
	End Sub

	<Fact>
	Public Sub OptionsEnableTheirControls()
		Dim oForm = Start("USB001;LAN001", 7)
		' Option7_2(1) enables Text7_1 and Option7_2(0) disables it.
		oForm.Option7_2(1).Checked = True
		Assert.True(oForm.Text7_1.Enabled)
		oForm.Option7_2(0).Checked = True
		Assert.False(oForm.Text7_1.Enabled)
		' Option7_4 and Command7_2 are enabled only while Option7_3(1) is checked. Command7_2 also
		' needs Option7_4(1).
		oForm.Option7_3(1).Checked = True
		oForm.Option7_4(1).Checked = True
		Assert.True(oForm.Option7_4(0).Enabled And oForm.Command7_2.Enabled)
		oForm.Option7_4(0).Checked = True
		Assert.False(oForm.Command7_2.Enabled)
		oForm.Option7_3(0).Checked = True
		Assert.False(oForm.Option7_4(1).Enabled)
		' With the second printer, LAN001, selected, Option7_2(1) no longer enables Text7_1.
		oForm.Combo7_1.SelectedIndex = 1
		oForm.Option7_2(1).Checked = True
		Assert.False(oForm.Text7_1.Enabled)
	End Sub

	<Fact>
	Public Sub IPSecButtonOpensNothingOnLan()
		Dim oForm = Start("LAN001", 7)
		oForm.Option7_3(1).Checked = True
		oForm.Option7_4(1).Checked = True
		' On a LAN printer, Command7_2 opens no modal form, so Answer collects an empty string.
		Assert.Equal("", Answer("OK", AddressOf oForm.Command7_2.PerformClick))
	End Sub

	<Fact>
	Public Sub IPv6AddressSetThenShown()
		Start("USB001")
		' The address saved by IPv6SetForm is what IPv6GetForm later shows on Label1.
		Using oSet As New IPv6SetForm
			oSet.Show()
			oSet.Text1.Text = "fe80::1"
			oSet.Command1.PerformClick()
		End Using
		Using oGet As New IPv6GetForm
			oGet.Show()
			Assert.Equal("fe80::1", oGet.Label1.Text)
		End Using
	End Sub

	<Fact>
	Public Sub SyncTimeShowsPrinterTimeOrFails()
		Dim oForm = Start("USB001", 7)
		Dim sSeen As String = Answer("OK", AddressOf oForm.Command7_3.PerformClick)
		' gsInfo(9) must parse as a date on today's date and also appear in the shown text.
		Assert.Equal(Today, CDate(gsInfo(9)).Date)
		Assert.Contains(gsInfo(9), sSeen)
		' Restarting with no printer makes the same button report the sync failure.
		oForm = Start("", 7)
		Assert.Equal("時刻合わせに失敗しました。" & vbLf, Answer("OK", AddressOf oForm.Command7_3.PerformClick))
	End Sub

	<Fact>
	Public Sub RoundTripOfNetworkSettings()
		Dim oForm = Start("USB001", 7)
		RoundTrip(oForm.Cmd7(0), oForm.Cmd7(1),
			Sub()
				oForm.Option7_2(1).Checked = True
				oForm.Text7_1.Text = "127.0.0.1"
				oForm.Option7_3(1).Checked = True
				oForm.Option7_4(1).Checked = True
			End Sub,
			Sub()
				oForm.Option7_2(0).Checked = True
				oForm.Option7_3(0).Checked = True
				oForm.Option7_4(0).Checked = True
			End Sub,
			Function() oForm.Option7_2(1).Checked & oForm.Text7_1.Text & oForm.Option7_3(1).Checked & oForm.Option7_4(1).Checked)
	End Sub
End Class
