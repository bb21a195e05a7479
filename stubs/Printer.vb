' Stand-in for the card printers and their driver, a device this machine lacks: the printers named in PRINTERS.
Public Module Printer
	Private ReadOnly oInfo As New Dictionary(Of String, String())
	Private sNames() As String = {}

	Public Function PrtScan(ByRef sName() As String, ByRef iIF() As Integer) As Integer
		sNames = (Environ("PRINTERS") & "").Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
		sName = sNames.Clone()
		iIF = Array.ConvertAll(sNames, Function(s) If(s.StartsWith("USB"), 0, 1))
		For Each s In sNames
			If Not oInfo.ContainsKey(s) Then
				oInfo(s) = Enumerable.Repeat("0", 100).ToArray()
				oInfo(s)(0) = "100" : oInfo(s)(1) = "100" : oInfo(s)(8) = "1.00"
			End If
		Next
		Return sNames.Length
	End Function

	Private Function Info(ByVal iNo As Integer) As String()
		If iNo < 0 Or iNo >= sNames.Length Then Return Nothing
		Return oInfo(sNames(iNo))
	End Function

	Public Function PrtInquiry(ByVal iNo As Integer, ByRef sInquiry As String) As Integer
		If Info(iNo) Is Nothing Then Return -1
		sInquiry = "Card Printer Ver " & Info(iNo)(8)
		Return 0
	End Function

	Public Function PrtStatus(ByVal iNo As Integer, ByRef iStatus As Integer) As Integer
		If Info(iNo) Is Nothing Then Return -1
		iStatus = If(Val(Info(iNo)(0)) = 0, 1, If(Val(Info(iNo)(1)) = 0, 2, 0))
		Return 0
	End Function

	Public Function PrtGetInfo(ByVal iNo As Integer, ByRef sInfo() As String) As Integer
		If Info(iNo) Is Nothing Then Return -1
		sInfo = Info(iNo).Clone()
		Return 0
	End Function

	Public Function PrtSetInfo(ByVal iNo As Integer, ByVal sInfo() As String) As Integer
		If Info(iNo) Is Nothing Then Return -1
		Array.Copy(sInfo, 10, Info(iNo), 10, 90)
		Return 0
	End Function

	Public Function PrtPrint(ByVal iNo As Integer, ByVal iPattern As Integer) As Integer
		Dim iStatus As Integer
		If PrtStatus(iNo, iStatus) <> 0 Then Return -1
		If iStatus <> 0 Then Return -2
		Info(iNo)(0) = Val(Info(iNo)(0)) - 10
		Info(iNo)(1) = Val(Info(iNo)(1)) - 10
		Return 0
	End Function

	Public Function PrtDownload(ByVal iNo As Integer, ByVal sFile As String) As Integer
		If Info(iNo) Is Nothing Then Return -1
		If Not IO.File.Exists(sFile) OrElse FileLen(sFile) = 0 Then Return -2
		Info(iNo)(8) = IO.File.ReadAllLines(sFile)(0)
		Return 0
	End Function

	Public Function PrtSetTime(ByVal iNo As Integer, ByVal dTime As Date) As Integer
		If Info(iNo) Is Nothing Then Return -1
		Info(iNo)(9) = CStr(dTime)
		Return 0
	End Function
End Module
