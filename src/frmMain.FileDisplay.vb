Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " データグリッド "
    'データグリッドに表示されているテーブルの行数
    Private Function GetMaxRow(ByVal DataGrid As System.Windows.Forms.DataGrid) As Integer
        ' Returns the row count of the table named by DataMember in the grid's bound DataSet, or 0
        ' when nothing is bound. On an exception it shows the error and returns the Integer
        ' default of 0, so callers treat a failure like an empty grid.
        Dim ds As DataSet
        Try
            ds = CType(DataGrid.DataSource, DataSet)
            ' A DataSource that is not a DataSet makes CType throw, which ends in the catch below.
            ' An unknown table name returns Nothing from Tables, which also gives 0.
            If ds Is Nothing OrElse ds.Tables(DataGrid.DataMember) Is Nothing Then Return 0
            Return ds.Tables(DataGrid.DataMember).Rows.Count
        Catch ex As Exception
            MessageBox.Show("(GetMaxRow)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Function

    'データグリッドの選択行
    Private Function GetSelectedLine_dbResult(ByVal DataGrid As System.Windows.Forms.DataGrid) As Integer
        ' Callers check GetMaxRow first, so this index is only used when the grid has rows.
        Return DataGrid.CurrentRowIndex
    End Function

    '検索結果の指定行の FileID と DaimonID
    Private Sub Get_FileID(ByVal iRow As Integer, ByRef iFileID As Integer, ByRef iDaimonID As Integer)
        ' Both values are read from dgResult whatever grid the row came from. CInt throws if a
        ' cell is empty or not numeric.
        iFileID = CInt(GetStringFromDataGrid(dgResult, iRow, pv_ciColumnFileID))
        iDaimonID = CInt(GetStringFromDataGrid(dgResult, iRow, pv_ciColumnDaimonID))
    End Sub

    '検索結果（dgResult）の表示スタイル
    Private Sub SetDataGrid1()
        Dim dggstyle As New DataGridTableStyle
        Dim colStyle As DataGridColumnStyle
        Dim i As Integer
        Try
            ' A style only applies when MappingName equals the name of the table the grid shows,
            ' so this constant must match the table bound to dgResult.
            dggstyle.MappingName = pb_csDT_MainIndex
            dggstyle.SelectionBackColor = Color.LightGray
            dggstyle.SelectionForeColor = Color.Black
            dggstyle.AllowSorting = False
            ' Column 0 becomes a checkbox column 30 pixels wide, and every later column is a
            ' read-only text column.
            For i = 0 To UBound(pv_sTbl1MappingName)
                If i = 0 Then
                    colStyle = New DataGridBoolColumn
                    CType(colStyle, DataGridBoolColumn).AllowNull = False
                    colStyle.Width = 30
                Else
                    colStyle = New DataGridTextBoxColumn
                    colStyle.NullText = " "
                    ' pv_ciMaxDispCol より後ろの列（FileID, DaimonID, 検索条件）は表示しない
                    If i > pv_ciMaxDispCol Then
                        ' A width of 0 hides the column while keeping it in the style, so the
                        ' column positions still follow the array order.
                        colStyle.Width = 0
                    Else
                        colStyle.Width = 80
                    End If
                End If
                colStyle.MappingName = pv_sTbl1MappingName(i)
                ' The header text is the mapping name itself.
                colStyle.HeaderText = pv_sTbl1MappingName(i)
                colStyle.ReadOnly = True
                dggstyle.GridColumnStyles.Add(colStyle)
            Next
            dgResult.TableStyles.Add(dggstyle)
        Catch
            MessageBox.Show("(SetDataGrid1)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    'テストトレイ（dgWel）を空のテーブルで用意する
    Private Sub SetDataGrid2()
        ' Builds an empty table with the same scheme: a Boolean first column, then String columns.
        ' It binds dgWel to the table with no table style, so the grid uses default columns.
        Dim ds As New DataSet("データセット２")
        Dim dt As DataTable
        Dim i As Integer
        Try
            dt = ds.Tables.Add("t_Wel")
            For i = 0 To UBound(pv_sTbl2MappingName)
                If i = 0 Then
                    dt.Columns.Add(pv_sTbl2MappingName(i), Type.GetType("System.Boolean"))
                Else
                    dt.Columns.Add(pv_sTbl2MappingName(i), Type.GetType("System.String"))
                End If
            Next
            dgWel.SetDataBinding(ds, "t_Wel")
        Catch
            MessageBox.Show("(SetDataGrid2)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub
#End Region

#Region " プレビュー "
    '全文プレビューの表示設定（Normal：表示、それ以外：非表示）
    Private Sub SetPreViewEnable()
        ' Appending "" turns a Nothing setting into "" before ToLower, and the comparison ignores
        ' case, so "NORMAL" also shows the preview.
        Dim bNormal As Boolean = (strctMySubject.sZenbunKensakuPreView & "").ToLower = "normal"
        lblTitleKanihyouji.Visible = bNormal
        txtKaniHyouji.Visible = bNormal
    End Sub

    '簡易表示欄のダブルクリックで問題テキストを読み込む
    Private Sub txtKaniHyouji_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKaniHyouji.DoubleClick
        Dim sDaimonNo As String
        Try
            If GetMaxRow(dgResult) = 0 Then Exit Sub
            ' Column 1 of the current row holds the code that names the text to load.
            sDaimonNo = GetStringFromDataGrid(dgResult, GetSelectedLine_dbResult(dgResult), 1)
            ' The box is cleared only when the text exists, so otherwise its old content stays.
            If ExistText(sDaimonNo) Then
                txtKaniHyouji.Text = ""
                ReadText(sDaimonNo)
            End If
        Catch
            MessageBox.Show("(txtKaniHyouji_DoubleClick)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub
#End Region

#Region " ファイル表示 "
    '選択行のファイル（PDF等）を関連付けられたアプリケーションで開く
    Private Sub DispFile(ByVal sKind As String, ByRef DataGrid As System.Windows.Forms.DataGrid)
        Dim iRow As Integer
        Dim sDaimonNo, sFile As String
        Try
            ' The data folder index is the year from the code minus 2000. For example, year 2003
            ' and code "ABCD1234" with kind "PDF" give sDataDir(3)\PDF\ABCD\ABCD1234.PDF. A code
            ' shorter than 4 characters or an out-of-range year throws and is reported by the
            ' outer catch.
            iRow = GetSelectedLine_dbResult(DataGrid)
            sDaimonNo = GetStringFromDataGrid(DataGrid, iRow, 1)
            ' <データフォルダ>\<種類>\<先頭4文字>\<問題コード>.<種類>
            sFile = strctMySubject.sDataDir(GetYearByFileName(sDaimonNo) - 2000) & "\" & sKind & "\" _
                    & sDaimonNo.Substring(0, 4) & "\" & sDaimonNo & "." & sKind
            ' Dir returns "" when no file matches the path.
            If Dir(sFile) = "" Then
                MessageBox.Show("指定されたファイルは存在しません" & vbCrLf & "ファイル名：" & sFile _
                                , "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The inner handler separates a failed launch, such as an extension with no associated
            ' program, from path errors and shows its own fixed message.
            Try
                System.Diagnostics.Process.Start(sFile)
            Catch ex As Exception
                MessageBox.Show(pb_csMsg_10, pb_csTtl_01, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Catch ex As Exception
            MessageBox.Show("(DispFile)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    '選択行をワープロで開く（bAll = False：単問と解答、True：同じ試験の全問）
    Private Sub DispWpFile(ByVal bAll As Boolean, ByRef DataGrid As System.Windows.Forms.DataGrid)
        Dim sDaimonNo As String
        Dim iYear As Integer
        Try
            sDaimonNo = GetStringFromDataGrid(DataGrid, GetSelectedLine_dbResult(DataGrid), 1)
            iYear = GetYearByFileName(sDaimonNo)
            ' The cursor is reset on both the normal and the error path, so a failure does not
            ' leave the wait cursor showing.
            Cursor = Cursors.WaitCursor
            ' True opens the whole exam through DispWpFile_C. False opens the single problem
            ' through DispWpFile_B with a third argument of 0.
            If bAll Then
                DispWpFile_C(sDaimonNo, iYear)
            Else
                DispWpFile_B(sDaimonNo, iYear, 0)
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show("(DispWpFile)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub
#End Region

#Region " ボタン "
    ''' <summary>
    ''' Each button plays the click sound first and then acts only when dgResult has rows, so an
    ''' empty or unbound grid gives only the sound.
    ''' </summary>
    Private Sub btnDispPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispPDF.Click
        Sound(pb_csSound_BtnClick)
        If GetMaxRow(dgResult) > 0 Then
            DispFile("PDF", dgResult)
        End If
    End Sub

    Private Sub btnDispText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispText.Click
        Sound(pb_csSound_BtnClick)
        If GetMaxRow(dgResult) > 0 Then
            DispTxtFile(dgResult)
        End If
    End Sub

    Private Sub btnDispWpApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispWpApp.Click
        Sound(pb_csSound_BtnClick)
        If GetMaxRow(dgResult) > 0 Then
            DispWpFile(False, dgResult)
        End If
    End Sub

    ''' <summary>
    ''' This is the same as the single-problem button, but it passes True to open every problem of
    ''' the same exam.
    ''' </summary>
    Private Sub btnDispWpAppAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispWpAppAll.Click
        Sound(pb_csSound_BtnClick)
        If GetMaxRow(dgResult) > 0 Then
            DispWpFile(True, dgResult)
        End If
    End Sub
#End Region

End Class
