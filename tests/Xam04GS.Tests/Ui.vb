Imports System.Reflection

'画面の操作：ボタンのクリック、メッセージボックスの応答
Public Module Ui
    ''' <summary>
    ''' Every test body is queued here and run in order by the single thread below.
    ''' </summary>
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    ''' <summary>
    ''' The thread is created on the first call and reused by every later test, so forms and shared
    ''' state always live on one thread.
    ''' </summary>
    Private uiThread As Threading.Thread

    'Mono の Windows Forms は一つのスレッドで使う：テストの本体はすべて同じスレッドで動かす
    Public Sub OnUiThread(ByVal body As Action)
        If uiThread Is Nothing Then
            ' As a background thread, it does not keep the test process alive after the run ends.
            uiThread = New Threading.Thread(Sub()
                                                For Each a As Action In work.GetConsumingEnumerable()
                                                    a()
                                                Next
                                            End Sub) With {.IsBackground = True}
            ' STA is required by Windows Forms dialogs and drag and drop.
            uiThread.SetApartmentState(Threading.ApartmentState.STA)
            uiThread.Start()
        End If
        ' An exception thrown by the body is caught on the UI thread, so the thread keeps serving
        ' later tests.
        Dim err As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        ' The test thread blocks until the body has finished, so tests stay strictly sequential.
        done.Wait()
        ' Rethrowing through ExceptionDispatchInfo keeps the original stack trace in the test
        ' report.
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    '利用者のクリックと同じく Click イベントを起こす（見えていないタブのボタンにも）
    Public Sub Click(ByVal c As Object)
        Raise(c, "Click")
    End Sub

    'コントロールのイベントを起こす（Raise(txtMemo, "LostFocus") など）
    Public Sub Raise(ByVal c As Object, ByVal sEvent As String, Optional ByVal e As EventArgs = Nothing)
        If e Is Nothing Then e = EventArgs.Empty
        ' The protected On<event> method is looked up by the exact argument type, so a
        ' MouseEventArgs argument finds OnMouseDown(MouseEventArgs).
        c.GetType().GetMethod("On" & sEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        ' DoEvents processes the messages and BeginInvoke calls the handler posted before the
        ' caller continues.
        Application.DoEvents()
    End Sub

    'マウスのイベント（MouseDown / MouseUp）を、グリッドの行 iRow・列 iCol の上で起こす（iCol -1 は行見出し）
    Public Sub Mouse(ByVal dg As DataGrid, ByVal sEvent As String, ByVal iRow As Integer, ByVal iCol As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        ' Math.Max uses column 0 for iCol -1, and the point then moves left into the row header.
        Dim r As Rectangle = dg.GetCellBounds(iRow, Math.Max(iCol, 0))
        ' For a cell at X 40 with width 100, x is 90, its middle; with iCol -1, x is 35, just left
        ' of the cell.
        Dim x As Integer = If(iCol < 0, r.X - 5, r.X + r.Width \ 2)
        Dim e As New MouseEventArgs(button, 1, x, r.Y + r.Height \ 2, 0)
        dg.GetType().GetMethod("On" & sEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(MouseEventArgs)}, Nothing).Invoke(dg, {e})
        Application.DoEvents()
    End Sub

    'ツリーのノードの上でマウスのイベントを起こす
    Public Sub Mouse(ByVal tv As TreeView, ByVal sEvent As String, ByVal node As TreeNode, Optional ByVal button As MouseButtons = MouseButtons.Left)
        ' The point lies two pixels inside the node's left edge, at its vertical middle.
        Dim e As New MouseEventArgs(button, 1, node.Bounds.X + 2, node.Bounds.Y + node.Bounds.Height \ 2, 0)
        tv.GetType().GetMethod("On" & sEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(MouseEventArgs)}, Nothing).Invoke(tv, {e})
        Application.DoEvents()
    End Sub

    Public Sub SetField(ByVal o As Object, ByVal sName As String, ByVal value As Object)
        ' The flags find only private instance fields declared on the object's own type, not
        ' fields from base classes.
        o.GetType().GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, value)
    End Sub

    'action の間に開いたメッセージボックスを、その文を記録して閉じる（answer のボタンで）
    'onForm があれば、開いたそれ以外の画面（frmMakeTestWiz など）ごとに一度それを呼ぶ
    Public Function Answering(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        ' This counts how many ticks each form has been visible, so onForm runs on the sixth tick
        ' (at least 300 ms at 50 ms per tick) and only then.
        Dim seen As New Dictionary(Of Form, Integer)
        Dim failure As Exception = Nothing
        ' A Windows Forms timer ticks on the UI thread even while a modal dialog runs its own
        ' message loop, which is how dialogs opened by the action get answered.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' The open forms are copied first because closing a form during the
                               ' loop changes Application.OpenForms.
                               For Each w As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If w.GetType().Name = "MessageBoxForm" Then
                                       texts.Add(CStr(w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w)))
                                       ' Setting DialogResult closes the modal message box, and
                                       ' the private text field has already been recorded.
                                       w.DialogResult = answer
                                   ElseIf w.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
                                       ' A common dialog is accepted through its default button.
                                       w.AcceptButton.PerformClick()
                                   ElseIf onForm IsNot Nothing AndAlso w.Visible AndAlso Not TypeOf w Is frmMain Then
                                       ' 読み込みが済んでから（数回見えたあと）、タイマーの外で一度だけ
                                       seen(w) = If(seen.ContainsKey(w), seen(w), 0) + 1
                                       If seen(w) = 6 Then w.BeginInvoke(Sub()
                                                                             Try
                                                                                 onForm(w)
                                                                                 ' The callback must close its form; a form left open
                                                                                 ' is recorded as a failure and then closed, so the
                                                                                 ' action's modal loop can return.
                                                                                 If w.Visible Then Throw New Exception(w.GetType().Name & " stayed open")
                                                                             Catch ex As Exception
                                                                                 failure = ex
                                                                                 w.Close()
                                                                             End Try
                                                                         End Sub)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            ' Stopping in Finally ensures a throwing action does not leave the timer answering
            ' dialogs of later tests.
            t.Stop()
            t.Dispose()
        End Try
        ' A failure from onForm is rethrown only after the action has returned, and only the last
        ' one is kept.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return texts
    End Function

    Public Function Rows(ByVal dg As DataGrid) As DataTable
        ' This is the table the grid shows, so row order follows any sort done through the grid's
        ' bound view only if the view writes back, and reads here use the table's own order.
        Return CType(dg.DataSource, DataSet).Tables(dg.DataMember)
    End Function

    '表の 1 列目（問題コード）
    Public Function Codes(ByVal dg As DataGrid) As String()
        ' Column index 1 holds the code, and column 0 holds the check flag read by the tray tests.
        Return Rows(dg).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(1))).ToArray()
    End Function

    ''' <summary>
    ''' This returns the texts of the narrowing steps in list order, where the first item is 全レコード
    ''' right after start.
    ''' </summary>
    Public Function Steps(ByVal f As frmMain) As String()
        Return f.lvSiborikomi.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

End Module
