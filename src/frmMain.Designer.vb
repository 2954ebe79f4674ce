Partial Class frmMain
#Region "Windows フォーム デザイナで生成されたコード "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdQuit As System.Windows.Forms.Button
    Public WithEvents cmdLibExit As System.Windows.Forms.Button
    Public WithEvents cmdCalc As System.Windows.Forms.Button
    Public WithEvents cmdRun As System.Windows.Forms.Button
    Public WithEvents cmdLoad As System.Windows.Forms.Button
    Public WithEvents cmdLibInit As System.Windows.Forms.Button
	'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタは使用しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.cmdLibExit = New System.Windows.Forms.Button()
        Me.cmdCalc = New System.Windows.Forms.Button()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdLibInit = New System.Windows.Forms.Button()
        Me.Text = "ＶＢサンプル"
        Me.ClientSize = New System.Drawing.Size(146, 204)
        Me.Location = New System.Drawing.Point(385, 286)
        Me.ControlBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmMain"
        cmdQuit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdQuit.Text = "サンプルの終了"
        cmdQuit.Size = New System.Drawing.Size(129, 25)
        cmdQuit.Location = New System.Drawing.Point(8, 168)
        cmdQuit.TabIndex = 5
        cmdQuit.BackColor = System.Drawing.SystemColors.Control
        cmdQuit.CausesValidation = True
        cmdQuit.Enabled = True
        cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdQuit.TabStop = True
        cmdQuit.Name = "cmdQuit"
        cmdLibExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdLibExit.Text = "⑤デバイスの開放"
        cmdLibExit.Size = New System.Drawing.Size(129, 25)
        cmdLibExit.Location = New System.Drawing.Point(8, 136)
        cmdLibExit.TabIndex = 4
        cmdLibExit.BackColor = System.Drawing.SystemColors.Control
        cmdLibExit.CausesValidation = True
        cmdLibExit.Enabled = True
        cmdLibExit.ForeColor = System.Drawing.SystemColors.ControlText
        cmdLibExit.Cursor = System.Windows.Forms.Cursors.Default
        cmdLibExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdLibExit.TabStop = True
        cmdLibExit.Name = "cmdLibExit"
        cmdCalc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdCalc.Text = "④計算の実行"
        cmdCalc.Size = New System.Drawing.Size(129, 25)
        cmdCalc.Location = New System.Drawing.Point(8, 104)
        cmdCalc.TabIndex = 3
        cmdCalc.BackColor = System.Drawing.SystemColors.Control
        cmdCalc.CausesValidation = True
        cmdCalc.Enabled = True
        cmdCalc.ForeColor = System.Drawing.SystemColors.ControlText
        cmdCalc.Cursor = System.Windows.Forms.Cursors.Default
        cmdCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdCalc.TabStop = True
        cmdCalc.Name = "cmdCalc"
        cmdRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdRun.Text = "③プログラムの実行"
        cmdRun.Size = New System.Drawing.Size(129, 25)
        cmdRun.Location = New System.Drawing.Point(8, 72)
        cmdRun.TabIndex = 2
        cmdRun.BackColor = System.Drawing.SystemColors.Control
        cmdRun.CausesValidation = True
        cmdRun.Enabled = True
        cmdRun.ForeColor = System.Drawing.SystemColors.ControlText
        cmdRun.Cursor = System.Windows.Forms.Cursors.Default
        cmdRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdRun.TabStop = True
        cmdRun.Name = "cmdRun"
        cmdLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdLoad.Text = "②プログラムのロード"
        cmdLoad.Size = New System.Drawing.Size(129, 25)
        cmdLoad.Location = New System.Drawing.Point(8, 40)
        cmdLoad.TabIndex = 1
        cmdLoad.BackColor = System.Drawing.SystemColors.Control
        cmdLoad.CausesValidation = True
        cmdLoad.Enabled = True
        cmdLoad.ForeColor = System.Drawing.SystemColors.ControlText
        cmdLoad.Cursor = System.Windows.Forms.Cursors.Default
        cmdLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdLoad.TabStop = True
        cmdLoad.Name = "cmdLoad"
        cmdLibInit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdLibInit.Text = "①デバイスの初期化"
        cmdLibInit.Size = New System.Drawing.Size(129, 25)
        cmdLibInit.Location = New System.Drawing.Point(8, 8)
        cmdLibInit.TabIndex = 0
        cmdLibInit.BackColor = System.Drawing.SystemColors.Control
        cmdLibInit.CausesValidation = True
        cmdLibInit.Enabled = True
        cmdLibInit.ForeColor = System.Drawing.SystemColors.ControlText
        cmdLibInit.Cursor = System.Windows.Forms.Cursors.Default
        cmdLibInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdLibInit.TabStop = True
        cmdLibInit.Name = "cmdLibInit"
        Me.Controls.Add(cmdQuit)
        Me.Controls.Add(cmdLibExit)
        Me.Controls.Add(cmdCalc)
        Me.Controls.Add(cmdRun)
        Me.Controls.Add(cmdLoad)
        Me.Controls.Add(cmdLibInit)
    End Sub
#End Region 
End Class
