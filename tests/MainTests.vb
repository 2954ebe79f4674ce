Imports System.Windows.Forms
Imports Xunit

' The main window's jobs, each from the program's start.
Public Class MainTests
	<Fact> Sub SubMainOpensMainWindowWithInitAndQuitEnabled()
		Dim Seen As String = Nothing
		' frmMain.Main blocks in its message loop, so the check runs from a timer tick inside that
		' loop, and closing the window lets Main return.
		Dim Timer As New Timer With {.Interval = 20}
		AddHandler Timer.Tick, Sub()
			Timer.Stop()
			Dim Main As frmMain = Application.OpenForms.OfType(Of frmMain).Last()
			Seen = Enabled(Main)
			Main.Close()
		End Sub
		Timer.Start()
		frmMain.Main()
		' Read in Enabled's order (①–⑤, Quit): only ① and Quit are enabled.
		Assert.Equal("100001", Seen)
	End Sub

	<Fact> Sub InitSelectsLowestValidBoard()
		Using Main As frmMain = Start("2,5")
			Assert.Empty(Click(Main.cmdLibInit))
			Assert.Equal("010011", Enabled(Main))
			Dim Word As Integer
			' The stub writes to whichever board ① selected; reselecting board 2 reads back 7 only
			' if ① chose 2, since an unwritten word on board 5 would read 0.
			SAP74X_PutMem(InitEnd, 7, 0)
			AP74X_SelBd(2)
			SAP74X_GetMem(InitEnd, Word)
			Assert.Equal(7, Word)
		End Using
	End Sub

	<Fact> Sub InitWithoutBoardFails()
		' No board (a blank setting: setting an empty one would remove the variable), and board 16,
		' installed but outside the 0-15 that ① scans.
		For Each Boards As String In {" ", "16"}
			Using Main As frmMain = Start(Boards)
				Assert.Equal({"デバイスの初期化に失敗しました。"}, Click(Main.cmdLibInit))
				Assert.Equal("100001", Enabled(Main))
			End Using
		Next
	End Sub

	<Fact> Sub LoadTakesElfFileChosenInDialog()
		Using Main As frmMain = Start()
			Click(Main.cmdLibInit)
			Dim Title As String = Nothing
			' The name is preset on the default form's dialog; the answer only presses its accept
			' button.
			frmFileOpen.DefInstance.FileOpenDlg.FileName = Elf()
			Assert.Empty(Click(Main.cmdLoad, Sub(Dialog)
				Title = Dialog.Text
				Dialog.AcceptButton.PerformClick()
			End Sub))
			Assert.Equal("実行ファイルのロード", Title)
			' ②, ③, ⑤ and Quit are now enabled.
			Assert.Equal("011011", Enabled(Main))
		End Using
	End Sub

	<Fact> Sub LoadFailuresAndCancelKeepButtons()
		' The device released behind the window: no board is selected to reset.
		Using Main As frmMain = Start()
			Click(Main.cmdLibInit)
			' AP74X_CloseDevice clears the selected board, so SAP74X_ResetBd returns 1.
			AP74X_CloseDevice()
			Assert.Equal({"ボードリセットに失敗しました。"}, Click(Main.cmdLoad))
		End Using
		Using Main As frmMain = Start()
			Click(Main.cmdLibInit)
			' GetTempFileName gives an empty file, which fails the stub's four-byte ELF check.
			Assert.Equal({"プログラムのロードに失敗しました。"}, Load(Main, IO.Path.GetTempFileName()))
			Assert.Equal("010011", Enabled(Main))
			Load(Main, Elf())
			Assert.Empty(Click(Main.cmdLoad, Sub(Dialog) Dialog.CancelButton.PerformClick()))
			Assert.Equal("011011", Enabled(Main))
		End Using
	End Sub

	<Fact> Sub RunStartsLoadedProgram()
		Using Main As frmMain = Start()
			Click(Main.cmdLibInit)
			Load(Main, Elf())
			Assert.Empty(Click(Main.cmdRun))
			Dim Flag As Integer
			SAP74X_GetMem(InitEnd, Flag)
			Assert.Equal(1, Flag)
			' ②, ③, ④, ⑤ and Quit are now enabled.
			Assert.Equal("011111", Enabled(Main))
		End Using
	End Sub

	<Fact> Sub CalcShowsInnerProduct()
		Using Main As frmMain = Ready()
			' Each expected answer equals length × first value squared: 3 × 2.0² = 12 and 100 ×
			' 1.0² = 100.
			Assert.Equal({"答えは、 12です。"}, Calc(Main, "3", "2.0"))
			Assert.Equal({"答えは、 100です。"}, Calc(Main, "100", "1.0"))
		End Using
	End Sub

	<Fact> Sub CalcCancelWritesNothing()
		Using Main As frmMain = Ready()
			Assert.Empty(Click(Main.cmdCalc, Sub(Dialog) frmParamInput.DefInstance.cmdCancel.PerformClick()))
			Dim Written As Integer
			SAP74X_GetMem(length, Written)
			' ② reset the board's memory, so length, never written, reads 0.
			Assert.Equal(0, Written)
		End Using
	End Sub

	<Fact> Sub CalcReportsUninitialisedBoardAndTimeOut()
		Using Main As frmMain = Ready()
			' ② then Cancel: the board is reset and its program stopped, the buttons stay.
			Click(Main.cmdLoad, Sub(Dialog) Dialog.CancelButton.PerformClick())
			' The reset cleared InitEnd, so the flag reads 0.
			Assert.Equal({"ＰＰＣの初期化が終了していません。"}, Click(Main.cmdCalc))
			' The flag as a program leaves it that then stops answering.
			SAP74X_PutMem(InitEnd, 1, 0)
			' The reset also cleared Running, so the stub ignores the strobe and ack is never set.
			Assert.Equal({"実行タイムアウトエラーです。"}, Calc(Main, "3", "2.0"))
		End Using
	End Sub

	<Fact> Sub ExitReleasesDevice()
		Using Main As frmMain = Ready()
			Assert.Empty(Click(Main.cmdLibExit))
			Assert.Equal("100001", Enabled(Main))
			' ⑤ released the device, so no board is selected and SAP74X_ResetBd returns 1.
			Assert.NotEqual(0, SAP74X_ResetBd())
		End Using
	End Sub

	<Fact> Sub ClosingReleasesOpenDevice()
		Dim Main As frmMain = Start()
		Click(Main.cmdLibInit)
		Main.Close()
		Assert.NotEqual(0, SAP74X_ResetBd())
	End Sub
End Class
