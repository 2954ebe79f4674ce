Imports System.Reflection
Imports System.Windows.Forms

' The forms and the board are shared: one test at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' Drives the program's forms as a user would: clicks a button and answers the modal boxes it opens.
Friend Module Ui
	Public Const InitEnd As Integer = &H91000000
	Public Const length As Integer = &H9100000C

	' A new main window on the boards of the setting AP74X_BOARDS, shown as the program shows it.
	Function Start(Optional ByVal Boards As String = "0") As frmMain
		Environment.SetEnvironmentVariable("AP74X_BOARDS", Boards)
		Dim Main As New frmMain()
		Main.Show()
		Return Main
	End Function

	' After ①, ② with an ELF file and ③.
	Function Ready() As frmMain
		Dim Main As frmMain = Start()
		Click(Main.cmdLibInit)
		Load(Main, Elf())
		Click(Main.cmdRun)
		Return Main
	End Function

	' Clicks the button, answers each message box with OK and hands the first other modal form to Answer.
	' Returns the messages shown, in order.
	Function Click(ByVal Button As Button, Optional ByVal Answer As Action(Of Form) = Nothing) As List(Of String)
		Dim Messages As New List(Of String)
		Dim Answered As Boolean
		Dim Timer As New Timer With {.Interval = 20}
		AddHandler Timer.Tick, Sub()
			Dim Top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
			If Not Top.Modal OrElse Not Top.Visible Then Return
			Dim Text As FieldInfo = Top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
			If Text IsNot Nothing Then
				Messages.Add(Text.GetValue(Top))
				Top.AcceptButton.PerformClick()
			ElseIf Not Answered Then
				' Answered from the form's own loop, where this timer goes on answering the boxes it opens.
				Answered = True
				Top.BeginInvoke(Answer, Top)
			End If
		End Sub
		Timer.Start()
		Button.PerformClick()
		Timer.Dispose()
		Return Messages
	End Function

	' ② with the file chosen in the dialog.
	Function Load(ByVal Main As frmMain, ByVal Path As String) As List(Of String)
		frmFileOpen.DefInstance.FileOpenDlg.FileName = Path
		Return Click(Main.cmdLoad, Sub(Dialog) Dialog.AcceptButton.PerformClick())
	End Function

	' ④ with the length and value typed into the parameter dialog, then 計算.
	Function Calc(ByVal Main As frmMain, ByVal VecLen As String, ByVal VecFirst As String) As List(Of String)
		Return Click(Main.cmdCalc, Sub(Dialog)
			frmParamInput.DefInstance.txtLen.Text = VecLen
			frmParamInput.DefInstance.txtFirst.Text = VecFirst
			frmParamInput.DefInstance.cmdCalc.PerformClick()
		End Sub)
	End Function

	' A file that begins as an ELF file does.
	Function Elf() As String
		Dim Path As String = IO.Path.GetTempFileName()
		IO.File.WriteAllBytes(Path, New Byte() {&H7F, &H45, &H4C, &H46, 1, 2, 1})
		Return Path
	End Function

	' Which of ① to ⑤ and Quit are enabled, as 1 or 0 each.
	Function Enabled(ByVal Main As frmMain) As String
		Dim Buttons() As Button = {Main.cmdLibInit, Main.cmdLoad, Main.cmdRun, Main.cmdCalc, Main.cmdLibExit, Main.cmdQuit}
		Return String.Concat(Buttons.Select(Function(Button) If(Button.Enabled, "1", "0")))
	End Function
End Module
