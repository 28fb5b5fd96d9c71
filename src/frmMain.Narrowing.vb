' Runs a narrowing search over the result grid dgResult and keeps a history of its steps.
' lvSiborikomi lists the steps and pb_sSqlHistory holds each step's SQL at the same index.
' pb_iSiborikomiSelectNum is the current step, and the list click handler, the back and forward
' buttons and the free-word search all read and move it. Steps after the current one are drawn
' with their text in the background colour, so the click handler ignores them. A free-word search
' records the keyword in the KeyIndex table, trims that table to pv_ciMaxDispCol rows, and then
' runs the query and adds a step when rows come back.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.OleDb
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Called after every step change so that pv_sJokenNow matches the step now selected in
	''' lvSiborikomi.
	''' </summary>
	Private Sub SetJokenColumn()
		Try

			' 現在の検索条件を取得
			pv_sJokenNow = GetKensakuJoken()

		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(SetJokenColumn)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Sub


	''' <summary>
	''' Items before iItemCount get black text, the item at iItemCount gets blue text, and items
	''' after it get MintCream text on MintCream, which hides them. For example, with 4 items and
	''' iItemCount 2, items 0 and 1 are black, item 2 is blue and item 3 is hidden.
	''' lvSiborikomi_Click relies on that hidden colour to refuse jumps past the current step.
	''' </summary>
	Private Sub SetColor_lvSiborikomi(ByVal iItemCount As Integer)
		Dim iLenI As Integer
		Dim iI As Integer

		Try
			iLenI = lvSiborikomi.Items.Count
			For iI = 0 To iLenI - 1
				If iI = iItemCount Then
					lvSiborikomi.Items(iI).BackColor = System.Drawing.Color.MintCream
					lvSiborikomi.Items(iI).ForeColor = System.Drawing.Color.Blue
				Else
					If iI > iItemCount Then
						lvSiborikomi.Items(iI).BackColor = System.Drawing.Color.MintCream
						lvSiborikomi.Items(iI).ForeColor = System.Drawing.Color.MintCream
					Else
						lvSiborikomi.Items(iI).BackColor = System.Drawing.Color.MintCream
						lvSiborikomi.Items(iI).ForeColor = System.Drawing.Color.Black
					End If
				End If
			Next

		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(SetColor_lvSiborikomi)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try

	End Sub

	''' <summary>
	''' Jumps to the clicked step, provided it is not a hidden step beyond the current one, and
	''' reloads the grid from that step's stored SQL.
	''' </summary>
	Private Sub lvSiborikomi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvSiborikomi.Click
		Dim iCountAll As Integer
		Dim wkItemValueStr As String
		Dim iRowCount As Integer
		Dim iI As Integer

		Try
			Call DelFocus()

			Call Sound(pb_csSound_Kensaku)

			Me.Cursor = Cursors.WaitCursor

			' With nothing selected this throws, and the Catch restores the cursor and shows the
			' error.
			wkItemValueStr = lvSiborikomi.SelectedItems.Item(0).Text

			iCountAll = lvSiborikomi.Items.Count

			' Finds the clicked item's index by its text, so when two items share a text the
			' earlier one wins.
			For iI = 0 To iCountAll - 1
				If lvSiborikomi.Items(iI).Text = wkItemValueStr Then
					Exit For
				End If
			Next
			' Colours are compared as OLE colour numbers, so a hidden step is recognised by its
			' RGB value rather than by Color object identity.
			If System.Drawing.ColorTranslator.ToOle(lvSiborikomi.Items(iI).ForeColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.MintCream) Then
				Call DelFocus()
				Me.Cursor = Cursors.Default
                Exit Sub
			End If

			' The list index doubles as the history index, so pb_sSqlHistory must stay aligned
			' with the items of lvSiborikomi.
			pb_iSiborikomiSelectNum = iI

			Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)

			' Step 0 is rebuilt through ClearJoken instead of being loaded from pb_sSqlHistory.
			If pb_iSiborikomiSelectNum = 0 Then

				' 条件クリア
				Call ClearJoken()
			Else
				pb_iSqlHistoryNum = pb_iSiborikomiSelectNum
				pb_sSql = pb_sSqlHistory(pb_iSqlHistoryNum)
				iRowCount = GetRecords(dgResult, pb_sSql)

				Call DispDataSu()

				' When no rows come back, the step stays selected and only a warning is shown.
				If iRowCount = 0 Then
					MessageBox.Show("該当するデータが１件もありません", _
						"エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End If


				' 見出しに検索条件を付ける
				Call SetWhereHistory(pb_sSql)

			End If


            '検索条件の見出し付け
            Call SetJokenColumn()

			Me.Cursor = Cursors.Default
			Call DelFocus()

		Catch exExcept As Exception
			'エラーが発生した時の処理
			Me.Cursor = Cursors.Default
			MessageBox.Show("(lvSiborikomi_Click)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Sub

	Private Sub lvSiborikomi_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lvSiborikomi.MouseUp
		Call DelFocus()
	End Sub

	''' <summary>
	''' Moves one step back and reloads the grid from that step's stored SQL. At step 0 it returns
	''' before the cursor changes.
	''' </summary>
	Private Sub btnBackJoken_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBackJoken.Click
		Dim iRowCount As Integer

		Try


			Call DelFocus()

			Call Sound(pb_csSound_Kensaku)

			' 選択数が０の時はなにもしない
			If pb_iSiborikomiSelectNum = 0 Then
				Exit Sub
			End If

			' 前の検索条件を取得する

			Me.Cursor = Cursors.WaitCursor

			pb_iSiborikomiSelectNum = pb_iSiborikomiSelectNum - 1
			' Keeps the index at 0 or above even if it came in negative.
			If pb_iSiborikomiSelectNum < 0 Then
				pb_iSiborikomiSelectNum = 0
			End If

			Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)


			' Unlike a click on step 0, going back to step 0 loads pb_sSqlHistory(0) directly
			' rather than calling ClearJoken.
			pb_iSqlHistoryNum = pb_iSiborikomiSelectNum
			pb_sSql = pb_sSqlHistory(pb_iSqlHistoryNum)
			iRowCount = GetRecords(dgResult, pb_sSql)

			Call DispDataSu()


			If iRowCount = 0 Then
				MessageBox.Show("該当するデータが１件もありません", _
					"エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If

			Call SetWhereHistory(pb_sSql)

			'検索条件の見出し付け
			Call SetJokenColumn()

			Me.Cursor = Cursors.Default

		Catch exExcept As Exception
			'エラーが発生した時の処理
			Me.Cursor = Cursors.Default
			MessageBox.Show("(btnBackJoken_Click)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try


	End Sub


	''' <summary>
	''' Moves one step forward. Re-colouring reveals the next hidden step, so a forward move can
	''' undo a back move.
	''' </summary>
	Private Sub btnForwardJoken_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnForwardJoken.Click
		Dim iCountAll As Integer
		Dim iRowCount As Integer

		Try


			Call DelFocus()

			Call Sound(pb_csSound_Kensaku)

			iCountAll = lvSiborikomi.Items.Count


			' 項目が１行だけの時はなにもしない
			If iCountAll = 1 Then
				Exit Sub
			End If

			' 次の検索条件を取得する

			Me.Cursor = Cursors.WaitCursor

			pb_iSiborikomiSelectNum = pb_iSiborikomiSelectNum + 1
			' Clamps the index to the last item. For example, with 3 items and step 2 current, the
			' index becomes 3, is set back to 2, and the same query runs again.
			If pb_iSiborikomiSelectNum >= iCountAll Then
				pb_iSiborikomiSelectNum = iCountAll - 1
			End If

			Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)

			pb_iSqlHistoryNum = pb_iSiborikomiSelectNum
			pb_sSql = pb_sSqlHistory(pb_iSqlHistoryNum)
			iRowCount = GetRecords(dgResult, pb_sSql)

			Call DispDataSu()

			If iRowCount = 0 Then
				MessageBox.Show("該当するデータが１件もありません", _
					"エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If


			Call SetWhereHistory(pb_sSql)

			'検索条件の見出し付け
			Call SetJokenColumn()


			Me.Cursor = Cursors.Default

		Catch exExcept As Exception
			'エラーが発生した時の処理
			Me.Cursor = Cursors.Default
			MessageBox.Show("(btnForwardJoken_Click)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Sub

	''' <summary>
	''' DoEvents lets pending window messages run before the list is read. If an exception occurs,
	''' the message is shown and the function returns Nothing, because no result was assigned.
	''' </summary>
	Private Function GetKensakuJoken() As String

		Dim iI As Integer
		Dim iLenI As Integer
		Dim sJoken As String

		Try

			Application.DoEvents()

			iLenI = lvSiborikomi.Items.Count

			sJoken = ""
			' Index 0 is skipped, and texts from 1 up to the selected index are joined. With items
			' "all", ">A", ">B" and step 2 selected, this gives ">A>B"; with step 0 it gives "".
			For iI = 1 To Math.Min(pb_iSiborikomiSelectNum, iLenI - 1)

				sJoken = sJoken & lvSiborikomi.Items(iI).Text

				If iI = pb_iSiborikomiSelectNum Then
					Exit For
				End If

			Next

			GetKensakuJoken = sJoken

		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(GetKensakuJoken)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Function


	''' <summary>
	''' Clears the highlight on the current grid row, then selects row 0 and makes it current.
	''' </summary>
	Private Sub btnMoveFirst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMoveFirst.Click
		Dim iRow As Integer

		Try

			Call DelFocus()
			iRow = GetSelectedLine_dbResult(dgResult)

			dgResult.UnSelect(iRow)
			iRow = 0
			dgResult.Select(iRow)
			dgResult.CurrentRowIndex = iRow


		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(btnMoveFirst_Click)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try


	End Sub

	''' <summary>
	''' The last row index comes from the DataTable named by DataMember inside the DataSet bound to
	''' dgResult. If DataSource is not a DataSet, CType throws and the Catch reports the error.
	''' </summary>
	Private Sub btnLast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLast.Click

		Dim iRow As Integer
		Dim dSet As DataSet
		Dim dTable As DataTable

		Try

			Call DelFocus()
			dSet = CType(Me.dgResult.DataSource, DataSet)

			' データテーブルを取得
			dTable = dSet.Tables(Me.dgResult.DataMember)

			iRow = GetSelectedLine_dbResult(dgResult)
			dgResult.UnSelect(iRow)
			iRow = dTable.Rows.Count - 1
			dgResult.Select(iRow)
			dgResult.CurrentRowIndex = iRow


		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(btnMoveFirst_Click)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Sub


	''' <summary>
	''' Moves the current row up by one and stops at row 0. Unlike the first and last buttons, it
	''' calls no Select for the new row.
	''' </summary>
	Private Sub btnMovePre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMovePre.Click

		Dim iRow As Integer

		Try

			Call DelFocus()

			iRow = GetSelectedLine_dbResult(dgResult)
			dgResult.UnSelect(iRow)
			iRow = iRow - 1
			If iRow < 0 Then iRow = 0
			dgResult.CurrentRowIndex = iRow

		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(btnMoveFirst_Click)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Sub

	''' <summary>
	''' Moves the current row down by one and stops at the last row. For example, with 5 rows and
	''' row 4 current, 5 is clamped back to 4.
	''' </summary>
	Private Sub btnNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click

		Dim iRow As Integer
		Dim dSet As DataSet
		Dim dTable As DataTable

		Try

			Call DelFocus()
			dSet = CType(Me.dgResult.DataSource, DataSet)

			' データテーブルを取得
			dTable = dSet.Tables(Me.dgResult.DataMember)

			iRow = GetSelectedLine_dbResult(dgResult)
			dgResult.UnSelect(iRow)
			iRow = iRow + 1
			If iRow >= dTable.Rows.Count Then iRow = dTable.Rows.Count - 1
			dgResult.CurrentRowIndex = iRow


		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(btnMoveFirst_Click)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try


	End Sub

	''' <summary>
	''' Plays the search sound and then resets every narrowing condition.
	''' </summary>
	Private Sub btnClearJoken_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClearJoken.Click

		Call Sound(pb_csSound_Kensaku)
		Call ClearJoken()

	End Sub

	''' <summary>
	''' Focusing txtDummy takes the focus off the search controls. The step list and pb_sSql are
	''' reset before the grid is queried again, and no warning is shown here when the query returns
	''' no rows.
	''' </summary>
	Private Sub ClearJoken()
		Dim iRowCount As Integer

		Try


			txtDummy.Focus()
			Me.Cursor = Cursors.WaitCursor

			Call SetSiborikomi_Init()

			Call InitSQL()

			iRowCount = GetRecords(dgResult, pb_sSql)

			Call DispDataSu()

			Me.Cursor = Cursors.Default

		Catch exExcept As Exception
			'エラーが発生した時の処理
			Me.Cursor = Cursors.Default
			MessageBox.Show("(ClearJoken)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Sub


	Private Sub btnGo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnGo.Click

		Call ZenbunKensaku()

	End Sub


	''' <summary>
	''' Enter in the keyword box starts the search. Setting Handled stops the combo box from
	''' processing the key any further.
	''' </summary>
	Private Sub cboFreeWord_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboFreeWord.KeyPress
		Try

			Select Case Asc(eventArgs.KeyChar)
				Case System.Windows.Forms.Keys.Enter
					eventArgs.Handled = True

					Call ZenbunKensaku()
			End Select

		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(cboFreeWord_KeyPress)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Sub

	''' <summary>
	''' Runs the free-word search. It returns at once when the keyword is blank, and does nothing
	''' more when Siborikomi_Search returns True for the step text "&gt;" plus the keyword.
	''' Otherwise it stores the keyword, trims the keyword table, then queries by the checked radio
	''' button.
	''' </summary>
	Private Sub ZenbunKensaku()
		Dim sRetErr As String
		Dim wkError As String

		Try

			Call DelFocus()
			Call Sound(pb_csSound_Kensaku)


			If Trim(cboFreeWord.Text) = "" Then
				Exit Sub
			End If

			If Siborikomi_Search(">" & cboFreeWord.Text) Then
				Exit Sub
			End If


			Call InsertKeyWord()
			' Trimming runs after the insert, so the new keyword counts toward the limit.
			sRetErr = Del_KeyIndex(wkError)

			Call SetKeyWord()
			' The radio buttons map to case numbers 1, 2 and 3 for JKFreeWord. When none is
			' checked, no query runs.
			If rdoMemo.Checked = True Then
				' When rows come back, a new step is appended. When there are none,
				' ReturnSQL_History is called instead.
				If JKFreeWord(1) <> 0 Then
					' 絞込追加
					Call SetSiborikomi_Add(">" & cboFreeWord.Text)
				Else
					Call ReturnSQL_History(lvSiborikomi)
				End If
			ElseIf rdoDaigaku.Checked = True Then
				If JKFreeWord(2) <> 0 Then
					' 絞込追加
					Call SetSiborikomi_Add(">" & cboFreeWord.Text)
				Else
					Call ReturnSQL_History(lvSiborikomi)
				End If
			ElseIf rdoMondai.Checked = True Then
				If JKFreeWord(3) <> 0 Then
					' 絞込追加
					Call SetSiborikomi_Add(">" & cboFreeWord.Text)
				Else
					Call ReturnSQL_History(lvSiborikomi)
				End If
			End If

		Catch exExcept As Exception
			'エラーが発生した時の処理
			MessageBox.Show("(btnGo_Click)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try
	End Sub


	''' <summary>
	''' Builds pb_sSql for the case through MakeJokenWord, fills the grid and returns the row count.
	''' On an exception it returns 0, which the caller treats the same as no rows.
	''' </summary>
	Private Function JKFreeWord(ByVal iCase As Integer) As Integer
		Dim iRowCount As Integer
		Dim iRetCD As Integer

		Try


			Me.Cursor = Cursors.WaitCursor

			Call MakeJokenWord(iCase, cboFreeWord.Text)

			iRowCount = GetRecords(dgResult, pb_sSql)

			Call DispDataSu()

			If iRowCount = 0 Then
				MessageBox.Show("該当するデータが１件もありません", _
					"エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Else
				' The index moves ahead before the caller appends the step text, so it already
				' points at the item that is about to be added.
				pb_iSiborikomiSelectNum = pb_iSiborikomiSelectNum + 1
			End If

			Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)

			Me.Cursor = Cursors.Default
			iRetCD = iRowCount
			JKFreeWord = iRetCD

		Catch exExcept As Exception
			Me.Cursor = Cursors.Default
			MessageBox.Show("エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
		End Try

	End Function


	''' <summary>
	''' Looks up the keyword with a parameter. A new keyword is inserted, while a known one only has
	''' its date refreshed. A non-empty return from either call is shown as an error code.
	''' </summary>
	Private Sub InsertKeyWord()
		Dim cn As New OleDbConnection
		Dim dtSet As New DataSet("DS_RESULT")
		Dim da As OleDbDataAdapter
		Dim sSQL As String
		Dim dt As DataTable
		Dim sErr As String
		Dim sRet As String

		Try

			cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

			' SQL文を発行
			sSQL = "SELECT KeyID "
			sSQL = sSQL & "FROM KeyIndex "
			sSQL = sSQL & "WHERE KeyWord= ?"
			da = New OleDbDataAdapter(sSQL, cn)
			da.SelectCommand.Parameters.AddWithValue("@KeyWord", cboFreeWord.Text)
			da.Fill(dtSet, "t_DataSet")


			' データテーブルを取得
			dt = dtSet.Tables("t_DataSet")

			' Fill opens and closes the connection by itself when it is closed, so this Close only
			' covers the case where it was already open.
			cn.Close()
			If dt.Rows.Count = 0 Then
				sRet = Set_KeyIndex(sErr)
			Else
				sRet = Set_KeyDate(sErr)
			End If
			If sRet <> "" Then
				MessageBox.Show("(InsertKeyWord)" & "エラー番号：" & sRet & vbCrLf & sErr, "エラーメッセージ")
			End If
        Catch exExcept As Exception
            'エラーが発生した時の処理
            MessageBox.Show("(GetDataTable)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try


    End Sub
    ''' <summary>
    ''' Refreshes KeyDate for the keyword. On success it returns whatever sErrMsg held on entry;
    ''' InsertKeyWord passes an unset string, which compares equal to "" in VB, so no message
    ''' appears. On failure it returns the error number and puts the description in sErrMsg.
    ''' </summary>
    Function Set_KeyDate(ByRef sErrMsg As String) As String

        Dim Cn As New OleDbConnection
        Dim sErr As String

        Try


            Dim sSql As String

            sSql = "UPDATE KeyIndex "
            ' KeyDate is stored as text made from Now, and Del_KeyIndex sorts on this column to
            ' decide which keywords are oldest.
            sSql = sSql & "SET KeyDate = '" & Format(Now, "") & "' "
            sSql = sSql & "WHERE KeyWord = ?"

            Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            Cn.Open()
            Dim comm As New OleDbCommand(sSql, Cn)
            comm.Parameters.AddWithValue("@KeyWord", cboFreeWord.Text)

            comm.ExecuteNonQuery()
            Cn.Close()

            Set_KeyDate = sErrMsg

        Catch exExcept As Exception
            '例外が発生した時の処理
            sErr = CStr(Err.Number)
            sErrMsg = Err.Description
            Cn.Close()
            Set_KeyDate = sErr

        End Try
    End Function
    ''' <summary>
    ''' Inserts the keyword using the next free ID. The values are positional in the order ID,
    ''' keyword, date, so they must match the column order of KeyIndex.
    ''' </summary>
    Function Set_KeyIndex(ByRef sErrMsg As String) As String

        Dim Cn As New OleDbConnection
        Dim sErr As String

        Try
            Dim iNewID As Integer

            Dim sSql As String

            iNewID = Get_MaxKeyID()
            sSql = "INSERT INTO KeyIndex "
            sSql = sSql & "VALUES(" & iNewID & ",?,'" & Format(Now, "") & "')"


            Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            Cn.Open()
            Dim comm As New OleDbCommand(sSql, Cn)
            comm.Parameters.AddWithValue("@KeyWord", cboFreeWord.Text)

            comm.ExecuteNonQuery()
            Cn.Close()

            Set_KeyIndex = sErrMsg

        Catch exExcept As Exception
            '例外が発生した時の処理
            sErr = CStr(Err.Number)
            sErrMsg = Err.Description
            Cn.Close()
            Set_KeyIndex = sErr

        End Try
    End Function

    ''' <summary>
    ''' MAX on an empty table returns one row holding DBNull, and DBNull &amp; "" gives "", so the
    ''' first ID is 1. Otherwise a maximum of 7 gives 8. On an exception the function returns 0.
    ''' </summary>
    Function Get_MaxKeyID() As Integer

        Dim cn As New OleDbConnection
        Dim dtSet As New DataSet("DS_RESULT")
        Dim da As OleDbDataAdapter
        Dim sSQL As String
        Dim dt As DataTable
        Dim iNewID As Integer


        Try

            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            ' SQL文を発行
            sSQL = "SELECT MAX(KeyID) "
            sSQL = sSQL & "FROM KeyIndex "
            da = New OleDbDataAdapter(sSQL, cn)
            da.Fill(dtSet, "t_DataSet")


            ' データテーブルを取得
            dt = dtSet.Tables("t_DataSet")

            cn.Close()
            If dt.Rows(0).Item(0) & "" = "" Then
                iNewID = 1
            Else
                iNewID = dt.Rows(0).Item(0) + 1
            End If
            Get_MaxKeyID = iNewID

        Catch exExcept As Exception
            'エラーが発生した時の処理
            MessageBox.Show("(GetDataTable)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Function

    ''' <summary>
    ''' Reads every KeyID ordered by KeyDate and deletes rows from the front of that order, all on
    ''' one open connection. It returns "" on success, or the error number with sErrMsg set to the
    ''' description.
    ''' </summary>
    Private Function Del_KeyIndex(ByRef sErrMsg As String) As String

        Dim cn As New OleDbConnection
        Dim dtSet As New DataSet("DS_RESULT")
        Dim da As OleDbDataAdapter
        Dim sSQL As String
        Dim dt As DataTable
        Dim sErr As String
        Dim dtr As DataRow
        Dim iCnt As Integer
        Dim iI As Integer
        Dim comm As OleDbCommand

        Try
            sErr = ""

            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            cn.Open()


            ' SQL文を発行
            sSQL = "SELECT KeyID "
            sSQL = sSQL & "FROM KeyIndex "
            sSQL = sSQL & "ORDER BY KeyDate"

            da = New OleDbDataAdapter(sSQL, cn)
            da.Fill(dtSet, "t_DataSet")

            ' データテーブルを取得
            dt = dtSet.Tables("t_DataSet")

            iCnt = dt.Rows.Count

            ' Deletes until the count equals pv_ciMaxDispCol. For example, with a limit of 10 and
            ' 12 rows, the first two IDs in KeyDate order are deleted.
            If iCnt > pv_ciMaxDispCol Then
                iI = 0
                Do
                    dtr = dt.Rows(iI)
                    sSQL = "DELETE FROM KeyIndex WHERE KeyID = " & dtr.Item(0)
                    comm = New OleDbCommand(sSQL, cn)
                    comm.ExecuteNonQuery()

                    iCnt = iCnt - 1
                    iI = iI + 1
                Loop While iCnt > pv_ciMaxDispCol
            End If
            cn.Close()

            Del_KeyIndex = sErr

        Catch exExcept As Exception
            'エラーが発生した時の処理
            sErr = CStr(Err.Number)
            sErrMsg = Err.Description
            cn.Close()
            Del_KeyIndex = sErr

        End Try

    End Function


End Class
