' STAND-IN for the system's named mutex (System.Threading.Mutex with a name), which Mono keeps
' inside one process: a second copy of the program would not see the first. This class takes its
' full name and is compiled into the program in its place, with the members that the program
' calls. The name stands for a lock file in the temporary folder, held with flock() while the
' mutex is owned; the lock ends with Close or with the process. As a Windows named mutex is
' recursive, a name already owned in this process is granted again; another process is refused.
Imports System.Runtime.InteropServices

Namespace Global.System.Threading

    Public Class Mutex
        Private Shared ReadOnly owned As New Collections.Generic.Dictionary(Of String, Integer)  '名前（ロックファイル）→ fd
        Private ReadOnly sPath As String
        Private bOwner As Boolean

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function open(ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
        End Function
        <DllImport("libc")>
        Private Shared Function flock(ByVal fd As Integer, ByVal operation As Integer) As Integer
        End Function
        <DllImport("libc", EntryPoint:="close")>
        Private Shared Function closefd(ByVal fd As Integer) As Integer
        End Function

        Public Sub New(ByVal initiallyOwned As Boolean, ByVal name As String)
            sPath = IO.Path.Combine(IO.Path.GetTempPath(), name & ".mutex")
        End Sub

        '待たずに所有を試みる（他のプロセスが持っていれば False）
        Public Function WaitOne(ByVal millisecondsTimeout As Integer, ByVal exitContext As Boolean) As Boolean
            SyncLock owned
                If Not owned.ContainsKey(sPath) Then
                    Dim f As Integer = open(sPath, &H42, &H1B6)    'O_RDWR | O_CREAT, 0666
                    If f < 0 Then Return False
                    If flock(f, 6) <> 0 Then                        'LOCK_EX | LOCK_NB
                        closefd(f)
                        Return False
                    End If
                    owned(sPath) = f
                End If
                bOwner = True
                Return True
            End SyncLock
        End Function

        Public Sub Close()
            SyncLock owned
                If Not bOwner OrElse Not owned.ContainsKey(sPath) Then Exit Sub
                closefd(owned(sPath))
                owned.Remove(sPath)
                bOwner = False
            End SyncLock
        End Sub
    End Class

End Namespace
