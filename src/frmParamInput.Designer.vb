Partial Class frmParamInput
#Region "Windows フォーム デザイナ で生成されたコード "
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdCalc As System.Windows.Forms.Button
	Public WithEvents txtFirst As System.Windows.Forms.TextBox
	Public WithEvents txtLen As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmParamInput))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ToolTip1.Active = True
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdCalc = New System.Windows.Forms.Button
		Me.txtFirst = New System.Windows.Forms.TextBox
		Me.txtLen = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Text = "パラメータ入力"
		Me.ClientSize = New System.Drawing.Size(152, 136)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.ControlBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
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
		Me.Name = "frmParamInput"
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCancel.Text = "中止"
		Me.cmdCancel.Size = New System.Drawing.Size(89, 25)
		Me.cmdCancel.Location = New System.Drawing.Point(32, 96)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.CausesValidation = True
		Me.cmdCancel.Enabled = True
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.TabStop = True
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCalc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCalc.Text = "計算"
		Me.cmdCalc.Size = New System.Drawing.Size(89, 25)
		Me.cmdCalc.Location = New System.Drawing.Point(32, 64)
		Me.cmdCalc.TabIndex = 4
		Me.cmdCalc.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalc.CausesValidation = True
		Me.cmdCalc.Enabled = True
		Me.cmdCalc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalc.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalc.TabStop = True
		Me.cmdCalc.Name = "cmdCalc"
		Me.txtFirst.AutoSize = False
		Me.txtFirst.Size = New System.Drawing.Size(57, 18)
		Me.txtFirst.Location = New System.Drawing.Point(80, 32)
		Me.txtFirst.TabIndex = 3
		Me.txtFirst.Text = "1.0"
		Me.txtFirst.AcceptsReturn = True
		Me.txtFirst.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtFirst.BackColor = System.Drawing.SystemColors.Window
		Me.txtFirst.CausesValidation = True
		Me.txtFirst.Enabled = True
		Me.txtFirst.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFirst.HideSelection = True
		Me.txtFirst.ReadOnly = False
		Me.txtFirst.MaxLength = 0
		Me.txtFirst.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFirst.Multiline = False
		Me.txtFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFirst.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtFirst.TabStop = True
		Me.txtFirst.Visible = True
		Me.txtFirst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtFirst.Name = "txtFirst"
		Me.txtLen.AutoSize = False
		Me.txtLen.Size = New System.Drawing.Size(57, 18)
		Me.txtLen.Location = New System.Drawing.Point(80, 8)
		Me.txtLen.TabIndex = 2
		Me.txtLen.Text = "100"
		Me.txtLen.AcceptsReturn = True
		Me.txtLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtLen.BackColor = System.Drawing.SystemColors.Window
		Me.txtLen.CausesValidation = True
		Me.txtLen.Enabled = True
		Me.txtLen.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLen.HideSelection = True
		Me.txtLen.ReadOnly = False
		Me.txtLen.MaxLength = 0
		Me.txtLen.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLen.Multiline = False
		Me.txtLen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLen.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtLen.TabStop = True
		Me.txtLen.Visible = True
		Me.txtLen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtLen.Name = "txtLen"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label2.Text = "初期値："
		Me.Label2.Size = New System.Drawing.Size(65, 17)
		Me.Label2.Location = New System.Drawing.Point(8, 36)
		Me.Label2.TabIndex = 1
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Enabled = True
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label1.Text = "データ長："
		Me.Label1.Size = New System.Drawing.Size(65, 17)
		Me.Label1.Location = New System.Drawing.Point(8, 11)
		Me.Label1.TabIndex = 0
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdCalc)
		Me.Controls.Add(txtFirst)
		Me.Controls.Add(txtLen)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
	End Sub
#End Region 
End Class
