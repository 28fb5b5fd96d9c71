Imports System.Diagnostics

'プログラムを利用者と同じく別のプロセスで起動し、キーボードでメニューを選ぶ（起動と終了するジョブ 1, 21, 22）
Public Class ProgramProcessTests

    ''' <summary>
    ''' The root is five directories above the test binaries, the same as the root that Installed
    ''' uses for stubs/bin.
    ''' </summary>
    Private Shared ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))

    Private Function Run(ByVal sFile As String, ByVal sArgs As String) As Object
        ' UseShellExecute is False, so the file is started directly and found through PATH; the
        ' Process object is reached by reflection and returned as Object, so callers use it
        ' late-bound.
        Dim info As New ProcessStartInfo(sFile, sArgs) With {.UseShellExecute = False}
        Return Type.GetType("System.Diagnostics.Process, System").GetMethod("Start", {GetType(ProcessStartInfo)}).Invoke(Nothing, {info})
    End Function

    Private Sub Keys(ByVal ParamArray keys() As String)
        ' The window whose title starts with "Xam2004 " is brought to the front and the call waits
        ' (--sync) before any key is sent; each key is then followed by a 700 ms pause.
        Run("xdotool", "search --name ""^Xam2004 "" windowactivate --sync").WaitForExit()
        For Each k As String In keys
            Run("xdotool", "key " & k).WaitForExit()
            Threading.Thread.Sleep(700)
        Next
    End Sub

    '起動して、メインウィンドウが出るまで待つ
    Private Function StartProgram() As Object
        SetUser()
        Dim p As Object = Run("mono", IO.Path.Combine(Root, "src/bin/Debug/net48/Xam04GS.exe"))
        Dim s As Object = Nothing
        ' Polls up to 60 times at 500 ms, about 30 seconds in all, and stops early if a visible
        ' main window is found (exit code 0) or the program has ended.
        For i As Integer = 1 To 60
            s = Run("xdotool", "search --onlyvisible --name ""^Xam2004 """)
            s.WaitForExit()
            If s.ExitCode = 0 OrElse p.HasExited Then Exit For
            Threading.Thread.Sleep(500)
        Next
        ' The program is killed only if it is still running without a window, before the failed
        ' assertion.
        If s.ExitCode <> 0 AndAlso Not p.HasExited Then p.Kill()
        Assert.True(s.ExitCode = 0, "no main window")
        ' The extra wait gives the window time to accept keys after it is shown.
        Threading.Thread.Sleep(1500)
        Return p
    End Function

    '設定済みのユーザーの起動でメインウィンドウが出て、その間に起動した二つ目はすぐ終わる
    <Fact>
    Public Sub Start_ShowsTheMainWindowAndASecondCopyQuits()
        Dim p As Object = StartProgram()
        Try
            Dim second As Object = Run("mono", IO.Path.Combine(Root, "src/bin/Debug/net48/Xam04GS.exe"))
            ' The second copy must end within 20 seconds while the first keeps running.
            Assert.True(second.WaitForExit(20000))
            Assert.False(p.HasExited)
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub FileExit_EndsTheProgram()
        Dim p As Object = StartProgram()
        Try
            Keys("alt+f", "x")
            Assert.True(p.WaitForExit(15000))
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub InstallQuestions_StartsTheCopyToolAndEndsTheProgram()
        ' The log is emptied so that the check below sees only lines written during this run.
        IO.File.WriteAllText(OpenerLog, "")
        Dim p As Object = StartProgram()
        Try
            Keys("alt+t", "c", "Return")
            Assert.True(p.WaitForExit(15000))
            Assert.Contains("XamCopyTool stand-in ran", IO.File.ReadAllText(OpenerLog))
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

End Class
