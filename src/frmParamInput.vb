' Dialog that asks for a data length and an initial value. Each text box remembers its value on
' Enter; on Leave, an out-of-range entry is rejected and that value is restored. The calculate
' button parses both boxes into the public fields and sets bResult, while cancel clears it, so
' callers read the fields after the form closes.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Friend Class frmParamInput
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Assigning True to this Short stores -1, so test it for nonzero rather than for 1.
	''' </summary>
	Public bResult As Short
	Public VecLen As Integer
	Public VecFirst As Single
	Dim PreLen As Integer, PreFirst As Single

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					' A form built outside DefInstance becomes the shared instance only if it is
					' the entry point's type; a missing entry point throws and is ignored.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub

	Private Shared m_vb6FormDefInstance As frmParamInput
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmParamInput
		Get
			' A disposed form is replaced by a new one, so earlier entries are lost.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmParamInput()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmParamInput)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Private Sub cmdCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalc.Click
		' Val reads only a leading number, so "12abc" gives 12 and non-numeric text gives 0.
		VecLen = Val(txtLen.Text)
		VecFirst = Val(txtFirst.Text)
		bResult = True
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		bResult = False
		Me.Close()
	End Sub

	Private Sub txtLen_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLen.Leave
		Dim Len As Integer = Val(txtLen.Text)
		If Len < 1 Or Len > 200 Then
			MsgBox("データ長は、１～２００の範囲で設定してください。", , "パラメータの入力")
			' Str(5) yields " 5"; Mid from position 2 drops that sign space.
			txtLen.Text = Mid(Str(PreLen), 2)
			txtLen.Focus()
		End If
	End Sub

	Private Sub txtLen_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLen.Enter
		' Saved here so Leave can restore the last value.
		PreLen = Val(txtLen.Text)
	End Sub

	Private Sub txtFirst_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFirst.Leave
		Dim First As Single = Val(txtFirst.Text)
		If First < -100.0# Or First > 100.0# Then
			MsgBox("初期値は、－１００～＋１００の範囲で、設定してください。", , "パラメータの入力")
			' Restores the saved value with one decimal, so 3 shows as "3.0".
			txtFirst.Text = VB6.Format(PreFirst, "###0.0")
			txtFirst.Focus()
		End If
	End Sub

	Private Sub txtFirst_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFirst.Enter
		PreFirst = Val(txtFirst.Text)
	End Sub
End Class
