' Stand-in for the VB6 CommonDialog ActiveX control, a COM control that is not to be had here:
' the members that the program sets and calls, handing on to WinForms' OpenFileDialog.
Namespace AxMSComDlg
	Friend Class AxCommonDialog
		Public DefaultExt, DialogTitle, Filter, FileName As String
		Public Flags As Integer
		Public CancelError As Boolean

		Public Sub ShowOpen()
			Using Dialog As New System.Windows.Forms.OpenFileDialog()
				Dialog.DefaultExt = DefaultExt
				Dialog.Title = DialogTitle
				Dialog.Filter = Filter
				Dialog.FileName = FileName
				Dialog.CheckPathExists = (Flags And &H800) <> 0 ' cdlOFNPathMustExist
				Dialog.CheckFileExists = (Flags And &H1000) <> 0 ' cdlOFNFileMustExist
				If Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
					FileName = Dialog.FileName
				ElseIf CancelError Then
					Err.Raise(32755, , "Cancel was selected.")
				End If
			End Using
		End Sub
	End Class
End Namespace
