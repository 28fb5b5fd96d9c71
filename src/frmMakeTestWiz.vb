' Builds a test document from the question rows passed in through pb_sTblLinkData. The form shows
' those rows in a read-only grid, where the user can reorder them by dragging and pick a template
' and an output order. btnMakeTest_Click then walks the grid rows and, for each one, uses
' GetDocFileName to find the per-year source file and question ID. MakeEnable may ask for
' confirmation, and CopyAndPaste_Word or CopyAndPaste_Ichitaro copies the question or answer
' region found by the JumpRegion helpers. That region is appended to a document made from the
' template, after a marker and a GetTestOutputInfo header. If the history box is checked,
' AddHistoryTable then writes one log record per grid row.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.IO

Public Class frmMakeTestWiz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid column positions as filled from the link data. GetTestOutputInfo uses pv_ciCol_Bunrui1
    ''' as the first of the classification columns (10 to 17), and SetDataGrid uses it to dimension
    ''' its width array.
    ''' </summary>
    Const pv_ciCol_MondaiCode = 0
    Const pv_ciCol_Nendo = 1
    Const pv_ciCol_KousyuMei = 2
    Const pv_ciCol_PrefName = 3
    Const pv_ciCol_UnivName = 4
    Const pv_ciCol_GakubuGakka = 5
    Const pv_ciCol_Nittei = 6
    Const pv_ciCol_FileID = 7
    Const pv_ciCol_Memo = 8
    Const pv_ciCol_Joken = 9
    Const pv_ciCol_Bunrui1 = 10
    ''' <summary>
    ''' Preview bitmap used when the template folder has no bitmap named after the selected
    ''' template.
    ''' </summary>
    Const pv_csLayout_ETC = "カスタム設定.bmp"


    ' マウスのドラッグ操作
    Private idgMouseDownRow As Integer
    ''' <summary>
    ''' Row and column hit at MouseDown, kept for MouseUp. A row of -1 means the press was not on a
    ''' row, and MouseUp then does nothing.
    ''' </summary>
    Private idgMouseDownCol As Integer

    ''' <summary>
    ''' Closes the wizard without generating anything.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The calls must run in this order. SetInitData reads the DataSet that SetDataGrid binds, and
    ''' SetDefault can select the default template only after SetPaperSizeList has filled the list.
    ''' Checking a radio button in SetDefault fires its CheckedChanged handler, which fills the
    ''' order sample.
    ''' </summary>
    Private Sub frmMakeTestWiz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetDataGrid()

            SetInitData()

            SetPaperSizeList(lboxSelectFormat, strctMySubject.sInitWpApp)

            SetDefault()

            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0

            ' Show comes before DelFocus so the dummy text box is visible and can take the focus.
            Me.Show()

            DelFocus()

            ' Cells cannot be edited. Rows can still be reordered, since MouseUp moves them in
            ' code.
            dgMakeTest.ReadOnly = True

        Catch ex As Exception
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Creates an empty table t_MakeTest of string columns inside a DataSet and binds the grid to
    ''' it. There is one text column per entry of pv_sTbl2MappingName from index 1 upward; index 0
    ''' does not become a column. Columns keep the array's order, and every other method in the form
    ''' reads cells by that column number.
    ''' </summary>
    Private Sub SetDataGrid()
        Dim StyleArray() As DataGridColumnStyle
        Dim dsTable As String = "ts_MakeTest"
        Dim dstest As DataSet = New DataSet(dsTable)
        Dim dtable As DataTable
        Dim itempWidthArry(pv_ciCol_Bunrui1) As Integer
        Dim i As Integer
        Dim dggstyle As DataGridTableStyle
        ' Widths by column position. Only the first seven columns are visible; the rest have width
        ' 0, so they are hidden but still hold data read by GetTestOutputInfo, GetDocFileName and
        ' AddHistoryTable. The array has 18 entries, so UBound(pv_sTbl2MappingName) - 1 must be at
        ' most 17.
        Dim iWidth() As Integer = {70, 50, 50, 50, 100, 90, 80, 0, 0, 0, 0, _
            0, 0, 0, 0, 0, 0, 0}

        ' Array assignment makes itempWidthArry refer to iWidth, so its declared size no longer
        ' applies.
        itempWidthArry = iWidth

        Try
            dgMakeTest.CaptionVisible = False
            dgMakeTest.RowHeadersVisible = False
            dgMakeTest.RowHeaderWidth = 20              ' ヘッダーを言っているか（右矢）

            dtable = dstest.Tables.Add("t_MakeTest")    ' データテーブルを作る
            'テーブル全体のスタイルを設定
            dggstyle = New DataGridTableStyle
            dggstyle.MappingName = "t_MakeTest"

            dggstyle.SelectionBackColor = Color.LightGray  '選択色
            dggstyle.SelectionForeColor = Color.Black   '選択文字色

            dgMakeTest.TableStyles.Add(dggstyle)
            ' One style per mapping name after index 0. With UBound 18 there are 18 styles
            ' numbered 0 to 17, and style i maps to pv_sTbl2MappingName(i + 1).
            ReDim StyleArray(UBound(pv_sTbl2MappingName) - 1)

            For i = 0 To UBound(pv_sTbl2MappingName) - 1
                StyleArray(i) = New DataGridTextBoxColumn
                StyleArray(i).ReadOnly = True
                dtable.Columns.Add(pv_sTbl2MappingName(i + 1), Type.GetType("System.String"))
                StyleArray(i).MappingName = pv_sTbl2MappingName(i + 1)

                StyleArray(i).HeaderText = pv_sTbl2MappingName(i + 1)
                StyleArray(i).Width = itempWidthArry(i)
                ' A single space as NullText shows DBNull cells as blank instead of the default
                ' null text.
                StyleArray(i).NullText = " "
                dggstyle.GridColumnStyles.Add(StyleArray(i))
                dggstyle.AllowSorting = False
            Next

            ' Binding by DataSet plus member name is what lets the other methods recover the table
            ' through DataSource and DataMember.
            dgMakeTest.SetDataBinding(dstest, "t_MakeTest")

        Catch ex As Exception
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Copies each row of the two-dimensional array pb_sTblLinkData into the bound table. The
    ''' array's row order becomes the initial test order, and an array with zero rows leaves the
    ''' grid empty.
    ''' </summary>
    Private Sub SetInitData()
        Dim ds As DataSet = dgMakeTest.DataSource
        Dim dta As DataTable = ds.Tables(dgMakeTest.DataMember)
        Dim i As Integer
        Dim iRowCount As Integer

        Try
            ' GetLength(0) is the size of the first dimension, that is, the number of question
            ' rows.
            iRowCount = pb_sTblLinkData.GetLength(0)

            For i = 0 To iRowCount - 1
                ' Eighteen values are passed per row in column order. The table therefore needs at
                ' least 18 columns and the array at least 18 entries in its second dimension.
                ' Otherwise Rows.Add or the array read throws, the message is shown, and rows
                ' added before the failure stay in place.
                dta.Rows.Add(pb_sTblLinkData(i, 0), pb_sTblLinkData(i, 1), pb_sTblLinkData(i, 2), _
                        pb_sTblLinkData(i, 3), pb_sTblLinkData(i, 4), pb_sTblLinkData(i, 5), _
                        pb_sTblLinkData(i, 6), pb_sTblLinkData(i, 7), pb_sTblLinkData(i, 8), _
                        pb_sTblLinkData(i, 9), pb_sTblLinkData(i, 10), pb_sTblLinkData(i, 11), _
                        pb_sTblLinkData(i, 12), pb_sTblLinkData(i, 13), _
                        pb_sTblLinkData(i, 14), pb_sTblLinkData(i, 15), pb_sTblLinkData(i, 16), pb_sTblLinkData(i, 17))
            Next

        Catch ex As Exception
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Applies the saved settings in strctMySubject to the template list, the order radio buttons
    ''' and the history check box.
    ''' </summary>
    Private Sub SetDefault()
        Dim i As Integer

        Try
            ' デフォルトテンプレート
            For i = 0 To lboxSelectFormat.Items.Count - 1
                ' The loop does not stop at a match, so a duplicated name selects its later index.
                ' If nothing matches, the list selection stays as it was.
                If lboxSelectFormat.Items(i) = strctMySubject.sDefTemplate Then
                    lboxSelectFormat.SelectedIndex = i
                End If
            Next

            ' テスト出力順序
            If strctMySubject.iTestMakeOrder = 0 Then
                rdoKougo.Checked = True
            ElseIf strctMySubject.iTestMakeOrder = 1 Then
                rdoBetubetu.Checked = True
            ElseIf strctMySubject.iTestMakeOrder = 2 Then
                rdoMondaiOnly.Checked = True
            Else
                ' Any order code other than 0, 1 or 2, including negative values, selects this
                ' button.
                rdoKaitouOnly.Checked = True
            End If

            ' ヒストリー記録
            If strctMySubject.sTestMakeHistory.ToLower = "yes" Then
                ' ToLower makes "YES" and "Yes" count as well. Any other value, including an empty
                ' string, leaves history unchecked.
                chkHistory.Checked = True
            Else
                chkHistory.Checked = False
            End If

        Catch ex As Exception
            MessageBox.Show("(SetDefault)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Records where the pointer went down and selects that row, starting a drag that MouseUp
    ''' completes.
    ''' </summary>
    Private Sub dgMakeTest_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgMakeTest.MouseDown
        Dim ds As DataSet = dgMakeTest.DataSource
        Dim dta As DataTable = ds.Tables(dgMakeTest.DataMember)

        Try

            ' HitTestでクリックした座標に存在するセルの行列を取得
            Dim Result As DataGrid.HitTestInfo = DirectCast(sender, DataGrid).HitTest(e.X, e.Y)

            ' グリッド上のクリック座標を取得
            idgMouseDownRow = Result.Row
            idgMouseDownCol = Result.Column

            ' クリックした位置に対応する行が存在すればその行を選択し直す
            If idgMouseDownRow >= 0 And idgMouseDownRow < dta.Rows.Count Then
                ' Only a hit on an existing data row (0 to Rows.Count - 1) is selected here. Other
                ' positions are left for MouseUp.
                dgMakeTest.Select(idgMouseDownRow)
            End If

        Catch ex As Exception
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Completes a drag. If the pointer is released on a data row, the row pressed in MouseDown is
    ''' handed to dgWel_ChgRow as source, with the release row as target, and the selection moves to
    ''' the target. A release elsewhere keeps the original row selected.
    ''' </summary>
    Private Sub dgMakeTest_MouseUp(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgMakeTest.MouseUp
        Dim ds As DataSet = dgMakeTest.DataSource
        Dim dta As DataTable = ds.Tables(dgMakeTest.DataMember)
        Dim idgMouseUpRow As Integer
        Dim idgMouseUpCol As Integer

        Try
            '行の移動移動元の行が選択されているか確認
            If idgMouseDownRow < 0 Then Exit Sub

            ' クリックで行選択を解除
            If idgMouseDownRow > dta.Rows.Count - 1 Then
                ' A press below the last data row unselects that index, selects the row above it
                ' instead and ends without moving anything. For example, with 5 rows a press at
                ' index 5 selects row 4.
                DirectCast(sender, DataGrid).UnSelect(idgMouseDownRow)
                DirectCast(sender, DataGrid).Select(idgMouseDownRow - 1)
                Exit Sub
            End If

            '移動先の行を取得
            Dim Result As DataGrid.HitTestInfo = DirectCast(sender, DataGrid).HitTest(e.X, e.Y)
            idgMouseUpRow = Result.Row
            idgMouseUpCol = Result.Column


            ' A release on the same row as the press also passes this test, so dgWel_ChgRow is
            ' then called with equal source and target.
            If idgMouseUpRow >= 0 And idgMouseUpRow < dta.Rows.Count Then
                '-----------------------------------------
                ' 移動ルーチン：
                '-----------------------------------------
                dgWel_ChgRow(idgMouseDownRow, idgMouseUpRow, dgMakeTest, UBound(pv_sTbl2MappingName) - 1)
                '-----------------------------------------
                DirectCast(sender, DataGrid).UnSelect(idgMouseDownRow)
                ' The highlight follows the row to its target position, and Refresh redraws the
                ' grid with the new contents.
                DirectCast(sender, DataGrid).Select(idgMouseUpRow)

                DirectCast(sender, Control).Refresh()
                Exit Sub
            Else
                ' Release outside the data rows: no move, and the pressed row is selected again.
                DirectCast(sender, DataGrid).UnSelect(idgMouseDownRow)
                DirectCast(sender, DataGrid).Select(idgMouseDownRow)

                DirectCast(sender, Control).Refresh()
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try

    End Sub

    ''' <summary>
    ''' Whenever the current cell moves, the current row is unselected and reselected, so a click on
    ''' any cell highlights the whole row.
    ''' </summary>
    Private Sub dgMakeTest_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgMakeTest.CurrentCellChanged
        Dim i As Integer
        i = dgMakeTest.CurrentRowIndex
        dgMakeTest.UnSelect(i)
        dgMakeTest.Select(i)
    End Sub

    ''' <summary>
    ''' Moves focus to txtDummy, away from the grid and buttons, and lets pending window messages
    ''' run.
    ''' </summary>
    Private Sub DelFocus()
        txtDummy.Focus()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fills lBoxJunjoSample with a two-question preview of the chosen order: questions and answers
    ''' alternating, all questions then all answers, questions only, or answers only. The four
    ''' branches match the four loops in btnMakeTest_Click.
    ''' </summary>
    Private Sub SetLayout()
        ' Switching buttons fires CheckedChanged twice, once for the button unchecked and once for
        ' the one checked. Clearing first keeps the list from holding two samples.
        lBoxJunjoSample.Items.Clear()
        If rdoKougo.Checked Then
            lBoxJunjoSample.Items.Add("【問１】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
            lBoxJunjoSample.Items.Add("【解答１】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
            lBoxJunjoSample.Items.Add("【問２】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
            lBoxJunjoSample.Items.Add("【解答２】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
        ElseIf rdoBetubetu.Checked Then
            lBoxJunjoSample.Items.Add("【問１】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
            lBoxJunjoSample.Items.Add("【問２】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
            lBoxJunjoSample.Items.Add("【解答１】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
            lBoxJunjoSample.Items.Add("【解答２】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
        ElseIf rdoMondaiOnly.Checked Then
            lBoxJunjoSample.Items.Add("【問１】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
            lBoxJunjoSample.Items.Add("【問２】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
        Else
            lBoxJunjoSample.Items.Add("【解答１】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
            lBoxJunjoSample.Items.Add("【解答２】")
            lBoxJunjoSample.Items.Add("・・・・・・・・・・")
        End If
    End Sub

    ''' <summary>
    ''' All four handlers run on both checking and unchecking. SetLayout reads the current button
    ''' states, so the last call leaves the right sample.
    ''' </summary>
    Private Sub rdoKougo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKougo.CheckedChanged
        SetLayout()
    End Sub

    Private Sub rdoBetubetu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoBetubetu.CheckedChanged
        SetLayout()
    End Sub

    Private Sub rdoMondaiOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoMondaiOnly.CheckedChanged
        SetLayout()
    End Sub

    Private Sub rdoKaitouOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKaitouOnly.CheckedChanged
        SetLayout()
    End Sub

    Private Sub lboxSelectFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxSelectFormat.SelectedIndexChanged
        ' 選択された用紙が変わったらその画像を表示する
        Try
            Dim sTempName As String
            Dim iLen As Integer
            Dim sBmpFileName As String

            sTempName = lboxSelectFormat.SelectedItem
            iLen = Len(sTempName)

            ' A separator is added only when the folder setting lacks a trailing backslash.
            If VB.Right(strctMySubject.sInitTempDir, 1) = "\" Then
                ' The last four characters of the template name are taken as its extension and
                ' replaced by .BMP, so "A4.doc" gives the folder plus "A4.BMP". A name shorter
                ' than four characters, or no selection, makes Mid throw, and the error message is
                ' shown.
                sBmpFileName = strctMySubject.sInitTempDir & VB.Mid(sTempName, 1, iLen - 4) & ".BMP"
            Else
                sBmpFileName = strctMySubject.sInitTempDir & "\" & VB.Mid(sTempName, 1, iLen - 4) & ".BMP"
            End If

            ' If the per-template bitmap is missing, the fixed preview image is used. Its
            ' existence is not checked, so if it is also missing, FromFile throws and the message
            ' is shown.
            If File.Exists(sBmpFileName) = False Then
                If VB.Right(strctMySubject.sInitTempDir, 1) = "\" Then
                    sBmpFileName = strctMySubject.sInitTempDir & pv_csLayout_ETC
                Else
                    sBmpFileName = strctMySubject.sInitTempDir & "\カスタム設定.bmp"
                End If
            End If

            ' Image.FromFile keeps the bitmap file open while the image is in use.
            ' Image.FromFile hands the path to the system as it is, so its folders are named here
            ' with this machine's separator.
            pBoxFormat.Image = Image.FromFile(sBmpFileName.Replace("\", Path.DirectorySeparatorChar))

        Catch ex As Exception
            MessageBox.Show("(lboxSelectFormat_SelectedIndexChanged)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Builds the header written above each pasted region for grid row iRow.
    ''' strctMySubject.sTestOutPutInfo is read as six flag characters, one per part, and a part is
    ''' added only where its flag is "1". In order, the parts are: column 0 in angle brackets,
    ''' column 1, columns 4, 6 and 5, memo column 8, column 9, and classification columns 10 to 17.
    ''' For example, flags "110000" on a row with code X and year value Y give "&lt;X&gt; Y ".
    ''' </summary>
    Private Function GetTestOutputInfo(ByVal iRow As Integer) As String
        Dim sRet As String
        Dim sTestOutPutInfo As String
        Dim sHead As String

        Try
            sTestOutPutInfo = strctMySubject.sTestOutPutInfo
            sHead = ""

            ' Substring throws when the flag string is shorter than the position read. The catch
            ' then returns whatever header was built before that point.
            If sTestOutPutInfo.Substring(0, 1) = "1" Then
                ' 問題番号
                sHead = sHead & "<" & dgMakeTest(iRow, 0) & "> "
            End If

            If sTestOutPutInfo.Substring(1, 1) = "1" Then
                ' 年度
                sHead = sHead & dgMakeTest(iRow, 1) & " "
            End If

            ' These three columns are written in the order 4, 6, 5, not in grid order.
            If sTestOutPutInfo.Substring(2, 1) = "1" Then
                ' 大学情報
                sHead = sHead & dgMakeTest(iRow, 4) & " " & dgMakeTest(iRow, 6) & " " & dgMakeTest(iRow, 5) & " "
            End If

            If sTestOutPutInfo.Substring(3, 1) = "1" Then
                ' メモ
                sHead = sHead & "[メモ]"
                ' A blank memo is replaced by a fixed placeholder text, so the memo label is
                ' always followed by something.
                If Trim(dgMakeTest(iRow, 8)) <> "" Then
                    sHead = sHead & dgMakeTest(iRow, 8) & " "
                Else
                    sHead = sHead & "なし "
                End If
            End If

            If sTestOutPutInfo.Substring(4, 1) = "1" Then
                ' 検索条件
                sHead = sHead & "[検索条件]"
                sHead = sHead & dgMakeTest(iRow, 9) & " "
            End If

            If sTestOutPutInfo.Substring(5, 1) = "1" Then
                ' 分類
                sHead = sHead & "[分類]"
                ' Non-blank classification values are joined with "/". Only column 10 is written
                ' without a leading slash, so a blank column 10 followed by A and B gives "/A/B".
                If Trim(dgMakeTest(iRow, pv_ciCol_Bunrui1)) <> "" Then
                    sHead = sHead & dgMakeTest(iRow, pv_ciCol_Bunrui1)
                End If
                If Trim(dgMakeTest(iRow, 11)) <> "" Then
                    sHead = sHead & "/" & dgMakeTest(iRow, 11)
                End If
                If Trim(dgMakeTest(iRow, 12)) <> "" Then
                    sHead = sHead & "/" & dgMakeTest(iRow, 12)
                End If
                If Trim(dgMakeTest(iRow, 13)) <> "" Then
                    sHead = sHead & "/" & dgMakeTest(iRow, 13)
                End If
                If Trim(dgMakeTest(iRow, 14)) <> "" Then
                    sHead = sHead & "/" & dgMakeTest(iRow, 14)
                End If
                If Trim(dgMakeTest(iRow, 15)) <> "" Then
                    sHead = sHead & "/" & dgMakeTest(iRow, 15)
                End If
                If Trim(dgMakeTest(iRow, 16)) <> "" Then
                    sHead = sHead & "/" & dgMakeTest(iRow, 16)
                End If
                If Trim(dgMakeTest(iRow, 17)) <> "" Then
                    sHead = sHead & "/" & dgMakeTest(iRow, 17)
                End If
            End If

            sRet = sHead
        Catch ex As Exception
            MessageBox.Show("(SetTestOutputInfo)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
            sRet = sHead
        End Try
        ' Also reached after an error, so the caller always gets the header built so far.
        GetTestOutputInfo = sRet
    End Function

    ''' <summary>
    ''' Generates the test. It checks the template exists, starts the application chosen by
    ''' sInitWpApp on it, then walks the grid rows in display order once or twice depending on the
    ''' order button. Each row's question region (flag 0) and/or answer region (flag 1) is copied
    ''' into the target document. A source file that cannot be resolved or found stops the run at
    ''' that row with a message.
    ''' </summary>
    Private Sub btnMakeTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeTest.Click
        Dim ds As DataSet = dgMakeTest.DataSource
        Dim dta As DataTable = ds.Tables(dgMakeTest.DataMember)
        Dim i As Integer
        Dim j As Integer
        Dim iMondaiSu As Integer
        Dim iRowCount As Integer = dta.Rows.Count
        Dim oTaroLib As Object
        Dim oTaro As Object
        Dim oWordDoc As Object
        Dim Wd As Object
        Dim sTempleteName As String
        Dim sDocFileName As String
        Dim iLogIndex As Integer
        Dim sRet As String
        Dim sErrMsg As String

        Dim bFlgWordStart As Boolean

        Try
            DelFocus()
            Sound(pb_csSound_BtnClick)

            ' Template path is template folder, then application folder, then the selected name.
            ' For example, sInitWpApp "word" and item "A4.doc" give the folder plus
            ' "\word\A4.doc".
            sTempleteName = strctMySubject.sInitTempDir & "\" & strctMySubject.sInitWpApp & "\" & lboxSelectFormat.SelectedItem

            ' Dir returns an empty string when no file matches the path.
            If Dir(sTempleteName) = "" Then
                MessageBox.Show("テンプレートファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Only "word", in any letter case, uses Word; every other value goes through the
            ' JXW.Application object. The same test is repeated before each copy and at the end.
            If strctMySubject.sInitWpApp.ToLower = "word" Then
                Wd = CreateObject("Word.Application")
                ' Documents.Add creates a new document based on the template; it becomes the paste
                ' target for every row.
                Wd.Documents.Add(sTempleteName)
            Else
                oTaroLib = CreateObject("JXW.Application")
                ' Here the template file itself is opened as the target.
                oTaroLib.Documents.Open(sTempleteName)
            End If

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' A small value shows that work has started before any row is done.
            ProgressBar1.Value = 3

            If rdoKougo.Checked Then
                ' ************
                ' * コウゴ   *
                ' * コウゴ   *
                ' ************
                For i = 0 To iRowCount - 1

                    ' ルーチン名：Get-Wordドキュメントフルパスファイル名
                    '           ：問題番号からWordのドキュメントファイルフルパス名を返す
                    sDocFileName = GetDocFileName(i, iMondaiSu)
                    ' GetDocFileName also sets iMondaiSu by reference to the question ID within
                    ' the source file, which the copy routines use to find bookmarks. An empty
                    ' result means the lookup failed and a message was already shown.
                    If sDocFileName = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If
                    ' wordドキュメントのファイル存在チェック
                    If Dir(sDocFileName) = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If

                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        ' ルーチン名：CopyAndPaste_Word
                        '           ：ドキュメントから問題・解答をコピーし、wordシートにペースト
                        '           ：問題解答マーカーへの移動

                        If MakeEnable(iRowCount, i, 0) Then
                            ' In this mode each row gets its question and then its answer, so the
                            ' parts alternate. MakeEnable receives the row count as the total for
                            ' its prompt. A Cancel there skips only that part.
                            CopyAndPaste_Word(sDocFileName, Wd, 0, i, iMondaiSu)
                        End If
                        If MakeEnable(iRowCount, i, 1) Then
                            CopyAndPaste_Word(sDocFileName, Wd, 1, i, iMondaiSu)
                        End If

                    Else
                        ' ルーチン名：CopyAndPaste_Ichitaro
                        '           ：ドキュメントから問題・解答をコピーし、一太郎シートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 0) Then
                            CopyAndPaste_Ichitaro(sDocFileName, oTaroLib, 0, i, iMondaiSu)
                        End If
                        If MakeEnable(iRowCount, i, 1) Then
                            CopyAndPaste_Ichitaro(sDocFileName, oTaroLib, 1, i, iMondaiSu)
                        End If

                    End If

                    ' Progress is the share of rows done: with 3 rows it goes 33, 67, 100.
                    ProgressBar1.Value = CInt(((i + 1) * 100) / iRowCount)
                Next i


            ElseIf rdoBetubetu.Checked Then
                ' ************
                ' * ベツベツ *
                ' ************
                For i = 0 To iRowCount - 1

                    ' ルーチン名：Get-Wordドキュメントフルパスファイル名
                    '           ：問題番号からWordのドキュメントファイルフルパス名を返す
                    sDocFileName = GetDocFileName(i, iMondaiSu)
                    If sDocFileName = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If
                    ' wordドキュメントのファイル存在チェック
                    If Dir(sDocFileName) = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If


                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        ' ルーチン名：CopyAndPaste_Word
                        '           ：ドキュメントから問題・解答をコピーし、wordシートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 0) Then
                            CopyAndPaste_Word(sDocFileName, Wd, 0, i, iMondaiSu)
                        End If
                    Else
                        ' ルーチン名：CopyAndPaste_Ichitaro
                        '           ：ドキュメントから問題・解答をコピーし、一太郎シートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 0) Then
                            CopyAndPaste_Ichitaro(sDocFileName, oTaroLib, 0, i, iMondaiSu)
                        End If
                    End If

                    ' The first pass fills half the bar and the second pass the other half. With 2
                    ' rows the first pass reaches 25 and 50.
                    ProgressBar1.Value = CInt(((i + 1) * 100 / iRowCount) / 2)
                Next i

                ' The second pass resolves every file again and copies only answers, so all
                ' answers follow all questions.
                For i = 0 To iRowCount - 1
                    ' ルーチン名：Get-Wordドキュメントフルパスファイル名
                    '           ：問題番号からWordのドキュメントファイルフルパス名を返す
                    sDocFileName = GetDocFileName(i, iMondaiSu)
                    If sDocFileName = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If
                    ' wordドキュメントのファイル存在チェック
                    If Dir(sDocFileName) = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If


                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        ' ルーチン名：CopyAndPaste_Word
                        '           ：ドキュメントから問題・解答をコピーし、wordシートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 1) Then
                            CopyAndPaste_Word(sDocFileName, Wd, 1, i, iMondaiSu)
                        End If
                    Else
                        ' ルーチン名：CopyAndPaste_Ichitaro
                        '           ：ドキュメントから問題・解答をコピーし、一太郎シートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 1) Then
                            CopyAndPaste_Ichitaro(sDocFileName, oTaroLib, 1, i, iMondaiSu)
                        End If
                    End If
                    ' Continuing the 2-row example, this pass gives 75 and 100.
                    ProgressBar1.Value = CInt(50 + ((i + 1) * 100 / iRowCount) / 2)
                Next i

            ElseIf rdoMondaiOnly.Checked Then
                ' ************
                ' * モンダイ *
                ' ************
                For i = 0 To iRowCount - 1
                    ' ルーチン名：Get-Wordドキュメントフルパスファイル名
                    '           ：問題番号からWordのドキュメントファイルフルパス名を返す
                    sDocFileName = GetDocFileName(i, iMondaiSu)
                    If sDocFileName = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If
                    ' wordドキュメントのファイル存在チェック
                    If Dir(sDocFileName) = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If


                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        ' ルーチン名：CopyAndPaste_Word
                        '           ：ドキュメントから問題・解答をコピーし、wordシートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 0) Then
                            ' Question-only output uses flag 0 for every row.
                            CopyAndPaste_Word(sDocFileName, Wd, 0, i, iMondaiSu)
                        End If
                    Else
                        ' ルーチン名：CopyAndPaste_Ichitaro
                        '           ：ドキュメントから問題・解答をコピーし、一太郎シートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 0) Then
                            CopyAndPaste_Ichitaro(sDocFileName, oTaroLib, 0, i, iMondaiSu)
                        End If
                    End If

                    ProgressBar1.Value = CInt(((i + 1) * 100 / iRowCount))

                Next

            Else
                ' *************
                ' * カイトウ *
                ' * カイトウ *
                ' ************
                For i = 0 To iRowCount - 1
                    ' ルーチン名：Get-Wordドキュメントフルパスファイル名
                    '           ：問題番号からWordのドキュメントファイルフルパス名を返す
                    sDocFileName = GetDocFileName(i, iMondaiSu)
                    If sDocFileName = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If
                    ' wordドキュメントのファイル存在チェック
                    If Dir(sDocFileName) = "" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("ドキュメントファイルが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If


                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        ' ルーチン名：CopyAndPaste_Word
                        '           ：ドキュメントから問題・解答をコピーし、wordシートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 1) Then
                            ' Answer-only output uses flag 1 for every row.
                            CopyAndPaste_Word(sDocFileName, Wd, 1, i, iMondaiSu)
                        End If
                    Else
                        ' ルーチン名：CopyAndPaste_Ichitaro
                        '           ：ドキュメントから問題・解答をコピーし、一太郎シートにペースト
                        '           ：問題解答マーカーへの移動
                        If MakeEnable(iRowCount, i, 1) Then
                            CopyAndPaste_Ichitaro(sDocFileName, oTaroLib, 1, i, iMondaiSu)
                        End If
                    End If
                    ProgressBar1.Value = CInt(((i + 1) * 100) / iRowCount)

                Next i

            End If

            ' The bar is set to 100 and then to 0, leaving it empty for the next run.
            ProgressBar1.Value = 100

            If strctMySubject.sInitWpApp.ToLower = "word" Then
                ' The Word instance stays hidden while the document is built and is shown only
                ' now. Releasing the reference does not quit the application, so the user keeps
                ' the document open.
                Wd.Visible = True
                Wd = Nothing
            End If

            ProgressBar1.Value = 0
            Me.Cursor = System.Windows.Forms.Cursors.Default

            If chkHistory.Checked = True Then
                ' AddHistoryTable returns an error code string, empty on success, and fills
                ' sErrMsg by reference with the text.
                sRet = AddHistoryTable(sErrMsg)
                If sRet <> "" Then
                    MessageBox.Show("エラー番号：" & sRet & vbCrLf & sErrMsg, "エラーメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            If bFlgWordStart Then
                Wd.Documents.Close()
                Wd.Application.Quit()
                Wd = Nothing
            End If

            Me.Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Returns the source document path for grid row iCount and sets iDaimonID by reference.
    ''' GetFileNo turns the row's code in column 0 into a file number and question ID.
    ''' GetYearByFileName gives the year from that file number, which picks the data folder
    ''' sDataDir(year - 2000); for example, 2005 uses entry 5. The subfolder is the first four
    ''' characters of the code, and the extension is .doc for Word, .jtd otherwise.
    ''' </summary>
    Private Function GetDocFileName(ByVal iCount As Integer, ByRef iDaimonID As Integer) As String
        Dim ds As DataSet = dgMakeTest.DataSource
        Dim dta As DataTable = ds.Tables(dgMakeTest.DataMember)
        Dim iFileID As Integer
        Dim sFileNo As String
        Dim sDaimon As String
        Dim sWordDocName As String
        Dim sMsg As String
        Dim iYear As Integer

        Dim sYearName As String
        Dim sFileID As String

        Try
            sWordDocName = ""
            sDaimon = dta.Rows(iCount).Item(0)

            sMsg = GetFileNo(sDaimon, sFileNo, iDaimonID)
            ' A non-empty message from GetFileNo is shown and an empty path returned, which the
            ' caller treats as a missing file.
            If sMsg <> "" Then
                MessageBox.Show(sMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GetDocFileName = sWordDocName
                Exit Function
            End If

            sFileID = VB.Left(sDaimon, 4)

            iYear = GetYearByFileName(sFileNo)
            sYearName = strctMySubject.sDataDir(iYear - 2000)

            If strctMySubject.sInitWpApp.ToLower = "word" Then
                sWordDocName = sYearName & "\word\" & sFileID & "\" & sFileNo & ".doc"
            Else
                sWordDocName = sYearName & "\Ichitaro\" & sFileID & "\" & sFileNo & ".jtd"
            End If

            GetDocFileName = sWordDocName
        Catch ex As Exception
            MessageBox.Show("(GetDocFileName)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Function

    ''' <summary>
    ''' Opens the source document in the same Word instance as the target, selects the question
    ''' (iFlg 0) or answer (iFlg 1) region between the positions found by the JumpRegion helpers,
    ''' copies it and closes the source. It then appends to the end of the target: the marker for
    ''' row iCount, the GetTestOutputInfo header, a line break and the pasted region. An error is
    ''' shown, and the caller goes on with the next part.
    ''' </summary>
    Private Sub CopyAndPaste_Word(ByVal sDocFileName As String, _
                                ByRef oWordDoc As Object, _
                                ByVal iFlg As Integer, _
                                ByVal iCount As Integer, _
                                ByVal iDaimonID As Integer)
        Dim bFlgWordStart As Boolean
        Dim iStart As Integer
        Dim iEnd As Integer
        Dim iYear As Integer

        Try
            ' The year taken from the path decides whether per-question bookmarks or the fixed
            ' ones are used.
            iYear = GetYearByFileName(sDocFileName)

            '*****************************************
            'wordドキュメントのオープン
            oWordDoc.Documents.Open(sDocFileName)
            '*****************************************
            bFlgWordStart = True

            ' (問題部分)または(解答部分)の開始部分へジャンプ
            JumpRegionStart_Word(iFlg, iDaimonID, oWordDoc, iYear)

            ' A line jump (What 3) after reaching the start bookmark. The selection end afterwards
            ' is kept as the start of the copy range.
            oWordDoc.Selection.Goto(3)
            iEnd = oWordDoc.Selection.End

            ' (問題部分)または(解答部分)の終了部分へジャンプ
            JumpRegionEnd_Word(iFlg, iDaimonID, oWordDoc, iYear)

            ' The selection start at the end position becomes the end of the copy range.
            iStart = oWordDoc.Selection.Start

            ' (問題部分)または(解答部分)まで移動
            oWordDoc.Selection.SetRange(iEnd, iStart)

            ' SetRange takes start then end, so iEnd, taken at the start bookmark, is the range
            ' start and iStart is the range end.
            oWordDoc.Selection.Copy()

            ' Closing the active window closes the source document, so the Selection calls that
            ' follow act on the target made from the template.
            oWordDoc.ActiveWindow.Close()
            bFlgWordStart = False

            ' EndKey 6 goes to the end of the whole document and Collapse 0 collapses to the end,
            ' so each part is appended after the previous one.
            oWordDoc.Selection.EndKey(6)
            oWordDoc.Selection.Collapse(0)

            ' ブックマークの設定
            If iFlg = 0 Then
                ' The marker text is taken by row index from the J arrays for subject code J, and
                ' from the A arrays otherwise. A row index past an array's end throws and ends
                ' this part with the message.
                If strctMySubject.sSubjectCode = "J" Then
                    oWordDoc.Selection.InsertAfter(pv_csBookMarkDocJ(iCount))
                Else
                    oWordDoc.Selection.InsertAfter(pv_csBookMarkDocA(iCount))
                End If
            Else
                If strctMySubject.sSubjectCode = "J" Then
                    oWordDoc.Selection.InsertAfter(pv_csBookMarkAnsJ(iCount))
                Else
                    oWordDoc.Selection.InsertAfter(pv_csBookMarkAnsA(iCount))
                End If
            End If

            ' InsertAfter extends the selection over the inserted marker, so these settings make
            ' the marker 14-point bold. Collapse then moves past it before the header goes in.
            oWordDoc.Selection.Font.Name = "ＭＳ　ゴシック"
            oWordDoc.Selection.Font.Bold = True
            oWordDoc.Selection.Font.Size = 14
            oWordDoc.Selection.Collapse(0)
            oWordDoc.Selection.InsertAfter(GetTestOutputInfo(iCount))

            ' The header gets the same treatment at 11 points.
            oWordDoc.Selection.Font.Name = "ＭＳ　ゴシック"
            oWordDoc.Selection.Font.Bold = True
            oWordDoc.Selection.Font.Size = 11

            oWordDoc.Selection.InsertAfter(vbCrLf)
            oWordDoc.Selection.Collapse(0)
            ' The clipboard still holds the source region copied above, so the paste lands after
            ' the header's line break.
            oWordDoc.Selection.Paste()

            ' Font.Reset clears manual character formatting at the paste point. Answer parts also
            ' get a new paragraph, so the next part starts on its own line.
            oWordDoc.Selection.Font.Reset()
            If iFlg = 1 Then
                oWordDoc.Selection.TypeParagraph()
            End If

        Catch ex As Exception
            ' The flag is set only between opening and closing the source, so the window closed
            ' here is the source and never the target.
            If bFlgWordStart Then
                oWordDoc.ActiveWindow.Close()
            End If
            MessageBox.Show("(CopyAndPaste_Word)" & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Moves the selection to the start of the region in the source document. Before 2004 each
    ''' question has its own bookmarks, found at index iDaimonID - 1, so IDs start at 1 and ID 2
    ''' uses entry 1. From 2004 there is one fixed question bookmark (entry 0) and one answer
    ''' bookmark (entry 1). Goto with What -1 is a bookmark jump, and a missing bookmark raises an
    ''' error to the caller.
    ''' </summary>
    Private Sub JumpRegionStart_Word(ByVal iFlg As Integer, _
                                    ByVal iDaimonID As Integer, _
                                    ByRef oWordDoc As Object, _
                                    ByVal iYear As Integer)
        If iYear < 2004 Then
            If iFlg = 0 Then
                oWordDoc.Selection.Goto(-1, , , pv_csBookMarkDocA(iDaimonID - 1))
            Else
                oWordDoc.Selection.Goto(-1, , , pv_csBookMarkAnsA(iDaimonID - 1))
            End If
        Else
            If iFlg = 0 Then
                oWordDoc.Selection.Goto(-1, , , pv_csBookMark_2004(0))
            Else
                oWordDoc.Selection.Goto(-1, , , pv_csBookMark_2004(1))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selection to the end of the region. Before 2004 the end is the next question's
    ''' bookmark, at index iDaimonID. If that jump fails, a question ends one line above the first
    ''' answer bookmark, and an answer ends at a bookmark with a fixed name or else at the document
    ''' end. From 2004 a question ends at the answer bookmark and an answer at the document end.
    ''' </summary>
    Private Sub JumpRegionEnd_Word(ByVal iFlg As Integer, ByVal iDaimonID As Integer, ByRef oWordDoc As Object, ByVal iYear As Integer)
        If iYear < 2004 Then
            Try
                If iFlg = 0 Then
                    oWordDoc.Selection.Goto(-1, , , pv_csBookMarkDocA(iDaimonID))
                Else
                    oWordDoc.Selection.Goto(-1, , , pv_csBookMarkAnsA(iDaimonID))
                End If

            Catch ex As Exception
                If iFlg = 0 Then
                    oWordDoc.Selection.Goto(-1, , , pv_csBookMarkAnsA(0))
                    ' What 3 with Which 3 and Count 1 steps back one line, so the answer
                    ' bookmark's line is not part of the question.
                    oWordDoc.Selection.Goto(3, 3, 1)
                Else
                    Try
                        oWordDoc.Selection.Goto(-1, , , "【解答】")
                    Catch
                        oWordDoc.Selection.EndKey(6)
                    End Try

                End If
            End Try
        Else
            If iFlg = 0 Then
                oWordDoc.Selection.Goto(-1, , , pv_csBookMark_2004(1))
            Else
                oWordDoc.Selection.EndKey(6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same job as CopyAndPaste_Word through the TaroLibrary of the JXW automation object.
    ''' It selects from the line after the start bookmark to the start of the line above the end
    ''' position, copies it with Clip, closes the source with Quit, then inserts the marker and
    ''' header at the end of the target and pastes. Page and row are recorded before each insert, so
    ''' SelectR can select the inserted text for formatting.
    ''' </summary>
    Private Sub CopyAndPaste_Ichitaro(ByVal sDocFileName As String, _
                                    ByRef oTaro As Object, _
                                    ByVal iFlg As Integer, _
                                    ByVal iCount As Integer, _
                                    ByVal iDaimonID As Integer)
        Dim bFlgTaroStart As Boolean
        Dim iStartPage As Integer
        Dim iStartRow As Integer
        Dim iYear As Integer

        Try
            iYear = GetYearByFileName(sDocFileName)

            With oTaro.TaroLibrary
                ' ルーチン名：一太郎是ドキュメントをオープン
                oTaro.Documents.Open(sDocFileName, , , , , , , 3)
                bFlgTaroStart = True

                ' 問題・解答の開始位置へジャンプ
                JumpRegionStart_Ichitaro(iFlg, iDaimonID, oTaro, iYear)
                ' The range starts on the line after the start bookmark.
                .NextLine()

                '範囲指定モード開始
                .RangeMode = 2
                .RangeStart()

                ' 問題・解答の終了部分へジャンプ
                JumpRegionEnd_Ichitaro(iFlg, iDaimonID, oTaro, iYear)
                ' CursorUp and StartOfLine pull the range end back to the start of the line above
                ' the end position.
                .CursorUp()
                .StartOfLine(1)
                .RangeEnd()
                ' クリップボードにコピー
                .Clip()

                ' 一太郎閉じる
                .Quit()
                bFlgTaroStart = False

                ' 貼り付け前の作業スタート
                .JumpEnd()
                ' A new line at the target's end is started, and its page and row become the start
                ' point for formatting the marker.
                .NextLine()
                iStartPage = .GetPage
                iStartRow = .GetRow

                ' ブックマークの設定
                If iFlg = 0 Then
                    If strctMySubject.sSubjectCode = "J" Then
                        .Insert(pv_csBookMarkDocJ(iCount), 0)
                    Else
                        .Insert(pv_csBookMarkDocA(iCount), 0)
                    End If
                Else
                    If strctMySubject.sSubjectCode = "J" Then
                        .Insert(pv_csBookMarkAnsJ(iCount), 0)
                    Else
                        .Insert(pv_csBookMarkAnsA(iCount), 0)
                    End If
                End If


                .NextLine()

                ' SelectR rebuilds the selection from the recorded point before each of the three
                ' formatting calls: size 14, font and bold.
                SelectR(oTaro, iStartPage, iStartRow)
                .CharacterSize(6, 14, 1)

                SelectR(oTaro, iStartPage, iStartRow)
                .Font("ＭＳ ゴシック")

                SelectR(oTaro, iStartPage, iStartRow)
                .Bold()

                .CancelAllRange()

                ' Positions are recorded again after the marker, so the header inserted next is
                ' styled at 11 points on its own.
                iStartPage = .GetPage
                iStartRow = .GetRow

                .Insert(GetTestOutputInfo(iCount), 0)

                SelectR(oTaro, iStartPage, iStartRow)
                .CharacterSize(6, 11, 1)
                SelectR(oTaro, iStartPage, iStartRow)
                .Font("ＭＳ ゴシック")
                SelectR(oTaro, iStartPage, iStartRow)
                .Bold()

                .CancelAllRange()

                ' The paste goes on a new line at the end of the target, after the header.
                .JumpEnd()

                .NextLine()

                .Paste()

            End With

        Catch ex As Exception
            ' Quit runs only while the flag shows the source is open.
            If bFlgTaroStart Then
                oTaro.TaroLibrary.Quit()
            End If
            MessageBox.Show("(CopyAndPaste_Ichitaro)" & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Same bookmark choice as JumpRegionStart_Word, using JumpBookmark: per-question entries at
    ''' iDaimonID - 1 before 2004, fixed entries 0 and 1 from 2004.
    ''' </summary>
    Private Sub JumpRegionStart_Ichitaro(ByVal iFlg As Integer, _
                                        ByVal iDaimonID As Integer, _
                                        ByRef oTaro As Object, _
                                        ByVal iYear As Integer)
        If iYear < 2004 Then
            If iFlg = 0 Then
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkDocA(iDaimonID - 1))
            Else
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(iDaimonID - 1))
            End If
        Else
            If iFlg = 0 Then
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMark_2004(0))
            Else
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMark_2004(1))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same end rules as JumpRegionEnd_Word, except that a question's fallback is the first answer
    ''' bookmark itself with no line step back. The caller's CursorUp then moves above it.
    ''' </summary>
    Private Sub JumpRegionEnd_Ichitaro(ByVal iFlg As Integer, _
                                    ByVal iDaimonID As Integer, _
                                    ByRef oTaro As Object, _
                                    ByVal iYear As Integer)
        If iYear < 2004 Then
            Try
                If iFlg = 0 Then
                    oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkDocA(iDaimonID))
                Else
                    oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(iDaimonID))
                End If

            Catch ex As Exception
                If iFlg = 0 Then
                    oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(0))
                Else
                    Try
                        ' 2006/7/20以前の処理
                        oTaro.TaroLibrary.JumpBookmark("【解答】")
                    Catch
                        oTaro.TaroLibrary.JumpEnd()
                    End Try

                End If
            End Try
        Else
            If iFlg = 0 Then
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMark_2004(1))
            Else
                oTaro.TaroLibrary.JumpEnd()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selects from page p, row r to the current cursor position. It remembers where the cursor is,
    ''' jumps to (p, r), starts a range there, jumps back and ends the range. Errors are shown but
    ''' not raised, so the caller's next formatting call acts on whatever is selected.
    ''' </summary>
    Private Sub SelectR(ByVal oTaro As Object, ByVal p As Integer, ByVal r As Integer)
        Dim iNowP As Integer
        Dim iNowR As Integer

        Try
            With oTaro.TaroLibrary
                iNowP = .GetPage
                iNowR = .GetRow
                .Jump(p, r)
                .RangeMode = 2
                .RangeStart()
                .Jump(iNowP, iNowR)
                .RangeEnd()
                '先頭を含める
                .AdvancedRange()
            End With

        Catch ex As Exception
            MessageBox.Show("(SelectR)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    ''' <summary>
    ''' Decides whether one part is generated. With sTestMakeOption "auto", in any case, it returns
    ''' True. Otherwise an OK/Cancel box names the row's marker from the A arrays and the total
    ''' iMondaiSu, which callers pass as the row count. Cancel, closing the box, or an exception
    ''' leaves the Function's default False, and the caller skips just that part.
    ''' </summary>
    Private Function MakeEnable(ByVal iMondaiSu As Integer, ByVal iCount As Integer, ByVal iFlg As Integer) As Boolean
        Dim sDaimon As String

        Try
            If strctMySubject.sTestMakeOption.ToLower = "auto" Then
                MakeEnable = True
            Else
                Dim result As DialogResult

                If iFlg = 0 Then
                    sDaimon = pv_csBookMarkDocA(iCount)
                Else
                    sDaimon = pv_csBookMarkAnsA(iCount)
                End If

                result = MessageBox.Show("全" & iMondaiSu & "問中、" & sDaimon & "を処理します", "Confirm", MessageBoxButtons.OKCancel)
                Select Case result
                    ' "OK"
                    Case DialogResult.OK
                        MakeEnable = True
                        Exit Function

                    ' "Cancel"
                    Case DialogResult.Cancel
                        MakeEnable = False
                        Exit Function

                End Select
            End If

        Catch ex As Exception
            MessageBox.Show("(MakeEnable)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Function

    ''' <summary>
    ''' Writes one history record per grid row through AddTestLogIndex. It returns an empty string
    ''' on success, or the first error code from a helper, whose text goes to sErrMsg. Every record
    ''' in a run shares one new test ID and timestamp, while keys count up from the largest existing
    ''' key plus one: a largest key of 10 and three rows give keys 11, 12 and 13.
    ''' </summary>
    Private Function AddHistoryTable(ByRef sErrMsg As String) As String
        Dim sRet As String
        Dim i As Integer
        Dim sx As String
        Dim iHistoryKey As Integer
        Dim iID As Integer
        Dim idx As HISTORYINDEX

        Try
            Dim ds As DataSet = dgMakeTest.DataSource
            Dim dta As DataTable = ds.Tables(dgMakeTest.DataMember)
            Dim idtNow As DateTime = VB.Now

            ' Each helper fills its first argument by reference with the current largest value; a
            ' non-empty return ends the method with that code.
            sx = GetMaxTestRenban(iHistoryKey, sErrMsg)
            If sx <> "" Then
                Return sx
            End If

            sx = GetMaxTestID(iID, sErrMsg)
            If sx <> "" Then
                Return sx
            End If

            ' Both values move one past the stored maximum, so the run's test ID and first key are
            ' new.
            iHistoryKey = iHistoryKey + 1
            iID = iID + 1

            For i = 0 To dta.Rows.Count - 1
                idx.iTestKey = iHistoryKey
                idx.iTestID = iID

                ' ヒストリーテーブルへのデータのセット
                idx.dateDate = idtNow
                ' Concatenating with "" turns DBNull cells into empty strings.
                idx.sFileNo = dta.Rows(i).Item(0) & ""
                idx.sNendoCode = dta.Rows(i).Item(1) & ""
                idx.sDaigakumei = dta.Rows(i).Item(4) & ""
                idx.sNitteiHoushiki = dta.Rows(i).Item(6) & ""
                idx.sGakubuGakka = dta.Rows(i).Item(5) & ""
                ' The question number is the last character of the code: a code ending in 3 gives
                ' 3. A non-digit ending makes CInt throw and ends the method in the catch.
                idx.sMondaiNo = CInt(VB.Right(dta.Rows(i).Item(0), 1))

                ' Blank memo and search cells are set to one space in the bound table itself, so
                ' the record gets a space and the grid keeps the change.
                If Len(dta.Rows(i).Item(8) & "") = 0 Then
                    dta.Rows(i).Item(8) = " "
                End If
                idx.sMemo = dta.Rows(i).Item(8) & ""
                If Len(dta.Rows(i).Item(9) & "") = 0 Then
                    dta.Rows(i).Item(9) = " "
                End If
                idx.sFindItems = dta.Rows(i).Item(9)
                idx.sDaimonNo = dta.Rows(i).Item(0) & ""
                idx.sKousyuName = dta.Rows(i).Item(2) & ""
                idx.sPrefName = dta.Rows(i).Item(3) & ""
                idx.sSetName = iID.ToString & ""

                ' Each row gets its own key, while iID stays the same for the whole run.
                iHistoryKey = iHistoryKey + 1

                sx = AddTestLogIndex(idx, sErrMsg)
                If sx <> "" Then Return sx
            Next

            ' A failed insert ends the loop, and its result is returned.
            Return sx

        Catch ex As Exception
            MessageBox.Show("(AddHistoryTable)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

            Return sRet
        End Try
    End Function

End Class
