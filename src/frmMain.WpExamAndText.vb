' Handles the result grid on the main form. It opens a row's text file, merges a group of data
' files into one new word-processor document, and handles mouse clicks to decide which row is
' selected, which context-menu items are enabled and when the check column flips. DispWpFile_C
' finds the data files by a prefix of the given number, copies each file from a bookmark to its
' end, and appends the copy to a document built from a template, through late-bound calls to Word
' or to JXW.Application. dgResult_MouseDown stores the hit row and column in pv_sDropDownRow and
' pv_sDropDownClm, and dgResult_MouseUp reads them back, so the pair relies on MouseDown running
' first. Every routine picks its data folder with strctMySubject.sDataDir(year - 2000).
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " 宣言 "

#End Region
#Region " その他のプロシージャ "
    ''' <summary>
    ''' Merges every data file whose name starts with the first six characters of sDaimonNo into one
    ''' new document made from the template. The files come from the folder of that year under the
    ''' subfolder named by the first four characters. If the template is missing it shows a message
    ''' and returns; if no file matches it returns silently.
    ''' </summary>
    Private Sub DispWpFile_C(ByVal sDaimonNo As String, ByVal iYear As Integer)
        ''データを指定文書ファイルに貼付する
        ''
        ''
        Dim iCntC As Integer
        Dim sArrDataFiles() As String
        Dim iLngC As Integer
        Dim nbkmC As Integer
        Dim objOutputApp As Object

        Dim sDataFile As String
        Dim sWorkingDir As String
        Dim sTemplateFile As String

        ' The same setting later picks the automation object, so both branches must agree on
        ' folder, extension and template suffix.
        If strctMySubject.sInitWpApp.ToLower = "word" Then
            ''//////////////
            ''    クリップボード連携
            ''//////////////////
            ''ワークファイル名設定
            sWorkingDir = "\Word\"
            sDataFile = ".DOC"
            sTemplateFile = strctMySubject.sInitTempDir & sWorkingDir & pv_csWpTempFileName & "dot"
        Else
            ''//////////////
            ''    ClipLib連携
            ''//////////////////
            ''ワークファイル名設定
            sWorkingDir = "\Ichitaro\"
            sDataFile = ".JTD"
            sTemplateFile = strctMySubject.sInitTempDir & sWorkingDir & pv_csWpTempFileName & "jtt"
        End If

        If Dir(sTemplateFile) = "" Then
            MessageBox.Show("指定されたファイルが存在しません" & vbCrLf & "File Name :" & sTemplateFile _
                            , "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim iMaxRowNumber As Integer
        Dim iMinRowNumber As Integer
        Dim strRepDaimon As String
        Dim strDataFiles As String
        ' For example, sDaimonNo "123456789" with iYear 2003 searches sDataDir(3) &
        ' "\Word\1234\123456*.DOC". A number shorter than six characters makes Substring throw.
        strRepDaimon = sDaimonNo.Substring(0, 6)

        strDataFiles = strctMySubject.sDataDir(iYear - 2000) & sWorkingDir & sDaimonNo.Substring(0, 4) & "\" _
                        & strRepDaimon & "*" & sDataFile
        ' Dir returns "" when nothing more matches. The array therefore always ends with an empty
        ' entry at index iCntC, and iCntC is the count of files found.
        iCntC = 0
        ReDim sArrDataFiles(iCntC)
        sArrDataFiles(iCntC) = Dir(strDataFiles)

        ''事例群ファイルを検索
        Do Until sArrDataFiles(iCntC) = ""
            iCntC += 1
            ReDim Preserve sArrDataFiles(iCntC)
            sArrDataFiles(iCntC) = Dir()    '' 次のファイルを返す
        Loop

        ' Sorting only the first iCntC entries keeps the empty last entry out of the sort.
        If iCntC <= 0 Then Exit Sub
        ' Dir lists in the file system's order, which is the name order only on Windows.
        Array.Sort(sArrDataFiles, 0, iCntC)

        If strctMySubject.sInitWpApp.ToLower = "word" Then
            objOutputApp = CreateObject("Word.Application")

            objOutputApp.Documents.Add(sTemplateFile)

            ''ファイルを1つ開く
            For iLngC = 0 To iCntC - 1
                ' Opening a file makes it the active document, so the Selection calls below act on
                ' the data file and not on the merged document.
                objOutputApp.Documents.Open(strctMySubject.sDataDir(iYear - 2000) & sWorkingDir & sDaimonNo.Substring(0, 4) & "\" & sArrDataFiles(iLngC))

                ''領域指定
                objOutputApp.Selection.Goto(-1, , , pv_csBookMark_2004(0))
                ' The copied range runs from the bookmark to the end of the whole document.
                ' EndKey(6) moves by the whole story, and Start is read after each move to get the
                ' two positions.
                iMinRowNumber = objOutputApp.Selection.Start
                objOutputApp.Selection.EndKey(6)
                iMaxRowNumber = objOutputApp.Selection.Start

                ''選択領域の取得
                objOutputApp.Selection.SetRange(iMinRowNumber, iMaxRowNumber)
                ''コピー
                objOutputApp.Selection.Copy()

                ''開いたファイルを閉じる
                objOutputApp.ActiveWindow.Close()

                ' 文末に移動
                objOutputApp.Selection.EndKey(6)

                ' 日英行間を設定
                objOutputApp.Selection.Collapse(0)   '' CollapseOnEnd
                ' A line break goes in before each pasted block, so the blocks stay separated and
                ' the first one starts on a new line after the template text.
                objOutputApp.Selection.InsertAfter(ControlChars.CrLf)   '' 改行を入力

                ' 貼り付け
                objOutputApp.Selection.Paste()

                ' The cursor goes back to the top of the merged document after each paste. The
                ' next pass moves to the end again before pasting, so this only changes where the
                ' cursor rests once the loop ends.
                objOutputApp.Selection.Goto(3)
                objOutputApp.Selection.HomeKey(6)
            Next
            ' The application is shown only after all files are merged. Setting the variable to
            ' Nothing drops this form's reference and leaves the document open for the user.
            objOutputApp.Visible = True
            objOutputApp = Nothing
        Else
            ' The application is kept hidden while merging. The template is opened directly here,
            ' whereas the Word branch adds a new document based on it.
            objOutputApp = CreateObject("JXW.Application")
            objOutputApp.Visible = False

            objOutputApp.Documents.Open(sTemplateFile)

            ''ファイルを1つ開く
            For iLngC = 0 To iCntC - 1
                ' The eighth argument opens each data file read-only.
                objOutputApp.Documents.Open(strctMySubject.sDataDir(iYear - 2000) & sWorkingDir & sDaimonNo.Substring(0, 4) & "\" & sArrDataFiles(iLngC) _
                                , , , , , , , 3)    '' 3:読み取りのみ

                '' 範囲選択Bookmark指定を行っている為。ここで再設定をする
                objOutputApp.TaroLibrary.JumpBookmark(pv_csBookMark_2004(0))
                ' The range runs from the bookmark to the start of the last line, so the last line
                ' of each data file is left out. The Word branch copies through to the very end.
                objOutputApp.TaroLibrary.RangeMode = 2
                objOutputApp.TaroLibrary.RangeStart()
                objOutputApp.TaroLibrary.JumpEnd()
                objOutputApp.TaroLibrary.StartOfLine(1)
                objOutputApp.TaroLibrary.RangeEnd()
                objOutputApp.TaroLibrary.Clip()

                ''開いたファイルを閉じる
                objOutputApp.TaroLibrary.Quit()

                '' 文書の終わりへ移動する
                objOutputApp.TaroLibrary.JumpEnd()

                ''日英行間へ移動
                objOutputApp.TaroLibrary.NextLine()     ''次の行へ
                ' The block is pasted on the line after the end of the merged document.
                objOutputApp.TaroLibrary.Paste()        '' 次の行へ移動後に貼り付け
            Next

            objOutputApp.Visible = True
            objOutputApp = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Opens the .TXT file for the selected grid row. The name comes from column 1, the subfolder
    ''' from its first four characters, and the year folder from GetYearByFileName. A missing file
    ''' is reported and nothing is opened.
    ''' </summary>
    Private Sub DispTxtFile(ByRef DataGrid As System.Windows.Forms.DataGrid)
        ''TXTファイル表示
        ''
        ''
        Dim iRow As Integer
        Dim sDataDir,
            sTxtFile,
            sDataGridSource, sDataMember As String
        Dim sWorkingDir As String

        Dim DataSet As System.Data.DataSet
        Dim DataTable As System.Data.DataTable

        DataSet = DataGrid.DataSource
        DataTable = DataSet.Tables(DataGrid.DataMember)

        sWorkingDir = "\TXT\"
        sDataGridSource = ".TXT"
        Try
            iRow = GetSelectedLine_dbResult(DataGrid)

            sDataMember = GetStringFromDataGrid(DataGrid, iRow, 1)
            ''年月日をカット
            Dim sDaimonNo As String
            sDaimonNo = GetStringFromDataGrid(DataGrid, iRow, 1).Substring(0, 4)

            Cursor = Cursors.WaitCursor

            ' The year returned must fall within sDataDir's bounds; an out-of-range year throws
            ' and is reported by the outer Catch.
            sDataDir = strctMySubject.sDataDir(GetYearByFileName(sDataMember) - 2000)

            sTxtFile = sDataDir & sWorkingDir & sDaimonNo & "\" _
                        & sDataMember & sDataGridSource
            If Dir(sTxtFile) = "" Then
                ' The cursor is reset before every message box and again after the inner block, so
                ' each path ends with the default cursor.
                Cursor = Cursors.Default
                MessageBox.Show("指定されたファイルは存在しません" & vbCrLf & "ファイル名：" & sTxtFile _
                                , "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Try
                    ' Opens with the associated application. A failure here is reported.
                    System.Diagnostics.Process.Start(sTxtFile)
                Catch ex As Exception
                    ' Err.Number and Err.Description are filled from the caught exception, so the
                    ' message shows the Process.Start failure.
                    MessageBox.Show("(DispTxtFile)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description _
                                    , "エラーメッセージ")
                End Try
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show("(DispTxtFile)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description _
                            , "エラーメッセージ")
        End Try

    End Sub
#End Region
#Region " イベント "
    ''' <summary>
    ''' Right click sets the context menu for the hit row. Left click on a data cell selects that
    ''' row and allows dragging. Clicks on the check column only record the position, because
    ''' MouseUp does the toggling.
    ''' </summary>
    Private Sub dgResult_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgResult.MouseDown
        ''結果一覧のマウスダウン
        ''
        ''
        Dim DataSet As System.Data.DataSet = dgResult.DataSource
        Dim DataTable As System.Data.DataTable = DataSet.Tables(dgResult.DataMember)
        Dim hti As System.Windows.Forms.DataGrid.HitTestInfo
        Dim iYear As Integer

        Try
            hti = CType(sender, DataGrid).HitTest(e.X, e.Y)
            ' Kept as strings and compared with numbers later. This works only because Option
            ' Strict is off, which converts them implicitly; for example "5" - 1 gives 4.
            pv_sDropDownRow = CStr(hti.Row)
            pv_sDropDownClm = CStr(hti.Column)

            If e.Button = MouseButtons.Right Then
                ''右クリック時はメニューの使用可否を設定
                If pv_sDropDownRow < 0 Or CInt(pv_sDropDownRow) > GetMaxRow(dgResult) - 1 Then
                    conMenuResult_TrayIn.Enabled = False
                    conMenuResult_CheckOn.Enabled = False
                    conMenuResult_CheckOff.Enabled = False
                    conMenuResult_PDF.Enabled = False
                    conMenuResult_Text.Enabled = False
                    conMenuResult_WpTan.Enabled = False
                    conMenuResult_WpAll.Enabled = False
                Else
                    conMenuResult_TrayIn.Enabled = True
                    conMenuResult_CheckOn.Enabled = True
                    conMenuResult_CheckOff.Enabled = True
                    conMenuResult_PDF.Enabled = True

                    ' Column 2 holds the year. Text is offered only when the year is not 2000 and
                    ' column 8 equals pv_sHensyu_Exist. The two document-merge items need only the
                    ' column 8 match.
                    iYear = CInt(dgResult(CInt(pv_sDropDownRow), 2))
                    If iYear = 2000 Then
                        conMenuResult_Text.Enabled = False
                    ElseIf GetStringFromDataGrid(dgResult, CInt(pv_sDropDownRow), 8) = pv_sHensyu_Exist Then
                        conMenuResult_Text.Enabled = True
                    Else
                        conMenuResult_Text.Enabled = False
                    End If

                    If GetStringFromDataGrid(dgResult, CInt(pv_sDropDownRow), 8) = pv_sHensyu_Exist Then
                        conMenuResult_WpTan.Enabled = True
                        conMenuResult_WpAll.Enabled = True
                    Else
                        conMenuResult_WpTan.Enabled = False
                        conMenuResult_WpAll.Enabled = False
                    End If

                    ''データフォルダ未設定の年度は使用不可
                    If (iYear = 2000 And Trim(strctMySubject.sDataDir(0)) = "") _
                        Or (iYear = 2001 And Trim(strctMySubject.sDataDir(1)) = "") _
                        Or (iYear = 2002 And Trim(strctMySubject.sDataDir(2)) = "") _
                        Or (iYear = 2003 And Trim(strctMySubject.sDataDir(3)) = "") _
                        Or (iYear = 2004 And Trim(strctMySubject.sDataDir(4)) = "") Then
                        ' Applied last, so an unset data folder turns off every item enabled
                        ' above. Years outside 2000–2004 skip this check.
                        conMenuResult_TrayIn.Enabled = False
                        conMenuResult_CheckOn.Enabled = False
                        conMenuResult_CheckOff.Enabled = False
                        conMenuResult_PDF.Enabled = False
                        conMenuResult_Text.Enabled = False
                        conMenuResult_WpTan.Enabled = False
                        conMenuResult_WpAll.Enabled = False
                    End If

                    ' The right-clicked row becomes the current row, so the context-menu actions
                    ' act on it and not on the previous selection.
                    dgResult.UnSelect(dgResult.CurrentRowIndex)
                    dgResult.Select(CInt(pv_sDropDownRow))
                    dgResult.CurrentRowIndex = CInt(pv_sDropDownRow)
                End If
                ' Returns early so the left-click selection and drag handling below do not run for
                ' right clicks.
                Application.DoEvents()
                Exit Sub
            End If

            If pv_sDropDownRow < 0 Then Exit Sub

            ' A click past the last data row selects the row above it instead; for example, a
            ' click on row 5 of a five-row grid selects row 4.
            If CInt(pv_sDropDownRow) > GetMaxRow(dgResult) - 1 Then
                dgResult.UnSelect(dgResult.CurrentRowIndex)
                dgResult.Select(CInt(pv_sDropDownRow - 1))
                dgResult.CurrentRowIndex = CInt(pv_sDropDownRow - 1)
                Application.DoEvents()
                Exit Sub
            End If

            ' Column -1 is outside the cells and column 0 is the check column. Neither starts a
            ' drag or moves the selection here.
            If pv_sDropDownClm <> "0" AndAlso pv_sDropDownClm <> "-1" Then
                dgResult.UnSelect(dgResult.CurrentRowIndex)
                dgResult.Select(CInt(pv_sDropDownRow))
                dgResult.CurrentRowIndex = CInt(pv_sDropDownRow)
                Application.DoEvents()
                pv_bAllowDragDrop = True
            End If

            dgResult.Refresh()
        Catch ex As Exception
            MessageBox.Show("(dgResult_MouseDown)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description _
                            , "エラーメッセージ")
        End Try
    End Sub
    ''' <summary>
    ''' Finishes a click that MouseDown began. It keeps the selection on real data rows and flips
    ''' the check in column 0. It then selects the MouseDown row again, so a check click does not
    ''' move the highlight. It has no Try block, so a failure in CInt or an indexer raises an
    ''' exception to the caller.
    ''' </summary>
    Private Sub dgResult_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgResult.MouseUp
        ''結果一覧のマウスアップ
        ''
        ''
        Dim bCheck As Boolean
        Dim iClm, iRow, iYear As Integer
        Dim hti As System.Windows.Forms.DataGrid.HitTestInfo = CType(sender, DataGrid).HitTest(e.X, e.Y)

        iRow = hti.Row
        iClm = hti.Column

        ' Released past the last data row: the selection moves to the row above, but only when the
        ' grid has more than one row.
        If iRow > GetMaxRow(dgResult) - 1 Then
            dgResult.UnSelect(iRow)
            dgResult.UnSelect(CInt(pv_sDropDownRow))
            If GetMaxRow(dgResult) > 1 Then
                dgResult.Select(iRow - 1)
                Exit Sub
            End If
        Else
            If iRow < 0 Then Exit Sub

            ' The press started past the data rows, so the last data row is selected instead.
            If pv_sDropDownRow > GetMaxRow(dgResult) - 1 Then
                dgResult.UnSelect(dgResult.CurrentRowIndex)
                dgResult.UnSelect(CInt(pv_sDropDownRow))
                dgResult.UnSelect(iRow)
                If GetMaxRow(dgResult) > 1 Then
                    dgResult.Select(GetMaxRow(dgResult) - 1)
                    Exit Sub
                End If
            Else
                iYear = CInt(dgResult(iRow, 2))
                If iClm = 0 Then
                    ''チェック欄の切り替え（データフォルダ設定済みの年度のみ）
                    If (iYear = 2000 And Not strctMySubject.sDataDir(0) = "") _
                        Or (iYear = 2001 And Not strctMySubject.sDataDir(1) = "") _
                        Or (iYear = 2002 And Not strctMySubject.sDataDir(2) = "") _
                        Or (iYear = 2003 And Not strctMySubject.sDataDir(3) = "") _
                        Or (iYear = 2004 And Not strctMySubject.sDataDir(4) = "") Then
                        ' The cell value flips only when that year's data folder is set. For any
                        ' other year, including years outside 2000–2004, it is forced to False.
                        bCheck = CBool(dgResult(iRow, iClm))
                        dgResult(iRow, iClm) = Not bCheck
                    Else
                        dgResult(iRow, iClm) = False
                    End If
                End If

                If pv_sDropDownRow >= 0 Then
                    CType(sender, DataGrid).UnSelect(CInt(pv_sDropDownRow))
                    If pv_sDropDownRow <= GetMaxRow(dgResult) - 1 Then
                        CType(sender, DataGrid).Select(CInt(pv_sDropDownRow))
                    End If
                End If
                ' Clears the flag that MouseDown set, so a drag cannot start until the next press
                ' on a data cell.
                pv_bAllowDragDrop = False
            End If
        End If
    End Sub
#End Region
End Class
