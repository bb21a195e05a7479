' Stand-in for the VB6 compatibility library (ShowForm and the control arrays), which is not to be had here.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
	Public Module Support
		Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Form = Nothing)
			If Modal = 1 Then Form.ShowDialog(OwnerForm) Else Form.Show(OwnerForm)
		End Sub
	End Module

	Public Class BaseControlArray(Of T As Control)
		Private ReadOnly oItems As New Dictionary(Of Short, T)
		Public Sub SetIndex(ByVal oControl As T, ByVal Index As Short)
			oItems(Index) = oControl
		End Sub
		Public Function GetIndex(ByVal oControl As T) As Short
			For Each oPair In oItems
				If oPair.Value Is oControl Then Return oPair.Key
			Next
			Return -1
		End Function
		Default Public ReadOnly Property Item(ByVal Index As Short) As T
			Get
				Return oItems(Index)
			End Get
		End Property
	End Class

	''' <summary>
	''' These arrays declare no events, unlike the compatibility library's arrays, which pass on
	''' events such as Click from every member.
	''' </summary>
	Public Class ButtonArray : Inherits BaseControlArray(Of Button) : End Class
	Public Class LabelArray : Inherits BaseControlArray(Of Label) : End Class
	Public Class HScrollBarArray : Inherits BaseControlArray(Of HScrollBar) : End Class
	Public Class RadioButtonArray : Inherits BaseControlArray(Of RadioButton) : End Class
	Public Class ComboBoxArray : Inherits BaseControlArray(Of ComboBox) : End Class
	Public Class TextBoxArray : Inherits BaseControlArray(Of TextBox) : End Class
End Namespace
