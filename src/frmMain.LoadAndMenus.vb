' Builds the main window's start-up and its menu commands for one subject's question index. Load
' first runs the one-time work of Activated: a single-instance mutex, an optional setup dialog and
' a start-up window. It then finds the index database from the install directory, reads a status
' value from it, runs the main query into dgResult and fills the history tree and the choice
' lists. The menu handlers open files from the subject's data folders, pass the selected grid row
' to the viewers, import and export search history as CSV, and launch helper programs. The
' install-tool and exit paths end the process after they run.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.IO
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '科目コードより、データベースのファイル名を設定する
    Private Sub SetDataBaseFileName()
        ' Set_SubjectCode has to run first because it fills strctMySubject, and sInitInstallDir is
        ' read right after. The trailing-backslash test stops the separator from being doubled or
        ' left out: "X\" gives "X\IndexTbl_G.mdb", and "X" gives the same path.
        Set_SubjectCode()
        If Strings.Right(strctMySubject.sInitInstallDir, 1) = "\" Then
            pb_sFillName = strctMySubject.sInitInstallDir & "IndexTbl_G.mdb"
        Else
            pb_sFillName = strctMySubject.sInitInstallDir & "\IndexTbl_G.mdb"
        End If
    End Sub

    '***************************************************************************
    '   機能：フォームロードイベント
    '
    '   返答：なし
    '
    '   備考：
    '***************************************************************************
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim k As Int32
        Dim strHensyu_mode As String
        ' Mono raises Load before the first Activated: the start-up work of Activated (mutex,
        ' setup wizard, start-up window) runs here first, once, so that Load sees its settings.
        frmMain_Activated(sender, e)
        ' Mono spaces a small-icon list's items by its first column's width, which Windows uses
        ' only in the Details view; without the columns the narrowing steps lie side by side.
        lvSiborikomi.Columns.Clear()
        ' Any exception below stops the rest of the set-up steps and shows only the error number
        ' and text. The form is then left partly initialised.
        Try
            ' pb_sFillName is computed only when still Nothing, so a path set earlier is kept.
            If IsNothing(pb_sFillName) Then
                SetDataBaseFileName()
            End If
            Me.Text = "Xam2004 " & strctMySubject.sSubjectNameJP
            PanelRight.Visible = True
            MenuEPreView.Checked = True
            btnPreViewAriaControl.Visible = True
            btnPreViewAriaControl2.Visible = False
            SetToolTips()
            SetDataGrid1()
            SetDataGrid2()
            SetSiborikomi_Init()
            rdoHidukeJun.Checked = True
            '編集モードの有効チェック
            strHensyu_mode = Set_Hensyu_Exist_String()
            If strHensyu_mode <> "" Then
                MessageBox.Show(strHensyu_mode)
            End If
            'メインのＳＱＬ文を初期化
            InitSQL()
            ' GetRecords binds dgResult to the result of pb_sSql and returns the row count.
            ' DispDataSu depends on that binding, so it has to come after this call.
            k = GetRecords(dgResult, pb_sSql)
            System.Windows.Forms.Application.DoEvents()
            '検索結果を画面に表示
            DispDataSu()
            ' Finding no rows only warns. Loading goes on, so the history and the lists are still
            ' built.
            If k = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' AddSQL_History runs while this index is -1. It is then set to 0 before
            ' SetHistoryTree builds the tree.
            pb_iSiborikomiSelectNum = -1
            '検索履歴欄に現在のＳＱＬ文を追加して、履歴インデックスを進める
            AddSQL_History()

            '読込初期表示を移した2003.9.26
            pb_iSiborikomiSelectNum = 0
            SetHistoryTree()
            tvHistory.Scrollable = True
            ' Expanding and then collapsing every node leaves the tree fully collapsed once it has
            ' been built.
            tvHistory.ExpandAll()
            tvHistory.CollapseAll()

            SetKeitouWord()
            SetGyouWord()
            SetChiikiWord()
            SetDaibunruiWord()
            SetPreViewEnable()
            SetKamokuSentaku()
            '1.3D
            Me.Visible = True
            ' The main form is shown again before the start-up window opened by Activated is
            ' closed. Activated hid the form during the start-up work.
            frmStartUpWindow.Close()
            '読込初期表示を移した2003.9.26
            '5.2追加
            dgResult.ReadOnly = True
            dgWel.ReadOnly = True
            ' For these four subject codes the .jtd open command is switched off. Every other code
            ' leaves it enabled.
            If strctMySubject.sSubjectCode = "M" Or strctMySubject.sSubjectCode = "P" Or strctMySubject.sSubjectCode = "C" Or strctMySubject.sSubjectCode = "B" Then
                MenuFOpenIchitaro.Enabled = False
            End If
        Catch exc As System.Exception
            MessageBox.Show("(frmMain_Load)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    ''' <summary>
    ''' This runs once directly from Load and then on every real activation. The Static counter lets
    ''' only the first pass do the start-up work, and later activations only increment it.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim initSetUP As New frmInitSetUp
        Static FirstClick As Long = 0
        If FirstClick = 0 Then
            Me.Visible = False
            ' WaitOne(0) returns at once. If another process already owns the named mutex, the
            ' result is False and this instance exits through End before any window appears.
            objMutex = New System.Threading.Mutex(False, "Xam04_S") 'Mutex
            If objMutex.WaitOne(0, False) = False Then
                Application.Exit()
                End
            End If
            ' The setup dialog is shown when no word-processor path is set, and again whenever the
            ' debug flag is on. Both can happen, so the dialog may open twice.
            If strctMySubject.sInitWpApp = "" Then
                initSetUP.ShowDialog()
            End If
            '1.3D追加
            If pv_bInitSetUp_DEBUG = True Then
                initSetUP.ShowDialog()
            End If
            ' DoEvents lets the start-up window paint before Load goes on with the database work.
            frmStartUpWindow.Show()
            Application.DoEvents()
        End If
        FirstClick = FirstClick + 1
    End Sub

    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The mutex from the first Activated pass is released here, so a new instance can start
        ' after this one closes.
        objMutex.Close()
    End Sub

    ''' <summary>
    ''' Hover hints for the toolbar and navigation buttons are attached to a single shared ToolTip
    ''' component.
    ''' </summary>
    Private Sub SetToolTips()
        ToolTip1.SetToolTip(btnDispPDF, "テスト問題を Acrobat で開きます")
        ToolTip1.SetToolTip(btnDispText, "テスト問題をテキストエディタで開きます")
        ToolTip1.SetToolTip(btnDispWpApp, "テスト問題をワープロソフトで開きます(単問)")
        ToolTip1.SetToolTip(btnDispWpAppAll, "テスト問題をワープロソフトで開きます(全問)")
        ToolTip1.SetToolTip(btnMakeTest, "選択されたテスト問題でテストを自動作成します")
        ToolTip1.SetToolTip(btnClearAll, "検索項目をすべて削除します")
        ToolTip1.SetToolTip(btnGo, "キーワード検索を行います")
        ToolTip1.SetToolTip(btnClearJoken, "条件入力欄をクリアします")
        ToolTip1.SetToolTip(btnBackJoken, "検索条件を戻します")
        ToolTip1.SetToolTip(btnForwardJoken, "検索条件を進めます")
        ToolTip1.SetToolTip(btnPutTray, "チェックのついた問題をテストトレイに追加します")
        ToolTip1.SetToolTip(btnAllChecked, "表示されている全問題にチェックをつけます")
        ToolTip1.SetToolTip(btnAllUnChecked, "表示されている全問題のチェックをはずします")
        ToolTip1.SetToolTip(btnUp, "選択行を上へ移動")
        ToolTip1.SetToolTip(btnDown, "選択行を下へ移動")
        ToolTip1.SetToolTip(btnMoveFirst, "最初のデータ")
        ToolTip1.SetToolTip(btnMovePre, "前のデータ")
        ToolTip1.SetToolTip(btnNext, "次のデータ")
        ToolTip1.SetToolTip(btnLast, "最後のデータ")
        ToolTip1.SetToolTip(btnPreViewAriaControl, "プレビューエリアの開閉")
    End Sub

    '科目名選択ボタンを隠す
    Private Sub SetKamokuSentaku()
        ' The subject picker is hidden, and the classification labels and combos move up 90 pixels
        ' into its space. The moves are relative, so calling this a second time would shift the
        ' controls again. Load calls it once.
        GroupBoxSlctKamoku.Visible = False
        '大分類等を上げて隠す
        Const i As Integer = 90
        lblDaibunrui.Top -= i
        cmbJKDaibunrui.Top -= i
        lblCyubunrui.Top -= i
        cmbJKCyubunrui.Top -= i
        lblSyoubunrui.Top -= i
        cmbJKSyoubunrui.Top -= i
        btnJKMondaiNaiyou.Top -= 50

    End Sub

    '***************************************************************************
    '   DataGridに表示されているレコード数を表示する
    '***************************************************************************
    Private Sub DispDataSu()
        ' The grid has to be bound to a DataSet, with DataMember naming a table in it. Otherwise
        ' the cast or the table lookup fails.
        Dim wDataSet As DataSet
        Dim wDataTable As DataTable
        wDataSet = CType(dgResult.DataSource, DataSet)
        wDataTable = wDataSet.Tables(dgResult.DataMember)
        ' With Option Strict Off, the Integer row count is turned into the label's text
        ' implicitly.
        lblMaxRecCount.Text = wDataTable.Rows.Count
    End Sub

    '***************************************************************************
    '   機能：表示データを編集する。
    '
    '   返答：エラーの場合エラーメッセージ
    '
    '   備考：
    '***************************************************************************
    Private Function Set_Hensyu_Exist_String() As String
        ' The connection is only handed to the adapter. Fill opens a closed connection itself and
        ' closes it again afterwards.
        Dim MainConn As New OleDbConnection()
        Dim wRowCount As Int32
        Dim wDataSet_Hensyu As New DataSet("DS_RESULT_HEN")
        Dim wDataRow As DataRow
        Dim wDataTable As DataTable
        Try
            Dim wStrError As String = ""
            Dim wSql_Hensyu As String
            Dim MainAdapter As OleDbDataAdapter
            ' OLE DB Providerを指定する一般的な方法
            MainConn.ConnectionString = _
                "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & pb_sFillName & ";" & _
                "Jet OLEDB:Database Password=<DB_PASSWORD>;"
            ' Appending the Boolean True makes the text "...WHERE ExistCode=True", which the Jet
            ' engine reads as a Boolean literal.
            wSql_Hensyu = "SELECT ExistName FROM ExistIndex WHERE ExistCode=" & True
            MainAdapter = New OleDbDataAdapter(wSql_Hensyu, MainConn)
            MainAdapter.Fill(wDataSet_Hensyu, "t_MainIndex_HEN")
            wDataTable = wDataSet_Hensyu.Tables("t_MainIndex_HEN")
            wRowCount = wDataTable.Rows.Count
            ' With no matching row, the message is assigned as the function value and GoTo skips
            ' to the end, so that message is returned.
            If wRowCount = 0 Then
                wStrError = "ExistIndexにレコードがありません。"
                Set_Hensyu_Exist_String = wStrError
                GoTo END1
            Else
                wDataRow = wDataTable.Rows(0)
                ' Only the first column of the first matching row is kept. Any further rows are
                ' ignored.
                pv_sHensyu_Exist = wDataRow.Item(0)
            End If
            MainConn.Close()
            Return wStrError
        Catch ex As System.Exception
            ' Exceptions are only reported. The function value stays unset, so the caller gets
            ' Nothing.
            MsgBox(Err.Number & ":" & Err.Description)
        End Try
END1:
    End Function

    Private Sub MenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        ' Close raises Closed, which releases the mutex, and then End ends the process at once.
        Me.Close()
        End
    End Sub

    Private Sub MenuFOpenPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenPDF.Click
        ' The four open-file menus differ only in their filter and in the subfolder name added to
        ' the start directory.
        OpenDir("PDFファイル(*.PDF)|" & "*.pdf", "PDF")
    End Sub

    Private Sub MenuFOpenWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenWord.Click
        OpenDir("Wordファイル(*.DOC)|" & "*.doc", "Word")
    End Sub

    Private Sub MenuFOpenIchitaro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenIchitaro.Click
        OpenDir("一太郎ファイル(*.JTD)|" & "*.jtd", "Ichitaro")
    End Sub

    Private Sub MenuFOpenText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenText.Click
        OpenDir("テキストファイル(*.TXT)|" & "*.TXT", "TXT")
    End Sub

    Private Sub OpenDir(ByVal sFilter As String, ByVal sKind As String)
        Dim ret As System.Windows.Forms.DialogResult
        Dim strFirstDir As String
        ' The start folder is the highest-numbered non-empty entry in sDataDir, checked from 4
        ' down to 0. For example, if entry 4 is empty and entry 3 is "D", a PDF open starts in
        ' "D\PDF". If all five are empty, strFirstDir stays Nothing and the folder becomes "\"
        ' plus the kind.
        Try
            With OpenFileDialog1
                .Filter = sFilter
                'ファイルの種類を表示
                '初期表示ディレクトリを指定
                If strctMySubject.sDataDir(4) <> "" Then
                    strFirstDir = strctMySubject.sDataDir(4)
                ElseIf strctMySubject.sDataDir(3) <> "" Then
                    strFirstDir = strctMySubject.sDataDir(3)
                ElseIf strctMySubject.sDataDir(2) <> "" Then
                    strFirstDir = strctMySubject.sDataDir(2)
                ElseIf strctMySubject.sDataDir(1) <> "" Then
                    strFirstDir = strctMySubject.sDataDir(1)
                ElseIf strctMySubject.sDataDir(0) <> "" Then
                    strFirstDir = strctMySubject.sDataDir(0)
                End If
                .InitialDirectory = strFirstDir & "\" & sKind
                'ダイアログを表示する
                ret = .ShowDialog()
                If ret = Windows.Forms.DialogResult.OK Then
                    ' The chosen file is handed to the shell, which opens it with whatever program
                    ' is associated with it. It is not read here.
                    System.Diagnostics.Process.Start(OpenFileDialog1.FileName)
                End If
            End With
        Catch exc As System.Exception
            MessageBox.Show("(OpenDir)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuFOpenLib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenLib.Click
        Dim ret As System.Windows.Forms.DialogResult
        Try
            With OpenFileDialog1
                ' Any file type is allowed. The dialog starts in the Utilities folder under the
                ' install directory, using the same trailing-backslash handling as the database
                ' path.
                .Filter = "すべてのファイル(*.*)|" & "*.*"
                'ファイルの種類を表示
                '初期表示ディレクトリを指定
                If Strings.Right(strctMySubject.sInitInstallDir, 1) = "\" Then
                    .InitialDirectory = strctMySubject.sInitInstallDir & "Utilities"
                Else
                    .InitialDirectory = strctMySubject.sInitInstallDir & "\Utilities"
                End If
                'ダイアログを表示する
                ret = .ShowDialog()
                If ret = Windows.Forms.DialogResult.OK Then
                    System.Diagnostics.Process.Start(OpenFileDialog1.FileName)
                End If
            End With
        Catch exc As System.Exception
            MessageBox.Show("(OpenDir)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuEEditPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEEditPDF.Click
        ' GetMaxRow must report at least one row before the selected record is passed to a viewer,
        ' so an empty grid does nothing.
        If GetMaxRow(dgResult) > 0 Then
            DispFile("PDF", dgResult)
        End If
    End Sub

    Private Sub MenuEEditText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEEditText.Click
        If GetMaxRow(dgResult) > 0 Then
            DispTxtFile(dgResult)
        End If
    End Sub

    Private Sub MenuEEditDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEEditDoc.Click
        If GetMaxRow(dgResult) > 0 Then
            ' The False argument asks DispWpFile for the selected question only, not all
            ' questions.
            DispWpFile(False, dgResult)
        End If
    End Sub

    Private Sub MenuTMakeTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTMakeTest.Click
        OpenMakeTest()
    End Sub

    Private Sub MenuTAddTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTAddTest.Click
        PutTray_All()
    End Sub

    Private Sub MenuTInstData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTInstData.Click
        Dim strTool As String
        Try
            ' Only OK goes on. Cancel, or closing the box, leaves the program running.
            Select Case MessageBox.Show("問題のインストールを行うためには一度プログラムを終了します。", "メッセージ", MessageBoxButtons.OKCancel)
                Case DialogResult.OK
                    Try
                        If Strings.Right(strctMySubject.sInstallDirMain, 1) = "\" Then
                            strTool = strctMySubject.sInstallDirMain & "XamCopyTool.exe"
                        Else
                            strTool = strctMySubject.sInstallDirMain & "\XamCopyTool.exe"
                        End If
                        ' If the copy tool cannot be started, the inner Catch shows "not found"
                        ' and the program stays open. If it does start, this instance closes and
                        ' ends so the tool can run without it.
                        System.Diagnostics.Process.Start(strTool)
                        Me.Close()
                        End
                    Catch exc As System.Exception
                        MessageBox.Show("コピーツールが見つかりません", "エラー")
                    End Try
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        Catch exc As System.Exception
            MessageBox.Show("(MenuTInstData_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuTHistoryExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTHistoryExp.Click
        Dim ret As String
        Try
            With SaveFileDialog1
                .RestoreDirectory = True
                .OverwritePrompt = True
                .Filter = "ＣＳＶファイル(*.csv)|*.csv"
                .FilterIndex = 1
                'ダイアログを表示する
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The extension check ignores case, so "a.CSV" and "a.csv" both pass. Any
                    ' other extension is refused before anything is written.
                    If Path.GetExtension(.FileName).ToLower = ".csv" Then
                        Me.Cursor = Cursors.WaitCursor
                        ret = Export_His_CSV(.FileName)
                        Me.Cursor = Cursors.Default
                        If ret <> "" Then
                            MessageBox.Show(ret, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Else
                        MessageBox.Show("拡張子はCSVにしてください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End With
        Catch exc As System.Exception
            MessageBox.Show("(MenuTHistoryExp_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuTHistoryInp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTHistoryInp.Click
        Dim ret As String
        Try
            With OpenFileDialog1
                .CheckFileExists = True
                '存在しないファイルが指定された時に警告メッセージを表示するかを指定
                .RestoreDirectory = True
                '閉じる前にカレントディレクトリを復元する
                .ReadOnlyChecked = True
                '読み取り専用ファイルとして開くデフォルト設定にする
                .ShowReadOnly = True
                '読み取り専用ファイルとして開くチェックボックスを表示する
                .Filter = "CSVファイル(*.CSV)|*.CSV"
                .FilterIndex = 2
                'ダイアログを表示する
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Path.GetExtension(.FileName).ToLower = ".csv" Then
                        Me.Cursor = Cursors.WaitCursor
                        ' Inport_His_CSV follows the same contract as the export: it returns "" on
                        ' success or an error message.
                        ret = Inport_His_CSV(.FileName)
                        Me.Cursor = Cursors.Default
                        If ret <> "" Then
                            MessageBox.Show(ret, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ' The tree is rebuilt even when the import reports an error, so it
                            ' matches whatever history is now loaded.
                            SetHistoryTree()
                            Exit Sub
                        End If
                    Else
                        MessageBox.Show("CSVファイルを指定してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End With
            ' This point is also reached when the dialog is cancelled, so the tree is rebuilt then
            ' too.
            SetHistoryTree()
        Catch exc As System.Exception
            MessageBox.Show("(MenuTHistoryInp_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuTWebUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTWebUpdate.Click
        Dim strTool As String
        Try
            ' Three checks guard the update: a user ID is present, a key is present, and
            ' Generate(user ID) matches the stored key. Any failure shows the same message and
            ' stops.
            If Trim(strctMySubject.sUserID) = "" Then
                MessageBox.Show("ユーザー登録をすませてから実行してください", "メッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Trim(strctMySubject.sRegKey) = "" Then
                MessageBox.Show("ユーザー登録をすませてから実行してください", "メッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Generate(strctMySubject.sUserID) <> strctMySubject.sRegKey Then
                MessageBox.Show("ユーザー登録をすませてから実行してください", "メッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' A key that does not match clears both stored registration values, so the user
                ' has to register again.
                WriteRegistInfo("", "")
                Exit Sub
            End If
            Select Case MessageBox.Show("Webアップデートを行うため、Xam2004を終了します。", "メッセージ", MessageBoxButtons.OKCancel)
                Case DialogResult.OK
                    Try
                        If Strings.Right(strctMySubject.sInitInstallDir, 1) = "\" Then
                            ' The updater's file name carries the subject code. For example, code
                            ' "M" gives "WebUpdateM.exe" in the install directory.
                            strTool = strctMySubject.sInitInstallDir & "WebUpdate" & strctMySubject.sSubjectCode & ".exe"
                        Else
                            strTool = strctMySubject.sInitInstallDir & "\WebUpdate" & strctMySubject.sSubjectCode & ".exe"
                        End If
                        System.Diagnostics.Process.Start(strTool)
                        Me.Close()
                    Catch exc As System.Exception
                        MessageBox.Show("Webアップデートプログラムが見つかりません", "エラー")
                    End Try
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        Catch exc As System.Exception
            MessageBox.Show("(MenuTWebUpdate_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuHAtFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHAtFirst.Click
        Try
            Dim sMonitor As String
            ' The inner Try reports a missing or unopenable help page with a specific message. The
            ' outer one catches anything else.
            Try
                If Strings.Right(strctMySubject.sInstallDirMain, 1) = "\" Then
                    sMonitor = strctMySubject.sInstallDirMain & "HtmlFiles\first.htm"
                Else
                    sMonitor = strctMySubject.sInstallDirMain & "\HtmlFiles\first.htm"
                End If
                System.Diagnostics.Process.Start(sMonitor)
            Catch exc As System.Exception
                MessageBox.Show("はじめにファイル(first.htm)が見つかりません", "エラー")
            End Try
        Catch ex As Exception
            MessageBox.Show("(btnFirst_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub MenuHTut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHTut.Click
        Try
            Dim sMonitor As String
            Try
                ' The tutorial index is opened through the shell in the same way as the
                ' first-steps page, with the same separator handling.
                If Strings.Right(strctMySubject.sInstallDirMain, 1) = "\" Then
                    sMonitor = strctMySubject.sInstallDirMain & "HtmlFiles\tutorial\index.htm"
                Else
                    sMonitor = strctMySubject.sInstallDirMain & "\HtmlFiles\tutorial\index.htm"
                End If
                System.Diagnostics.Process.Start(sMonitor)
            Catch exc As System.Exception
                MessageBox.Show("操作方法が見つかりません", "エラー")
            End Try
        Catch ex As Exception
            MessageBox.Show("(btnPDFManual_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

End Class
