Partial Class frmFileOpen
#Region "Windows フォーム デザイナで生成されたコード "
	Public FileOpenDlg As AxMSComDlg.AxCommonDialog
	'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FileOpenDlg = New AxMSComDlg.AxCommonDialog()
        Me.Text = "ファイルを開く"
        Me.Name = "frmFileOpen"
    End Sub
#End Region 
End Class
