' Adds the filter buttons and keyword list to the main search form. A keyword combo box is loaded
' with up to 20 keywords from the KeyIndex table, ordered by date or by keyword depending on a
' radio button. Each filter button builds a label of the form ">" plus its caption and uses
' Siborikomi_Search to skip filters already applied. Otherwise it calls one JK* helper, which has
' mdlCommon build the condition, reruns the query into dgResult, refreshes the count and advances
' the shared pb_iSiborikomiSelectNum counter on a hit. A non-zero row count adds the label through
' SetSiborikomi_Add; a zero count passes lvSiborikomi to mdlCommon.ReturnSQL_History instead.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " KeyWord 一覧 "
    ''' <summary>
    ''' Reloads cboFreeWord from the KeyIndex table on each call, so the combo always reflects the
    ''' current sort choice. Any failure is reported in a message box tagged "(SetKeyWord)" rather
    ''' than thrown, and leaves the combo in whatever state it reached.
    ''' </summary>
    Private Sub SetKeyWord()
        Dim conSeitoDB As New OleDb.OleDbConnection
        Dim dsPicSearch As New DataSet("DS_RESULT")

        Try
            ' The database path is resolved only once; later calls reuse the shared pb_sFillName
            ' already set by SetDataBaseFileName.
            If IsNothing(mdlCommon.pb_sFillName) Then
                SetDataBaseFileName()
            End If


            conSeitoDB.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + mdlCommon.pb_sFillName) & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            Dim strSQL As String

            strSQL = "SELECT KeyWord "
            strSQL += "FROM KeyIndex "
            ' With rdoHidukeJun checked the newest keywords come first; otherwise they are sorted
            ' by the keyword text itself.
            If rdoHidukeJun.Checked Then
                strSQL += "ORDER BY KeyDate DESC"
            Else
                strSQL += "ORDER BY KeyWord"
            End If

            Dim daPicSearch As New OleDb.OleDbDataAdapter(strSQL, conSeitoDB)
            ' The connection is never opened explicitly, because OleDbDataAdapter.Fill opens a
            ' closed connection and closes it again when done.
            daPicSearch.Fill(dsPicSearch, "t_KeyWord")

            Dim tblPicSearch As DataTable
            Dim rowPicSearch As DataRow
            Dim i As Integer
            Dim iTotalCount As Integer

            tblPicSearch = dsPicSearch.Tables("t_KeyWord")
            iTotalCount = tblPicSearch.Rows.Count
            'データのコンボへの設定
            cboFreeWord.Items.Clear()
            ' The row count is checked first so an empty KeyIndex table simply leaves the combo
            ' cleared.
            If iTotalCount > 0 Then
                For i = 0 To iTotalCount - 1
                    rowPicSearch = tblPicSearch.Rows(i)
                    cboFreeWord.Items.Add(rowPicSearch(0))
                    ' Stops after index 19, so at most 20 keywords are shown; for example 35 rows
                    ' yield 20 items, and 7 rows yield all 7.
                    If i = 20 - 1 Then
                        Exit For
                    End If
                Next
            End If

            conSeitoDB.Close()

        Catch ex As Exception
            ' Err.Number and Err.Description are read from the VB error object, which the runtime
            ' fills from the caught exception.
            MessageBox.Show("(SetKeyWord)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
                            "エラーメッセージ")
        End Try
    End Sub


    ''' <summary>
    ''' Checking or unchecking this radio button raises CheckedChanged, and each change reloads the
    ''' keyword list in the new order.
    ''' </summary>
    Private Sub rdoHidukeJun_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoHidukeJun.CheckedChanged
        SetKeyWord()
    End Sub

    ''' <summary>
    ''' The paired radio button also triggers a reload, so switching between the two raises two
    ''' CheckedChanged events and loads the list twice.
    ''' </summary>
    Private Sub rdo50OnJun_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo50OnJun.CheckedChanged
        SetKeyWord()
    End Sub

#End Region

#Region " 絞り込み 年度別 "
    ''' <summary>
    ''' Each fiscal-year button follows the same pattern: build the label, skip it if already
    ''' applied, run the filter, then record or roll back depending on the row count.
    ''' </summary>
    Private Sub btnJKNendo2004_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNendo2004.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "2004年度"

        ' The search sound is played here before the duplicate check, and JKNendo plays it again
        ' when the filter runs.
        Call mdlCommon.Sound(pb_csSound_Kensaku)
        ' A label already in the filter history means this year is already applied, so nothing is
        ' requeried.
        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        ' The year is passed as a plain integer; JKNendo returns the number of matching rows, or 0
        ' on no match or error.
        idx = JKNendo(2004)
        ' Only a filter that matched rows is added to the history list.
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            ' When nothing matched, no label is added and the history list view is handed to
            ' ReturnSQL_History.
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 2004 button, but without the extra sound call before the duplicate check.
    ''' </summary>
    Private Sub btnJKNendo2003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNendo2003.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "2003年度"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKNendo(2003)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKNendo2002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNendo2002.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "2002年度"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKNendo(2002)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKNendo2001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNendo2001.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "2001年度"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKNendo(2001)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKNendo2000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNendo2000.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "2000年度"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKNendo(2000)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    ''' <summary>
    ''' Applies a fiscal-year condition and returns the row count from GetRecords. It is the only
    ''' helper here that shows an error box on exception; in every case it falls through and returns
    ''' 0.
    ''' </summary>
    Private Function JKNendo(ByVal iYear As Integer) As Integer
        Dim iRtn As Integer

        Try
            ' Focus is cleared before the grid is repopulated.
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            ' The condition is built before GetRecords reads pb_sSql, so this call must stay ahead
            ' of the query.
            Call mdlCommon.MakeJokenNendo(iYear)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            ' The displayed record count is refreshed even when no rows matched.
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' The shared filter counter advances only on a hit; for example, with the counter
                ' at 3, a hit makes it 4, while a miss leaves it at 3.
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            ' Called on both hit and miss, so the list view colouring always tracks the current
            ' counter value.
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            ' The cursor is restored on the error path as well, so a failed query does not leave
            ' the wait cursor showing.
            Cursor = Cursors.Default
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, _
                            "エラーメッセージ")
        End Try
    End Function

#End Region

#Region " 絞り込み 高校種類別 "

    ''' <summary>
    ''' Private schools map to code 1; the other buttons use 0 for センター, 2 for 国立 and 3 for 公立.
    ''' </summary>
    Private Sub btnJKKousyuSiritu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKousyuSiritu.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "私立"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        ' The numeric code, not the label text, is what reaches MakeJokenKousyu.
        idx = JKKousyu(1)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKKousyuCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKousyuCenter.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "センター"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKKousyu(0)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKKousyuKokuritu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKousyuKokuritu.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "国立"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKKousyu(2)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKKousyuKouritu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKousyuKouritu.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "公立"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKKousyu(3)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    ''' <summary>
    ''' Filters by exam type.
    ''' </summary>
    Private Function JKKousyu(ByVal iKousyuCode As Integer) As Integer
        ' Same sequence as JKNendo, using MakeJokenKousyu. An exception only restores the cursor,
        ' with no message, and the function returns the default 0.
        Dim iRtn As Integer

        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            Call mdlCommon.MakeJokenKousyu(iKousyuCode)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 編集区分別 "

    ''' <summary>
    ''' The edit-status buttons pass True for 編集あり and False for 編集なし.
    ''' </summary>
    Private Sub btnJKHensyuAri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKHensyuAri.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "編集あり"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        ' A non-zero row count means the edit filter matched, so its label is recorded.
        idx = JKHensyu(True)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKHensyuNasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKHensyuNasi.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "編集なし"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKHensyu(False)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    ''' <summary>
    ''' Filters on edit status through MakeJokenHensyuUmu. An exception returns 0.
    ''' </summary>
    Private Function JKHensyu(ByVal bUmu As Boolean) As Integer
        Dim iRtn As Integer

        ' The cursor is reset in the Catch block so the wait cursor is cleared whether or not the
        ' query succeeds.
        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            Call mdlCommon.MakeJokenHensyuUmu(bUmu)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 解答区分別 "

    ''' <summary>
    ''' The answer-present and answer-absent buttons call the Boolean overload of JKKaitou.
    ''' </summary>
    Private Sub btnJKKaitouAri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouAri.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "解答あり"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        ' Passing True selects the JKKaitou(Boolean) overload, which builds the condition with
        ' MakeJokenKaitouUmu.
        idx = JKKaitou(True)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKKaitouNasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouNasi.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "解答なし"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKKaitou(False)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    ''' <summary>
    ''' Boolean overload: applies a has-answer or no-answer condition through MakeJokenKaitouUmu and
    ''' returns the matching row count, or 0 on exception.
    ''' </summary>
    Private Function JKKaitou(ByVal bUmu As Boolean) As Integer
        Dim iRtn As Integer

        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            Call mdlCommon.MakeJokenKaitouUmu(bUmu)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 生徒メモ区分別 "

    ''' <summary>
    ''' The memo buttons pass True for メモあり and False for メモなし to JKMemo.
    ''' </summary>
    Private Sub btnJKMemoAri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKMemoAri.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "メモあり"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKMemo(True)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKMemoNasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKMemoNasi.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "メモなし"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKMemo(False)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    ''' <summary>
    ''' Same query, count and colouring sequence as the other helpers, with the condition built by
    ''' MakeJokenMemoUmu.
    ''' </summary>
    Private Function JKMemo(ByVal bUmu As Boolean) As Integer
        Dim iRtn As Integer

        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            Call mdlCommon.MakeJokenMemoUmu(bUmu)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 学部別 "

    ''' <summary>
    ''' Filters by faculty using two linked combos. Nothing happens when cmbJKKeitou is empty, even
    ''' if cmbJKBunya has text.
    ''' </summary>
    Private Sub btnJKGakubu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKGakubu.Click
        If cmbJKKeitou.Text <> "" Then
            ' With only the broader combo filled, its text becomes the label and True is passed to
            ' JKGakubu.
            If cmbJKBunya.Text = "" Then
                If Siborikomi_Search(">" & cmbJKKeitou.Text) = True Then
                    Exit Sub
                End If
                ' The label is added only when JKGakubu reports matching rows.
                If JKGakubu(True) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKKeitou.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            Else
                If Siborikomi_Search(">" & cmbJKBunya.Text) = True Then
                    Exit Sub
                End If
                ' When the narrower combo is also filled, its text is used as the label and False
                ' is passed instead.
                If JKGakubu(False) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKBunya.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The flag picks both which code GetKeitouCode returns and how MakeJokenGakubu reads the
    ''' lookup table, so the two calls must receive the same value.
    ''' </summary>
    Private Function JKGakubu(ByVal bFlag As Boolean) As Integer
        Dim iRtn As Integer
        Dim tblBase As DataTable

        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            ' The lookup table is fetched before the condition is built, since MakeJokenGakubu
            ' takes that table as input.
            tblBase = GetDataTable(GetKeitouCode(bFlag))
            Call mdlCommon.MakeJokenGakubu(tblBase, bFlag)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 問題内容別 "

    ''' <summary>
    ''' Filters by problem content across three combo levels. The deepest filled level decides the
    ''' label and the case number, and nothing runs when cmbJKDaibunrui is empty.
    ''' </summary>
    Private Sub btnJKMondaiNaiyou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKMondaiNaiyou.Click
        If cmbJKDaibunrui.Text <> "" Then
            ' Case 1 applies when only the top level is filled. If cmbJKCyubunrui is empty, this
            ' branch wins even when cmbJKSyoubunrui has text.
            If cmbJKCyubunrui.Text = "" Then
                If Siborikomi_Search(">" & cmbJKDaibunrui.Text) = True Then
                    Exit Sub
                End If
                ' Case 1 uses the top-level text as the label.
                If JKMondaiNaiyou(1) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKDaibunrui.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            ElseIf cmbJKSyoubunrui.Text = "" Then
                If Siborikomi_Search(">" & cmbJKCyubunrui.Text) = True Then
                    Exit Sub
                End If
                ' Case 2 applies when the top two levels are filled and the third is empty.
                If JKMondaiNaiyou(2) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKCyubunrui.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            Else
                If Siborikomi_Search(">" & cmbJKSyoubunrui.Text) = True Then
                    Exit Sub
                End If
                ' Case 3 applies when all three levels are filled, and the third-level text
                ' becomes the label.
                If JKMondaiNaiyou(3) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKSyoubunrui.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The value of iCase, from 1 to 3, is passed both to GetBunruiCode for the lookup and to
    ''' MakeJokenBunrui for building the condition.
    ''' </summary>
    Private Function JKMondaiNaiyou(ByVal iCase As Integer) As Integer
        Dim iRtn As Integer
        Dim tblBase As DataTable

        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            ' The lookup table must be fetched before MakeJokenBunrui, which takes it as input.
            tblBase = GetDataTable(GetBunruiCode(iCase))
            Call mdlCommon.MakeJokenBunrui(tblBase, iCase)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 大学別 "

    ''' <summary>
    ''' Filters by university using a kana-row combo and a kana combo, following the same two-level
    ''' pattern as the faculty filter.
    ''' </summary>
    Private Sub btnJKDaigaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKDaigaku.Click
        If cmbJKKanaGyou.Text <> "" Then
            If cmbJKKana.Text = "" Then
                If Siborikomi_Search(">" & cmbJKKanaGyou.Text) = True Then
                    Exit Sub
                End If
                ' True means only the kana row was chosen; False, in the branch below, means a
                ' specific kana was also chosen.
                If JKDaigaku(True) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKKanaGyou.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            Else
                If Siborikomi_Search(">" & cmbJKKana.Text) = True Then
                    Exit Sub
                End If
                If JKDaigaku(False) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKKana.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' GetAiueoCode and MakeJokenDaigaku receive the same flag, so the lookup table and the
    ''' condition stay at the same level.
    ''' </summary>
    Private Function JKDaigaku(ByVal bFlag As Boolean) As Integer
        Dim iRtn As Integer
        Dim tblBase As DataTable

        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            ' The kana lookup table is loaded first because MakeJokenDaigaku takes it as an
            ' argument.
            tblBase = GetDataTable(GetAiueoCode(bFlag))
            Call mdlCommon.MakeJokenDaigaku(tblBase, bFlag)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 解答区分別 "

    ''' <summary>
    ''' These answer-format buttons pass integer codes, so they resolve to the Integer overload of
    ''' JKKaitou rather than the Boolean one.
    ''' </summary>
    Private Sub btnJKKaitouKijutu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouKijutu.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "記述"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        ' 記述 uses code 1; the other buttons use 2 for 穴埋め, 3 for 選択, 4 for マーク and 5 for 論述.
        idx = JKKaitou(1)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKKaitouMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouMark.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "マーク"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKKaitou(4)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKKaitouAnaume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouAnaume.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "穴埋め"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKKaitou(2)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKKaitouRonjutu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouRonjutu.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "論述"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKKaitou(5)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKKaitouSentaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouSentaku.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "選択"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKKaitou(3)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    ''' <summary>
    ''' Integer overload: builds an answer-format condition with MakeJokenKaitou, then follows the
    ''' same query and count steps as the Boolean overload.
    ''' </summary>
    Private Function JKKaitou(ByVal iKaihouCode As Integer) As Integer
        Dim iRtn As Integer

        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            ' The code is passed through unchanged; this method does no range check of its own.
            Call mdlCommon.MakeJokenKaitou(iKaihouCode)
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 難度区分別 "

    ''' <summary>
    ''' The difficulty codes run opposite to the labels' order: 易しい is 4, 普通 is 3, やや難しい is 2 and
    ''' 難しい is 1.
    ''' </summary>
    Private Sub btnNanidoEasy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNanidoEasy.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "易しい"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        ' A count of 0, from no match or an exception, sends control to ReturnSQL_History instead
        ' of recording the label.
        idx = JKNanido(4)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnNanidoNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNanidoNormal.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "普通"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKNanido(3)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKNanidoDifficult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNanidoDifficult.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "やや難しい"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKNanido(2)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    Private Sub btnJKNanidoVDifficult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNanidoVDifficult.Click
        Dim strBuf As String
        Dim idx As Integer

        strBuf = "難しい"

        If Siborikomi_Search(">" & strBuf) = True Then
            Exit Sub
        End If

        idx = JKNanido(1)
        If idx <> 0 Then
            SetSiborikomi_Add(">" & strBuf)
        Else
            Call mdlCommon.ReturnSQL_History(lvSiborikomi)
        End If
    End Sub

    ''' <summary>
    ''' Applies a difficulty condition through MakeJokenNanido and returns the row count, or 0 on
    ''' exception, with the same cursor and counter handling as the other helpers.
    ''' </summary>
    Private Function JKNanido(ByVal iNanidoCode As Integer) As Integer
        Dim iRtn As Integer

        Try
            Call DelFocus()
            Call mdlCommon.Sound(pb_csSound_Kensaku)

            Cursor = Cursors.WaitCursor
            Call mdlCommon.MakeJokenNanido(iNanidoCode)
            ' GetRecords fills dgResult and returns the number of rows loaded, which becomes this
            ' function's result.
            iRtn = mdlCommon.GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iRtn = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                mdlCommon.pb_iSiborikomiSelectNum = mdlCommon.pb_iSiborikomiSelectNum + 1
            End If
            Call SetColor_lvSiborikomi(mdlCommon.pb_iSiborikomiSelectNum)
            Cursor = Cursors.Default
            Return iRtn
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region " 絞り込み 地域別 "

    ''' <summary>
    ''' Filters by region using two combos. With only cmbJKchiiki filled it passes True; with
    ''' cmbJKTodoufuken also filled it passes False and uses the narrower text as the label.
    ''' </summary>
    Private Sub btnTiiki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTiiki.Click
        If cmbJKchiiki.Text <> "" Then
            If cmbJKTodoufuken.Text = "" Then
                If Siborikomi_Search(">" & cmbJKchiiki.Text) = True Then
                    Exit Sub
                End If
                ' As with the other buttons, a zero count from JKChiiki leaves the label out and
                ' goes to ReturnSQL_History.
                If JKChiiki(True) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKchiiki.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            Else
                If Siborikomi_Search(">" & cmbJKTodoufuken.Text) = True Then
                    Exit Sub
                End If
                If JKChiiki(False) <> 0 Then
                    SetSiborikomi_Add(">" & cmbJKTodoufuken.Text)
                Else
                    Call mdlCommon.ReturnSQL_History(lvSiborikomi)
                End If
            End If
        End If
    End Sub

#End Region

End Class
