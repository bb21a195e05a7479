''' <summary>
''' Runs the main window through Start, with the printer list taken from the PRINTERS variable, and
''' checks the results after buttons, combo boxes and timers act. The checks read message texts
''' returned by Answer, shared globals such as giPrtNo, sMessage and gsInfo, and single pixels of
''' the lamp and bar picture boxes. The tests share MainForm, the environment variable and the
''' globals, so the assembly attribute in Helpers runs them one at a time.
''' </summary>
Public Class MainWindowTests
	''' <summary>
	''' Renders the whole box into a new bitmap and returns one pixel as an ARGB integer, so it can
	''' be compared with Color.X.ToArgb(). Comparing Color values directly would also compare their
	''' names. x and y must lie inside the box size, or GetPixel throws.
	''' </summary>
	Friend Shared Function Pixel(ByVal oBox As PictureBox, ByVal x As Integer, ByVal y As Integer) As Integer
		Dim oBitmap As New Bitmap(oBox.Width, oBox.Height)
		oBox.DrawToBitmap(oBitmap, New Rectangle(0, 0, oBox.Width, oBox.Height))
		Return oBitmap.GetPixel(x, y).ToArgb()
	End Function

	<Fact>
	Public Sub StartListsPrintersAndShowsReady()
		' PRINTERS is a semicolon-separated list, and Combo0 lists its names in that order.
		Dim oForm = Start("USB001;LAN001")
		Assert.Equal(0, oForm.SSTab1.SelectedIndex)
		Assert.Equal({"USB001", "LAN001"}, oForm.Combo0.Items.Cast(Of String)())
		Assert.Equal("印刷できます。", sMessage)
		' (16,16) is the lamp's sample point, and the two points on _Pic0_2 are the bar sample
		' points that later tests also use.
		Assert.Equal(Color.Lime.ToArgb(), Pixel(oForm._Pic0_1, 16, 16))
		Assert.Equal(Color.RoyalBlue.ToArgb(), Pixel(oForm._Pic0_2, 365, 10))
		Assert.Equal(Color.RoyalBlue.ToArgb(), Pixel(oForm._Pic0_2, 365, 34))
	End Sub

	<Fact>
	Public Sub NoPrinterIsGreyAndEveryButtonSaysSo()
		' An empty list means no printer, which turns the lamp grey.
		Dim oForm = Start("")
		Assert.Equal(Color.Gray.ToArgb(), Pixel(oForm._Pic0_1, 16, 16))
		Dim oButtons As New List(Of Button) From {oForm.Cmd0_1, oForm._Cmd6_0, oForm._Cmd6_2, oForm._Cmd6_4, oForm._Cmd6_5, oForm.Command7_4}
		' Only the first two buttons of each command array are gathered here.
		For Each oArray In {oForm.Cmd1, oForm.Cmd2, oForm.Cmd3, oForm.Cmd4, oForm.Cmd5, oForm.Cmd7, oForm.Cmd8, oForm.Cmd9}
			oButtons.AddRange({oArray(0), oArray(1)})
		Next
		For Each oButton In oButtons
			' Each button must sit directly on a tab page, because its Parent is assigned as the
			' selected tab before the click.
			oForm.SSTab1.SelectedTab = oButton.Parent
			Assert.Equal("プリンターが接続されていません。" & vbLf, Answer("OK", AddressOf oButton.PerformClick))
		Next
	End Sub

	<Fact>
	Public Sub Combo0SwitchesPrinterAndButtonsRereadAndRescan()
		Dim oForm = Start("USB001;LAN001")
		oForm.Combo0.SelectedIndex = 1
		' Selecting the second printer sets both globals to 1 and moves Combo7_1 to the same
		' index.
		Assert.Equal(1, giPrtNo)
		Assert.Equal(1, giPrinterSelectIF)
		Assert.Equal(1, oForm.Combo7_1.SelectedIndex)
		' A print on printer 1 changes that printer's info, and Cmd0_1 rereads it into gsInfo, so
		' gsInfo(0) then reads "90".
		Printer.PrtPrint(1, 0)
		oForm.Cmd0_1.PerformClick()
		Assert.Equal("90", gsInfo(0))
		' Cmd0_2 rescans PRINTERS, so the extra name gives three entries.
		Environment.SetEnvironmentVariable("PRINTERS", "USB001;LAN001;USB002")
		oForm.Cmd0_2.PerformClick()
		Assert.Equal(3, oForm.Combo0.Items.Count)
	End Sub

	<Fact>
	Public Sub TimersRedrawLampAndBars()
		Dim oForm = Start("USBTIMER")
		For i = 1 To 10
			Printer.PrtPrint(0, 0)
		Next
		' The timer procedures are called directly so the test need not wait for ticks.
		Call MainTimer1()
		' After ten prints, the lamp turns red and sMessage gets the ribbon text.
		Assert.Equal(Color.Red.ToArgb(), Pixel(oForm._Pic0_1, 16, 16))
		Assert.Equal("リボンがありません。", sMessage)
		Call MainTimer2()
		Assert.NotEqual(Color.RoyalBlue.ToArgb(), Pixel(oForm._Pic0_2, 72, 10))
	End Sub

	<Fact>
	Public Sub TabChangeDrawsAndClosingAsks()
		Dim oForm = Start("USB001")
		Dim sInfo() As String = Nothing
		' The value in slot 40 is changed on the printer side. Selecting tab 4 then redraws it
		' from there, which shows it in Text4(0).
		Printer.PrtGetInfo(0, sInfo)
		sInfo(40) = "abc"
		Printer.PrtSetInfo(0, sInfo)
		oForm.SSTab1.SelectedIndex = 4
		Assert.Equal("abc", oForm.Text4(0).Text)
		' Closing asks once. Cancel keeps the form, and OK lets it close and be disposed.
		Assert.Equal("ステータスモニターを終了します。" & vbLf, Answer("Cancel", AddressOf oForm.Close))
		Assert.False(oForm.IsDisposed)
		Answer("OK", AddressOf oForm.Close)
		Assert.True(oForm.IsDisposed)
	End Sub
End Class
