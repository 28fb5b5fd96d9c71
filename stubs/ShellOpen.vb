' STAND-IN for Windows' shell execution of documents (Process.Start on a file name), which Mono
' does not hand to the desktop's opener: it refuses a document that is not executable. This class
' takes the full name System.Diagnostics.Process inside the program, with the one member that the
' program calls. A program (.exe) is started as before; a document is handed to xdg-open (the
' opener found on PATH; stubs/bin/xdg-open stands in for it), and, as on Windows, an opener that
' fails (a missing file) raises an error.
Namespace Global.System.Diagnostics

    Public Class Process

        Private Shared ReadOnly FrameworkProcess As Type = Type.GetType("System.Diagnostics.Process, System")

        Public Shared Function Start(ByVal fileName As String) As Object
            Dim info As New ProcessStartInfo(fileName)
            If Not fileName.ToLower().EndsWith(".exe") Then
                info = New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False}
            End If
            Dim p As Object = FrameworkProcess.GetMethod("Start", {GetType(ProcessStartInfo)}).Invoke(Nothing, {info})
            If info.FileName = "xdg-open" Then
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New ComponentModel.Win32Exception(2, "指定されたファイルが見つかりません: " & fileName)
            End If
            Return p
        End Function

    End Class

End Namespace
