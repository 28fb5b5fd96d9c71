' Moves questions from the result grid dgResult into the test tray grid dgWel by drag and drop,
' double click or a bulk button, lets the user reorder and tick tray rows, and fills the history
' tree view. A drag starts in dgResult_MouseMove, which records its source in the shared field
' pv_sWhichFrom and carries the row index as text. dgWel_DragDrop reads that field to choose
' between SetTestTrayFromResult and SetTestTrayFromHistory. SetTestTrayFromResult copies one
' result row into the tray table, and CheckDoubleBooking refuses it when its question code is
' already there. Tray reordering runs across two events: MouseDown stores the pressed cell in
' iWelMouseDownRow and iWelMouseDownCol, and MouseUp reads them back.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    ' 編集済データの文字列


    Private Sub dgResult_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgResult.MouseMove
        Dim dsResult As DataSet
        Dim dtResult As DataTable

        dsResult = CType(dgResult.DataSource, DataSet)
        ' Under Mono the window can take mouse moves before Load has bound the grid.
        If dsResult Is Nothing Then Exit Sub
        ' DataMember names the bound table, so the row count used as the upper bound is the
        ' table's own count.
        dtResult = dsResult.Tables(dgResult.DataMember)
        ' pv_sDropDownRow holds a row index as a string. A drag starts only for an index inside
        ' the table while pv_bAllowDragDrop is set. Plain And evaluates all three parts.
        If CDbl(pv_sDropDownRow) >= 0 And CDbl(pv_sDropDownRow) < dtResult.Rows.Count And pv_bAllowDragDrop Then
            ' DoDragDrop blocks until the drop ends, so the source is named before it starts.
            pv_sWhichFrom = "Result"
            ' The flag is cleared before the blocking DoDragDrop, so mouse moves handled after the
            ' drop cannot start a second drag from the same press.
            pv_bAllowDragDrop = False
            ' The payload is the row index string itself. dgWel_DragDrop turns it back into a row
            ' with CInt.
            dgResult.DoDragDrop(pv_sDropDownRow, DragDropEffects.Copy)
            ' Unselecting and then selecting the row highlights the pressed row again once the
            ' drop has ended.
            DirectCast(sender, DataGrid).UnSelect(CInt(pv_sDropDownRow))
            DirectCast(sender, DataGrid).Select(CInt(pv_sDropDownRow))
        End If
        ' Both fields are reset on every move, whether or not a drag started. A later move needs
        ' pv_bAllowDragDrop to be set again before it can drag.
        pv_bAllowDragDrop = False
        pv_sWhichFrom = "Result"
    End Sub
    Private Sub dgWel_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgWel.DragEnter
        Try
            ' Only text payloads get Copy. Any other format gets None, so the drop is refused.
            If e.Data.GetDataPresent(DataFormats.Text) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            MessageBox.Show("(dgWel_DragEnter)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try
    End Sub
    Private Sub dgWel_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgWel.DragDrop
        Dim iResultRow As Integer
        Dim iYear As Integer
        Try
            ' The payload is read only for the Result source. The History path takes no data from
            ' e.
            If pv_sWhichFrom = "Result" Then
                ' The text is the row index string written by dgResult_MouseMove.
                iResultRow = CInt(e.Data.GetData(DataFormats.Text))
                ' Column 8 holds the edit state. Only rows whose value equals pv_sHensyu_Exist may
                ' enter the tray.
                If GetStringFromDataGrid(dgResult, iResultRow, 8) <> pv_sHensyu_Exist Then
                    MessageBox.Show("編集なしの問題はテストトレイに入れられません", "エラー", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Column 2 holds the year. The year test below runs only while pv_sDropDownRow is
                ' 0 or more, because AndAlso skips it otherwise. For example, year 2002 with an
                ' empty sDataDir(2) is rejected, while year 2007 is accepted.
                iYear = CInt(dgResult.Item(iResultRow, 2))
                ' Years 2000 to 2004 map to sDataDir(0) to (4). An empty directory means
                ' that year is not set up. And binds tighter than Or, so each year is paired with
                ' its own directory. Other years always pass.
                If (CDbl(pv_sDropDownRow) >= 0) AndAlso _
                   (iYear = 2000 And strctMySubject.sDataDir(0) = "" Or _
                    iYear = 2001 And strctMySubject.sDataDir(1) = "" Or _
                    iYear = 2002 And strctMySubject.sDataDir(2) = "" Or _
                    iYear = 2003 And strctMySubject.sDataDir(3) = "" Or _
                    iYear = 2004 And strctMySubject.sDataDir(4) = "") Then
                    MessageBox.Show("セットアップされていない年度のデータはトレイに入れることはできません", "エラー", _
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' Both checks above have passed here. A duplicate question code is still dropped
                ' silently inside SetTestTrayFromResult.
                SetTestTrayFromResult(iResultRow)
            ElseIf pv_sWhichFrom = "History" Then
                SetTestTrayFromHistory()
            Else
                MessageBox.Show("ドラッグ＆ドロップのコピー先が不正です。", "エラー", _
                       MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' This is reached only when no rejection exited early. The two Exit Sub paths leave
            ' pv_sWhichFrom as it was.
            pv_sWhichFrom = ""
        Catch ex As Exception
            MessageBox.Show("(dgWel_DragDrop)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try
    End Sub
    Private Sub dgResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgResult.DoubleClick
        Dim iResultRow As Integer

        Try
            ' Double clicks act only when pv_sDropDownClm holds -1. Any other recorded column
            ' leaves the tray unchanged.
            If (CDbl(pv_sDropDownClm)) <> -1 Then
                Exit Sub
            End If
            ' Unlike the drag path, no setup-year check is made before the row is copied.
            iResultRow = GetSelectedLine_dbResult(dgResult)
            If GetStringFromDataGrid(dgResult, iResultRow, 8) <> pv_sHensyu_Exist Then
                MessageBox.Show("編集なしの問題はテストトレイに入れられません", "エラー", _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            SetTestTrayFromResult(iResultRow)

        Catch ex As Exception
            MessageBox.Show("(dgResult_DoubleClick)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try

    End Sub

    '* メッセージ：テストトレイへ 結果の全選択された問題をコピーする
    '*------------------------------------------------
    Private Sub btnPutTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnPutTray.Click
        Sound(pb_csSound_Kensaku)
        PutTray_All()
    End Sub

    ''' <summary>
    ''' Walks every result row and copies each row whose column 0 check is True and whose edit state
    ''' equals pv_sHensyu_Exist. Checked rows without that state only set bFlg, which leads to a
    ''' single warning after the loop. Duplicates are skipped without a message by
    ''' CheckDoubleBooking.
    ''' </summary>
    Private Sub PutTray_All()
        Dim bCheck_All As Boolean
        Dim i As Integer
        Dim iResultRows As Integer
        Dim sTrayArray(7) As String
        Dim bFlg As Boolean
        Dim dsResult As DataSet
        Dim dtResult As DataTable

        Try
            DelFocus()
            Me.Cursor = Cursors.WaitCursor
            dsResult = CType(dgResult.DataSource, DataSet)
            dtResult = dsResult.Tables(dgResult.DataMember)
            iResultRows = dtResult.Rows.Count
            bCheck_All = True
            bFlg = False
            ' The count comes from the table, but the cells are read through dgResult.Item, so i
            ' is a position in the grid. SetTestTrayFromResult reads the same position.
            For i = 0 To iResultRows - 1
                If dgResult.Item(i, 0) = True Then
                    '編集なしのデータはトレイに入れられない
                    If dgResult.Item(i, 8) = pv_sHensyu_Exist Then
                        SetTestTrayFromResult(i)
                    Else
                        bFlg = True
                    End If

                End If
            Next i
            ' The cursor is restored before the warning appears. The Catch branch restores it as
            ' well.
            Me.Cursor = Cursors.Default

            If bFlg = True Then
                MessageBox.Show("編集なしの問題がふくまれています。これをテストトレイにいれることはできませんでした", "エラー", _
                       MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("(PutTray_All)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try

    End Sub

    ''' <summary>
    ''' Builds one tray row from result row iResultRow and appends it to the tray table unless its
    ''' question code is already present. Slots 0 to 6 take grid columns 1 to 7. Slot 7 takes
    ''' pv_ciColumnFileID, slot 8 takes pv_ciMaxDispCol, and slot 9 takes the current condition.
    ''' Slots 10 to 17 take grid columns 10 to 17. The added row starts with True for the column 0
    ''' check, followed by the 18 slots.
    ''' </summary>
    Private Sub SetTestTrayFromResult(ByVal iResultRow As Integer)
        Dim bTrayNull As Boolean
        Dim i As Integer
        Dim dsResult As DataSet
        Dim dtResult As DataTable
        Dim dsWel As DataSet
        Dim dtWel As DataTable

        dsResult = CType(dgResult.DataSource, DataSet)
        dtResult = dsResult.Tables(dgResult.DataMember)
        dsWel = CType(dgWel.DataSource, DataSet)
        dtWel = dsWel.Tables(dgWel.DataMember)
        ' The upper bound is UBound(pv_sTbl2MappingName) - 1, and indices up to 17 are written, so
        ' pv_sTbl2MappingName needs an upper bound of at least 18. For example, an upper bound of
        ' 18 gives slots 0 to 17.
        Dim sTrayArray(UBound(pv_sTbl2MappingName) - 1) As String
        bTrayNull = True
        For i = 0 To 6
            sTrayArray(i) = GetStringFromDataGrid(dgResult, iResultRow, i + 1)
        Next i

        sTrayArray(7) = GetStringFromDataGrid(dgResult, iResultRow, pv_ciColumnFileID)
        sTrayArray(8) = GetStringFromDataGrid(dgResult, iResultRow, pv_ciMaxDispCol)
        ' A blank condition is stored as one space rather than an empty string.
        If Trim(pv_sJokenNow) = "" Then
            sTrayArray(9) = " "
        Else
            sTrayArray(9) = pv_sJokenNow
        End If
        ' For i = 1 the loop copies column 10 into slot 10, and for i = 8 it copies column 17 into
        ' slot 17.
        For i = 1 To 8
            sTrayArray(i + 9) = GetStringFromDataGrid(dgResult, iResultRow, i + 9)
        Next i

        ' Slot 0 is the question code that CheckDoubleBooking compares with tray column 1. False
        ' means it is already in the tray, so nothing is added.
        If CheckDoubleBooking(sTrayArray(0)) Then
            dtWel.Rows.Add(bTrayNull, sTrayArray(0), sTrayArray(1), _
                    sTrayArray(2), sTrayArray(3), sTrayArray(4), sTrayArray(5), sTrayArray(6), _
                    sTrayArray(7), sTrayArray(8), sTrayArray(9), sTrayArray(10), sTrayArray(11), sTrayArray(12), _
                    sTrayArray(13), sTrayArray(14), sTrayArray(15), sTrayArray(16), sTrayArray(17))
            ' The grid is rebound by the name t_Wel. That must be the table behind
            ' dgWel.DataMember for the new row to show.
            dgWel.SetDataBinding(dsWel, "t_Wel")
        End If

    End Sub


    Private Sub btnAllChecked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAllChecked.Click
        Sound(pb_csSound_Kensaku)
        AllRowCheckControl(True)
    End Sub

    Private Sub btnAllUnChecked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAllUnChecked.Click
        Sound(pb_csSound_Kensaku)
        AllRowCheckControl(False)
    End Sub

    ''' <summary>
    ''' Sets or clears the column 0 check on every table row whose year is 2000 to 2004 and has a
    ''' non-empty setup directory. Rows of any other year are never changed. For example, with bFlg
    ''' True, a 2003 row with sDataDir(3) set becomes checked, while a 2006 row keeps its value. A
    ''' cell that already equals bFlg is not written.
    ''' </summary>
    Private Sub AllRowCheckControl(ByVal bFlg As Boolean)
        Dim i As Integer
        Dim iRows As Integer
        Dim iYear As Integer
        Dim dsResult As DataSet
        Dim dtResult As DataTable
        Try
            DelFocus()
            ' Buttons and the grid stay disabled for the whole loop. Both the normal path and the
            ' Catch branch enable them again.
            BtnControl(False)

            Me.Cursor = Cursors.WaitCursor
            dsResult = CType(dgResult.DataSource, DataSet)
            dtResult = dsResult.Tables(dgResult.DataMember)
            iRows = dtResult.Rows.Count
            dgResult.Enabled = False
            For i = 0 To iRows - 1
                ' Read from the table row that is written below: a header click sorts only the grid.
                iYear = CInt(dtResult.Rows(i).Item(2))
                If (iYear = 2000 And strctMySubject.sDataDir(0) <> "" Or _
                   iYear = 2001 And strctMySubject.sDataDir(1) <> "" Or _
                   iYear = 2002 And strctMySubject.sDataDir(2) <> "" Or _
                   iYear = 2003 And strctMySubject.sDataDir(3) <> "" Or _
                   iYear = 2004 And strctMySubject.sDataDir(4) <> "") AndAlso _
                   dtResult.Rows(i).Item(0) <> bFlg Then
                    dtResult.Rows(i).Item(0) = bFlg
                End If
            Next
            ' Rebinding to t_MainIndex makes the grid show the changed check values. This needs
            ' dgResult.DataMember to name that table.
            dgResult.SetDataBinding(dsResult, "t_MainIndex")
            dgResult.Enabled = True
            Me.Cursor = Cursors.Default

            BtnControl(True)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            dgResult.Enabled = True
            BtnControl(True)
            ' Both the check-all and uncheck-all buttons report errors under the same label.
            MessageBox.Show("(btnAllChecked_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when sMondaiCode matches no tray row in column 1. It returns False on the first
    ''' match. If an exception is caught, the Boolean result keeps its default of False, so the
    ''' caller adds nothing.
    ''' </summary>
    Private Function CheckDoubleBooking(ByVal sMondaiCode As String) As Boolean
        Dim ii As Integer
        Dim iRows As Integer
        Dim dsWel As DataSet
        Dim dtWel As DataTable

        dsWel = CType(dgWel.DataSource, DataSet)
        dtWel = dsWel.Tables(dgWel.DataMember)

        ' 目的: テストトレイの中身と 重複しないよう檢査する
        Try
            iRows = dtWel.Rows.Count
            For ii = 0 To iRows - 1
                If dtWel.Rows.Item(ii).Item(1) = sMondaiCode Then
                    CheckDoubleBooking = False
                    Exit Function
                End If
            Next
            CheckDoubleBooking = True
        Catch e As Exception
            MessageBox.Show("(CheckDoubleBooking)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try
    End Function

    ''' <summary>
    ''' Stores the pressed cell for dgWel_MouseUp. A right press sets up the tray context menu and
    ''' returns at once, so it never toggles a check. A left press on column 0 flips the check in
    ''' the table.
    ''' </summary>
    Private Sub dgWel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgWel.MouseDown
        Dim z As Boolean
        Dim dsWel As DataSet
        Dim dtWel As DataTable

        dsWel = CType(dgWel.DataSource, DataSet)
        dtWel = dsWel.Tables(dgWel.DataMember)
        Dim hti As DataGrid.HitTestInfo

        Try
            hti = DirectCast(sender, DataGrid).HitTest(e.X, e.Y)
            iWelMouseDownRow = hti.Row
            iWelMouseDownCol = hti.Column
            '2012/11/27 ダウンでv当たり選択行に処理がうごくように変更
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                ' Valid rows run from 0 to GetMaxRow(dgWel) - 1. A press outside that range,
                ' including -1, disables all five menu items.
                If iWelMouseDownRow < 0 Or iWelMouseDownRow > GetMaxRow(dgWel) - 1 Then
                    conMenuTray_TrayDel.Enabled = False
                    conMenuTray_PDF.Enabled = False
                    conMenuTray_Text.Enabled = False
                    conMenuTray_WpTan.Enabled = False
                    conMenuTray_WpAll.Enabled = False
                Else
                    conMenuTray_TrayDel.Enabled = True
                    conMenuTray_PDF.Enabled = True
                    '日付データの時は、テキストは使えない
                    If CInt(dgWel.Item(iWelMouseDownRow, 2)) = 2000 Then
                        conMenuTray_Text.Enabled = False
                    Else
                        conMenuTray_Text.Enabled = True
                    End If
                    conMenuTray_WpTan.Enabled = True
                    conMenuTray_WpAll.Enabled = True
                    ' The highlight and the current row move to the pressed row, so the context
                    ' menu commands act on it.
                    dgWel.UnSelect(dgWel.CurrentRowIndex)
                    dgWel.Select(iWelMouseDownRow)
                    dgWel.CurrentRowIndex = iWelMouseDownRow
                End If
                System.Windows.Forms.Application.DoEvents()
                Exit Sub
            End If
            If iWelMouseDownRow = -1 Then Exit Sub
            If iWelMouseDownRow > GetMaxRow(dgWel) - 1 Then Exit Sub
            If iWelMouseDownCol = 0 Then
                ' The cell value is read into a Boolean and written back negated. The table is
                ' changed directly, and Refresh below shows it.
                z = dtWel.Rows.Item(iWelMouseDownRow).Item(iWelMouseDownCol)
                dtWel.Rows.Item(iWelMouseDownRow).Item(iWelMouseDownCol) = Not z
            End If
            dgWel.Select(iWelMouseDownRow)
            dgWel.Refresh()
        Catch exp As Exception
            MessageBox.Show("(dgWel_MouseDown)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try
    End Sub

    ''' <summary>
    ''' Finishes a press started in dgWel_MouseDown. A press outside column 0 that is released on
    ''' another valid row moves the row from the pressed position to the release position through
    ''' dgWel_ChgRow. For example, pressing row 4 at column 2 and releasing on row 1 calls
    ''' dgWel_ChgRow(4, 1, ...) and makes row 1 current. Only the full path resets iWelMouseDownRow
    ''' to -1.
    ''' </summary>
    Private Sub dgWel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgWel.MouseUp
        Dim hti As DataGrid.HitTestInfo
        Dim iCurrentRow As Integer
        Dim iCurrentColumn As Integer

        Try
            If iWelMouseDownRow < 0 Then Exit Sub
            hti = DirectCast(sender, DataGrid).HitTest(e.X, e.Y)
            iCurrentRow = hti.Row
            iCurrentColumn = hti.Column
            If iCurrentRow = -1 Then
                ' Release outside the rows: a pressed row that is not the last is selected again.
                ' For the last row of three, row 2 is unselected and row 1 is selected.
                If iWelMouseDownRow < GetMaxRow(dgWel) - 1 Then
                    dgWel.Select(iWelMouseDownRow)
                Else
                    If iWelMouseDownRow > 0 Then
                        dgWel.UnSelect(iWelMouseDownRow)
                        dgWel.Select(iWelMouseDownRow - 1)
                    End If
                End If
                Exit Sub
            End If
            ' 有効な行の中か確認してから
            If iCurrentRow > GetMaxRow(dgWel) - 1 Then
                dgWel.UnSelect(iCurrentRow)
                dgWel.UnSelect(iWelMouseDownRow)
                If GetMaxRow(dgWel) > 1 Then
                    dgWel.Select(iCurrentRow - 1)
                End If
                Exit Sub
            End If
            ' 有効な行なら処理続行
            If iWelMouseDownRow > GetMaxRow(dgWel) - 1 Then
                dgWel.UnSelect(iCurrentRow)
                dgWel.UnSelect(iWelMouseDownRow)
                dgWel.Select(iWelMouseDownRow - 1)
                Exit Sub
            End If
            ' A column 0 press only toggled the check on MouseDown, so no row is moved.
            If iWelMouseDownCol <> 0 Then
                dgWel_ChgRow(iWelMouseDownRow, iCurrentRow, dgWel, UBound(pv_sTbl2MappingName))
            End If
            dgWel.CurrentRowIndex = iCurrentRow
            dgWel.UnSelect(iWelMouseDownRow)
            dgWel.Select(iCurrentRow)
            dgWel.Refresh()
            iWelMouseDownRow = -1
        Catch exp As Exception
            MessageBox.Show("(dgWel_MouseUp)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")

        End Try
    End Sub

    Private Sub dgWel_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgWel.CurrentCellChanged

        Dim iCurrentRow As Integer

        Dim dsWel As DataSet
        Dim dtWel As DataTable

        dsWel = CType(dgWel.DataSource, DataSet)
        dtWel = dsWel.Tables(dgWel.DataMember)
        ' 20081208 テストトレイでの反転の色をカスタマイズできなかったのは、データテーブルが空な状態で「選択解除」→「選択」をしていたからだった。
        ' 20081208 データテーブルが空でない場合にのみ色の反転処理を行う
        If dtWel.Rows.Count > 0 Then
            ' Unselecting and then selecting the current row redraws its highlight whenever the
            ' current cell changes.
            iCurrentRow = dgWel.CurrentRowIndex
            dgWel.UnSelect(iCurrentRow)
            dgWel.Select(iCurrentRow)
        End If
    End Sub
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim iSelected_Row As Integer

        Try
            DelFocus()
            Sound(pb_csSound_Kensaku)

            ' Row 0 or a negative index is not moved.
            iSelected_Row = dgWel.CurrentRowIndex

            If iSelected_Row > 0 Then
                dgWel_ChgRow(iSelected_Row, iSelected_Row - 1, dgWel, UBound(pv_sTbl2MappingName))
                dgWel.UnSelect(iSelected_Row)
                dgWel.Select(iSelected_Row - 1)
                dgWel.CurrentRowIndex = iSelected_Row - 1
            End If
        Catch ex As Exception
            MessageBox.Show("(btnUp_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim iRow As Integer
        Dim iSelected_Row As Integer
        Dim dsWel As DataSet
        Dim dtWel As DataTable

        dsWel = CType(dgWel.DataSource, DataSet)
        dtWel = dsWel.Tables(dgWel.DataMember)
        Try
            DelFocus()
            Sound(pb_csSound_Kensaku)

            iRow = dtWel.Rows.Count
            iSelected_Row = dgWel.CurrentRowIndex
            ' The current row must lie from 0 up to the second-to-last row. With 5 rows, row 4
            ' does not move.
            If iSelected_Row < iRow - 1 And iSelected_Row >= 0 Then
                dgWel_ChgRow(iSelected_Row, iSelected_Row + 1, dgWel, UBound(pv_sTbl2MappingName))
                dgWel.UnSelect(iSelected_Row)
                dgWel.Select(iSelected_Row + 1)
                dgWel.CurrentRowIndex = iSelected_Row + 1
            End If
        Catch ex As Exception
            MessageBox.Show("(btnUp_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try

    End Sub

    Private Sub CleartvHistory()
        tvHistory.Nodes.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the history tree from GetAllHistory with three levels: a date node, a test node,
    ''' and one line per record. Records must be grouped by date and then by test ID. A new date
    ''' node opens whenever the date text differs from the record before it. For example, dates A,
    ''' A, B with test IDs 5, 5, 7 give node A with child 5 holding two lines, then node B with
    ''' child 7.
    ''' </summary>
    Private Sub SetHistoryTree()

        Dim ii As Integer
        Dim iMax As Integer
        Dim iDateNode As String
        Dim iTestNode As String
        Dim iPreTestID As Integer
        Dim iTestID As Integer
        Dim sDateOnly As String
        Dim sOldDate As String
        Dim strctHistory() As HISTORYINDEX
        Dim sErrNo As String
        Dim sErrMsg As String

        Try

            'tree の最上位レベルをクリア
            CleartvHistory()
            tvHistory.Refresh()

            ' A non-empty error number leaves the tree empty after the message.
            sErrNo = GetAllHistory(strctHistory, sErrMsg)

            If sErrNo <> "" Then
                MessageBox.Show("(SetHistoryTree)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
                "エラーメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            iMax = UBound(strctHistory)
            ' iDateNode and iTestNode are Strings used as counters, which works because of
            ' Option Strict Off. They start at -1 so the first node added gets index 0.
            iDateNode = -1

            For ii = 0 To iMax
                ' Only the first 10 characters of dateDate form the date label.
                sDateOnly = Mid$(strctHistory(ii).dateDate, 1, 10)
                If sOldDate <> sDateOnly Then
                    tvHistory.Nodes.Add(sDateOnly)
                    sOldDate = sDateOnly
                    iDateNode = iDateNode + 1
                    ' The counter restarts at 0 for every date, so a test ID of 0 as the first
                    ' record of a date opens no level 1 node and iTestNode stays -1. Test IDs must
                    ' be non-zero.
                    iPreTestID = 0
                    iTestNode = -1
                End If
                iTestID = strctHistory(ii).iTestID
                If iPreTestID <> iTestID Then
                    ' A blank set name makes the test ID the label of the test node.
                    If Trim(strctHistory(ii).sSetName) = "" Then

                        tvHistory.Nodes(CInt(iDateNode)).Nodes.Add(CStr(iTestID))

                    Else

                        tvHistory.Nodes(CInt(iDateNode)).Nodes.Add(Trim(strctHistory(ii).sSetName))

                    End If
                    iPreTestID = iTestID
                    iTestNode = iTestNode + 1
                End If

                ' Each record line joins seven fields with "|" in a fixed order under the current
                ' date and test nodes.
                With tvHistory.Nodes(CInt(iDateNode)).Nodes(CInt(iTestNode)).Nodes
                    .Add(strctHistory(ii).sDaimonNo & "|" & _
                         strctHistory(ii).sNendoCode & "|" & _
                         strctHistory(ii).sKousyuName & "|" & _
                         strctHistory(ii).sPrefName & "|" & _
                         strctHistory(ii).sDaigakumei & "|" & _
                         strctHistory(ii).sGakubuGakka & "|" & _
                         strctHistory(ii).sNitteiHoushiki)
                End With

            Next ii

        Catch ex As Exception
            MessageBox.Show("(SetHistoryTree)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")

        End Try

    End Sub

    ''' <summary>
    ''' Stores the node under the cursor and its full path for later menu commands. Empty space
    ''' disables all three menu items. Level 1 from GetNodeLevel allows renaming and label editing.
    ''' Every other level allows only the other two commands.
    ''' </summary>
    Private Sub tvHistory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvHistory.MouseDown
        Try
            pv_mySelectedNode = tvHistory.GetNodeAt(e.X, e.Y)
            If IsNothing(pv_mySelectedNode) Then
                conMenuTrVw_NameChg.Enabled = False
                conMenuTrVw_Kakunou.Enabled = False
                conMenuTrVw_DeleteNode.Enabled = False
                Exit Sub
            End If

            pv_sFullPath = pv_mySelectedNode.FullPath
            Select Case GetNodeLevel(pv_sFullPath)
                Case 1
                    tvHistory.LabelEdit = True
                    conMenuTrVw_NameChg.Enabled = True
                    conMenuTrVw_Kakunou.Enabled = True
                    conMenuTrVw_DeleteNode.Enabled = True
                Case Else
                    tvHistory.LabelEdit = False
                    conMenuTrVw_NameChg.Enabled = False
                    conMenuTrVw_Kakunou.Enabled = True
                    conMenuTrVw_DeleteNode.Enabled = True
            End Select

        Catch ex As Exception
            MessageBox.Show("(tvHistory_MouseDown)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
            "エラーメッセージ")
        End Try
    End Sub

    ''' <summary>
    ''' A node with empty text is not stored, so pv_myBeforeEditNode keeps the previous node.
    ''' </summary>
    Private Sub tvHistory_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvHistory.BeforeLabelEdit
        If e.Node.Text <> "" Then
            pv_myBeforeEditNode = e.Node
        End If
    End Sub

End Class
