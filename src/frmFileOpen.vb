Option Strict Off
Option Explicit On
Friend Class frmFileOpen
	Inherits System.Windows.Forms.Form
	'
	'               frmFileOpen モジュール（ファイルを開くダイアログを持つフォーム）
	'
	Private Shared m_vb6FormDefInstance As frmFileOpen
	Private Shared m_InitializingDefInstance As Boolean
	'
	Public Sub New()
		MyBase.New()
		' Only the first live instance becomes the default: one built by DefInstance, which sets
		' the flag, or one whose class declares the program's entry point.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' A missing entry point throws here; the empty Catch lets construction go on,
				' leaving no default.
				Try
					'スタートアップ フォームの場合は、このインスタンスを既定のインスタンスにします。
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub
	'
	Public Shared Property DefInstance() As frmFileOpen
		Get
			' A closed, and so disposed, default is replaced with a fresh form, and the flag makes
			' its constructor adopt it.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmFileOpen()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmFileOpen)
			m_vb6FormDefInstance = Value
		End Set
	End Property
End Class
