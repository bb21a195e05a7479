''' <summary>
''' Runs a send-change-show round trip on each settings tab, 1 to 5, 8 and 9. Each one checks that
''' the printer returns what was sent. Extra checks cover how bar values appear on labels, bar
''' stepping by label clicks, cell toggling, and which options enable controls.
''' </summary>
Public Class SettingTabTests
	<Fact>
	Public Sub Tab1RoundTripShowsValuesBesideBars()
		Dim oForm = Start("USB001", 1)
		RoundTrip(oForm.Cmd1(0), oForm.Cmd1(1),
			Sub()
				' Bar i gets value i, so the read value is "0 1 2 3 4 5 6True".
				For i = 0 To 6 : oForm.HScroll1(i).Value = i : Next
				oForm._Opt1_10_1.Checked = True
			End Sub,
			Sub()
				' Every bar is set to 1, so the read value must differ before Show restores it.
				For i = 0 To 6 : oForm.HScroll1(i).Value = 1 : Next
				oForm._Opt1_10_0.Checked = True
			End Sub,
			Function() String.Join(" ", Enumerable.Range(0, 7).Select(Function(i) oForm.HScroll1(i).Value)) & oForm._Opt1_10_1.Checked)
		' Bars 0 and 3 are shown three lower, so 0 becomes "-3" and 3 becomes " 0". Bars 4 and 6
		' show their own value. Non-negative numbers get a leading space.
		Assert.Equal({"-3", " 0", " 4", " 6"}, {oForm.Label1_3(0).Text, oForm.Label1_3(3).Text, oForm.Label1_3(4).Text, oForm.Label1_3(6).Text})
	End Sub

	<Fact>
	Public Sub Tab2RoundTripStepsWithinRangeAndChecksEnable()
		Dim oForm = Start("USB001", 2)
		RoundTrip(oForm.Cmd2(0), oForm.Cmd2(1),
			Sub()
				oForm.Combo2(1).SelectedIndex = 2
				oForm._HScroll2_2.Value = 0
				oForm._HScroll2_3.Value = 10
				oForm.Check2_0.Checked = True
				oForm.Check2_1.Checked = False
			End Sub,
			Sub()
				oForm.Combo2(0).SelectedIndex = 1
				oForm._HScroll2_2.Value = 5
				oForm.Check2_0.Checked = False
			End Sub,
			Function() oForm.Combo2(0).SelectedIndex & oForm.Combo2(1).SelectedIndex & " " & oForm._HScroll2_2.Value & " " & oForm._HScroll2_3.Value & oForm.Check2_0.Checked & oForm.Check2_1.Checked)
		Assert.Equal(2, oForm.Combo2(0).SelectedIndex)
		Assert.Equal(" 10", oForm._Label2_2_18.Text)
		' With the values shown, _HScroll2_3 and its two labels are disabled, though setting its
		' Value still works.
		Assert.False(oForm._HScroll2_3.Enabled Or oForm.Label2_3(1).Enabled Or oForm.Label2_4(1).Enabled)
		' The click procedures are called directly, and the index picks the bar. Label2_4 steps
		' down (to " 0") and Label2_3 steps up (to " 1").
		Tab2_Label2_4_Click(0)
		Assert.Equal(" 0", oForm._Label2_1_18.Text)
		Tab2_Label2_3_Click(0)
		Assert.Equal(" 1", oForm._Label2_1_18.Text)
		oForm._HScroll2_3.Value = 10
		' At 10 a step up leaves the bar at 10, so stepping stops at the bar's upper end.
		Tab2_Label2_3_Click(1)
		Assert.Equal(10, oForm._HScroll2_3.Value)
	End Sub

	<Fact>
	Public Sub Tab3RoundTripTogglesCellsOnlyWhenIndividual()
		Dim oForm = Start("USB001", 3)
		RoundTrip(oForm.Cmd3(0), oForm.Cmd3(1),
			Sub()
				oForm.Opt3_1(1).Checked = True
				' All four cells start as "○", and clicking cell 2 while Opt3_1(1) is set turns it
				' to "●", giving "True○○●○".
				For i = 0 To 3 : oForm.Label3_1(i).Text = "○" : Next
				Tab3_Label3_1_Click(2)
			End Sub,
			Sub()
				oForm.Opt3_1(0).Checked = True
				' Choosing Opt3_1(0) disables the cells, and Show re-enables them by restoring
				' Opt3_1(1).
				Assert.False(oForm.Label3_1(0).Enabled)
			End Sub,
			Function() oForm.Opt3_1(1).Checked & String.Concat(Enumerable.Range(0, 4).Select(Function(i) oForm.Label3_1(i).Text)))
		Assert.Equal("●", oForm.Label3_1(2).Text)
		Assert.True(oForm.Label3_1(0).Enabled)
	End Sub

	<Fact>
	Public Sub Tab4And5RoundTripTexts()
		Dim oForm = Start("USB001", 4)
		RoundTrip(oForm.Cmd4(0), oForm.Cmd4(1),
			Sub() oForm.Text4(2).Text = "abc", Sub() oForm.Text4(2).Text = "", Function() oForm.Text4(2).Text)
		' Tab 5 must be selected before its round trip, as each tab's buttons act on the shown
		' tab.
		oForm.SSTab1.SelectedIndex = 5
		RoundTrip(oForm.Cmd5(0), oForm.Cmd5(1),
			Sub() oForm.Text5(1).Text = "def", Sub() oForm.Text5(1).Text = "", Function() oForm.Text5(1).Text)
	End Sub

	<Fact>
	Public Sub Tab8RoundTripShowsOffsetValues()
		Dim oForm = Start("USB001", 8)
		RoundTrip(oForm.Cmd8(0), oForm.Cmd8(1),
			Sub()
				oForm.HScroll8(0).Value = 14
				oForm.HScroll8(1).Value = 3
			End Sub,
			Sub() oForm.HScroll8(0).Value = 0,
			Function() oForm.HScroll8(0).Value & " " & oForm.HScroll8(1).Value)
		' Both bars are shown seven lower: 14 becomes " 7" on Label8(8), and 3 becomes "-4" on
		' Label8(11).
		Assert.Equal(" 7", oForm.Label8(8).Text)
		Assert.Equal("-4", oForm.Label8(11).Text)
	End Sub

	<Fact>
	Public Sub Tab9RoundTripEnablesTextForSecondOption()
		Dim oForm = Start("USB001", 9)
		RoundTrip(oForm.Cmd9(0), oForm.Cmd9(1),
			Sub()
				' Opt9(1) enables Text9 and Opt9(0) disables it, so the restored Opt9(1) leaves it
				' enabled.
				oForm.Opt9(1).Checked = True
				oForm.Text9.Text = "xyz"
			End Sub,
			Sub()
				oForm.Opt9(0).Checked = True
				Assert.False(oForm.Text9.Enabled)
			End Sub,
			Function() oForm.Opt9(1).Checked & oForm.Text9.Text)
		Assert.True(oForm.Text9.Enabled)
	End Sub
End Class
