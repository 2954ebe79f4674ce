Imports Xunit

' Quit ends the program itself (End), so it is pressed on Sample.exe in a process of its own, on the
' same display.
Public Class QuitTests
	Private Shared Function Xdotool(ByVal Arguments As String) As String
		Dim Start As New ProcessStartInfo("timeout", "20 xdotool " & Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
		Using Tool As Process = Process.Start(Start)
			Dim Output As String = Tool.StandardOutput.ReadToEnd()
			Tool.WaitForExit()
			Return Output.Trim()
		End Using
	End Function

	' The window of Sample.exe's button with this text, once it is shown.
	Private Shared Function Button(ByVal Text As String) As String
		For Attempt As Integer = 1 To 100
			For Each Id As String In Xdotool("search --onlyvisible --name .").Split(ChrW(10))
				If Xdotool("getwindowname " & Id) = Text Then Return Id
			Next
			Threading.Thread.Sleep(200)
		Next
		Return Nothing
	End Function

	<Fact> Sub QuitReleasesDeviceAndEndsProgram()
		Dim Start As New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """") With {.UseShellExecute = False}
		Start.EnvironmentVariables("AP74X_BOARDS") = "0"
		Using Program As Process = Process.Start(Start)
			Xdotool("mousemove --window " & Button("①デバイスの初期化") & " 10 10 click 1")
			Xdotool("mousemove --window " & Button("サンプルの終了") & " 10 10 click 1")
			Dim Ended As Boolean = Program.WaitForExit(20000)
			If Not Ended Then Program.Kill()
			Assert.True(Ended)
			Assert.Equal(0, Program.ExitCode)
		End Using
	End Sub
End Class
