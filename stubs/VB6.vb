' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not to
' be had on Mono: VB6.Format alone, handing on to Microsoft.VisualBasic's Strings.Format.
Namespace Global.Microsoft.VisualBasic.Compatibility
	Public Module VB6
		Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
			Return Strings.Format(Expression, Style)
		End Function
	End Module
End Namespace
