' Event handlers on the main form for the help menu, the test tray and the preview panel. The help
' items open the PDF manual or the registration page from the install directory, or show the
' user-key and version dialogs. The tray (dgWel) holds rows whose Boolean first column marks them
' for a test. OpenMakeTest copies the checked rows into pb_sTblLinkData before the frmMakeTestWiz
' dialog opens, and the clear button rebinds an empty table. Moving the current cell in dgResult
' runs ExecDispPreView, which looks up FileID/DaimonID, fills the preview from the Jet database
' through DispPreView and enables the view/edit buttons for that row. txtMemo writes its text back
' to MainIndex when it loses focus.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the manual path under sInstallDirMain, adding a backslash only when the directory
    ''' lacks one. ManualXam04.pdf is preferred and ManualXam03.pdf is the fallback. Process.Start
    ''' opens the file with its associated viewer.
    ''' </summary>
    Private Sub MenuHPDFManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHPDFManual.Click
        Try
            Try
                Dim sFileName As String = ""
                If Strings.Right(strctMySubject.sInstallDirMain, 1) = "\" Then
                    sFileName = strctMySubject.sInstallDirMain & "ManualXam04.pdf"
                Else
                    sFileName = strctMySubject.sInstallDirMain & "\ManualXam04.pdf"
                End If
                ' Dir returns "" when no file matches, so the fallback name is used. The fallback
                ' is not checked; if it is missing, Process.Start throws and the inner Catch shows
                ' the not-found message.
                If Dir(sFileName) = "" Then
                    If Strings.Right(strctMySubject.sInstallDirMain, 1) = "\" Then
                        sFileName = strctMySubject.sInstallDirMain & "ManualXam03.pdf"
                    Else
                        sFileName = strctMySubject.sInstallDirMain & "\ManualXam03.pdf"
                    End If
                End If
                Process.Start(sFileName)
            Catch ex As Exception
                MessageBox.Show("マニュアル(PDF)が見つかりません", "エラー")
            End Try

        Catch
            ' The VB runtime fills Err when the Catch is entered, so the number and description
            ' shown are those of the caught exception.
            MessageBox.Show("(btnPDFManual_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    ''' <summary>
    ''' Same path-joining pattern as the manual handler, for HtmlFiles\regist.htm. Any failure to
    ''' launch lands in the inner Catch as a not-found message.
    ''' </summary>
    Private Sub MenuHUserRegist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHUserRegist.Click
        Try
            Try
                Dim sFileName As String = ""
                If Strings.Right(strctMySubject.sInstallDirMain, 1) = "\" Then
                    sFileName = strctMySubject.sInstallDirMain & "HtmlFiles\regist.htm"
                Else
                    sFileName = strctMySubject.sInstallDirMain & "\HtmlFiles\regist.htm"
                End If
                Process.Start(sFileName)
            Catch ex As Exception
                MessageBox.Show("regist.htmが見つかりません", "エラー")
            End Try
        Catch
            MessageBox.Show("(MenuHUserRegist_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub


    Private Sub MenuHUserKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHUserKey.Click
        Dim myForm As New frmUsrRegist
        Try
            myForm.ShowDialog()
            ' Set_SubjectCode runs after the modal registration dialog closes, whatever its
            ' result, so changes made there take effect on this form.
            Set_SubjectCode()
        Catch
            MessageBox.Show("(MenuHUserKey_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuHVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHVersion.Click
        Dim myForm As New frmVersion
        myForm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Moving focus to txtDummy and pumping messages lets queued focus events, such as txtMemo's
    ''' LostFocus save, run before the caller goes on.
    ''' </summary>
    Private Sub DelFocus()
        txtDummy.Focus()
        System.Windows.Forms.Application.DoEvents()
    End Sub


    Private Sub btnMakeTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMakeTest.Click
        Sound(pb_csSound_BtnClick)
        OpenMakeTest()
    End Sub

    ''' <summary>
    ''' Checks that the tray has rows, counts the checked ones (column 0 True) and refuses zero or
    ''' more than pv_ciMaxDispCol. It then copies the mapped columns of each checked row into
    ''' pb_sTblLinkData and shows the wizard modally.
    ''' </summary>
    Private Sub OpenMakeTest()

        Dim dsWel As DataSet
        Dim dtWel As DataTable
        Dim i, j, iMaxRec, iSelect As Integer
        Dim myForm As New frmMakeTestWiz

        iMaxRec = GetMaxRow(dgWel)
        dsWel = dgWel.DataSource
        dtWel = dsWel.Tables(dgWel.DataMember)
        ' DelFocus runs before any check reads the tray, so pending focus-change handlers finish
        ' first.
        DelFocus()
        If iMaxRec = 0 Then
            MessageBox.Show("作成する問題をテストトレイに追加してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        iSelect = 0
        For i = 0 To iMaxRec - 1
            If dtWel.Rows(i)(0) = True Then
                iSelect = iSelect + 1
            End If
        Next
        If iSelect = 0 Then
            MessageBox.Show("チェックが１つもつけられていません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The limit is checked before pb_sTblLinkData is resized, so a refused request leaves the
        ' previous array untouched.
        If iSelect > pv_ciMaxDispCol Then
            'Max20までしか表示できない
            MessageBox.Show("１度にテスト作成できるのは２０までです。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The second dimension stops at UBound-1 because column 0 is the check box. For example,
        ' with 3 checked rows and UBound(pv_sTbl2MappingName) = 7, the array is (2,6), and table
        ' columns 1..7 land in j = 0..6. ReDim discards the old contents.
        ReDim pb_sTblLinkData(iSelect - 1, UBound(pv_sTbl2MappingName) - 1)
        '選択されたデータをセット
        iSelect = 0
        With dtWel
            For i = 0 To iMaxRec - 1
                ' iSelect is reused as the packed row index, so checked rows fill the array from 0
                ' with no gaps, in tray order.
                If dtWel.Rows(i)(0) = True Then

                    For j = 0 To UBound(pv_sTbl2MappingName) - 1
                        ' Appending "" turns DBNull into an empty string, so every cell stored is
                        ' a String.
                        pb_sTblLinkData(iSelect, j) = dtWel.Rows(i).Item(j + 1) & ""
                    Next
                    iSelect = iSelect + 1
                End If
            Next i
        End With

        ' pb_sTblLinkData is complete before the modal wizard opens. SetHistoryTree runs only
        ' after the wizard closes.
        myForm.ShowDialog()
        SetHistoryTree()

    End Sub

    ''' <summary>
    ''' After a Yes confirmation, builds a fresh empty t_Wel table with the tray's layout and binds
    ''' it to dgWel. The old DataSet is not modified, only replaced as the grid's source.
    ''' </summary>
    Private Sub btnClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        Dim ds As New DataSet("データセット２")
        Dim dt As DataTable
        Dim i As Integer
        Dim yn As DialogResult
        Try
            DelFocus()
            Sound(pb_csSound_Kensaku)
            yn = MessageBox.Show("トレイにある問題を削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If yn = DialogResult.No Then Exit Sub
            dt = ds.Tables.Add("t_Wel")
            ' Column 0 is Boolean so the check column holds True/False, which OpenMakeTest
            ' compares against. Every other column, up to UBound, is a String named from
            ' pv_sTbl2MappingName.
            For i = 0 To UBound(pv_sTbl2MappingName)
                If i = 0 Then
                    dt.Columns.Add(pv_sTbl2MappingName(i), Type.GetType("System.Boolean"))
                Else
                    dt.Columns.Add(pv_sTbl2MappingName(i), Type.GetType("System.String"))
                End If
            Next
            ' Mono's DataGrid keeps the selected rows across SetDataBinding, and a read-only grid
            ' bound to an empty table cannot take its first row: unselect the rows, and bind
            ' before making the tray read-only again, as Load does.
            For i = 0 To GetMaxRow(dgWel) - 1
                dgWel.UnSelect(i)
            Next
            dgWel.ReadOnly = False
            dgWel.SetDataBinding(ds, "t_Wel")
            dgWel.ReadOnly = True
        Catch
            MessageBox.Show("(btnClearAll_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same empty t_Wel layout but with a fixed eight columns (indexes 0 to 7), and
    ''' rebinds without confirmation or toggling ReadOnly. It has no Handles clause.
    ''' </summary>
    Private Sub pbxClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ds As New DataSet("データセット２")
        Dim dt As DataTable
        Dim i As Integer
        Try
            dt = ds.Tables.Add("t_Wel")
            For i = 0 To 7
                If i = 0 Then
                    dt.Columns.Add(pv_sTbl2MappingName(i), Type.GetType("System.Boolean"))
                Else
                    dt.Columns.Add(pv_sTbl2MappingName(i), Type.GetType("System.String"))
                End If
            Next
            dgWel.SetDataBinding(ds, "t_Wel")
        Catch
            MessageBox.Show("(pbxClearAll_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuEPreView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEPreView.Click
        PreviewPanelControl()
    End Sub

    ''' <summary>
    ''' The menu check mark and PanelRight's visibility are flipped together, so the check always
    ''' mirrors whether the panel is shown.
    ''' </summary>
    Private Sub PreviewPanelControl()
        If MenuEPreView.Checked = True Then
            PanelRight.Visible = False
            MenuEPreView.Checked = False
        Else
            PanelRight.Visible = True
            MenuEPreView.Checked = True
        End If
    End Sub

    Private Sub btnPreViewAriaControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreViewAriaControl.Click
        DelFocus()
        ' The current width is saved in iPanelRightWidth before shrinking to PanelRightRight's
        ' width. Swapping which button is visible means the restore button is offered only after a
        ' save.
        iPanelRightWidth = PanelRight.Width
        PanelRight.Width = PanelRightRight.Width
        btnPreViewAriaControl.Visible = False
        btnPreViewAriaControl2.Visible = True
    End Sub

    Private Sub btnPreViewAriaControl2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreViewAriaControl2.Click
        DelFocus()
        ' Restores the width saved by btnPreViewAriaControl_Click; for example, 400 saved then
        ' shrunk to 30 comes back as 400.
        PanelRight.Width = iPanelRightWidth
        btnPreViewAriaControl.Visible = True
        btnPreViewAriaControl2.Visible = False
    End Sub

    ''' <summary>
    ''' Empties the preview fields. txtBikou is not among them, so it keeps its text when
    ''' ExecDispPreView clears the preview for an empty result.
    ''' </summary>
    Private Sub ClearPreView()
        txtPreTitle.Text = ""
        txtKaniHyouji.Text = ""
        txtNittei.Text = ""
        txtGakubu.Text = ""
        txtNanido.Text = ""
        txtKaitoHousiki.Text = ""
        txtBunrui1.Text = ""
        txtBunrui2.Text = ""
        txtBunrui3.Text = ""
        txtBunrui4.Text = ""
        txtBunrui5.Text = ""
        txtBunrui6.Text = ""
        txtBunrui7.Text = ""
        txtBunrui8.Text = ""
        txtMemo.Text = ""

    End Sub

    ''' <summary>
    ''' Clears the preview, then selects one row from preView by FileID and DaimonID. Both are
    ''' Integers, so CStr yields plain digits. The first returned row fills the text boxes by column
    ''' position. With no match, the cleared fields stay empty.
    ''' </summary>
    Private Sub DispPreView(ByVal iFileID As Integer, ByVal iDaimonID As Integer)
        Dim i, k As Integer
        Dim sTbl, sQL As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim dbConn As New OleDbConnection()
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet("ds_PreView")
        Try
            '初期化
            ClearPreView()
            '画面表示
            dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
            ' The code below reads fields by index, so this list order is the contract: 0
            ' DaimonNo, 1 NitteiInfo, 2 GakubuInfo, 3 NanidoName, 4 KaihouName, 5–12 the eight
            ' BunruiName columns, 13 MainMemo, 14 NyushiInfo, 15 ExamText, 16 ExtraMemo. Inserting
            ' or reordering a column shifts every later index.
            sQL = "SELECT "
            sQL = sQL & "MainIndex.DaimonNo,"
            sQL = sQL & "FileIndex.NitteiInfo,"
            sQL = sQL & "FileIndex.GakubuInfo,"
            sQL = sQL & "NanidoIndex.NanidoName,"
            sQL = sQL & "KaihouIndex.KaihouName,"
            sQL = sQL & "BunruiIndex.BunruiName,"
            sQL = sQL & "BunruiIndex_1.BunruiName,"
            sQL = sQL & "BunruiIndex_2.BunruiName,"
            sQL = sQL & "BunruiIndex_3.BunruiName,"
            sQL = sQL & "BunruiIndex_4.BunruiName,"
            sQL = sQL & "BunruiIndex_5.BunruiName,"
            sQL = sQL & "BunruiIndex_6.BunruiName,"
            sQL = sQL & "BunruiIndex_7.BunruiName,"
            sQL = sQL & "MainIndex.MainMemo,"
            sQL = sQL & "FileIndex.NyushiInfo,"
            sQL = sQL & "MainIndex.ExamText,"
            sQL = sQL & "MainIndex.ExtraMemo "
            sQL = sQL & "FROM preView "
            sQL = sQL & "WHERE MainIndex.FileID=" & CStr(iFileID)
            sQL = sQL & "  AND MainIndex.DaimonID=" & CStr(iDaimonID)
            da = New OleDbDataAdapter(sQL, dbConn)

            ' Fill opens the closed connection itself and closes it again when done.
            da.Fill(ds, "t_PreView")
            With ds
                dt = .Tables("t_PreView")
                k = dt.Rows.Count   '件数
                If k > 0 Then
                    dr = dt.Rows(0)
                    Dim sBunrui1 As String
                    Dim sBunrui2 As String
                    Dim sBunrui3 As String
                    Dim sBunrui4 As String
                    Dim sBunrui5 As String
                    Dim sBunrui6 As String
                    Dim sBunrui7 As String
                    Dim sBunrui8 As String
                    Dim sKaihou As String
                    Dim sKaisetu As String
                    Dim sNittei As String
                    Dim sGakubu As String
                    Dim sNanido As String
                    Dim sTitle As String
                    ' ExamText (index 15) is shown only when sZenbunKensakuPreView is "normal" in
                    ' any case and the text is not blank. The first letter of DaimonNo must also
                    ' have a non-empty data directory: A..E map to sDataDir(0..4), so "C105" needs
                    ' sDataDir(2). In every other case txtKaniHyouji stays empty.
                    If strctMySubject.sZenbunKensakuPreView.ToLower = "normal" AndAlso Trim(dr(15) & "") <> "" Then
                        Dim sFirstAlpha As String = dr(0) & ""
                        ' An empty DaimonNo makes Substring throw, which the outer Catch reports.
                        sFirstAlpha = sFirstAlpha.Substring(0, 1)
                        If (sFirstAlpha = "A" And strctMySubject.sDataDir(0) <> "") Or _
                           (sFirstAlpha = "B" And strctMySubject.sDataDir(1) <> "") Or _
                           (sFirstAlpha = "C" And strctMySubject.sDataDir(2) <> "") Or _
                           (sFirstAlpha = "D" And strctMySubject.sDataDir(3) <> "") Or _
                           (sFirstAlpha = "E" And strctMySubject.sDataDir(4) <> "") Then

                            txtKaniHyouji.Text = dr(15) & ""
                        Else
                            txtKaniHyouji.Text = ""
                        End If
                    End If
                    sNittei = dr(1) & ""
                    txtNittei.Text = sNittei

                    sGakubu = dr(2) & ""
                    txtGakubu.Text = sGakubu
                    sNanido = dr(3) & ""
                    txtNanido.Text = sNanido

                    '設問方式取得(指標:4)
                    sKaihou = dr(4) & ""

                    sBunrui1 = dr(5) & ""
                    txtBunrui1.Text = sBunrui1
                    sBunrui2 = dr(6) & ""
                    txtBunrui2.Text = sBunrui2
                    sBunrui3 = dr(7) & ""
                    txtBunrui3.Text = sBunrui3
                    sBunrui4 = dr(8) & ""
                    txtBunrui4.Text = sBunrui4
                    sBunrui5 = dr(9) & ""
                    txtBunrui5.Text = sBunrui5
                    sBunrui6 = dr(10) & ""
                    txtBunrui6.Text = sBunrui6
                    sBunrui7 = dr(11) & ""
                    txtBunrui7.Text = sBunrui7
                    sBunrui8 = dr(12) & ""
                    txtBunrui8.Text = sBunrui8

                    ' Only the memo is trimmed. NyushiInfo (index 14) becomes the preview title
                    ' and ExtraMemo (index 16) goes to txtBikou.
                    sKaisetu = Trim(dr(13) & "")
                    txtMemo.Text = sKaisetu
                    sTitle = dr(14) & ""
                    txtPreTitle.Text = sTitle
                    txtBikou.Text = dr(16) & "" '備考

                End If

            End With

            dbConn.Close()

        Catch
            MessageBox.Show("(DispPreView)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub


    ''' <summary>
    ''' Returns whether the text file exists at sDataDir(year − 2000)\TXT\&lt;first four
    ''' chars&gt;\&lt;name&gt;.TXT. For example, a name "ABCD123" for which GetYearByFileName gives
    ''' 2002 is looked up as sDataDir(2)\TXT\ABCD\ABCD123.TXT. A blank name returns False without
    ''' touching the disk. A year outside the array's range throws to the caller, since nothing here
    ''' catches it.
    ''' </summary>
    Private Function ExistText(ByVal sFileName As String) As Boolean

        If Trim(sFileName) = "" Then
            ExistText = False
            Exit Function
        End If
        Dim i, k As Integer
        Dim sFileNamePath, sServer, sTxtDir, sHead4 As String

        sHead4 = Strings.Left(sFileName, 4)
        sTxtDir = "\TXT\"

        sServer = strctMySubject.sDataDir(GetYearByFileName(sFileName) - 2000)

        sFileNamePath = sServer & sTxtDir & sHead4 & "\" & sFileName & ".TXT"

        If Dir(sFileNamePath) <> "" Then

            ExistText = True

        Else
            ExistText = False
        End If

    End Function

    ''' <summary>
    ''' Uses the same path rule as ExistText. Each line of the file is appended to txtKaniHyouji,
    ''' joined with CRLF and added after any text already in the box. Encoding.Default reads the
    ''' file in the system's ANSI code page. A missing file leaves the box unchanged.
    ''' </summary>
    Private Sub ReadText(ByVal sFileName As String)
        If Trim(sFileName) = "" Then Exit Sub
        Dim i, k As Integer
        Dim sFileNamePath, sServer, sTxtDir, sHead4 As String

        sHead4 = Strings.Left(sFileName, 4)
        sTxtDir = "\TXT\"

        sServer = strctMySubject.sDataDir(GetYearByFileName(sFileName) - 2000)

        sFileNamePath = sServer & sTxtDir & sHead4 & "\" & sFileName & ".TXT"

        If Dir(sFileNamePath) <> "" Then
            Dim sr As New System.IO.StreamReader(sFileNamePath, System.Text.Encoding.Default)
            Dim buf As String = sr.ReadLine()
            Do Until buf Is Nothing
                If txtKaniHyouji.Text = "" Then
                    txtKaniHyouji.Text = buf
                Else
                    txtKaniHyouji.Text &= vbCrLf & buf
                End If
                buf = sr.ReadLine()
            Loop
            sr.Close()
        End If

    End Sub

    ''' <summary>
    ''' Both grid events go through ExecDispPreView, so moving the cell and rebinding refresh the
    ''' preview the same way.
    ''' </summary>
    Private Sub dgResult_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgResult.CurrentCellChanged
        ExecDispPreView()
    End Sub

    Private Sub dgResult_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgResult.DataSourceChanged
        ExecDispPreView()
    End Sub

    ''' <summary>
    ''' Clamps the selected line to the last row, then shows or clears the preview and sets the
    ''' 1-based record count (0 when the table is empty). It then sets the view/edit buttons for
    ''' that row and keeps the current cell within the visible columns.
    ''' </summary>
    Private Sub ExecDispPreView()

        Dim ds As DataSet = dgResult.DataSource
        ' Mono raises DataSourceChanged when the grid's handle is created, before any binding.
        If ds Is Nothing Then Exit Sub
        Dim dt As DataTable = ds.Tables(dgResult.DataMember)
        Try
            Dim iSelectLine, iFileID, iDaimonID, iRowMax, iBunrui2Val As Integer
            iSelectLine = GetSelectedLine_dbResult(dgResult)
            iRowMax = dt.Rows.Count
            If iSelectLine >= dt.Rows.Count Then iSelectLine = dt.Rows.Count - 1
            If iSelectLine >= 0 Then
                Call Get_FileID(iSelectLine, iFileID, iDaimonID)

                DispPreView(iFileID, iDaimonID)
            Else
                ClearPreView()
            End If
            txtRecCount.Text = CStr(iSelectLine + 1)
            ' With no row there are no cells to read.
            If iSelectLine < 0 Then Exit Sub
            ' Column 8 equal to pv_sHensyu_Exist turns on the document and text actions. The
            ' checks that follow can only turn them off again, so their order decides the final
            ' state.
            If GetStringFromDataGrid(dgResult, iSelectLine, 8) = pv_sHensyu_Exist Then
                btnDispWpApp.Enabled = True     '問題のみサポート
                btnDispWpAppAll.Enabled = True  '解説付きサポート
                btnDispText.Enabled = True
                MenuEEditDoc.Enabled = True     '編集（表示）メニュー
                MenuEEditText.Enabled = True
            Else
                btnDispWpApp.Enabled = False
                btnDispWpAppAll.Enabled = False
                btnDispText.Enabled = False
                MenuEEditDoc.Enabled = False
                MenuEEditText.Enabled = False

            End If

            If CInt(GetStringFromDataGrid(dgResult, iSelectLine, 2)) = 2000 Then
                btnDispText.Enabled = False 'XAM_FILES/DEMO 対応ため
                MenuEEditText.Enabled = False
            End If


            iBunrui2Val = dgResult.Item(iSelectLine, 2)
            ' Years 2000–2004 map to sDataDir(0..4). A blank directory disables every view and
            ' edit action, overriding the column-8 result; for example, year 2003 with sDataDir(3)
            ' blank leaves all of them off. Only the PDF actions are switched back on when the
            ' directory is set.
            If (iBunrui2Val = 2000 And Trim(strctMySubject.sDataDir(0)) = "") Or _
               (iBunrui2Val = 2001 And Trim(strctMySubject.sDataDir(1)) = "") Or _
               (iBunrui2Val = 2002 And Trim(strctMySubject.sDataDir(2)) = "") Or _
               (iBunrui2Val = 2003 And Trim(strctMySubject.sDataDir(3)) = "") Or _
               (iBunrui2Val = 2004 And Trim(strctMySubject.sDataDir(4)) = "") Then
                btnDispPDF.Enabled = False
                btnDispText.Enabled = False
                btnDispWpApp.Enabled = False
                btnDispWpAppAll.Enabled = False

                MenuEEditPDF.Enabled = False
                MenuEEditDoc.Enabled = False
                MenuEEditText.Enabled = False
            Else
                btnDispPDF.Enabled = True
                MenuEEditPDF.Enabled = True
            End If
            ' Unselecting then selecting the row highlights it. If the current cell lies past
            ' pv_ciMaxDispCol, it moves to column 0 of the same row. That raises
            ' CurrentCellChanged and re-enters this method once, and on that pass the column is 0,
            ' so it goes no further.
            dgResult.UnSelect(iSelectLine)
            dgResult.Select(iSelectLine)
            Dim dgC As DataGridCell = dgResult.CurrentCell
            If dgC.ColumnNumber > pv_ciMaxDispCol Then
                Dim cell As New DataGridCell(iSelectLine, 0)
                dgResult.CurrentCell = cell
            End If
        Catch
            MessageBox.Show("(ExecDispPreView)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Sub



    ''' <summary>
    ''' Writes the trimmed memo to MainIndex.MainMemo for the DaimonNo in grid column 1 of the
    ''' selected line. A blank memo is stored as a single space. OleDb binds "?" placeholders by
    ''' position, so the parameters must be added in the order they appear in the SQL.
    ''' </summary>
    Private Sub txtMemo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMemo.LostFocus
        Dim iSelectLine As Integer
        Dim dbConn As New OleDbConnection()
        Dim cm As OleDbCommand
        Dim sDaimonNo, sMemo, sSQL As String
        Try
            iSelectLine = GetSelectedLine_dbResult(dgResult)
            sDaimonNo = GetStringFromDataGrid(dgResult, iSelectLine, 1)
            sMemo = Trim(txtMemo.Text)
            If sMemo = "" Then sMemo = " "
            sSQL = "UPDATE MainIndex "
            sSQL &= "SET MainMemo = ? "
            sSQL &= "WHERE DaimonNo = ?"

            dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
            dbConn.Open()
            cm = New OleDbCommand(sSQL, dbConn)
            cm.Parameters.AddWithValue("@MainMemo", sMemo)
            cm.Parameters.AddWithValue("@DaimonNo", sDaimonNo & "")
            cm.ExecuteNonQuery()
            dbConn.Close()
            ' After a successful update, the grid cell at column pv_ciMaxDispCol gets the same
            ' text, so the grid matches the database without a requery.
            dgResult(iSelectLine, pv_ciMaxDispCol) = sMemo
        Catch
            ' Closing in the Catch frees the connection when Open or the update throws.
            dbConn.Close()
            MessageBox.Show("(txtMemo_LostFocus)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub txtKaniHyouji_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKaniHyouji.LostFocus
        Dim dbConn As New OleDbConnection()
        Try

        Catch
            MessageBox.Show("(txtMemo_LostFocus)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Sub


End Class
