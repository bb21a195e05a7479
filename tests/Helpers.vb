<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
	' Opens the main window as the program does, with the printers named in sPrinters, on tab iTab.
	Friend Function Start(ByVal sPrinters As String, Optional ByVal iTab As Integer = 0) As MainForm
		Environment.SetEnvironmentVariable("PRINTERS", sPrinters)
		Answer("OK", Sub() My.MyProject.Forms.MainForm = Nothing)
		My.MyProject.Forms.MainForm.Show()
		' Xvfb has no window manager to activate the shown window, so raise Activated as one would.
		GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(My.MyProject.Forms.MainForm, {EventArgs.Empty})
		For i = 1 To 20
			Application.DoEvents()
			Threading.Thread.Sleep(10)
		Next
		My.MyProject.Forms.MainForm.SSTab1.SelectedIndex = iTab
		Return My.MyProject.Forms.MainForm
	End Function

	' Runs oCall, answering every message box or dialog it opens with the button sButton; returns their texts.
	Friend Function Answer(ByVal sButton As String, ByVal oCall As Action) As String
		Dim sSeen As String = ""
		Dim oDone As New HashSet(Of Form)
		Using oTimer As New Timer With {.Interval = 50, .Enabled = True}
			AddHandler oTimer.Tick, Sub()
										For Each oForm In Application.OpenForms.OfType(Of Form).Where(Function(f) f.Modal AndAlso oDone.Add(f)).ToArray()
											Dim oText = oForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
											sSeen &= If(oText Is Nothing, oForm.Text, oText.GetValue(oForm)) & vbLf
											Dim oButton = oForm.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = sButton)
											If oButton Is Nothing Then oForm.Close() Else oForm.BeginInvoke(New Action(AddressOf oButton.PerformClick))
										Next
									End Sub
			oCall()
		End Using
		Return sSeen
	End Function

	' Sends the values oSetA puts into the controls, moves them with oSetB, then shows the printer's values again.
	Friend Sub RoundTrip(ByVal oSend As Button, ByVal oShow As Button, ByVal oSetA As Action, ByVal oSetB As Action, ByVal oRead As Func(Of String))
		oSetA()
		Dim sA As String = oRead()
		Assert.Equal("プリンターの設定を変更します。" & vbLf, Answer("OK", AddressOf oSend.PerformClick))
		oSetB()
		Assert.NotEqual(sA, oRead())
		Assert.Equal("プリンターの設定を表示します。" & vbLf, Answer("OK", AddressOf oShow.PerformClick))
		Assert.Equal(sA, oRead())
	End Sub
End Module
