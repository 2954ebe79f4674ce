Imports System.Windows.Forms
Imports Xunit

' The parameter dialog, opened from ④ as the program opens it.
Public Class ParamInputTests
	' Types Bad into the box after entering it with Held, leaves it, and returns the text then in it.
	Private Shared Function Leave(ByVal Box As TextBox, ByVal Other As TextBox, ByVal Held As String, ByVal Bad As String) As String
		Other.Focus()
		Box.Text = Held
		Box.Focus()
		Box.Text = Bad
		Other.Focus()
		Return Box.Text
	End Function

	<Fact> Sub OutOfRangeEntriesArePutBack()
		Dim Kept As New List(Of String)
		Using Main As frmMain = Ready()
			Dim Messages As List(Of String) = Click(Main.cmdCalc, Sub(Dialog)
				With frmParamInput.DefInstance
					For Each Bad As String In {"0", "201", ""}
						Kept.Add(Leave(.txtLen, .txtFirst, "50", Bad))
					Next
					Kept.Add(Leave(.txtFirst, .txtLen, "1", "150"))
					.cmdCancel.PerformClick()
				End With
			End Sub)
			Const LengthRange As String = "データ長は、１～２００の範囲で設定してください。"
			Assert.Equal({LengthRange, LengthRange, LengthRange, "初期値は、－１００～＋１００の範囲で、設定してください。"}, Messages)
			Assert.Equal({"50", "50", "50", "1.0"}, Kept)
		End Using
	End Sub
End Class
