''' <summary>
''' Exercises tab 6 and the admin form. It covers a settings round trip, test prints until the
''' ribbon runs out, and a download that reads a version from a file's first line. It also covers a
''' password that persists between AdminForm instances.
''' </summary>
Public Class MaintenanceTests
	<Fact>
	Public Sub RoundTripOfOptionsAndBar()
		Dim oForm = Start("USB001", 6)
		' _Cmd6_4 sends and _Cmd6_5 shows. The read value joins two booleans and the bar value,
		' e.g. "TrueTrue7" after the first setter.
		RoundTrip(oForm._Cmd6_4, oForm._Cmd6_5,
			Sub()
				oForm._Opt6_3_1.Checked = True
				oForm._Opt6_4_0.Checked = True
				oForm._HScroll6_0.Value = 7
			End Sub,
			Sub()
				oForm._Opt6_3_0.Checked = True
				oForm._Opt6_4_1.Checked = True
			End Sub,
			Function() oForm._Opt6_3_1.Checked & oForm._Opt6_4_1.Checked & oForm._HScroll6_0.Value)
		' The bar value is shown padded to width two, so 7 becomes " 7".
		Assert.Equal(" 7", oForm._Label6_3_0.Text)
	End Sub

	<Fact>
	Public Sub TestPrintsUseUpRibbonThenFail()
		Dim oForm = Start("USBPRINT", 6)
		' Each of the ten test prints below opens exactly one box with the start text.
		oForm.Combo6_2.SelectedIndex = 2
		For i = 1 To 10
			Assert.Equal("テスト印刷を開始します。" & vbLf, Answer("OK", AddressOf oForm._Cmd6_0.PerformClick))
		Next
		' The ribbon state only reaches sMessage once MainTimer1 runs.
		Call MainTimer1()
		Assert.Equal("リボンがありません。", sMessage)
		' Contains is used because the failing print's Answer text may hold more than this one
		' line.
		Assert.Contains("テスト印刷に失敗しました。", Answer("OK", AddressOf oForm._Cmd6_0.PerformClick))
	End Sub

	<Fact>
	Public Sub DownloadSetsVersionOnlyFromAFileWithContent()
		Dim oForm = Start("USBDOWNLOAD", 6)
		Dim sFile As String = IO.Path.GetTempFileName()
		' The first line, "2.50", becomes the version, so Label3 reads "Card Printer Ver 2.50".
		IO.File.WriteAllText(sFile, "2.50" & vbLf & "body")
		oForm.Combo6_1.Text = sFile
		Assert.Contains("ダウンロードが完了しました。", Answer("OK", AddressOf oForm._Cmd6_2.PerformClick))
		Assert.Equal("Card Printer Ver 2.50", oForm.Label3.Text)
		' An empty file makes the download fail, and the earlier version stays on Label3.
		IO.File.WriteAllText(sFile, "")
		Assert.Contains("ダウンロードに失敗しました。", Answer("OK", AddressOf oForm._Cmd6_2.PerformClick))
		Assert.Equal("Card Printer Ver 2.50", oForm.Label3.Text)
	End Sub

	<Fact>
	Public Sub AdminFormStoresThePassword()
		' Start resets MainForm and PRINTERS before the admin forms are used.
		Start("USB001")
		Using oAdmin As New AdminForm
			oAdmin.Show()
			oAdmin.Text1.Text = "secret"
			oAdmin.Command1.PerformClick()
		End Using
		' A fresh AdminForm shows the text stored by the first form's Command1.
		Using oAdmin As New AdminForm
			oAdmin.Show()
			Assert.Equal("secret", oAdmin.Text1.Text)
		End Using
	End Sub
End Class
