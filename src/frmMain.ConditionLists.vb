' Narrows the search results on the main form by exam month, exam method, exam term and region,
' and fills the cascading lookup combo boxes that supply those conditions. Each condition button
' first asks Siborikomi_Search whether its ">"-prefixed label is already an active narrowing
' entry. If not, it calls a JK* function, which builds the condition, runs pb_sSql into dgResult
' and returns the row count. A non-zero count adds the label to lvSiborikomi and increments
' pb_iSiborikomiSelectNum; zero restores the previous query from the history. The combo boxes are
' filled through SetCmbWord in a fixed order (parent selection clears and refills the child), and
' the Get*Code functions return SQL text, not codes.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "地域"
    ''' <summary>
    ''' Runs the region condition. bFlag is passed to GetPrefCode: True selects every PrefCode in
    ''' the chosen area, False only the chosen prefecture in that area. The code rows fetched by
    ''' GetDataTable go to MakeJokenChiiki. The result is the record count from GetRecords; if an
    ''' exception occurs, only the cursor is reset, and the function returns whatever count was
    ''' assigned before it (0 if none), so callers treat that as no data.
    ''' </summary>
    Private Function JKChiiki(ByVal bFlag As Boolean) As Integer
        Try
            DelFocus()
            Sound(pb_csSound_Kensaku)

            Me.Cursor = Cursors.WaitCursor
            ' The code query runs first because its table is an argument to MakeJokenChiiki;
            ' GetRecords below reads pb_sSql only after MakeJokenChiiki has returned.
            Call MakeJokenChiiki(GetDataTable(GetPrefCode(bFlag)), bFlag)
            ' GetRecords fills dgResult from pb_sSql and returns how many rows it found; this
            ' value is what the click handlers test against zero.
            JKChiiki = GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If JKChiiki = 0 Then
                System.Windows.Forms.MessageBox.Show("該当するデータが１件もありません", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Else
                ' The counter rises only when rows were found. It is the number of active
                ' narrowing steps, the index handed to SetColor_lvSiborikomi, and the value
                ' Siborikomi_Search checks before scanning the list.
                pb_iSiborikomiSelectNum = pb_iSiborikomiSelectNum + 1
            End If
            ' Called on both outcomes; after a zero result it recolours with the unchanged
            ' counter.
            Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)
            Me.Cursor = Cursors.Default
            ' Leaves before the Catch block, so on success the cursor is reset exactly once and
            ' the count assigned above is returned untouched.
            Exit Function
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Function


    ''' <summary>
    ''' Every condition button in this file follows this pattern: the list entry is "&gt;" plus the
    ''' label, so the same string must be used for the duplicate check and for SetSiborikomi_Add, or
    ''' a repeated click would add a second entry.
    ''' </summary>
    Private Sub btnJKJan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnJKJan.Click
        Dim sItem As String = "１月試験"    ' 検索対象項目設定
        If Siborikomi_Search(">" & sItem) = True Then Exit Sub   ' すでに絞込み項目として登録されていれば、ボタンクリックを無視する
        ' JKNittei receives the month as 1, 2 or 3; this button passes 1.
        If JKNittei(1) <> 0 Then    ' 絞り込み成功なら、絞込み項目に追加し、絞込み項目を着色する
            Call SetSiborikomi_Add(">" & sItem)
        Else        ' 絞り込み失敗（該当データ無し）なら、前回の検索結果を表示する
            Call ReturnSQL_History(lvSiborikomi)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the January button with month 2; only the label and the number differ.
    ''' </summary>
    Private Sub btnJKFeb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnJKFeb.Click
        Dim sItem As String = "２月試験"    ' 検索対象項目設定
        If Siborikomi_Search(">" & sItem) = True Then Exit Sub   ' すでに絞込み項目として登録されていれば、ボタンクリックを無視する
        If JKNittei(2) <> 0 Then    ' 絞り込み成功なら、絞込み項目に追加し、絞込み項目を着色する
            Call SetSiborikomi_Add(">" & sItem)
        Else        ' 絞り込み失敗（該当データ無し）なら、前回の検索結果を表示する
            Call ReturnSQL_History(lvSiborikomi)
        End If
    End Sub
    ''' <summary>
    ''' Same flow with month 3.
    ''' </summary>
    Private Sub btnJKMar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnJKMar.Click
        Dim sItem As String = "３月試験"    ' 検索対象項目設定
        If Siborikomi_Search(">" & sItem) = True Then Exit Sub   ' すでに絞込み項目として登録されていれば、ボタンクリックを無視する
        If JKNittei(3) <> 0 Then    ' 絞り込み成功なら、絞込み項目に追加し、絞込み項目を着色する
            Call SetSiborikomi_Add(">" & sItem)
        Else        ' 絞り込み失敗（該当データ無し）なら、前回の検索結果を表示する
            Call ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

#End Region

#Region "日程"
    ''' <summary>
    ''' Identical in structure to JKChiiki, but MakeJokenNittei receives the month number (1 to 3
    ''' from the three month buttons) directly, without a lookup query. The return value is the row
    ''' count, or the value assigned before an exception (0 if none).
    ''' </summary>
    Private Function JKNittei(ByVal iNittei As Integer) As Integer
        Try
            DelFocus()
            Sound(pb_csSound_Kensaku)
            Me.Cursor = Cursors.WaitCursor
            MakeJokenNittei(iNittei)
            JKNittei = GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If JKNittei = 0 Then
                System.Windows.Forms.MessageBox.Show("該当するデータが１件もありません", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Else
                pb_iSiborikomiSelectNum = pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)
            Me.Cursor = Cursors.Default
            Exit Function
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region

#Region "１次試験の方式/日程｛A、B、C｝"

    ''' <summary>
    ''' The label shown in the narrowing list uses the full-width letter, while JKHoushiki receives
    ''' the half-width "A". The label is only matched against list text; the letter is what goes
    ''' into the condition.
    ''' </summary>
    Private Sub btnJK_A_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnJK_A.Click
        Dim sItem As String = "Ａ方式/Ａ日程"    ' 検索対象項目設定
        If Siborikomi_Search(">" & sItem) = True Then Exit Sub   ' すでに絞込み項目として登録されていれば、ボタンクリックを無視する
        If JKHoushiki("A") <> 0 Then    ' 絞り込み成功なら、絞込み項目に追加し、絞込み項目を着色する
            Call SetSiborikomi_Add(">" & sItem)
        Else        ' 絞り込み失敗（該当データ無し）なら、前回の検索結果を表示する
            Call ReturnSQL_History(lvSiborikomi)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the A button, passing "B".
    ''' </summary>
    Private Sub btnJK_B_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnJK_B.Click
        Dim sItem As String = "Ｂ方式/Ｂ日程"    ' 検索対象項目設定
        If Siborikomi_Search(">" & sItem) = True Then Exit Sub   ' すでに絞込み項目として登録されていれば、ボタンクリックを無視する
        If JKHoushiki("B") <> 0 Then    ' 絞り込み成功なら、絞込み項目に追加し、絞込み項目を着色する
            Call SetSiborikomi_Add(">" & sItem)
        Else        ' 絞り込み失敗（該当データ無し）なら、前回の検索結果を表示する
            Call ReturnSQL_History(lvSiborikomi)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the A button, passing "C".
    ''' </summary>
    Private Sub btnJK_C_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnJK_C.Click
        Dim sItem As String = "Ｃ方式/Ｃ日程"    ' 検索対象項目設定
        If Siborikomi_Search(">" & sItem) = True Then Exit Sub   ' すでに絞込み項目として登録されていれば、ボタンクリックを無視する
        If JKHoushiki("C") <> 0 Then    ' 絞り込み成功なら、絞込み項目に追加し、絞込み項目を着色する
            Call SetSiborikomi_Add(">" & sItem)
        Else        ' 絞り込み失敗（該当データ無し）なら、前回の検索結果を表示する
            Call ReturnSQL_History(lvSiborikomi)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as JKNittei with the method letter "A", "B" or "C" passed to
    ''' MakeJokenHoushiki; zero rows shows the message and leaves the counter unchanged.
    ''' </summary>
    Private Function JKHoushiki(ByVal sHoushiki As String) As Integer
        Try
            DelFocus()
            Sound(pb_csSound_Kensaku)
            Me.Cursor = Cursors.WaitCursor
            MakeJokenHoushiki(sHoushiki)
            JKHoushiki = GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If JKHoushiki = 0 Then
                System.Windows.Forms.MessageBox.Show("該当するデータが１件もありません", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Else
                pb_iSiborikomiSelectNum = pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)
            Me.Cursor = Cursors.Default
            Exit Function
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region

#Region "１次試験の「前期/Ⅰ期/1次」｛j項目、k項目、l項目｝"
    ''' <summary>
    ''' Passes term 1 to JKTerm; the label groups three names for the first term under one entry.
    ''' </summary>
    Private Sub btnJKZenki_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnJKZenki.Click
        Dim sItem As String = "前期/Ⅰ期/1次"    ' 検索対象項目設定
        If Siborikomi_Search(">" & sItem) = True Then Exit Sub   ' すでに絞込み項目として登録されていれば、ボタンクリックを無視する
        If JKTerm(1) <> 0 Then    ' 絞り込み成功なら、絞込み項目に追加し、絞込み項目を着色する
            Call SetSiborikomi_Add(">" & sItem)
        Else        ' 絞り込み失敗（該当データ無し）なら、前回の検索結果を表示する
            Call ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    ''' <summary>
    ''' Passes term 2 to JKTerm.
    ''' </summary>
    Private Sub btnJKKouki_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnJKKouki.Click
        Dim sItem As String = "後期/Ⅱ期/2次"    ' 検索対象項目設定
        If Siborikomi_Search(">" & sItem) = True Then Exit Sub   ' すでに絞込み項目として登録されていれば、ボタンクリックを無視する
        If JKTerm(2) <> 0 Then    ' 絞り込み成功なら、絞込み項目に追加し、絞込み項目を着色する
            Call SetSiborikomi_Add(">" & sItem)
        Else        ' 絞り込み失敗（該当データ無し）なら、前回の検索結果を表示する
            Call ReturnSQL_History(lvSiborikomi)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as the other JK functions, with the term number (1 or 2 from the two term
    ''' buttons) given to MakeJokenTerm.
    ''' </summary>
    Private Function JKTerm(ByVal iTerm As Integer) As Integer
        Try
            DelFocus()
            Sound(pb_csSound_Kensaku)

            Me.Cursor = Cursors.WaitCursor
            Call MakeJokenTerm(iTerm)
            JKTerm = GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If JKTerm = 0 Then
                System.Windows.Forms.MessageBox.Show("該当するデータが１件もありません", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Else
                pb_iSiborikomiSelectNum = pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)
            Me.Cursor = Cursors.Default
            Exit Function
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region


#Region "系統分野・頭字語・地域分類の検索語"
    ' 検索語セット（検索語の取得SQL, 検索語をセットするコンボボックス)
    Private Sub SetCmbWord(ByVal sSql As String, ByVal cmbName As Object)
        ' cmbName is typed As Object, and Option Strict Off lets Text and Items resolve at run
        ' time, so any combo box can be passed. Each row contributes its first column only, in the
        ' order the SQL returns.
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim ds As New System.Data.DataSet("DS_RESULT")
        Dim da As System.Data.OleDb.OleDbDataAdapter

        Dim iRecordSu As Integer
        Dim i As Integer
        Dim rec As DataRow
        Dim dt As DataTable

        Try
            'プロパティ設定
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
            da = New System.Data.OleDb.OleDbDataAdapter(sSql, cn)
            ' Fill opens and closes the connection itself when it was closed beforehand. If the
            ' query fails here, the combo box has not been touched yet and keeps its old contents.
            da.Fill(ds, "t_CmbWord")

            dt = ds.Tables("t_CmbWord")

            'レコード数をカウント
            iRecordSu = dt.Rows.Count

            ' Clears text and items before adding, so entries from a previous parent selection
            ' never remain. An empty result leaves the box empty.
            cmbName.Text = ""
            cmbName.Items.Clear
            If iRecordSu > 0 Then
                For i = 0 To iRecordSu - 1
                    rec = dt.Rows(i)
                    cmbName.Items.Add(rec(0))
                Next i
            End If
            cn.Close()
        Catch exc As Exception
            ' Errors are shown with Err.Number and Err.Description rather than the caught
            ' exception; nothing is rethrown.
            System.Windows.Forms.MessageBox.Show("(SetCmbWord)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Sub
#End Region

#Region "系統名"
    ' 検索語セット（検索語の取得SQL, 検索語をセットするコンボボックス)
    Private Sub SetKeitouWord()
        Dim sSql As String

        ' GROUP BY gives one row per KeitouName, and ORDER BY MAX(KeitouCode) sorts the names by
        ' the highest code in each group. Example: name X with codes 10 and 11 and name Y with
        ' code 5 list as Y, then X.
        sSql = "SELECT KeitouName "
        sSql = sSql & "FROM KeitouIndex "
        sSql = sSql & "GROUP BY KeitouName "
        sSql = sSql & "ORDER BY MAX(KeitouCode)"

        Call SetCmbWord(sSql, cmbJKKeitou)
    End Sub

    Private Sub cmbJKKeitou_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbJKKeitou.SelectedIndexChanged
        Dim sSql As String

        sSql = "SELECT BunyaName "
        sSql = sSql & "FROM KeitouIndex "
        ' Quotes are doubled so a name such as O'x becomes O''x and stays inside the SQL literal.
        sSql = sSql & "WHERE KeitouName = '" & Replace(cmbJKKeitou.Text, "'", "''") & "'"
        ' Leaves out rows whose BunyaName repeats the selected KeitouName, so the second box lists
        ' only the fields under it.
        sSql = sSql & "  AND BunyaName <> '" & Replace(cmbJKKeitou.Text, "'", "''") & "'"
        sSql = sSql & " ORDER BY KeitouCode"

        Call SetCmbWord(sSql, cmbJKBunya)
        ' The field box starts with no text, so a field from the previous system is never shown as
        ' selected.
        cmbJKBunya.Text = ""
    End Sub
#End Region

#Region "頭字語"
    '指定された検索条件はすでに絞込み項目として登録されているか？
    Private Function Siborikomi_Search(ByVal sItem As String) As Boolean
        ' An entry counts as registered only if its text matches exactly and its ForeColor is not
        ' MintCream; MintCream entries are treated as absent, so their button can be clicked
        ' again. When pb_iSiborikomiSelectNum is 0, the list is not scanned and the answer is
        ' False.
        Dim iRowCount As Integer

        Try
            If pb_iSiborikomiSelectNum > 0 Then
                For iRowCount = 0 To lvSiborikomi.Items.Count - 1
                    ' Colours are compared as OLE colour values, which compares only the RGB value
                    ' and not how the Color was created.
                    If lvSiborikomi.Items.Item(iRowCount).Text = sItem And Not (System.Drawing.ColorTranslator.ToOle(lvSiborikomi.Items.Item(iRowCount).ForeColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.MintCream)) Then
                        Siborikomi_Search = True
                        Exit Function
                    End If
                Next iRowCount
            End If
            ' This is also the result when an exception is caught below, because an unassigned
            ' Boolean function returns False.
            Siborikomi_Search = False
            Exit Function
        Catch exc As Exception
            System.Windows.Forms.MessageBox.Show("(Siborikomi_Search)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Function


    ' テーブルデータを取得（SQL, データテーブル）
    Private Function GetDataTable(ByVal sSql As String) As DataTable
        ' Runs any query into a new DataSet and returns its table. On an error the message is
        ' shown and the function returns Nothing. Callers that index Rows(0) need the query to
        ' return at least one row.
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim ds As New System.Data.DataSet("DS_RESULT")
        Dim da As System.Data.OleDb.OleDbDataAdapter

        Try
            'プロパティ設定
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
            da = New System.Data.OleDb.OleDbDataAdapter(sSql, cn)
            da.Fill(ds, "t_DataSet")

            GetDataTable = ds.Tables("t_DataSet")
            cn.Close()
        Catch exc As Exception
            System.Windows.Forms.MessageBox.Show("(GetDataTable)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Function

    '指定した位置別を表す検索条件をセット
    Private Function GetKeitouCode(ByVal bFlag As Boolean) As String
        ' Returns SQL text for GetDataTable, not a code. bFlag True selects every KeitouCode of
        ' the chosen system; False also requires the chosen field name.
        Dim sSql As String

        sSql = "SELECT KeitouCode "
        sSql = sSql & "FROM KeitouIndex "
        If bFlag Then
            sSql = sSql & "WHERE KeitouName = '" & Replace(cmbJKKeitou.Text, "'", "''") & "'"
        Else
            sSql = sSql & "WHERE KeitouName = '" & Replace(cmbJKKeitou.Text, "'", "''") & "'"
            sSql = sSql & " AND BunyaName = '" & Replace(cmbJKBunya.Text, "'", "''") & "'"
        End If
        sSql = sSql & " ORDER BY KeitouCode"

        GetKeitouCode = sSql
    End Function
#End Region

#Region "五十音索引"
    ' 検索語セット（検索語の取得SQL, 検索語をセットするコンボボックス)
    Private Sub SetGyouWord()
        Dim sSql As String

        ' Same grouping as SetKeitouWord: one row per GyouName, ordered by the highest AiueoCode
        ' in each group.
        sSql = "SELECT GyouName "
        sSql = sSql & "FROM AiueoIndex "
        sSql = sSql & "GROUP BY GyouName "
        sSql = sSql & "ORDER BY MAX(AiueoCode)"

        Call SetCmbWord(sSql, cmbJKKanaGyou)
    End Sub
    Private Sub cmbJKKanaGyou_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbJKKanaGyou.SelectedIndexChanged
        Dim sSql As String

        ' Fills the second kana box with the entries of the chosen row in AiueoCode order, then
        ' blanks its text so no old selection remains.
        sSql = "SELECT AiueoName "
        sSql = sSql & "FROM AiueoIndex "
        sSql = sSql & "WHERE GyouName = '" & Replace(cmbJKKanaGyou.Text, "'", "''") & "'"
        sSql = sSql & " ORDER BY AiueoCode"

        Call SetCmbWord(sSql, cmbJKKana)
        cmbJKKana.Text = ""
    End Sub
    '指定した段を表す検索条件をセット
    Private Function GetAiueoCode(ByVal bFlag As Boolean) As String
        Dim sSql As String

        sSql = "SELECT AiueoCode "
        sSql = sSql & "FROM AiueoIndex "
        If bFlag Then
            sSql = sSql & "WHERE GyouName = '" & Replace(cmbJKKanaGyou.Text, "'", "''") & "'"
        Else
            sSql = sSql & "WHERE GyouName = '" & Replace(cmbJKKanaGyou.Text, "'", "''") & "'"
            sSql = sSql & " AND AiueoName = '" & Replace(cmbJKKana.Text, "'", "''") & "'"
        End If
        sSql = sSql & " ORDER BY AiueoCode"

        GetAiueoCode = sSql
    End Function
#End Region

#Region "地域分類"
    ' 検索語セット（検索語の取得SQL, 検索語をセットするコンボボックス)
    Private Sub SetChiikiWord()
        Dim sSql As String

        ' Rows with PrefCode 99 are left out here and in the prefecture list below, so they can
        ' never be chosen through these boxes.
        sSql = "SELECT AreaName "
        sSql = sSql & "FROM PrefIndex "
        sSql = sSql & "WHERE PrefCode<>99 "
        sSql = sSql & "GROUP BY AreaName "
        sSql = sSql & "ORDER BY MAX(PrefCode)"

        Call SetCmbWord(sSql, cmbJKchiiki)
    End Sub
    Private Sub cmbJKchiiki_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbJKchiiki.SelectedIndexChanged
        Dim sSql As String

        ' Lists the prefectures of the chosen area in PrefCode order and blanks the prefecture
        ' text afterwards.
        sSql = "SELECT PrefName "
        sSql = sSql & "FROM PrefIndex "
        sSql = sSql & "WHERE AreaName = '" & Replace(cmbJKchiiki.Text, "'", "''") & "'"
        sSql = sSql & " AND PrefCode<>99 "
        sSql = sSql & " ORDER BY PrefCode"

        Call SetCmbWord(sSql, cmbJKTodoufuken)
        cmbJKTodoufuken.Text = ""
    End Sub
    '指定した段を表す検索条件をセット
    Private Function GetPrefCode(ByVal bFlag As Boolean) As String
        Dim sSql As String

        sSql = "SELECT PrefCode "
        sSql = sSql & "FROM PrefIndex "
        If bFlag Then
            sSql = sSql & "WHERE AreaName = '" & Replace(cmbJKchiiki.Text, "'", "''") & "'"
        Else
            sSql = sSql & "WHERE AreaName = '" & Replace(cmbJKchiiki.Text, "'", "''") & "'"
            sSql = sSql & " AND PrefName = '" & Replace(cmbJKTodoufuken.Text, "'", "''") & "'"
        End If
        sSql = sSql & " ORDER BY PrefCode"

        GetPrefCode = sSql
    End Function
#End Region


#Region "分類検索の課目選択"
    ''' <summary>
    ''' Every subject radio button refreshes the top-level list. CheckedChanged fires for the button
    ''' being cleared and for the one being set, so switching buttons runs SetDaibunruiWord twice;
    ''' the second run rebuilds the list for the new choice.
    ''' </summary>
    Private Sub rdoKamoku_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoKamoku_1.CheckedChanged
        Call SetDaibunruiWord()
    End Sub

    Private Sub rdoKamoku_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoKamoku_2.CheckedChanged
        Call SetDaibunruiWord()
    End Sub

    Private Sub rdoKamoku_3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoKamoku_3.CheckedChanged
        Call SetDaibunruiWord()
    End Sub
    Private Sub rdoKamoku_4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoKamoku_4.CheckedChanged
        Call SetDaibunruiWord()
    End Sub
    Private Sub rdoKamoku_5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoKamoku_5.CheckedChanged
        Call SetDaibunruiWord()
    End Sub
    Private Sub rdoKamoku_6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoKamoku_6.CheckedChanged
        Call SetDaibunruiWord()
    End Sub
    Private Sub rdoKamoku_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoKamoku_7.CheckedChanged
        Call SetDaibunruiWord()
    End Sub
    '検索語セット（検索語の取得SQL, 検索語をセットするコンボボックス)
    Private Sub SetDaibunruiWord()
        ' Builds the top-level (Lebel=3) list. Only subject codes "M" and "V" add a radio filter.
        ' For "V", only buttons 1 to 3 add one, so with buttons 4 to 7 checked, or any other
        ' subject, all level-3 rows are listed.
        Dim sSql As String

        sSql = "SELECT BunruiName2 "
        sSql = sSql & "FROM BunruiIndex "
        sSql = sSql & "WHERE Lebel=3 "

        If strctMySubject.sSubjectCode = "M" Then
            If rdoKamoku_1.Checked Then
                ' The expression maps a BunruiCode to its radio number. Example: code 1800 gives
                ' (1800-500)/1000 = 1.3, which rounds to 1; code 2300 gives 1.8, which rounds to
                ' 2.
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 1 "
            ElseIf rdoKamoku_2.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 2 "
            ElseIf rdoKamoku_3.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 3 "
            ElseIf rdoKamoku_4.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 4 "
            ElseIf rdoKamoku_5.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 5 "
            ElseIf rdoKamoku_6.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 6 "
            ElseIf rdoKamoku_7.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 7 "
            End If
        End If

        If strctMySubject.sSubjectCode = "V" Then
            If rdoKamoku_1.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 1 "
            ElseIf rdoKamoku_2.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 2 "
            ElseIf rdoKamoku_3.Checked Then
                sSql = sSql & "AND ROUND((BunruiCode - 500)/1000,0) = 3 "
            End If
        End If

        sSql = sSql & "ORDER BY BunruiCode"

        ' The middle and lowest boxes are cleared first because their entries came from the
        ' previous top-level choice.
        Call cmbJKCyubunrui.Items.Clear()
        cmbJKCyubunrui.Text = ""
        Call cmbJKSyoubunrui.Items.Clear()
        cmbJKSyoubunrui.Text = ""

        Call SetCmbWord(sSql, cmbJKDaibunrui)
    End Sub

    '検索語セット（検索語の取得SQL, 検索語をセットするコンボボックス)
    Private Sub cmbJKDaibunrui_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbJKDaibunrui.SelectedIndexChanged
        Dim sSql As String
        Dim iCD As Integer

        ' Looks up the DaiBunruiCode of the selected top-level name. If several rows share that
        ' name, the code comes from the first row returned, since this query has no ORDER BY.
        sSql = "SELECT DaiBunruiCode "
        sSql = sSql & "FROM BunruiIndex "
        sSql = sSql & "WHERE BunruiName2 = '" & Replace(cmbJKDaibunrui.Text, "'", "''") & "'"

        ' Rows(0)(0) requires the name to match at least one row; with Option Strict Off, the
        ' column value is converted to Integer implicitly.
        iCD = GetDataTable(sSql).Rows(0)(0)

        sSql = "SELECT BunruiName2 "
        sSql = sSql & "FROM BunruiIndex "
        sSql = sSql & "WHERE Lebel=2 "

        ' The code is numeric, so it is appended without quotes.
        sSql = sSql & "AND DaiBunruiCode = " & iCD
        sSql = sSql & " ORDER BY BunruiCode"

        Call SetCmbWord(sSql, cmbJKCyubunrui)
        cmbJKCyubunrui.Text = ""
        ' The lowest level belongs to the old middle choice, so its text is blanked here too,
        ' although its items stay until a middle entry is picked.
        cmbJKSyoubunrui.Text = ""
    End Sub
    '検索語セット（検索語の取得SQL, 検索語をセットするコンボボックス)
    Private Sub cmbJKCyubunrui_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbJKCyubunrui.SelectedIndexChanged
        ' Same two-step lookup as the top-level handler: find the ChuBunruiCode of the chosen
        ' middle name, then list the Lebel=1 rows under it.
        Dim sSql As String
        Dim iCD As Integer
        sSql = "SELECT ChuBunruiCode "
        sSql = sSql & "FROM BunruiIndex "
        sSql = sSql & "WHERE BunruiName2 = '" & Replace(cmbJKCyubunrui.Text, "'", "''") & "'"

        iCD = GetDataTable(sSql).Rows(0)(0)

        sSql = "SELECT BunruiName2 "
        sSql = sSql & "FROM BunruiIndex "
        sSql = sSql & "WHERE Lebel=1 "

        sSql = sSql & "AND ChuBunruiCode = " & iCD
        sSql = sSql & " ORDER BY BunruiCode"

        Call SetCmbWord(sSql, cmbJKSyoubunrui)
        cmbJKSyoubunrui.Text = ""
    End Sub
    '指定した位置別を表す検索条件をセット
    Private Function GetBunruiCode(ByVal iCase As Integer) As String
        Dim sSql As String

        sSql = "SELECT BunruiCode "
        sSql = sSql & "FROM BunruiIndex "
        Select Case iCase
            Case 1
                sSql = sSql & "WHERE BunruiName2 = '" & Replace(cmbJKDaibunrui.Text, "'", "''") & "'"
            Case 2
                sSql = sSql & "WHERE BunruiName2 = '" & Replace(cmbJKCyubunrui.Text, "'", "''") & "'"
            Case 3
                sSql = sSql & "WHERE BunruiName2 = '" & Replace(cmbJKSyoubunrui.Text, "'", "''") & "'"
        End Select
        GetBunruiCode = sSql
    End Function

#End Region

#Region "ボタン制御"
    ''' <summary>
    ''' Enables or disables, in one step, the function buttons, the condition buttons and
    ''' lvSiborikomi. True makes them clickable, False blocks all of them together.
    ''' </summary>
    Private Sub BtnControl(ByVal bEnabled As Boolean)
        '機能制御ボタン
        btnPutTray.Enabled = bEnabled  'マウスクリック不能にする 
        btnAllChecked.Enabled = bEnabled
        btnAllUnChecked.Enabled = bEnabled

        btnBackJoken.Enabled = bEnabled
        btnForwardJoken.Enabled = bEnabled
        btnClearJoken.Enabled = bEnabled

        btnDispPDF.Enabled = bEnabled
        btnDispText.Enabled = bEnabled

        btnDispWpApp.Enabled = bEnabled  'マウスクリック不能にする 
        btnDispWpAppAll.Enabled = bEnabled

        btnMoveFirst.Enabled = bEnabled
        btnMovePre.Enabled = bEnabled
        btnNext.Enabled = bEnabled
        btnLast.Enabled = bEnabled
        btnGo.Enabled = bEnabled

        '1,2次試験用ボタン
        btnJKNendo2004.Enabled = bEnabled
        btnJKNendo2003.Enabled = bEnabled
        btnJKNendo2002.Enabled = bEnabled
        btnJKNendo2001.Enabled = bEnabled
        btnJKNendo2000.Enabled = bEnabled

        btnJKKousyuSiritu.Enabled = bEnabled
        btnJKKousyuKokuritu.Enabled = bEnabled
        btnJKKousyuCenter.Enabled = bEnabled
        btnJKKousyuKouritu.Enabled = bEnabled

        btnJKHensyuAri.Enabled = bEnabled
        btnJKHensyuNasi.Enabled = bEnabled

        btnJKKaitouAri.Enabled = bEnabled
        btnJKKaitouNasi.Enabled = bEnabled
        btnJKMemoAri.Enabled = bEnabled
        btnJKMemoNasi.Enabled = bEnabled
        btnJKMondaiNaiyou.Enabled = bEnabled
        btnNanidoEasy.Enabled = bEnabled
        btnNanidoNormal.Enabled = bEnabled
        btnJKNanidoDifficult.Enabled = bEnabled
        btnJKNanidoVDifficult.Enabled = bEnabled
        btnTiiki.Enabled = bEnabled
        btnJKJan.Enabled = bEnabled
        btnJKFeb.Enabled = bEnabled
        btnJKMar.Enabled = bEnabled

        btnJK_A.Enabled = bEnabled
        btnJK_B.Enabled = bEnabled
        btnJK_C.Enabled = bEnabled
        btnJKZenki.Enabled = bEnabled
        btnJKKouki.Enabled = bEnabled
        btnJKGakubu.Enabled = bEnabled
        btnJKDaigaku.Enabled = bEnabled

        btnJKKaitouKijutu.Enabled = bEnabled
        btnJKKaitouMark.Enabled = bEnabled
        btnJKKaitouAnaume.Enabled = bEnabled
        btnJKKaitouRonjutu.Enabled = bEnabled
        btnJKKaitouSentaku.Enabled = bEnabled


        lvSiborikomi.Enabled = bEnabled 'Trueならば操作可（クリック可）
    End Sub
#End Region

#Region "コンテキストメニューが生成されているコントロールの処理"
    Private Sub conMenuResult_TrayIn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuResult_TrayIn.Click
        Try
            Call Sound(pb_csSound_BtnClick)
            ' pv_sDropDownRow holds the grid row under the context menu as a string, converted
            ' with CInt. A row goes into the test tray only if column 8 equals pv_sHensyu_Exist;
            ' any other value shows the message and stops.
            If GetStringFromDataGrid(dgResult, CInt(pv_sDropDownRow), 8) <> pv_sHensyu_Exist Then 'トレイイン
                System.Windows.Forms.MessageBox.Show("編集なしの問題はテストトレイに入れられません", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Call SetTestTrayFromResult(CInt(pv_sDropDownRow)) 'トレイインされたレコードをテストトレイに移送
            ' After the transfer, the highlight moves from the grid's current row to the row the
            ' menu was opened on.
            dgResult.UnSelect(dgResult.CurrentRowIndex)
            dgResult.Select(CInt(pv_sDropDownRow))
        Catch Exc As Exception
            System.Windows.Forms.MessageBox.Show("(conMenuResult_TrayIn_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub conMenuResult_CheckOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuResult_CheckOn.Click
        Try
            ' Column 0 holds the row's check box; this item sets it to True for the menu row, and
            ' CheckOff below sets it to False.
            dgResult.Item(CInt(pv_sDropDownRow), 0) = True
        Catch Exc As Exception
            System.Windows.Forms.MessageBox.Show("(conMenuResult_TrayIn_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub conMenuResult_CheckOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuResult_CheckOff.Click
        Try
            dgResult.Item(CInt(pv_sDropDownRow), 0) = False
        Catch Exc As Exception
            System.Windows.Forms.MessageBox.Show("(conMenuResult_TrayIn_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub
#End Region

End Class
