' A form that drives a board through fixed steps: open the device and select a board, reset the
' board and load an .elf program, start it, then have the running program compute an inner product
' of vectors written into its memory and read back the answer. Four progress flags record how far
' the user has got, and ModeSet turns them into enabled buttons so the steps happen in order. The
' form and the loaded program talk only through the fixed addresses below, with a start flag
' raised and an acknowledge flag polled a bounded number of times. The device is closed on library
' exit, on quit and on form close once it has been opened.
Option Strict Off
Option Explicit On
Friend Class frmMain
	Inherits System.Windows.Forms.Form
	'
	'               frmMain モジュール
	'                            97/06/25
	'
	Private Shared m_vb6FormDefInstance As frmMain
	''' <summary>
	''' Set only while DefInstance builds a new form, so the constructor registers that instance as
	''' the default without the startup check.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Progress flags read by ModeSet; bLibInit becomes true only after a board has also been
	''' selected.
	''' </summary>
	Dim bLibInit, bBDInit, bLoad, bRun As Boolean
	Dim CurBD As Short
	Dim OpenPathName As String
	''' <summary>
	''' Holds the value written to the start flag and to the initialization-end flag.
	''' </summary>
	Dim Dt As Integer
	'
	'  サンプルアプリケーションのアドレスマップ（ＰＰＣ上のアドレス）
	'
	Const InitEnd As Integer = &H91000000 'サンプルの初期化終了フラグ
	Const strb As Integer = &H91000004 '実行開始フラグ
	Const ack As Integer = &H91000008 '実行終了フラグ
	Const length As Integer = &H9100000C '実行ベクトル長
	Const answer As Integer = &H91000010 '答え
	Const vct1 As Integer = &H91000014 'ベクトル１アドレス
	''' <summary>
	''' vct2 is &amp;H400 bytes past vct1, so each vector area holds 256 four-byte elements.
	''' </summary>
	Const vct2 As Integer = &H91000414 'ベクトル２アドレス
	'
	<System.STAThread()> Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New frmMain())
	End Sub
	'
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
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
	Public Shared Property DefInstance() As frmMain
		Get
			' Builds a fresh form if none exists or the previous one was closed and disposed.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmMain()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmMain)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	'
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		bLibInit = False
		bBDInit = False
		bLoad = False
		bRun = False
		Call ModeSet()
	End Sub
	'
	Private Sub cmdCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalc.Click
		'
		'   内積プログラムの起動
		'
		Dim IniEnd As Integer
		'
		'   処理内容の確認
		'
		Call SAP74X_GetMem(InitEnd, IniEnd)
		' cmdRun clears this flag before each run, so zero means nothing has set it since the
		' program was started.
		If IniEnd = 0 Then
			Call MsgBox("ＰＰＣの初期化が終了していません。", MsgBoxStyle.OKOnly, "計算の実行")
			Exit Sub
		End If
		Call frmParamInput.DefInstance.ShowDialog()
		If frmParamInput.DefInstance.bResult = False Then Exit Sub
		'
		'   ベクトルデータの設定
		'
		Dim State As Integer
		Dim i As Integer
		Dim WaitCount As Integer
		Dim Ans As Single
		' Element i goes at base + i*4; for example, element 3 of vector 2 is at &H91000414 + 12 =
		' &H91000420.
		For i = 0 To frmParamInput.DefInstance.VecLen - 1
			Call SAP74X_PutMem(vct1 + (i * 4), frmParamInput.DefInstance.VecFirst, 0)
			Call SAP74X_PutMem(vct2 + (i * 4), frmParamInput.DefInstance.VecFirst, 0)
		Next 
		Call SAP74X_PutMem(length, frmParamInput.DefInstance.VecLen, 0)
		'
		'   プログラムの起動
		'
		Dt = 1
		Call SAP74X_PutMem(strb, Dt, 0)
		' Handshake: raise start, poll ack up to 10000 times for 1, lower start, then poll for 0.
		' Leaving a loop early keeps WaitCount at 1 or more, even when the ack arrives on the last
		' try, while running out leaves exactly 0, which the timeout test below checks.
		WaitCount = 10000
		Do 
			Call SAP74X_GetMem(ack, State)
			If State = 1 Then Exit Do
			WaitCount = WaitCount - 1
		Loop While WaitCount >= 1
		'
		'  起動停止処理
		'
		Dt = 0
		' Start is lowered even after a timeout, and the second wait is then skipped, so WaitCount
		' stays 0.
		Call SAP74X_PutMem(strb, Dt, 0)
		If WaitCount <> 0 Then
			WaitCount = 10000
			Do 
				Call SAP74X_GetMem(ack, State)
				If State = 0 Then Exit Do
				WaitCount = WaitCount - 1
			Loop While WaitCount >= 1
		End If
		'
		'  結果の獲得と出力
		'
		If WaitCount = 0 Then
			Call MsgBox("実行タイムアウトエラーです。", MsgBoxStyle.OKOnly, "計算の実行")
			Exit Sub
		End If
		Call SAP74X_GetMem(answer, Ans)
		Call MsgBox("答えは、" & Str(Ans) & "です。", MsgBoxStyle.OKOnly, "内積の和")
	End Sub
	
	Private Sub cmdLibInit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLibInit.Click
		'
		'  ライブラリの初期化処理
		'
		'
		'  ライブラリの初期化
		'
		Dim ret As Short
		' Any nonzero return is treated as failure.
		ret = AP74X_OpenDevice()
		If ret <> 0 Then
			Call MsgBox("デバイスの初期化に失敗しました。", MsgBoxStyle.OKOnly, "デバイスの初期化")
			Exit Sub
		End If
		'
		'    有効なボードの選択
		'
		Dim Cb As Short
		' Boards are scanned from 15 down to 0, and each valid one is selected in turn, so the
		' lowest valid number ends up current. With none valid, the device is released and the
		' failure shown.
		Cb = 15
		Do 
			ret = AP74X_Valid(Cb)
			If ret <> 0 Then
				Call AP74X_SelBd(Cb)
				CurBD = Cb
				bBDInit = True
			End If
			Cb = Cb - 1
		Loop While Cb >= 0
		If bBDInit = False Then
			Call AP74X_CloseDevice()
			Call MsgBox("デバイスの初期化に失敗しました。", MsgBoxStyle.OKOnly, "デバイスの初期化")
			Exit Sub
		End If
		bLibInit = True
		ModeSet()
	End Sub
	'
	Private Sub cmdLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad.Click
		'
		' プログラムのロード
		'
		Dim ret As Integer
		' The reset happens before the dialog, so a cancelled dialog still leaves the board reset.
		ret = SAP74X_ResetBd()
		If ret <> 0 Then
			Call MsgBox("ボードリセットに失敗しました。", MsgBoxStyle.OKOnly, "プログラムのロード")
			Exit Sub
		End If
		'
		' ファイル名の獲得
		'
		frmFileOpen.DefInstance.FileOpenDlg.DefaultExt = "elf"
		frmFileOpen.DefInstance.FileOpenDlg.DialogTitle = "実行ファイルのロード"
		frmFileOpen.DefInstance.FileOpenDlg.Filter = "PPC Execution file (*.elf)|*.elf||"
		frmFileOpen.DefInstance.FileOpenDlg.Flags = &H4 + &H800
		frmFileOpen.DefInstance.FileOpenDlg.CancelError = True
		' With CancelError set, cancelling raises an error, and that error or any later runtime
		' error in this handler jumps to ErrHand, leaving every flag unchanged.
		On Error GoTo ErrHand
		Call frmFileOpen.DefInstance.FileOpenDlg.ShowOpen()
		OpenPathName = frmFileOpen.DefInstance.FileOpenDlg.FileName
		ret = SAP74X_Load(OpenPathName)
		If ret <> 0 Then
			Call MsgBox("プログラムのロードに失敗しました。", MsgBoxStyle.OKOnly, "プログラムのロード")
			Exit Sub
		End If
		bLoad = True
		' A new load clears bRun, which disables calculation until the program is started again.
		bRun = False
		Call ModeSet()
        Exit Sub
ErrHand: 
		On Error GoTo 0
    End Sub
	
	Private Sub cmdRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRun.Click
		'
		' 初期化フラグの設定
		'
		Dt = 0
		' Clearing this flag before starting means cmdCalc refuses to run until a nonzero value is
		' written here again.
		Call SAP74X_PutMem(InitEnd, Dt, 0)
		'
		' プログラムの実行
		'
		Call SAP74X_Run()
		bRun = True
		Call ModeSet()
	End Sub
	
	
	Private Sub cmdLibExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLibExit.Click
		'
		Call AP74X_CloseDevice()
		' Clearing all flags leaves only library initialization enabled.
		bLibInit = False
		bBDInit = False
		bLoad = False
		bRun = False
		Call ModeSet()
	End Sub
	'
	Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
		'
		' プログラムの終了
		'
		If bLibInit = True Then
			Call AP74X_CloseDevice()
		End If
        End
	End Sub
	
	''' <summary>
	''' Buttons unlock in order: library init, then load, then run, then calculate; init stays
	''' disabled while the library is open.
	''' </summary>
	Private Sub ModeSet()
		cmdLibInit.Enabled = Not bLibInit
		cmdLoad.Enabled = bLibInit
		cmdRun.Enabled = bLoad
		cmdCalc.Enabled = bRun
		cmdLibExit.Enabled = bLibInit
	End Sub
	'
	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closes the device only if it was opened, as cmdQuit does.
        If bLibInit = True Then
            Call AP74X_CloseDevice()
        End If
	End Sub
End Class
