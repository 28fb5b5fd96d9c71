' Shared state and helpers for a question-search program backed by a password-protected Jet
' database whose file path is held in pb_sFillName. A SELECT is kept as four public parts. InitSQL
' sets all four. Each MakeJoken method appends one condition to pb_sWhere and calls MakeBaseSQL,
' which rebuilds pb_sSql and stores it in a history array indexed from pb_iSiborikomiSelectNum;
' GetRecords then runs a statement and binds the rows to a DataGrid. Test-creation history in the
' TestLogIndex table can be read, renamed, deleted, exported to CSV and imported again with fresh
' keys. Per-subject settings are loaded from the registry by Set_SubjectCode into strctSubject and
' strctMySubject, shown in a dialog by SetOption, and saved back by WriteRegistry through a
' SET_OPTION bundle of that dialog's controls.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO
Imports Microsoft
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Data.OleDb
Module mdlCommon

    '共通------------------------------
    Public pb_sField As String              'データグリッドに関係する変数
    ''' <summary>
    ''' pb_sField, pb_sFrom, pb_sWhere and pb_sOrder are the four parts that MakeBaseSQL joins into
    ''' pb_sSql. InitSQL assigns all four; the MakeJoken methods only ever extend pb_sWhere.
    ''' </summary>
    Public pb_sFrom As String
    ''' <summary>
    ''' An empty value means no condition. Each MakeJoken method adds " AND " only when the value is
    ''' non-empty, so the first condition never starts with AND. SetWhereHistory replaces the whole
    ''' value with the WHERE text cut out of a stored statement.
    ''' </summary>
    Public pb_sWhere As String
    Public pb_sOrder As String
    ''' <summary>
    ''' Rebuilt from the four parts by MakeBaseSQL, or taken back from the history array by
    ''' ReturnSQL_History.
    ''' </summary>
    Public pb_sSql As String              'データグリッドに表示するために作成するＳＱＬ文
    ''' <summary>
    ''' Grown with ReDim Preserve by AddSQL_History. The slot written is always one past
    ''' pb_iSiborikomiSelectNum, so that ReDim also drops every entry beyond the slot.
    ''' </summary>
    Public pb_sSqlHistory() As String     'SQLの履歴
    ''' <summary>
    ''' Index of the last written history slot. InitSQL resets it to -1, and AddSQL_History sets it
    ''' to pb_iSiborikomiSelectNum + 1.
    ''' </summary>
    Public pb_iSqlHistoryNum As Integer 'SQL履歴の数

    ''' <summary>
    ''' Set only by the first GetRecords call that succeeds, through that function's static counter,
    ''' and rebound by SetInitData. Because it refers to the same DataSet the grid showed, edits
    ''' made to that first result stay in it.
    ''' </summary>
    Public pb_dtSet As DataSet       '検索取得データを格納

    Public pb_sTblLinkData(,) As String
    Public pb_bChgValFlg As Boolean
    ''' <summary>
    ''' Whatever its label says, this is also the Data Source of every Jet connection string built
    ''' here, so it must hold the database file path before any query runs.
    ''' </summary>
    Public pb_sFillName As String           'DataAdapter.Fill()の2番目のパラメータ

    ''' <summary>
    ''' Passed as the Jet database password in each connection string in this module.
    ''' </summary>
    Public Const pb_csPasswd As String = "<DB_PASSWORD>"
    ''' <summary>
    ''' Name of the DataTable that query results are filled into and that the grid binds to as its
    ''' DataMember. The MAX lookups and GetFileNo reuse the same name in their own local DataSets.
    ''' </summary>
    Public Const pb_csDT_MainIndex As String = "t_MainIndex"
    ''' <summary>
    ''' Index 23 is the last alias in pv_sTbl1MappingName; InitSQL fills that column with a single
    ''' space for every row.
    ''' </summary>
    Public Const pb_ciKensakuJokenColNum As Integer = 23 '検索結果表示用クエリーの場合の検索条件の列番号
    ''' <summary>
    ''' Root key for all reads and writes of settings. Subject keys sit below it as "\&lt;English
    ''' subject name&gt;", and registration data sits under "\&lt;name&gt;\INFO". The 2002 and 2003
    ''' paths are only read, by Take2002_2003DataDir.
    ''' </summary>
    Private Const pv_csRegPath As String = "SOFTWARE\LANRILOR\XAM2004"        'レジストリアクセス2004年度
    Private Const pv_csRegPath_2003 As String = "SOFTWARE\LANRILOR\XAM2003"   '2003年度
    Private Const pv_csRegPath_2002 As String = "SOFTWARE\LANRILOR\XAM2002"   '2002年度
    Private Const pv_csYear As String = "04" 'データの年度
    ''' <summary>
    ''' String tags that GetRegValue and SetRegValue use to choose the registry hive; any other tag
    ''' shows a message and abandons that access.
    ''' </summary>
    Private Const pv_csHKEY_CURRENT_USER As String = "HKEY_CURRENT_USER"
    Private Const pv_csHKEY_LOCAL_MACHINE As String = "HKEY_LOCAL_MACHINE"

    ''' <summary>
    ''' Read once from the InstallDirMain value by ReadRegistry; each subject entry also receives
    ''' the same value in sInstallDirMain.
    ''' </summary>
    Private pv_sInitInstallDirMain As String '初期設定インストールルート

    ''' <summary>
    ''' Set True at the start of WriteRegistry and set False when a non-empty data-folder path fails
    ''' its existence check, in which case that folder is not saved.
    ''' </summary>
    Public pb_bOptionSet_Success As Boolean '設定の保存に成功したか

    '変数===========================================================================
    Public pb_iSiborikomiSelectNum As Integer = -1 'デフォルト値(-1)
    '================================================================================

    '定数===========================================================================
    Public pv_sTbl1MappingName() As String = New String() {"ﾁｪｯｸ", "問題ｺｰﾄﾞ", "年度", "国公私セ", "県名", "大学", "学部学科", "日程", "編集あり", "解答あり", "分類１", "分類２", "分類３", "分類４", "分類５", "分類６", "分類７", "分類８", "難易度", "解答方式", "メモ", "FileID", "DaimonID", "検索条件"}
    ''' <summary>
    ''' Alternate column titles with 19 names: FileID, メモ and 検索条件 come before the eight
    ''' classification columns here.
    ''' </summary>
    Public pv_sTbl2MappingName() As String = New String() {"ﾁｪｯｸ", "問題ｺｰﾄﾞ", "年度", "国公私セ", "県名", "大学", "学部学科", "日程", "FileID", "メモ", "検索条件", "分類１", "分類２", "分類３", "分類４", "分類５", "分類６", "分類７", "分類８"}
    ''' <summary>
    ''' Sizes strctSubject and bounds the loops in Set_SubjectCode and ReadRegistry, so it must not
    ''' exceed the ten entries in Set_SubjectCode's code and name arrays.
    ''' </summary>
    Private pv_ciSubjectNum As Integer = 10             'Xam科目数

    'ブックマーク
    Public pv_csBookMarkDocA() As String = New String() {"【１】", "【２】", "【３】", "【４】", "【５】", "【６】", "【７】", "【８】", "【９】", "【１０】", "【１１】", "【１２】", "【１３】", "【１４】", "【１５】", "【１６】", "【１７】", "【１８】", "【１９】", "【２０】"}
    ''' <summary>
    ''' Arabic-numbered (A) and kanji-numbered (J) labels for question and answer parts 1 to 20.
    ''' Twenty labels per set matches the limit of twenty stated in pb_csMsg_06 and pb_csMsg_11.
    ''' </summary>
    Public pv_csBookMarkAnsA() As String = New String() {"【解答１】", "【解答２】", "【解答３】", "【解答４】", "【解答５】", "【解答６】", "【解答７】", "【解答８】", "【解答９】", "【解答１０】", "【解答１１】", "【解答１２】", "【解答１３】", "【解答１４】", "【解答１５】", "【解答１６】", "【解答１７】", "【解答１８】", "【解答１９】", "【解答２０】"}
    Public pv_csBookMarkDocJ() As String = New String() {"【一】", "【二】", "【三】", "【四】", "【五】", "【六】", "【七】", "【八】", "【九】", "【十】", "【十一】", "【十二】", "【十三】", "【十四】", "【十五】", "【十六】", "【十七】", "【十八】", "【十九】", "【二十】"}
    Public pv_csBookMarkAnsJ() As String = New String() {"【解答一】", "【解答二】", "【解答三】", "【解答四】", "【解答五】", "【解答六】", "【解答七】", "【解答八】", "【解答九】", "【解答十】", "【解答十一】", "【解答十二】", "【解答十三】", "【解答十四】", "【解答十五】", "【解答十六】", "【解答十七】", "【解答十八】", "【解答十九】", "【解答二十】"}
    Public pv_csBookMark_2004() As String = New String() {"【問題】", "【解答】"}
    '================================================================================

    '共通定数-------------------------
    Public Const pb_csTtl_01 As String = "エラー"
    ''' <summary>
    ''' Used as the caption of the data-folder and application-check warnings in WriteRegistry.
    ''' </summary>
    Public Const pb_csTtl_02 As String = "エラー"
    Public Const pb_csTtl_03 As String = "メッセージ"

    Public Const pb_csMsg_01 As String = "該当するデータが１件もありません"
    Public Const pb_csMsg_02 As String = "作成する問題をテストトレイに追加してください"
    Public Const pb_csMsg_03 As String = "チェックが１つもつけられていません"
    Public Const pb_csMsg_04 As String = "テンプレートファイルが存在しません"
    Public Const pb_csMsg_05 As String = "ドキュメントファイルが存在しません"
    Public Const pb_csMsg_06 As String = "チェックの数が２０件を超えています。"
    Public Const pb_csMsg_07 As String = "チェック処理する行が多すぎます"
    Public Const pb_csMsg_08 As String = "履歴の削除に失敗しました"
    Public Const pb_csMsg_09 As String = "指定されたファイルが存在しません"
    Public Const pb_csMsg_10 As String = "Acrobat Readerがインストールされていません。"
    Public Const pb_csMsg_11 As String = "１度にテスト作成できるのは２０までです。"
    Public Const pb_csMsg_12 As String = "編集なしの問題はテストトレイに入れられません"
    Public Const pb_csMsg_13 As String = "編集なしの問題がふくまれています。これをテストトレイにいれることはできませんでした"
    Public Const pb_csMsg_14 As String = "名前の長さが０です。"
    Public Const pb_csMsg_15 As String = "ユーザー登録をすませてから実行してください"
    Public Const pb_csMsg_16 As String = "ブックマークが見つかりません"
    Public Const pb_csMsg_17 As String = "設定したデータフォルダは存在しません"
    Public Const pb_csMsg_18 As String = "セットアップされていない年度のデータはトレイに入れることはできません"
    ''' <summary>
    ''' A suffix, shown after an application name when WriteRegistry cannot create that
    ''' application's automation object.
    ''' </summary>
    Public Const pb_csMsg_19 As String = "が正常にインストールされていません。"

    '定数---------------------------------------------------------------------------
    'stuctureの宣言

    Public Structure SET_OPTION
        ''' <summary>
        ''' SET_OPTION carries references to the settings dialog's controls, so that SetOption can
        ''' load them from strctMySubject and WriteRegistry can save them. rdoAuto and txtDir2004
        ''' may be Nothing, and both methods check them before use; the other four folder text boxes
        ''' are read only when txtDir2004 is present.
        ''' </summary>
        Dim rdoWord As System.Windows.Forms.RadioButton
        Dim rdoIchitaro As System.Windows.Forms.RadioButton
        Dim lboxSelectFormat As System.Windows.Forms.ListBox
        Dim rdoKougo As System.Windows.Forms.RadioButton
        Dim rdoBetubetu As System.Windows.Forms.RadioButton
        Dim rdoMondaiOnly As System.Windows.Forms.RadioButton
        Dim rdoKaitouOnly As System.Windows.Forms.RadioButton
        Dim chkHistory As System.Windows.Forms.CheckBox
        Dim chkOPutFileNo As System.Windows.Forms.CheckBox
        Dim chkOPutNendo As System.Windows.Forms.CheckBox
        Dim chkOPutNittei As System.Windows.Forms.CheckBox
        Dim chkOPutMemo As System.Windows.Forms.CheckBox
        Dim chkOPutJoken As System.Windows.Forms.CheckBox
        Dim chkOPutBunrui As System.Windows.Forms.CheckBox
        Dim chkOPutBikou As System.Windows.Forms.CheckBox
        Dim chk2000 As System.Windows.Forms.CheckBox
        Dim chk2001 As System.Windows.Forms.CheckBox
        Dim chk2002 As System.Windows.Forms.CheckBox
        Dim chk2003 As System.Windows.Forms.CheckBox
        Dim chk2004 As System.Windows.Forms.CheckBox
        Dim rdoPreDspON As System.Windows.Forms.RadioButton
        Dim rdoPreDspOFF As System.Windows.Forms.RadioButton
        Dim rdoAuto As System.Windows.Forms.RadioButton
        Dim rdoManual As System.Windows.Forms.RadioButton
        Dim txtDir2004 As System.Windows.Forms.TextBox
        Dim txtDir2003 As System.Windows.Forms.TextBox
        Dim txtDir2002 As System.Windows.Forms.TextBox
        Dim txtDir2001 As System.Windows.Forms.TextBox
        Dim txtDir2000 As System.Windows.Forms.TextBox
    End Structure

    ''' <summary>
    ''' One update-log record; the array strctUpdateLog holds a list of them.
    ''' </summary>
    Public Structure UPDATE_LOG
        Dim iID As Integer
        Dim dDate As Date
        Dim sFileName As String
        Dim dUpdDate As Date
        Dim sText As String
    End Structure

    ''' <summary>
    ''' One TestLogIndex row. GetAllHistory fills every field except sMemo from columns 0 to 14,
    ''' skipping TestMemo at column 10. divideHistoryData fills every field including sMemo from a
    ''' CSV line. AddTestLogIndex writes all fifteen back. sMondaiNo is declared as an Integer.
    ''' </summary>
    Public Structure HISTORYINDEX
        Public iTestKey As Integer
        Public iTestID As Integer
        Public dateDate As Date
        Public sFileNo As String
        Public sNendoCode As String
        Public sDaigakumei As String
        Public sNitteiHoushiki As String
        Public sGakubuGakka As String
        Public sMondaiNo As Integer
        Public sFindItems As String
        Public sDaimonNo As String
        Public sKousyuName As String
        Public sPrefName As String
        Public sSetName As String
        '以下は2004検索結果のための追加項目（検索結果表示もここにいれる)
        Public sBunrui() As String
        Public sMemo As String
        Public sFileID As String
        Public sErrMsg As String
        '-------------------------------------------------
    End Structure

    ''' <summary>
    ''' Per-subject settings loaded by ReadRegistry: install paths, data folders and registration
    ''' details come from HKEY_LOCAL_MACHINE, and user preferences come from HKEY_CURRENT_USER.
    ''' </summary>
    Public Structure SUBJECT
        Dim sSubjectCode As String               '科目コード
        Dim sSubjectNameEN As String             '科目名英文
        Dim sSubjectNameJP As String             '科目名日本語
        Dim sInstallDirMain As String            'インストールルート
        Dim sInitInstallDir As String            '初期設定インストール
        Dim sInitTempDir As String               '初期Template概要設定
        Dim sInitTempDrive As String             '初期Templateドライブ設定
        ''' <summary>
        ''' Five entries, indexes 0 to 4, for the years 2000 to 2004, read from registry values
        ''' DataDir00 to DataDir04. An entry is set to an empty string when its folder does not
        ''' exist.
        ''' </summary>
        Dim sDataDir() As String                 '問題データルート
        '-------------------------------------------------------------
        '2003.06.01追加
        Dim sSourceDir As String                 '問題データ「source」
        Dim sDefTemplate As String               'デフォルトテンプレート
        Dim sZenbunKensakuPreView As String      '全文検索画面インデックス表示
        Dim sInstallFlag As String               '初期設定インストール済フラグ
        ''' <summary>
        ''' Each flag defaults to True when its SelectNN registry value is missing. InitSQL adds a
        ''' year filter only when at least one of the five flags is False.
        ''' </summary>
        Dim b2000 As Boolean                     '年度選択
        Dim b2001 As Boolean                     '年度選択
        Dim b2002 As Boolean                     '年度選択
        Dim b2003 As Boolean                     '年度選択
        Dim b2004 As Boolean                     '年度選択
        Dim sTestMakeOption As String            '問題作成方法デフォルト
        Dim sTestMakeHistory As String           '作成履歴を残す
        ''' <summary>
        ''' 0 to 3, in the order of the four order radio buttons that WriteRegistry saves and
        ''' SetOption restores.
        ''' </summary>
        Dim iTestMakeOrder As Integer            '問題作成順
        ''' <summary>
        ''' A flag string of '0' and '1' characters, eight long as written by WriteRegistry;
        ''' SetOption reads the first seven characters.
        ''' </summary>
        Dim sTestOutPutInfo As String            'テスト作成情報出力付加
        Dim sInitWpApp As String                 '初期設定
        ''' <summary>
        ''' The value "admin" enables saving data folders in WriteRegistry and copying them in
        ''' Take2002_2003DataDir. SetOption replaces Nothing with "normal".
        ''' </summary>
        Dim sUserLevel As String                 'ユーザーレベル格納用
        '-----------------------------------------------------------
        '2004.01.15追加
        Dim sCompanyName As String                               '購入先会社名
        Dim sProductName As String                               '製品名
        Dim sProductVersion As String                            '製品バージョン
        Dim sUserName As String                                  '購入者名
        Dim sUserID As String                                    'ユーザーID
        Dim sRegKey As String                                    '登録キー
        '-----------------------------------------------------------
    End Structure

    ''' <summary>
    ''' Ten entries, in the order of Set_SubjectCode's code arrays.
    ''' </summary>
    Public strctSubject() As SUBJECT      'MyExamの各科目の情報を格納
    ''' <summary>
    ''' A copy of the "G" entry, made by ReadRegistry. The dialog and saving code reads this copy,
    ''' so changes to its plain fields do not reach strctSubject.
    ''' </summary>
    Public strctMySubject As SUBJECT      'ログインした科目の情報を格納
    Public strctUpdateLog() As UPDATE_LOG  'Updateログデータを格納
    '-----------------------------------------------

    '効果音関連-------------------------------------------------------------------------------------
    '検索呼出
    Public Const pb_csSound_Kensaku As String = "Click4.wav"
    '問題作成時
    Public Const pb_csSound_Accident As String = "Accident.wav"
    'ボタン
    Public Const pb_csSound_BtnClick As String = "Type.wav"

    ''' <summary>
    ''' Plays a sound file only if Dir finds it. Exceptions thrown during playback are caught and
    ''' ignored, so playback problems do not reach the caller.
    ''' </summary>
    Public Sub Sound(ByVal sFileName As String)
        Dim clsSound As New SoundClass

        ' Dir returns an empty string when no file matches. It also resets the shared Dir
        ' enumeration that SetPaperSizeList relies on.
        If Dir(sFileName) = "" Then
            Exit Sub
        End If

        Try
            clsSound.PlaySoundFile(sFileName)
        Catch ex As Exception

        End Try
    End Sub
    '--------------------------------------------------------------------------------------------------


    Public Function GetRecords(ByRef DataGrid As DataGrid, ByVal sSql As String) As Integer
        ' Runs sSql, sets column 0 of every row to False, binds the result to the grid and returns
        ' the row count. Column 0 is the NULL check-box column that InitSQL defines. On error it
        ' shows the error number and text, and the Integer result stays at 0.
        Dim cn As New OleDbConnection           'コネクションオブジェクト
        Dim ds As New DataSet("DS_RESULT")
        ' Static, so the count lasts for the whole program run and is not reset per call; it rises
        ' only after a query succeeds.
        Static iCallCount As Integer = 0

        Dim dtRET As DataTable
        Dim intMainIndexRows As Integer
        Dim i As Integer
        Dim da As OleDbDataAdapter
        Try
            '2000/11/6テスト追加
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & "Jet OLEDB:Database Password=" & pb_csPasswd & ";"
            '-------------------------------------------------------------------

            da = New OleDbDataAdapter(sSql, cn)
            ' Fill opens and closes a closed connection by itself, which is why cn is never opened
            ' explicitly here.
            da.Fill(ds, pb_csDT_MainIndex)

            ' Only the first call that gets this far stores its DataSet. Later narrowed results do
            ' not replace pb_dtSet, so SetInitData returns the grid to that first result.
            If iCallCount = 0 Then
                '再描画のために取得したデータセットを保持
                pb_dtSet = ds
            End If
            dtRET = ds.Tables(pb_csDT_MainIndex)
            intMainIndexRows = dtRET.Rows.Count
            If intMainIndexRows > 0 Then
                For i = 0 To intMainIndexRows - 1
                    ' The column comes back as NULL from "NULL AS ﾁｪｯｸ". Writing False gives each
                    ' check box a defined unchecked value before the grid shows it.
                    dtRET.Rows(i)(0) = False
                Next
                'データグリッド表示
                ' When no row is found the grid keeps its previous binding, and only the returned
                ' 0 tells the caller.
                DataGrid.SetDataBinding(ds, pb_csDT_MainIndex)
                ' Set after binding: Mono's DataGrid throws on a current cell before its first rows.
                DataGrid.CurrentCell = New DataGridCell(0, 0)
            End If

            '追加2000/11/6
            cn.Close()
            '---------------------

            iCallCount = iCallCount + 1

            GetRecords = intMainIndexRows

        Catch eT As Exception
            ' In a Catch block, Err.Number and Err.Description reflect the caught exception. The
            ' function then returns its default of 0.
            MsgBox(Err.Number & ":" & Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Rebinds the grid to the DataSet kept by the first GetRecords call and returns its row count
    ''' without querying again. If GetRecords has never succeeded, pb_dtSet is Nothing; the error
    ''' branch then shows a message and returns 0.
    ''' </summary>
    Public Function SetInitData(ByRef DataGrid As DataGrid) As Integer
        Try

            Dim dtRET As DataTable
            Dim intMainIndexRows As Integer

            dtRET = pb_dtSet.Tables(pb_csDT_MainIndex)
            intMainIndexRows = dtRET.Rows.Count
            DataGrid.SetDataBinding(pb_dtSet, pb_csDT_MainIndex)
            SetInitData = intMainIndexRows
        Catch eT As Exception
            MsgBox(Err.Number & ":" & Err.Description)
        End Try
    End Function

    'テーブルに蓄積して表示するSQLの作成
    Private Sub MakeBaseSQL()
        ' Example: with pb_sWhere "(MainIndex.NendoCode = 2004 )" and pb_sOrder "FileID,DaimonID",
        ' the result is "SELECT … FROM 検索結果表示用クエリ WHERE (…) ORDER BY FileID,DaimonID". An empty
        ' where or order part is left out together with its keyword.
        pb_sSql = "SELECT " & pb_sField & " FROM " & pb_sFrom
        If pb_sWhere <> "" Then
            pb_sSql = pb_sSql & " WHERE " & pb_sWhere
        End If
        If pb_sOrder <> "" Then
            pb_sSql = pb_sSql & " ORDER BY " & pb_sOrder
        End If

        'SQLの履歴を記録
        AddSQL_History()
    End Sub


    ''' <summary>
    ''' Resets the search to its base state. It sets the 24 column aliases, the FROM query, a year
    ''' filter taken from strctMySubject's b2000 to b2004, and the sort, then builds pb_sSql and
    ''' records it in the history. strctMySubject must be loaded by Set_SubjectCode before this
    ''' runs.
    ''' </summary>
    Public Sub InitSQL()

        Dim bPrevAdd As Boolean = False                              '以前に追加されたかを調べる
        Dim iYear As Integer = 7
        Dim strYear As String

        strYear = Right("0" & CStr(iYear), 2)

        ' Only this counter is reset here. The history slot written next still depends on
        ' pb_iSiborikomiSelectNum, which keeps its current value.
        pb_iSqlHistoryNum = -1

        '検索結果の一行目の１列目にチェックボックス列を作る
        pb_sField = "NULL AS " & pv_sTbl1MappingName(0) & ","

        ' Aliases are taken from pv_sTbl1MappingName by position, so the order of these lines
        ' fixes the column order of the result, and indexes 1 to 22 must stay in step with that
        ' array.
        pb_sField = pb_sField & "MainIndex.DaimonNo AS " & pv_sTbl1MappingName(1) & ","
        pb_sField = pb_sField & "MainIndex.NendoCode AS " & pv_sTbl1MappingName(2) & ","
        pb_sField = pb_sField & "KousyuIndex.KousyuName AS " & pv_sTbl1MappingName(3) & ","
        pb_sField = pb_sField & "PrefIndex.PrefName AS " & pv_sTbl1MappingName(4) & ","
        pb_sField = pb_sField & "UnivIndex.UnivName AS " & pv_sTbl1MappingName(5) & ","
        pb_sField = pb_sField & "FileIndex.GakubuInfo AS " & pv_sTbl1MappingName(6) & ","
        pb_sField = pb_sField & "FileIndex.NitteiInfo AS " & pv_sTbl1MappingName(7) & ","

        ' The suffixed names such as ExistIndex_1 and BunruiIndex_1 to _7 must exist as sources in
        ' the query named in pb_sFrom, or the statement fails when GetRecords runs it.
        pb_sField = pb_sField & "ExistIndex.ExistName AS " & pv_sTbl1MappingName(8) & ","
        pb_sField = pb_sField & "ExistIndex_1.ExistName AS " & pv_sTbl1MappingName(9) & ","
        pb_sField = pb_sField & "BunruiIndex.bunruiName AS " & pv_sTbl1MappingName(10) & ","
        pb_sField = pb_sField & "BunruiIndex_1.bunruiName AS " & pv_sTbl1MappingName(11) & ","
        pb_sField = pb_sField & "BunruiIndex_2.bunruiName AS " & pv_sTbl1MappingName(12) & ","
        pb_sField = pb_sField & "BunruiIndex_3.bunruiName AS " & pv_sTbl1MappingName(13) & ","
        pb_sField = pb_sField & "BunruiIndex_4.bunruiName AS " & pv_sTbl1MappingName(14) & ","
        pb_sField = pb_sField & "BunruiIndex_5.bunruiName AS " & pv_sTbl1MappingName(15) & ","
        pb_sField = pb_sField & "BunruiIndex_6.bunruiName AS " & pv_sTbl1MappingName(16) & ","
        pb_sField = pb_sField & "BunruiIndex_7.bunruiName AS " & pv_sTbl1MappingName(17) & ","
        pb_sField = pb_sField & "NanidoIndex.NanidoName AS " & pv_sTbl1MappingName(18) & ","
        pb_sField = pb_sField & "KaihouIndex.KaihouName AS " & pv_sTbl1MappingName(19) & ","
        pb_sField = pb_sField & "MainIndex.MainMemo AS " & pv_sTbl1MappingName(20) & ","

        pb_sField = pb_sField & "MainIndex.FileID AS " & pv_sTbl1MappingName(21) & ","
        pb_sField = pb_sField & "MainIndex.DaimonID AS " & pv_sTbl1MappingName(22) & ","

        ' The last column is a constant one-space string, which gives each row a text column at
        ' index pb_ciKensakuJokenColNum.
        pb_sField = pb_sField & "' ' " & "AS " & pv_sTbl1MappingName(pb_ciKensakuJokenColNum)
        pb_sFrom = "検索結果表示用クエリ"

        '事前に年度全選択の場合例外処理(2000〜2004のWHEREを作らないでおくため)
        '年度が全部選択されていないときだけWHERE文を作る
        If Not strctMySubject.b2000 Or Not strctMySubject.b2001 Or Not strctMySubject.b2002 Or Not strctMySubject.b2003 Or Not strctMySubject.b2004 Then
            ' Reached when at least one year is unchecked. Example: with b2000 and b2003 True and
            ' the others False, the result is "( MainIndex.NendoCode = 2000  or
            ' MainIndex.NendoCode = 2003 )". With all five False the result is "()".
            pb_sWhere = "("
            '2000年チェック
            If strctMySubject.b2000 = True Then
                pb_sWhere = pb_sWhere & " MainIndex.NendoCode = 2000 "
                ' bPrevAdd tells each later year whether an " or " separator must come before its
                ' term, so the first selected year never gets a leading " or ".
                bPrevAdd = True
            End If
            '2001年チェック
            If strctMySubject.b2001 = True Then
                If bPrevAdd = True Then
                    pb_sWhere = pb_sWhere & " or "
                End If
                pb_sWhere = pb_sWhere & " MainIndex.NendoCode = 2001 "
                bPrevAdd = True
            End If
            '2002年チェック
            If strctMySubject.b2002 = True Then
                If bPrevAdd = True Then
                    pb_sWhere = pb_sWhere & " or "
                End If
                pb_sWhere = pb_sWhere & " MainIndex.NendoCode = 2002 "
                bPrevAdd = True
            End If
            '2003年チェック
            If strctMySubject.b2003 = True Then
                If bPrevAdd = True Then
                    pb_sWhere = pb_sWhere & " or "
                End If
                pb_sWhere = pb_sWhere & " MainIndex.NendoCode = 2003 "
                bPrevAdd = True
            End If
            '2004年チェック
            If strctMySubject.b2004 = True Then
                If bPrevAdd = True Then
                    pb_sWhere = pb_sWhere & " or "
                End If
                pb_sWhere = pb_sWhere & " MainIndex.NendoCode = 2004 "
                bPrevAdd = True
            End If
            pb_sWhere = pb_sWhere & ")"
        Else
            ' When every year is selected, a FileID<>0 condition takes the place of the year list.
            ' This keeps pb_sWhere non-empty, so later MakeJoken conditions join it with AND.
            pb_sWhere = "MainIndex.FileID<>0"
        End If
        ' FileID and DaimonID are also the alias names at positions 21 and 22 of the select list.
        pb_sOrder = "FileID,DaimonID"        'FileID、DaimonIDで昇順ソート

        Call MakeBaseSQL()
    End Sub

    '年度による絞り込み
    Public Sub MakeJokenNendo(ByVal iYear As Integer)
        ' Adds a year condition by comparing characters 5 and 6 of MainIndex.FileID with 2030
        ' minus iYear. Another case: iYear 2003 gives 27. The number is inserted without quotes.
        Dim iNendoCode As Integer

        ' Worked example: iYear 2004 gives 26, the fifth and sixth characters of its FileIDs.
        iNendoCode = 2030 - iYear

        ' This is the joining rule in every MakeJoken method: " AND " is added only when a
        ' condition already exists. After InitSQL a condition always exists, so each new condition
        ' narrows the previous ones.
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        pb_sWhere = pb_sWhere & "RIGHT(LEFT(MainIndex.FileID,6),2) = " & iNendoCode

        Call MakeBaseSQL()
    End Sub

    '校種による絞り込み
    Public Sub MakeJokenKousyu(ByVal iKousyuCode As Integer)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' The code is inserted as a bare number, so it is compared numerically with
        ' UnivIndex.KousyuCode.
        pb_sWhere = pb_sWhere & "UnivIndex.KousyuCode = " & iKousyuCode

        Call MakeBaseSQL()
    End Sub

    '編集あり、なしによる絞り込み
    '編集があればbYesNoをTrueにして引数にいれる、なければFalse
    Public Sub MakeJokenHensyuUmu(ByVal bYesNo As Boolean)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' Concatenating a Boolean produces the text True or False, so the SQL reads
        ' "MainIndex.DocExistCode = True". Jet accepts True and False as yes/no literals.
        pb_sWhere = pb_sWhere & "MainIndex.DocExistCode = " & bYesNo

        Call MakeBaseSQL()
    End Sub

    '解答作成ありなしによる絞り込み
    Public Sub MakeJokenKaitouUmu(ByVal bYesNo As Boolean)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' Uses the same Boolean-to-text rule as MakeJokenHensyuUmu, applied to AnsExistCode.
        pb_sWhere = pb_sWhere & "MainIndex.AnsExistCode = " & bYesNo

        Call MakeBaseSQL()
    End Sub

    'Memo作成ありなしによる絞り込み

    Public Sub MakeJokenMemoUmu(ByVal bYesNo As Boolean)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If

        ' With bYesNo True, the trimmed memo must be non-empty. With False, it must be empty after
        ' trimming or NULL. The ISNULL test is needed because comparing NULL with '' is not true
        ' in SQL, so a NULL memo would otherwise match neither branch.
        If bYesNo = True Then
            pb_sWhere = pb_sWhere & "TRIM(MainIndex.MainMemo)<>''"
        Else
            pb_sWhere = pb_sWhere & "(TRIM(MainIndex.MainMemo)='' OR ISNULL(MainIndex.MainMemo))"
        End If

        Call MakeBaseSQL()
    End Sub


    '難易度による絞込
    Public Sub MakeJokenNanido(ByVal iNanidoCode As Integer)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        pb_sWhere = pb_sWhere & "MainIndex.NanidoCode = " & iNanidoCode

        Call MakeBaseSQL()
    End Sub

    '解法による絞り込み
    '解法は番号別に作られている（複数可を考え)それをふまえて条件を作ること
    Public Sub MakeJokenKaitou(ByVal iKaihouCode As Integer)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' KaihouCode can hold several method digits in one number, so it is turned into text with
        ' STR and searched as a substring. Example: iKaihouCode 2 matches stored values 12 or 23,
        ' and 1 also matches 10.
        pb_sWhere = pb_sWhere & "STR(MainIndex.KaihouCode) LIKE '%" & iKaihouCode & "%'"

        Call MakeBaseSQL()
    End Sub

    '系統(学部)による絞り込み
    'bFlag = Trueのときは、ワイルドカードが必要
    Public Sub MakeJokenGakubu(ByVal T_Keitou As DataTable, ByVal bFlag As Boolean)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' GakubuCode holds codes that each follow an '@', and LIKE '%@x%' finds x directly after
        ' any '@'. With bFlag True only the first character of the selected code is used, so a
        ' whole family matches; example: a selected "23" gives '%@2%'. Only row 0 of T_Keitou is
        ' read, so the table must have at least one row.
        If bFlag = True Then
            pb_sWhere = pb_sWhere & "FileIndex.GakubuCode LIKE '%@" & Left(T_Keitou.Rows(0)(0), 1) & "%'"
        Else
            pb_sWhere = pb_sWhere & "FileIndex.GakubuCode LIKE '%@" & T_Keitou.Rows(0)(0) & "%'"
        End If
        Call MakeBaseSQL()
    End Sub

    '大学による絞込
    Public Sub MakeJokenDaigaku(ByVal T_Daigaku As DataTable, ByVal bFlag As Boolean)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' With bFlag True, the first digit of the selected AiueoCode is compared with the tens
        ' digit of each stored code, LEFT(RIGHT(code,2),1). Example: a selection of 30 gives 3,
        ' which matches stored 35 or 131. A selection of 101 is matched exactly, because its first
        ' digit would instead match every code whose tens digit is 1.
        If bFlag = True Then
            If T_Daigaku.Rows(0)(0) = 101 Then
                pb_sWhere = pb_sWhere & "UnivIndex.AiueoCode = 101"
            Else
                pb_sWhere = pb_sWhere & "LEFT(RIGHT(UnivIndex.AiueoCode,2),1) = " & Left(T_Daigaku.Rows(0)(0), 1)
            End If
        Else
            pb_sWhere = pb_sWhere & "UnivIndex.AiueoCode = " & T_Daigaku.Rows(0)(0)
        End If

        Call MakeBaseSQL()
    End Sub

    '地域による絞込
    Public Sub MakeJokenChiiki(ByVal T_Chiiki As DataTable, ByVal bFlag As Boolean)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        If bFlag = True Then
            ' With bFlag True, the first digit of the selected PrefCode is compared with the tens
            ' digit of each stored PrefCode, so one pick covers a group. Example: a selection of
            ' 40 matches 41 or 47. With bFlag False the whole code must be equal.
            pb_sWhere = pb_sWhere & "LEFT(RIGHT(PrefIndex.PrefCode,2),1) = " & Left(T_Chiiki.Rows(0)(0), 1)
        Else
            pb_sWhere = pb_sWhere & "PrefIndex.PrefCode = " & T_Chiiki.Rows(0)(0)
        End If

        Call MakeBaseSQL()
    End Sub

    '日程による絞込

    Public Sub MakeJokenNittei(ByVal iNittei As Integer)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' NitteiInfo is compared on its first two characters. Example: iNittei 1 gives LEFT(...,2)
        ' = '1/'. Only values 0 to 9 can match, because the prefix holds a single digit followed
        ' by '/'.
        pb_sWhere = pb_sWhere & "LEFT(FileIndex.NitteiInfo,2) = '" & iNittei & "/'"

        Call MakeBaseSQL()
    End Sub

    '方式による絞込
    '2004.06.27追加

    Public Sub MakeJokenHoushiki(ByVal sHoushiki As String)
        ' Each half-width letter is paired with its full-width form so either spelling in the text
        ' matches. For any other input SHoushikiZen stays Nothing and concatenates as an empty
        ' string, which makes that LIKE pattern '%%'.
        Dim SHoushikiZen As String

        Select Case sHoushiki
            Case "A" : SHoushikiZen = "Ａ"
            Case "B" : SHoushikiZen = "Ｂ"
            Case "C" : SHoushikiZen = "Ｃ"
        End Select

        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' The letter may appear in either the schedule text or the faculty text, so the four LIKE
        ' tests are ORed. The outer parentheses keep them together as one operand of the
        ' surrounding AND.
        pb_sWhere = pb_sWhere & "((FileIndex.NitteiInfo LIKE '%" & sHoushiki & "%' OR FileIndex.NitteiInfo LIKE '%" & SHoushikiZen & "%') OR "
        pb_sWhere = pb_sWhere & "(FileIndex.GakubuInfo LIKE '%" & sHoushiki & "%' OR FileIndex.GakubuInfo LIKE '%" & SHoushikiZen & "%'))"

        Call MakeBaseSQL()
    End Sub
    ''' <summary>
    ''' Adds a schedule-term condition. iTerm 1 looks for first-term spellings and any other value
    ''' looks for second-term spellings, five written forms each, searched in both NitteiInfo and
    ''' GakubuInfo.
    ''' </summary>
    Public Sub MakeJokenTerm(ByVal iTerm As Integer)
        ' Dim sTerm(4) gives five slots, 0 to 4, one for each spelling.
        Dim sTerm(4) As String

        If iTerm = 1 Then
            sTerm(0) = "前期"
            sTerm(1) = "1次"
            sTerm(2) = "１次"
            sTerm(3) = "一次"
            sTerm(4) = "Ⅰ期"
        Else
            sTerm(0) = "後期"
            sTerm(1) = "2次"
            sTerm(2) = "２次"
            sTerm(3) = "二次"
            sTerm(4) = "Ⅱ期"
        End If

        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        ' The ten LIKE tests are ORed inside one outer pair of parentheses, so the whole term test
        ' counts as a single operand of the AND chain.
        pb_sWhere = pb_sWhere & "((FileIndex.NitteiInfo LIKE '%" & sTerm(0) & "%' OR FileIndex.NitteiInfo LIKE '%" & sTerm(1)
        pb_sWhere = pb_sWhere & "%' OR FileIndex.NitteiInfo LIKE '%" & sTerm(2) & "%' OR FileIndex.NitteiInfo LIKE '%" & sTerm(3)
        pb_sWhere = pb_sWhere & "%' OR FileIndex.NitteiInfo LIKE '%" & sTerm(4) & "%') OR "
        pb_sWhere = pb_sWhere & "(FileIndex.GakubuInfo LIKE '%" & sTerm(0) & "%' OR FileIndex.GakubuInfo LIKE '%" & sTerm(1)
        pb_sWhere = pb_sWhere & "%' OR FileIndex.GakubuInfo LIKE '%" & sTerm(2) & "%' OR FileIndex.GakubuInfo LIKE '%" & sTerm(3)
        pb_sWhere = pb_sWhere & "%' OR FileIndex.GakubuInfo LIKE '%" & sTerm(4) & "%'))"

        Call MakeBaseSQL()
    End Sub

    '分類による絞込
    'iCase = 1  大分類のみ指定
    'iCase = 2  大分類指定で中分類以下も検索
    'iCase = 3  分類コードの完全一致

    Public Sub MakeJokenBunrui(ByVal T_Bunrui As DataTable, ByVal iCase As Integer)
        ' Each question has eight classification columns, Bunrui1 to Bunrui8, and matches if any
        ' of them fits, so each case ORs the same test over all eight. Only row 0 of T_Bunrui is
        ' read. iCase must be 1, 2 or 3, since " AND " is added before the Select.
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If

        Select Case iCase
            Case 1
                ' Case 1 compares only the first character. Example: a selected "230000" gives 2,
                ' so any question with a code starting with 2 in any of the eight columns matches.
                pb_sWhere = pb_sWhere & "(LEFT(MainIndex.Bunrui1,1) = " & Left(T_Bunrui.Rows(0)(0), 1)
                pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui2,1) = " & Left(T_Bunrui.Rows(0)(0), 1)
                pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui3,1) = " & Left(T_Bunrui.Rows(0)(0), 1)
                pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui4,1) = " & Left(T_Bunrui.Rows(0)(0), 1)
                pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui5,1) = " & Left(T_Bunrui.Rows(0)(0), 1)
                pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui6,1) = " & Left(T_Bunrui.Rows(0)(0), 1)
                pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui7,1) = " & Left(T_Bunrui.Rows(0)(0), 1)
                pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui8,1) = " & Left(T_Bunrui.Rows(0)(0), 1) & ")"
            Case 2
                Dim wBunrui As String
                ' Assigning the cell value to a String relies on Option Strict Off for the
                ' implicit conversion.
                wBunrui = T_Bunrui.Rows(0)(0)       '例"010000"

                ' Case 2 treats a code ending in "00" as a level that covers its sub-codes and
                ' compares only the first two characters. Example: "230000" gives LEFT(...,2) =
                ' 23. A code such as "230105" must match whole, as in case 3.
                If Right(wBunrui, 2) = "00" Then
                    pb_sWhere = pb_sWhere & "(LEFT(MainIndex.Bunrui1,2) = " & Left(T_Bunrui.Rows(0)(0), 2)
                    pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui2,2) = " & Left(T_Bunrui.Rows(0)(0), 2)
                    pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui3,2) = " & Left(T_Bunrui.Rows(0)(0), 2)
                    pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui4,2) = " & Left(T_Bunrui.Rows(0)(0), 2)
                    pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui5,2) = " & Left(T_Bunrui.Rows(0)(0), 2)
                    pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui6,2) = " & Left(T_Bunrui.Rows(0)(0), 2)
                    pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui7,2) = " & Left(T_Bunrui.Rows(0)(0), 2)
                    pb_sWhere = pb_sWhere & " OR LEFT(MainIndex.Bunrui8,2) = " & Left(T_Bunrui.Rows(0)(0), 2) & ")"
                Else
                    pb_sWhere = pb_sWhere & "(MainIndex.Bunrui1 = " & T_Bunrui.Rows(0)(0)
                    pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui2 = " & T_Bunrui.Rows(0)(0)
                    pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui3 = " & T_Bunrui.Rows(0)(0)
                    pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui4 = " & T_Bunrui.Rows(0)(0)
                    pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui5 = " & T_Bunrui.Rows(0)(0)
                    pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui6 = " & T_Bunrui.Rows(0)(0)
                    pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui7 = " & T_Bunrui.Rows(0)(0)
                    pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui8 = " & T_Bunrui.Rows(0)(0) & ")"
                End If
            ' Case 3 always requires the whole code to be equal in at least one of the eight
            ' columns.
            Case 3
                pb_sWhere = pb_sWhere & "(MainIndex.Bunrui1 = " & T_Bunrui.Rows(0)(0)
                pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui2 = " & T_Bunrui.Rows(0)(0)
                pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui3 = " & T_Bunrui.Rows(0)(0)
                pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui4 = " & T_Bunrui.Rows(0)(0)
                pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui5 = " & T_Bunrui.Rows(0)(0)
                pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui6 = " & T_Bunrui.Rows(0)(0)
                pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui7 = " & T_Bunrui.Rows(0)(0)
                pb_sWhere = pb_sWhere & " OR MainIndex.Bunrui8 = " & T_Bunrui.Rows(0)(0) & ")"
        End Select

        Call MakeBaseSQL()
    End Sub

    '自由検索による絞込
    'iCase = 1:コメントのみ
    'iCase = 2:FileIndexのみ
    'iCase = 3:問題文のみ
    Public Sub MakeJokenWord(ByVal iCase As Integer, ByVal sFreeWord As String)
        If pb_sWhere <> "" Then
            pb_sWhere = pb_sWhere & " AND "
        End If
        '引用符をエスケープ
        sFreeWord = Replace(sFreeWord, "'", "''")
        ' Doubling single quotes keeps any quote in the entered word inside the SQL string
        ' literal; characters such as % in the word keep their LIKE meaning. iCase must be 1, 2 or
        ' 3, because " AND " is appended before the Select.
        Select Case iCase
            Case 1
                pb_sWhere = pb_sWhere & "(MainIndex.MainMemo LIKE '%" & sFreeWord & "%' OR MainIndex.ExtraMemo LIKE '%" & sFreeWord & "%')"
            Case 2
                pb_sWhere = pb_sWhere & "(FileIndex.NyushiInfo LIKE '%" & sFreeWord & "%' OR FileIndex.GakubuInfo LIKE '%" & sFreeWord & "%')"
            Case 3
                pb_sWhere = pb_sWhere & "MainIndex.ExamText LIKE '%" & sFreeWord & "%'"
        End Select

        Call MakeBaseSQL()
    End Sub

    '絞込ボタンを押した際にSQLを更新
    Public Sub ReturnSQL_History(ByVal lvSiborikomi As Object)

        Dim iItemsNum As Integer     'すでに作成された絞込のデータ数

        iItemsNum = lvSiborikomi.Items.Count()
        ' Restores the statement recorded at the selected history index and cuts its WHERE part
        ' back into pb_sWhere, so the next MakeJoken call builds on that step.
        ' pb_iSiborikomiSelectNum must be a valid index; at its default of -1 the array access
        ' throws.
        pb_sSql = pb_sSqlHistory(pb_iSiborikomiSelectNum)
        SetWhereHistory(pb_sSql)

    End Sub

    '絞り込み結果のSQL文を記録する
    Public Sub AddSQL_History()
        ' The new statement goes one slot past the selected step, and ReDim Preserve to that size
        ' drops the later entries. Choosing an earlier step and narrowing again therefore replaces
        ' the steps that followed it. Example: a selected index of 1 writes slot 2 and leaves an
        ' array of length 3.
        pb_iSqlHistoryNum = pb_iSiborikomiSelectNum + 1
        ReDim Preserve pb_sSqlHistory(pb_iSqlHistoryNum)
        pb_sSqlHistory(pb_iSqlHistoryNum) = pb_sSql
    End Sub

    '選択されたところまでの条件を再セット
    Public Sub SetWhereHistory(ByVal sSql As String)


        Try
            Dim icntS As Integer
            Dim iCntE As Integer
            Dim sCut As String

            ' IndexOf is 0-based but Mid is 1-based. Start = IndexOf("WHERE") + 6 therefore lands
            ' on the space after WHERE, and the length IndexOf("ORDER") − start ends just before
            ' the space ahead of ORDER. Example: for "SELECT a FROM t WHERE x=1 ORDER BY b", WHERE
            ' is at 16 and ORDER at 26, giving Mid(s, 22, 4) = " x=1". Without ORDER the length is
            ' negative, Mid throws, and pb_sWhere stays unchanged.
            icntS = sSql.IndexOf("WHERE")
            icntS = icntS + Microsoft.VisualBasic.Len("WHERE") + 1
            iCntE = sSql.IndexOf("ORDER")
            sCut = Microsoft.VisualBasic.Mid(sSql, icntS, iCntE - icntS)

            'ここではまだ一つ先にすすんでしまう(最後の条件が付加された状態）
            'それにRELOADする時には最後の条件は不要
            pb_sWhere = sCut


        Catch ex As Exception
            MessageBox.Show("(SetWhereHistory)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Sub

    '構成:datagridの選択されたまとまりを１つ移動
    Public Sub dgWel_ChgRow(ByVal iFrom As Integer, ByVal iTo As Integer, ByRef dataGrid As DataGrid, ByVal iColSu As Integer)
        ' Moves row iFrom to position iTo in the grid's table. It saves row iFrom, shifts each row
        ' in between one step toward iFrom, then writes the saved values at iTo. Example: iFrom 1
        ' and iTo 3 copy row 2 to row 1 and row 3 to row 2, then place the old row 1 at row 3.
        Dim ds As DataSet
        Dim dt As DataTable
        Dim sSaveRow() As String      'セーブ用１行分データ
        Dim i As Integer      '列数用
        Dim j As Integer      '行数用

        ' These lines are outside the Try, so a grid that is not bound to a DataSet raises its
        ' exception to the caller instead of showing the message.
        ds = CType(dataGrid.DataSource, DataSet)
        dt = ds.Tables(dataGrid.DataMember)

        '上下同じ場合は何もしない
        Try

            If iFrom = iTo Then
                Exit Sub
            End If

            '選択位置１行分を退避
            ReDim sSaveRow(iColSu)
            For i = 0 To iColSu
                ' Values are copied as text through & "", so NULL becomes an empty string and
                ' typed columns receive the string form. iColSu is the last column index, not the
                ' column count.
                sSaveRow(i) = dt.Rows(iFrom).Item(i) & ""
            Next

            '上に移動の場合の処理
            If iTo < iFrom Then
                '下にずらしながら上に移動
                For j = iFrom - 1 To iTo Step -1
                    ' When moving up, j walks down from iFrom−1 to iTo and copies each row into
                    ' the one below it before that row is overwritten, so no value is lost.
                    For i = 0 To iColSu
                        dt.Rows(j + 1)(i) = dt.Rows(j)(i) & ""
                    Next
                Next
            Else
                '上にずらしながら下に移動
                For j = iFrom + 1 To iTo
                    ' When moving down, j walks up from iFrom+1 to iTo and copies each row into
                    ' the one above it, the mirror of the upward case.
                    For i = 0 To iColSu
                        dt.Rows(j - 1)(i) = dt.Rows(j)(i) & ""
                    Next
                Next
            End If


            '選択行を挿入
            For i = 0 To iColSu
                dt.Rows(iTo).Item(i) = sSaveRow(i)
            Next
        Catch ex As Exception
            MessageBox.Show("エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try


    End Sub

    'データグリッドの特定データを取得
    Public Function GetStringFromDataGrid(ByVal oDataGrid As DataGrid, ByVal iRow As Integer, ByVal iCol As Integer) As String
        ' DataGrid.Item(row, col) reads the cell value, and & "" turns DBNull or Nothing into an
        ' empty string. On error a message is shown and the function returns Nothing.
        Try
            Dim sText As String
            sText = oDataGrid.Item(iRow, iCol) & ""
            Return sText
        Catch ex As Exception
            MessageBox.Show("(GetStringFromDataGrid)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Function

    '履歴から問題を作る----------------------------------------------
    '履歴データベースから履歴データを全部取り出す(テスト区分，作成日時)
    Public Function GetAllHistory(ByRef strctHistory() As HISTORYINDEX, ByRef sErrMsg As String) As String
        ' Loads every TestLogIndex row into strctHistory and returns an empty string. On failure
        ' it returns the error number as text and puts the description in sErrMsg.
        Dim cn As New OleDbConnection           'コネクションオブジェクト
        Dim ds As New DataSet("DS_HISTORY")
        Dim da As OleDbDataAdapter
        Dim sbSQL As String
        Static iCallCount As Integer = 0
        Dim dtRET As DataTable
        Dim intRows As Integer
        Dim i As Integer
        Dim dr As DataRow
        Dim sErrNo As String

        Try
            sErrNo = ""
            sErrMsg = ""
            sbSQL = "SELECT "
            '2004.04
            sbSQL = sbSQL & "TestKey,"
            sbSQL = sbSQL & "TestID,"
            sbSQL = sbSQL & "Date,"
            sbSQL = sbSQL & "FileNo,"
            sbSQL = sbSQL & "NendoCode,"
            sbSQL = sbSQL & "Daigakumei,"
            sbSQL = sbSQL & "NitteiHoushiki,"
            sbSQL = sbSQL & "GakubuGakka,"
            sbSQL = sbSQL & "MondaiNo,"
            sbSQL = sbSQL & "FindItems,"
            sbSQL = sbSQL & "TestMemo,"
            sbSQL = sbSQL & "DaimonNo,"
            sbSQL = sbSQL & "KousyuName,"
            sbSQL = sbSQL & "PrefName,"
            sbSQL = sbSQL & "SetName "
            '---------------------------------------------

            sbSQL = sbSQL & "FROM TestLogIndex "
            ' Newest dates come first; rows that share a Date are grouped by TestID and then by
            ' TestKey.
            sbSQL = sbSQL & "ORDER BY Date DESC,TestID,TestKey"
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & "Jet OLEDB:Database Password=" & pb_csPasswd & ";"
            da = New OleDbDataAdapter(sbSQL, cn)
            da.Fill(ds, "t_History")
            dtRET = ds.Tables("t_History")
            intRows = dtRET.Rows.Count
            ' With zero rows this is ReDim strctHistory(-1), an empty array whose UBound is -1, so
            ' loops from 0 to UBound over it run no times.
            ReDim strctHistory(intRows - 1)
            For i = 0 To intRows - 1
                dr = dtRET.Rows(i)
                ' Fields are read by their position in the select list. CType throws on a DBNull
                ' value, so a NULL in any read column except SetName ends the load through the
                ' error path; SetName uses & "" and accepts NULL.
                strctHistory(i).iTestKey = CType(dr(0), Integer)
                strctHistory(i).iTestID = CType(dr(1), Integer)
                strctHistory(i).dateDate = CType(dr(2), Date)
                strctHistory(i).sFileNo = CType(dr(3), String)
                strctHistory(i).sNendoCode = CType(dr(4), String)
                strctHistory(i).sDaigakumei = CType(dr(5), String)
                strctHistory(i).sNitteiHoushiki = CType(dr(6), String)
                strctHistory(i).sGakubuGakka = CType(dr(7), String)
                strctHistory(i).sMondaiNo = CType(dr(8), Integer)
                strctHistory(i).sFindItems = CType(dr(9), String)
                strctHistory(i).sDaimonNo = CType(dr(11), String)
                strctHistory(i).sKousyuName = CType(dr(12), String)
                strctHistory(i).sPrefName = CType(dr(13), String)
                strctHistory(i).sSetName = dr(14) & ""

            Next
            cn.Close()
            GetAllHistory = sErrNo
        Catch eT As Exception
            sErrNo = Err.Number
            sErrMsg = Err.Description
            GetAllHistory = sErrNo
        End Try
    End Function

    '履歴セット名の変更
    Public Function Set_SetName(ByVal strctHistory As HISTORYINDEX, ByVal sOrgLabel As String, ByRef sErrMsg As String) As String
        ' Renames a history set. Every row whose first ten characters of Date equal the record's
        ' date and whose SetName equals sOrgLabel receives strctHistory.sSetName. On success it
        ' returns sErrMsg as passed in; on failure it returns the error number and puts the
        ' description in sErrMsg.
        Dim cn As New OleDbConnection           'コネクションオブジェクト
        Dim cm As OleDbCommand
        Dim sRet As String

        Try
            Dim sSql As String
            sSql = "UPDATE TestLogIndex "
            sSql = sSql & "SET SetName = ? "
            ' The date is placed in the statement as a #…# literal, in whatever text form the
            ' current culture gives a Date. The two names go through ? markers instead.
            sSql = sSql & "WHERE LEFT(Date,10) = #" & strctHistory.dateDate & "#"
            sSql = sSql & "  AND SetName = ?"
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & "Jet OLEDB:Database Password=" & pb_csPasswd & ";"
            cn.Open()
            cm = New OleDbCommand(sSql, cn)
            ' OleDb binds ? markers by position, not by name, so the new name must be added first
            ' and the old name second.
            cm.Parameters.Add("@SetName", OleDbType.VarWChar).Value = strctHistory.sSetName & ""
            cm.Parameters.Add("@OrgLabel", OleDbType.VarWChar).Value = sOrgLabel & ""
            cm.ExecuteNonQuery()
            cn.Close()
            Set_SetName = sErrMsg
        Catch eT As Exception
            sRet = Err.Number
            sErrMsg = Err.Description
            cn.Close()
            Set_SetName = sRet
        End Try
    End Function

    'テストログから１つテストログを削除
    Public Function Del_TestLogIndex(ByVal sDate As String, ByVal sDaimonNo As String, ByVal sSetName As String, ByRef sErrMsg As String) As String
        ' Deletes the rows matching all three values. sDate must be in the text form that
        ' LEFT(Date,10) produces in the database. The return convention is the same as
        ' Set_SetName's.
        Dim cn As New OleDbConnection           'コネクションオブジェクト
        Dim cm As OleDbCommand
        Dim sRet As String
        Try
            Dim sSql As String
            sSql = "DELETE FROM TestLogIndex "
            sSql = sSql & "WHERE LEFT(Date,10) = ?"
            sSql = sSql & "  AND DaimonNo = ?"
            sSql = sSql & "  AND SetName = ?"
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & "Jet OLEDB:Database Password=" & pb_csPasswd & ";"
            cn.Open()
            cm = New OleDbCommand(sSql, cn)
            cm.Parameters.Add("@Date", OleDbType.VarWChar).Value = sDate & ""
            cm.Parameters.Add("@DaimonNo", OleDbType.VarWChar).Value = sDaimonNo & ""
            cm.Parameters.Add("@SetName", OleDbType.VarWChar).Value = sSetName & ""
            cm.ExecuteNonQuery()
            cn.Close()
            Del_TestLogIndex = sErrMsg
        Catch eT As Exception
            sRet = Err.Number
            sErrMsg = Err.Description
            cn.Close()
            Del_TestLogIndex = sRet
        End Try
    End Function

    'テストログCSVファイルの作成
    Public Function Export_His_CSV(ByVal sCSVFileName As String) As String
        ' Writes all history rows to a CSV file through GetAllHistory, replacing any existing
        ' file. Returns an empty string on success, or "number:description".
        Dim strctHistory() As HISTORYINDEX
        Dim i As Integer
        Dim sLine As String
        Dim sErrMsg As String
        Dim sRet As String
        Dim fs As FileStream
        Dim sw As StreamWriter
        Try
            sErrMsg = ""
            sRet = GetAllHistory(strctHistory, sErrMsg)
            If sRet <> "" Then
                sErrMsg = sRet & ":" & sErrMsg
                Export_His_CSV = sErrMsg
                Exit Function
            End If
            ' The old file is deleted first because File.OpenWrite does not truncate an existing
            ' file. Shorter new content would otherwise leave old bytes at the end.
            If File.Exists(sCSVFileName) = True Then
                File.Delete(sCSVFileName)
            End If
            fs = File.OpenWrite(sCSVFileName)
            ' Encoding.Default is the system ANSI code page, which Inport_His_CSV also uses, so
            ' the file reads back correctly on a machine with the same code page.
            sw = New StreamWriter(fs, System.Text.Encoding.Default)
            sw.BaseStream.Seek(0, SeekOrigin.End)
            ' The header has fifteen names and 14 commas. ChkCSVFormat counts more than 10 commas
            ' here and treats the file as the 2004 layout when it is imported again.
            sLine = "ﾃｷｽﾄｷｰ,ﾃｽﾄID,作成日時,FileNo,年度,大学,日程・方式,学部・学科,問,検索条件,メモ,DaimonNo,校種,県,問題作成時名称"
            sw.WriteLine(sLine)
            For i = 0 To UBound(strctHistory)
                ' Numbers and the date are written bare, and text fields are wrapped in double
                ' quotes. divideHistoryData depends on this exact shape: the date text must not
                ' contain a comma, and quoted values must not contain a double quote.
                sLine = strctHistory(i).iTestKey.ToString & ","
                sLine = sLine & strctHistory(i).iTestID.ToString & ","
                sLine = sLine & strctHistory(i).dateDate.ToString & ","
                sLine = sLine & """" & strctHistory(i).sFileNo & """" & ","
                sLine = sLine & """" & strctHistory(i).sNendoCode & """" & ","
                sLine = sLine & """" & strctHistory(i).sDaigakumei & """" & ","
                sLine = sLine & """" & strctHistory(i).sNitteiHoushiki & """" & ","
                sLine = sLine & """" & strctHistory(i).sGakubuGakka & """" & ","
                sLine = sLine & strctHistory(i).sMondaiNo & ","
                sLine = sLine & """" & strctHistory(i).sFindItems & """" & ","
                ' GetAllHistory does not fill sMemo, and this column is written as a quoted single
                ' space, so a re-import stores " " as the memo.
                sLine = sLine & """" & " " & """" & ","
                sLine = sLine & """" & strctHistory(i).sDaimonNo & """" & ","
                sLine = sLine & """" & strctHistory(i).sKousyuName & """" & ","
                sLine = sLine & """" & strctHistory(i).sPrefName & """" & ","
                sLine = sLine & """" & strctHistory(i).sSetName & """"
                sw.WriteLine(sLine)
            Next
            'ファイルクローズ
            sw.Flush()
            sw.Close()
            fs.Close()
            Export_His_CSV = sErrMsg
        Catch eT As Exception
            sErrMsg = CStr(Err.Number) & ":" & Err.Description
            If Not sw Is Nothing Then sw.Close()
            If Not fs Is Nothing Then fs.Close()
            Export_His_CSV = sErrMsg
        End Try
    End Function

    '履歴CSVファイルの読み込み
    Public Function Inport_His_CSV(ByVal sCSVFileName As String) As String
        ' Reads a history CSV, detects its layout from the header, and inserts each line whose
        ' subject letter fits the current subject as a new TestLogIndex row with fresh TestKey and
        ' TestID values. Returns an empty string, a notice that some lines belonged to another
        ' subject, or an error text.
        Dim strctHistory As HISTORYINDEX
        ' Declared as Object, so ReadLine and Close are late-bound calls under Option Strict Off.
        Dim sReader As Object
        Dim sBuffer As String
        Dim iField As Integer
        Dim iTestID As Integer
        Dim iTestKey As Integer
        Dim iPreTestID As Integer = -1
        Dim sRet As String
        Dim sErrMsg As String
        Dim iYear As Integer
        Dim bChkOK As Boolean
        Try
            sErrMsg = ""   '初期化
            bChkOK = False
            'ファイルのオープン
            Try
                ' Any failure to open the file is reported as pb_csMsg_09 instead of the exception
                ' text.
                sReader = New StreamReader(sCSVFileName, System.Text.Encoding.Default)
            Catch ex As Exception
                sErrMsg = pb_csMsg_09
                Inport_His_CSV = sErrMsg
                Exit Function
            End Try
            ' The header line is consumed here. ChkCSVFormat turns its comma count into 2004 or
            ' 2003, and divideHistoryData uses that to decide how many fields each line has.
            sBuffer = sReader.ReadLine
            '2003年度形式か2004年度形式かを判別
            iYear = ChkCSVFormat(sBuffer)
            sBuffer = sReader.readline
            Do While Not (sBuffer Is Nothing)
                'データ区切り用関数の実行
                strctHistory = divideHistoryData(sBuffer, iYear)

                ' Index 4 of FileNo holds the subject letter. A line is imported when that letter
                ' equals the current subject code, or when the subject is "V" and the letter is K,
                ' L or S; other lines are skipped and flagged through bChkOK. A FileNo shorter
                ' than five characters throws and ends the import.
                If strctHistory.sFileNo.Substring(4, 1) = strctMySubject.sSubjectCode Or (strctMySubject.sSubjectCode = "V" And strctHistory.sFileNo.Substring(4, 1) = "K") _
                   Or (strctMySubject.sSubjectCode = "V" And strctHistory.sFileNo.Substring(4, 1) = "L") Or (strctMySubject.sSubjectCode = "V" _
                   And strctHistory.sFileNo.Substring(4, 1) = "S") Then
                    'データの蓄積
                    sRet = GetMaxTestRenban(iTestKey, sErrMsg)
                    If sRet <> "" Then
                        sReader.close()
                        Inport_His_CSV = sRet
                        Exit Function
                    End If
                    ' MAX(TestKey) is read again for every inserted line, so each new row gets the
                    ' current maximum plus one and keys rise one by one.
                    strctHistory.iTestKey = iTestKey + 1
                    ' A new TestID is fetched only when the CSV's TestID differs from the previous
                    ' imported line, so lines of one test stay under one new ID. Example: CSV IDs
                    ' 5, 5, 7 with a table maximum of 20 become 21, 21, 22. The comparison and the
                    ' save of iPreTestID use the CSV value, so they must come before iTestID is
                    ' overwritten.
                    If iPreTestID <> strctHistory.iTestID Then
                        sRet = GetMaxTestID(iTestID, sErrMsg)
                        If sRet <> "" Then
                            sReader.close()
                            Inport_His_CSV = sRet
                            Exit Function
                        End If
                        iPreTestID = strctHistory.iTestID
                    End If
                    strctHistory.iTestID = iTestID + 1
                    sRet = AddTestLogIndex(strctHistory, sErrMsg)
                    If sRet <> "" Then
                        sReader.close()
                        Inport_His_CSV = sErrMsg
                        Exit Function
                    End If
                Else
                    ' A True value means at least one line was skipped for another subject;
                    ' matching lines are still imported.
                    bChkOK = True
                End If
                sBuffer = sReader.readline
            Loop
            'ファイルのクローズ
            sReader.close()
            ' Each error path has already returned, so this notice is returned only when the whole
            ' file was processed.
            If bChkOK = True Then
                sErrMsg = "科目が異なる履歴データです。"
            End If
            Inport_His_CSV = sErrMsg
        Catch eT As Exception
            sErrMsg = CStr(Err.Number) & ":" & Err.Description
            ' Errors rethrown by divideHistoryData end up here. Rows inserted before the failing
            ' line stay in the table.
            If Not sReader Is Nothing Then sReader.close()
            Inport_His_CSV = sErrMsg
        End Try
    End Function

    '履歴テーブルへの１レコード追加
    Public Function AddTestLogIndex(ByVal strctHistory As HISTORYINDEX, ByRef sErrMsg As String) As String
        ' Inserts one row without a column list, so the fifteen ? values must follow the table's
        ' column order; they are added in the same order GetAllHistory selects them, with sMemo in
        ' the TestMemo position. On success it returns sErrMsg unchanged; on failure it returns
        ' the error number and puts the description in sErrMsg.
        Dim cn As New OleDbConnection           'コネクションオブジェクト
        Dim cm As OleDbCommand
        Dim sRet As String
        Try
            Dim sSql As String
            sSql = "INSERT INTO TestLogIndex VALUES("
            sSql = sSql & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?"
            sSql = sSql & ")"
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & "Jet OLEDB:Database Password=" & pb_csPasswd & ";"
            cn.Open()
            cm = New OleDbCommand(sSql, cn)
            cm.Parameters.Add("@TestKey", OleDbType.Integer).Value = strctHistory.iTestKey
            cm.Parameters.Add("@TestID", OleDbType.Integer).Value = strctHistory.iTestID
            cm.Parameters.Add("@Date", OleDbType.Date).Value = strctHistory.dateDate
            cm.Parameters.Add("@FileNo", OleDbType.VarWChar).Value = strctHistory.sFileNo & ""
            cm.Parameters.Add("@NendoCode", OleDbType.VarWChar).Value = strctHistory.sNendoCode & ""
            cm.Parameters.Add("@Daigakumei", OleDbType.VarWChar).Value = strctHistory.sDaigakumei & ""
            cm.Parameters.Add("@NitteiHoushiki", OleDbType.VarWChar).Value = strctHistory.sNitteiHoushiki & ""
            cm.Parameters.Add("@GakubuGakka", OleDbType.VarWChar).Value = strctHistory.sGakubuGakka & ""
            ' MondaiNo is sent as text, converted from the Integer field.
            cm.Parameters.Add("@MondaiNo", OleDbType.VarWChar).Value = CStr(strctHistory.sMondaiNo)
            cm.Parameters.Add("@FindItems", OleDbType.VarWChar).Value = strctHistory.sFindItems & ""
            cm.Parameters.Add("@Memo", OleDbType.VarWChar).Value = strctHistory.sMemo & ""
            cm.Parameters.Add("@DaimonNo", OleDbType.VarWChar).Value = strctHistory.sDaimonNo & ""
            cm.Parameters.Add("@KousyuName", OleDbType.VarWChar).Value = strctHistory.sKousyuName & ""
            cm.Parameters.Add("@PrefName", OleDbType.VarWChar).Value = strctHistory.sPrefName & ""
            cm.Parameters.Add("@SetName", OleDbType.VarWChar).Value = strctHistory.sSetName & ""
            cm.ExecuteNonQuery()
            cn.Close()
            AddTestLogIndex = sErrMsg
        Catch eT As Exception
            sErrMsg = Err.Description
            cn.Close()
            AddTestLogIndex = CStr(Err.Number)
        End Try
    End Function

    '履歴データの切り分け処理
    Public Function divideHistoryData(ByVal sBuffer As String, ByVal iYear As Integer) As HISTORYINDEX
        ' Splits one CSV line by moving a cursor along it. A bare field ends at the next comma. A
        ' quoted field ends at the next double quote after its opening quote, and the cursor then
        ' steps past the closing quote and the comma. The field order must match what
        ' Export_His_CSV writes.
        Dim iTop As Integer
        Dim iSepPoint As Integer
        Dim strctHistory As HISTORYINDEX

        Try
            iTop = 0
            '-----------------------------------------
            'テストキーカット処理
            iSepPoint = sBuffer.IndexOf(",", iTop)
            strctHistory.iTestKey = CType(sBuffer.Substring(iTop, iSepPoint - iTop), Integer)
            '-----------------------------------------
            '次の先頭ポイント
            iTop = iSepPoint + 1
            '-----------------------------------------
            'テストＩＤカット処理
            iSepPoint = sBuffer.IndexOf(",", iTop)
            strctHistory.iTestID = CType(sBuffer.Substring(iTop, iSepPoint - iTop), Integer)
            '-----------------------------------------
            '次の先頭ポイント
            iTop = iSepPoint + 1
            '-----------------------------------------
            '作成日時カット処理
            iSepPoint = sBuffer.IndexOf(",", iTop)
            strctHistory.dateDate = CType(sBuffer.Substring(iTop, iSepPoint - iTop), Date)
            iTop = iSepPoint + 1
            '-----------------------------------------
            'ファイルNOカット処理
            iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
            ' The search starts at iTop + 1 to skip the opening quote. Substring(iTop + 1,
            ' iSepPoint − iTop − 1) takes exactly the text between the quotes; example: a field
            ' "abc" starting at index 10 has its closing quote at 14, which gives Substring(11, 3)
            ' = abc.
            strctHistory.sFileNo = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)
            '-----------------------------------------
            '次の先頭ポイント(," && """を処理)
            iSepPoint = iSepPoint + 1
            ' The first +1 steps onto the comma after the closing quote, and the second onto the
            ' next field's opening quote.
            iTop = iSepPoint + 1
            '-----------------------------------------
            '年度項目カット処理
            iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
            strctHistory.sNendoCode = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)     '4.21修正
            '-----------------------------------------
            '次の先頭ポイント(," && """を処理)
            iSepPoint = iSepPoint + 1
            iTop = iSepPoint + 1
            '-----------------------------------------
            '大学項目カット処理
            iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
            strctHistory.sDaigakumei = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)    '4.21修正
            '-----------------------------------------
            '次の先頭ポイント(," && """を処理)
            iSepPoint = iSepPoint + 1
            iTop = iSepPoint + 1
            '-----------------------------------------
            '日程方式項目カット処理
            iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
            strctHistory.sNitteiHoushiki = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)    '4.21修正
            '-----------------------------------------
            '次の先頭ポイント(," && """を処理)
            iSepPoint = iSepPoint + 1
            iTop = iSepPoint + 1
            '-----------------------------------------
            '学部項目カット処理(4.20修正)
            iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
            '2004.04  "Gakubu"
            strctHistory.sGakubuGakka = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)
            '---------------------------------------------------------------
            '次の先頭ポイント(," && """を処理)
            iSepPoint = iSepPoint + 1
            iTop = iSepPoint + 1
            '---------------------------------------------------------------
            '問題No項目カット処理
            iSepPoint = sBuffer.IndexOf(",", iTop)
            '2004.04追加
            strctHistory.sMondaiNo = CType(sBuffer.Substring(iTop, iSepPoint - iTop), Integer)
            '-----------------------------------------
            '次の先頭ポイント
            iTop = iSepPoint + 1
            '-----------------------------------------
            '検索条件項目カット処理
            iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
            ' After the bare MondaiNo field, the cursor sits just past a comma, which is the
            ' opening quote of FindItems, so the quoted-field pattern resumes.
            strctHistory.sFindItems = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)
            '-----------------------------------------
            '次の先頭ポイント(," && """を処理)
            iSepPoint = iSepPoint + 1
            iTop = iSepPoint + 1
            '---------------------------------------------------------------
            'メモ項目カット処理
            iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
            strctHistory.sMemo = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)
            '-----------------------------------------
            '次の先頭ポイント(," && """を処理)
            iSepPoint = iSepPoint + 1
            iTop = iSepPoint + 1
            '-----------------------------------------
            'DaimonNo項目カット処理
            If iYear = 2004 Then
                ' Only 2004-layout lines carry these four quoted fields: DaimonNo, KousyuName,
                ' PrefName and SetName.
                iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
                strctHistory.sDaimonNo = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)
                '-----------------------------------------
                '次の先頭ポイント(," && """を処理)
                iSepPoint = iSepPoint + 1
                iTop = iSepPoint + 1
                '-----------------------------------------
                '校種項目カット処理(KousyuName)
                iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
                strctHistory.sKousyuName = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)
                '-----------------------------------------
                '次の先頭ポイント(," && """を処理)
                iSepPoint = iSepPoint + 1
                iTop = iSepPoint + 1
                '-----------------------------------------
                '県項目カット処理
                iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
                strctHistory.sPrefName = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)
                '-----------------------------------------
                '次の先頭ポイント(," && """を処理)
                iSepPoint = iSepPoint + 1
                iTop = iSepPoint + 1
                '-----------------------------------------
                'セット名項目カット処理
                iSepPoint = sBuffer.IndexOf(""""c, iTop + 1)
                strctHistory.sSetName = sBuffer.Substring(iTop + 1, iSepPoint - iTop - 1)
                '---------------------------------------------------------------
                '次の先頭ポイント(," && """を処理)
                iSepPoint = iSepPoint + 1
                iTop = iSepPoint + 1
            Else
                'セット名にはTestIDを使う
                strctHistory.sDaimonNo = strctHistory.sFileNo.Substring(0, 6) & CType(strctHistory.sMondaiNo, String)
                ' For 2003-layout lines the missing fields are derived. DaimonNo is the first six
                ' characters of FileNo followed by the question number, and the set name is the
                ' line's own TestID, taken before Inport_His_CSV replaces that ID. Example: a
                ' FileNo beginning "D12345" with MondaiNo 3 gives "D123453".
                strctHistory.sKousyuName = " "
                strctHistory.sPrefName = " "
                strctHistory.sSetName = strctHistory.iTestID.ToString
            End If
            divideHistoryData = strctHistory
        Catch eT As Exception
            ' On a parse error the message is shown and the error passes on to the caller, which
            ' stops the import there, so the partly filled record is not inserted.
            MsgBox("エラー：" & Err.Number & vbCrLf & Err.Description)
            divideHistoryData = strctHistory
            Throw
        End Try

    End Function

    '2003形式、2004形式を判定
    Public Function ChkCSVFormat(ByVal sTitle As String) As Integer
        ' Counts the commas in the header and reports 2004 when there are more than 10, otherwise
        ' 2003. An empty file passes Nothing here; the exception goes up to Inport_His_CSV's
        ' handler.
        Dim iCount As Integer       '","の数
        Dim iTop As Integer

        iTop = 0
        iCount = 0
        While (True)
            '","の数を数える
            iTop = sTitle.IndexOf(",", iTop + 1)
            ' The first search starts at index 1, so a comma at index 0 would not be counted.
            If iTop = -1 Then
                Exit While
            End If
            iCount = iCount + 1
        End While
        'Mondai(1) + Memo(1) + Daimon(1) + Kousyu(1) + Pref(1) + Setメイ(1) = 6
        If iCount > 10 Then
            ChkCSVFormat = 2004
        Else
            ChkCSVFormat = 2003
        End If
    End Function

    '新規に履歴追加するときのテストＫＥＹの取得
    Public Function GetMaxTestRenban(ByRef iTestKey As Integer, ByRef sErrMsg As String) As String
        ' Reads MAX(TestKey) into iTestKey and returns an empty string. On an empty table MAX
        ' yields NULL, the CType in the inner Try fails, and iTestKey becomes 0, so the first
        ' imported key is 1. A connection or query failure returns the error number instead.
        Dim cn As New OleDbConnection           'コネクションオブジェクト
        Dim ds As New DataSet("DS_FILENO")
        Dim da As OleDbDataAdapter
        Dim sbSQL As String
        Dim dtRET As DataTable
        Dim intRows As Integer
        Dim dr As DataRow
        Try
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & "Jet OLEDB:Database Password=" & pb_csPasswd & ";"
            sbSQL = "SELECT "
            sbSQL = sbSQL & "MAX(TestKey) "
            sbSQL = sbSQL & "FROM TestLogIndex "
            da = New OleDbDataAdapter(sbSQL, cn)
            ' The name only labels a table in this local DataSet; pb_dtSet is not touched.
            da.Fill(ds, pb_csDT_MainIndex)
            dtRET = ds.Tables(pb_csDT_MainIndex)

            intRows = dtRET.Rows.Count

            '追加1/28
            Try
                dr = dtRET.Rows(0)
                iTestKey = CType(dr(0), Integer)
                sErrMsg = ""
            Catch ex As Exception
                iTestKey = 0
                sErrMsg = ""
            End Try
            '-----------------------
            cn.Close()
            GetMaxTestRenban = sErrMsg
        Catch eT As Exception
            sErrMsg = Err.Description
            GetMaxTestRenban = Err.Number
        End Try
    End Function

    'テスト作成の場合
    Public Function GetMaxTestID(ByRef iTestID As Integer, ByRef sErrMsg As String) As String
        ' Follows the same pattern as GetMaxTestRenban, for MAX(TestID). An empty table gives 0,
        ' so the first new test ID is 1.
        Dim cn As New OleDbConnection           'コネクションオブジェクト
        Dim ds As New DataSet("DS_FILENO")
        Dim da As OleDbDataAdapter
        Dim sbSQL As String
        Dim dtRET As DataTable
        Dim intRows As Integer
        Dim dr As DataRow
        Try
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & "Jet OLEDB:Database Password=" & pb_csPasswd & ";"
            sbSQL = "SELECT "
            sbSQL = sbSQL & "MAX(TestID) "
            sbSQL = sbSQL & "FROM TestLogIndex "
            da = New OleDbDataAdapter(sbSQL, cn)
            da.Fill(ds, pb_csDT_MainIndex)
            dtRET = ds.Tables(pb_csDT_MainIndex)
            intRows = dtRET.Rows.Count
            '追加1/28
            Try
                dr = dtRET.Rows(0)
                iTestID = CType(dr(0), Integer)
                sErrMsg = ""
            Catch ex As Exception
                iTestID = 0
                sErrMsg = ""
            End Try
            '-----------------------
            cn.Close()
            GetMaxTestID = sErrMsg
        Catch eT As Exception
            sErrMsg = Err.Description
            GetMaxTestID = Err.Number
        End Try
    End Function

    '------------------------------------------------------------------------

    '科目コードを設定（strctSubject() As SUBJECT、strctMySubject As SUBJECT）
    Public Sub Set_SubjectCode()
        ' Builds the ten subject entries from the parallel code and name arrays, then loads their
        ' settings from the registry. Exceptions here are caught without a message, so
        ' strctSubject may be only partly filled.
        Dim i As Integer
        ' The three arrays match by index. The English name is used as the subject's registry
        ' subkey, so it must equal the installed key names.
        Dim sSubjectCode() As String = {"E", "M", "P", "C", "B", "J", "H", "W", "G", "V"}
        Dim sSubjectNameEN() As String = {"English", "Mathematics", "Physics", "Chemistry", "Biology", "Japanese", "History", "WorldHistory", "Geography", "Civics"}
        Dim sSubjectNameJP() As String = {"英語", "数学", "物理", "化学", "生物", "国語", "日本史", "世界史", "地理", "公民"}

        Try
            '科目別データの作成
            ReDim strctSubject(pv_ciSubjectNum - 1)
            For i = 0 To pv_ciSubjectNum - 1
                strctSubject(i).sSubjectCode = sSubjectCode(i)
                strctSubject(i).sSubjectNameEN = sSubjectNameEN(i)
                strctSubject(i).sSubjectNameJP = sSubjectNameJP(i)
            Next

            Call ReadRegistry()

        Catch ex As Exception
        End Try

    End Sub

    'レジストリからの読み込み
    Private Sub ReadRegistry()
        ' For each subject, reads paths, data folders and registration from HKEY_LOCAL_MACHINE and
        ' preferences from HKEY_CURRENT_USER under the 2004 path. A missing value arrives as
        ' Nothing from GetRegValue, and CStr(Nothing) stays Nothing.
        Dim i As Integer
        Dim sKey As String
        Dim sDir As String
        Dim o As Object

        Try
            o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath, "InstallDirMain")
            pv_sInitInstallDirMain = CStr(o)

            For i = 0 To pv_ciSubjectNum - 1
                'インストールルート
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath, "InstallDirMain")
                strctSubject(i).sInstallDirMain = CStr(o)
                'インストールルート以降パス
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "InstallDir")
                strctSubject(i).sInitInstallDir = CStr(o)
                'テンプレートディレクトリ
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "TempDir")
                strctSubject(i).sInitTempDir = CStr(o)
                'テンプレートドライブ
                strctSubject(i).sInitTempDrive = Left(strctSubject(i).sInitTempDir, 1)
                '問題データルートの取得
                ReDim Preserve strctSubject(i).sDataDir(4)

                ' DataDir00 to DataDir04 map to sDataDir(0) to sDataDir(4), for 2000 to 2004. A
                ' path that is missing or no longer exists is stored as an empty string.
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "DataDir00")
                ' & "" turns Nothing into an empty string, for which Directory.Exists returns
                ' False.
                sDir = CStr(o) & ""
                If System.IO.Directory.Exists(sDir) Then
                    strctSubject(i).sDataDir(0) = sDir
                Else
                    strctSubject(i).sDataDir(0) = ""
                End If

                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "DataDir01")
                sDir = CStr(o) & ""
                If System.IO.Directory.Exists(sDir) Then
                    strctSubject(i).sDataDir(1) = sDir
                Else
                    strctSubject(i).sDataDir(1) = ""
                End If

                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "DataDir02")
                sDir = CStr(o) & ""
                If System.IO.Directory.Exists(sDir) Then
                    strctSubject(i).sDataDir(2) = sDir
                Else
                    strctSubject(i).sDataDir(2) = ""
                End If

                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "DataDir03")
                sDir = CStr(o) & ""
                If System.IO.Directory.Exists(sDir) Then
                    strctSubject(i).sDataDir(3) = sDir
                Else
                    strctSubject(i).sDataDir(3) = ""
                End If

                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "DataDir04")
                sDir = CStr(o) & ""
                If System.IO.Directory.Exists(sDir) Then
                    strctSubject(i).sDataDir(4) = sDir
                Else
                    strctSubject(i).sDataDir(4) = ""
                End If
                '-----------------------------------------------------------------------------------------------------------
                '2003.06.01追加
                'ソースディレクトリ
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "SourceDir")
                strctSubject(i).sSourceDir = CStr(o)
                'デフォルトテンプレートとりだし
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "DefaultTemplate")
                strctSubject(i).sDefTemplate = CStr(o)


                'コンフィグレーション情報取得

                '全文検索ページのインデックス表示設定
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "IndexSelect")
                strctSubject(i).sZenbunKensakuPreView = CStr(o)

                'セットアップインストール済みフラグ
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "InstallFlag")
                strctSubject(i).sInstallFlag = CStr(o)
                '年度選択
                '未設定の場合は選択状態とする
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "Select00")
                ' A missing value gives Nothing, and in VB Nothing <> "" is False, so a missing
                ' SelectNN leaves the year selected. The stored text "true" or "false" is
                ' converted by CBool.
                sKey = CStr(o)
                If sKey <> "" Then
                    strctSubject(i).b2000 = CBool(o)
                Else
                    strctSubject(i).b2000 = True
                End If

                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "Select01")
                sKey = CStr(o)
                If sKey <> "" Then
                    strctSubject(i).b2001 = CBool(o)
                Else
                    strctSubject(i).b2001 = True
                End If

                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "Select02")
                sKey = CStr(o)
                If sKey <> "" Then
                    strctSubject(i).b2002 = CBool(o)
                Else
                    strctSubject(i).b2002 = True
                End If

                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "Select03")
                sKey = CStr(o)
                If sKey <> "" Then
                    strctSubject(i).b2003 = CBool(o)
                Else
                    strctSubject(i).b2003 = True
                End If

                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "Select04")
                sKey = CStr(o)
                If sKey <> "" Then
                    strctSubject(i).b2004 = CBool(o)
                Else
                    strctSubject(i).b2004 = True
                End If

                '問題作成
                '問題作成方法
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "TestMakeOption")
                strctSubject(i).sTestMakeOption = CStr(o)

                '問題作成記録
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "TestMakeRecord")
                strctSubject(i).sTestMakeHistory = CStr(o)
                '問題作成順
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "TestMondaiOrder")
                ' CInt of a missing value gives 0, which is the first order option.
                strctSubject(i).iTestMakeOrder = CInt(o)

                'まとめて作成するときの「情報出力付加」
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "TestOutputInfo")
                strctSubject(i).sTestOutPutInfo = CStr(o)

                'ワープロアプリケーション取得
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "WpApp")
                strctSubject(i).sInitWpApp = CStr(o)

                '登録情報を格納-------------------------------------------------------------------------
                '会社名
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN & "\INFO", "COMPANYNAME")
                strctSubject(i).sCompanyName = CStr(o)

                '製品名
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN & "\INFO", "ProductName")
                strctSubject(i).sProductName = CStr(o)

                'バージョン
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN & "\INFO", "ProductVersion")
                strctSubject(i).sProductVersion = CStr(o)

                '購入者名
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN & "\INFO", "USERNAME")
                strctSubject(i).sUserName = CStr(o)
                'ユーザーＩＤ
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN & "\INFO", "USERID")
                strctSubject(i).sUserID = CStr(o)
                ' These two fields are turned from Nothing into empty strings; other fields may
                ' stay Nothing and are checked where they are used, as in SetOption.
                If IsNothing(strctSubject(i).sUserID) Then
                    strctSubject(i).sUserID = ""
                End If
                '登録キー
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN & "\INFO", "REGKEY")
                strctSubject(i).sRegKey = CStr(o)
                If IsNothing(strctSubject(i).sRegKey) Then
                    strctSubject(i).sRegKey = ""
                End If

                'ユーザーレベルの取得
                o = GetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctSubject(i).sSubjectNameEN, "UserLevel")
                strctSubject(i).sUserLevel = CStr(o)

                '地理の時だけ特別処理
                If "G" = strctSubject(i).sSubjectCode Then
                    ReDim strctMySubject.sDataDir(4)

                    ' Only the "G" entry is copied into strctMySubject. The structure assignment
                    ' copies its plain fields, but the sDataDir array reference is shared with
                    ' strctSubject(i).
                    strctMySubject = strctSubject(i)
                End If
            Next

        Catch ex As Exception

            MsgBox("エラー：" & Err.Number & vbCrLf & Err.Description)
        End Try
    End Sub

    'レジストリ読み込み
    Private Function GetRegValue(ByVal sRootKey As String, ByVal sKey As String, ByVal sName As String) As Object

        ' Opens the subkey read-only and returns the named value as an Object. When the subkey is
        ' missing, OpenSubKey returns Nothing, the next call throws, and the empty Catch leaves
        ' Result as Nothing. A missing value also gives Nothing. An unknown root tag shows a
        ' message and returns an empty string.
        Dim Result As Object                            'レジストリ読み出し数値
        Dim KeyHnd As Microsoft.Win32.RegistryKey       'レジストリサブキー用ハンドルの生成

        Try
            '-------------------------------------------
            'ルートキーの設定
            If sRootKey = pv_csHKEY_CURRENT_USER Then
                KeyHnd = Microsoft.Win32.Registry.CurrentUser
            ElseIf sRootKey = pv_csHKEY_LOCAL_MACHINE Then
                KeyHnd = Microsoft.Win32.Registry.LocalMachine
            Else
                MsgBox("レジストリのルートキーが無効です：" & sRootKey)
                Return ""
            End If
            '-------------------------------------------

            'キーのアクセス開始(READモード)

            KeyHnd = CType(KeyHnd.OpenSubKey(sKey), Microsoft.Win32.RegistryKey)

            Result = KeyHnd.GetValue(sName)

            'アクセス終了
            KeyHnd.Close()

        Catch ex As Exception
        End Try

        Return Result

    End Function

    'レジストリへの書き込み
    Public Sub WriteRegistry(ByRef strctSetOpt As SET_OPTION)

        ' Saves the dialog state for strctMySubject's subject under HKEY_CURRENT_USER, and saves
        ' data folders under HKEY_LOCAL_MACHINE only for the "admin" level. Values go straight to
        ' the registry; strctMySubject itself is not updated here. SetRegValue reports its own
        ' failures, so one failed write does not stop the others.
        Dim i As Integer
        Dim sOption As String
        Dim sPro As String
        Dim sCur As String
        Dim oThis As Object
        Dim sWpApp As String

        Try
            'OKならTRUE
            pb_bOptionSet_Success = True
            '-------------------------------------------
            'テンプレートファイル名を記録-----------------------
            sOption = CStr(strctSetOpt.lboxSelectFormat.SelectedItem)
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DefaultTemplate", sOption)
            '----------------------------------------------------

            '全文検索のインデックス表示設定---------------
            If strctSetOpt.rdoPreDspON.Checked = True Then
                sOption = "Normal"
            Else
                sOption = "Small"
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "IndexSelect", sOption)

            '--------------------------------------------------
            '年度選択記録
            If strctSetOpt.chk2000.Checked = True Then
                ' Booleans are stored as the strings "true" and "false" so that CBool in
                ' ReadRegistry can read them back.
                sOption = "true"
            Else
                sOption = "false"
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "Select00", sOption)


            If strctSetOpt.chk2001.Checked = True Then
                sOption = "true"
            Else
                sOption = "false"
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "Select01", sOption)

            If strctSetOpt.chk2002.Checked = True Then
                sOption = "true"
            Else
                sOption = "false"
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "Select02", sOption)

            If strctSetOpt.chk2003.Checked = True Then
                sOption = "true"
            Else
                sOption = "false"
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "Select03", sOption)

            If strctSetOpt.chk2004.Checked = True Then
                sOption = "true"
            Else
                sOption = "false"
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "Select04", sOption)
            '問題作成方法記録
            If Not (IsNothing(strctSetOpt.rdoAuto)) Then
                ' rdoAuto is optional. Without it, the current in-memory option, possibly the
                ' "auto" default set by SetOption, is written back.
                If strctSetOpt.rdoAuto.Checked = True Then
                    sOption = "Auto"
                Else
                    sOption = "Manual"
                End If
                SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "TestMakeOption", sOption)
            Else
                SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "TestMakeOption", strctMySubject.sTestMakeOption)
            End If
            '問題データフォルダを設定(2000〜2004）
            If Not (IsNothing(strctSetOpt.txtDir2004)) And strctMySubject.sUserLevel = "admin" Then

                ' A year's folder is accepted only if it contains the expected subfolder:
                ' TXT\E000, TXT\D000, TXT\C000 and TXT\B000 for 2004 down to 2001, and PDF\A000
                ' for 2000. A trailing backslash is handled so that "D:\data" and "D:\data\" both
                ' test "D:\data\TXT\E000", while the text as typed is what gets saved.
                sOption = Trim(strctSetOpt.txtDir2004.Text)
                If Right(sOption, 1) = "\" Then
                    sPro = Trim(strctSetOpt.txtDir2004.Text) & "TXT\E000"
                Else
                    sPro = Trim(strctSetOpt.txtDir2004.Text) & "\TXT\E000"
                End If

                If System.IO.Directory.Exists(sPro) = True Then
                    SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir04", Trim(strctSetOpt.txtDir2004.Text))
                Else
                    ' A non-empty path that fails the check shows a message and clears
                    ' pb_bOptionSet_Success, leaving the old registry value. An empty box instead
                    ' saves an empty value.
                    If Trim(sOption) <> "" Then
                        MessageBox.Show(pb_csMsg_17 & "(2004年度)", pb_csTtl_02)
                        pb_bOptionSet_Success = False
                    Else
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir04", "")
                    End If
                End If

                sOption = Trim(strctSetOpt.txtDir2003.Text)
                If Right(sOption, 1) = "\" Then
                    sPro = Trim(strctSetOpt.txtDir2003.Text) & "TXT\D000"
                Else
                    sPro = Trim(strctSetOpt.txtDir2003.Text) & "\TXT\D000"
                End If

                If System.IO.Directory.Exists(sPro) = True Then
                    SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir03", Trim(strctSetOpt.txtDir2003.Text))
                Else
                    If Trim(sOption) <> "" Then
                        MessageBox.Show(pb_csMsg_17 & "(2003年度)", pb_csTtl_02)
                        pb_bOptionSet_Success = False
                    Else
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir03", "")
                    End If
                End If

                sOption = Trim(strctSetOpt.txtDir2002.Text)
                If Right(sOption, 1) = "\" Then
                    sPro = Trim(strctSetOpt.txtDir2002.Text) & "TXT\C000"
                Else
                    sPro = Trim(strctSetOpt.txtDir2002.Text) & "\TXT\C000"
                End If

                If System.IO.Directory.Exists(sPro) = True Then
                    SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir02", Trim(strctSetOpt.txtDir2002.Text))
                Else
                    If Trim(sOption) <> "" Then
                        MessageBox.Show(pb_csMsg_17 & "(2002年度)", pb_csTtl_02)
                        pb_bOptionSet_Success = False
                    Else
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir02", "")
                    End If
                End If

                sOption = Trim(strctSetOpt.txtDir2001.Text)
                If Right(sOption, 1) = "\" Then
                    sPro = Trim(strctSetOpt.txtDir2001.Text) & "TXT\B000"
                Else
                    sPro = Trim(strctSetOpt.txtDir2001.Text) & "\TXT\B000"
                End If

                If System.IO.Directory.Exists(sPro) = True Then
                    SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir01", Trim(strctSetOpt.txtDir2001.Text))
                Else
                    If Trim(sOption) <> "" Then
                        MessageBox.Show(pb_csMsg_17 & "(2001年度)", pb_csTtl_02)
                        pb_bOptionSet_Success = False
                    Else
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir01", "")
                    End If
                End If

                sOption = Trim(strctSetOpt.txtDir2000.Text)
                If Right(sOption, 1) = "\" Then
                    sPro = Trim(strctSetOpt.txtDir2000.Text) & "PDF\A000"
                Else
                    sPro = Trim(strctSetOpt.txtDir2000.Text) & "\PDF\A000"
                End If

                If System.IO.Directory.Exists(sPro) = True Then
                    SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir00", Trim(strctSetOpt.txtDir2000.Text))
                Else
                    If Trim(sOption) <> "" Then
                        MessageBox.Show(pb_csMsg_17 & "(2000年度)", pb_csTtl_02)
                        pb_bOptionSet_Success = False
                    Else
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir00", "")
                    End If
                End If

            End If

            '履歴の追加データ作成
            If strctSetOpt.chkHistory.Checked = True Then
                sOption = "yes"
            Else
                sOption = "no"
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "TestMakeRecord", sOption)

            '問題作成順
            If strctSetOpt.rdoKougo.Checked = True Then
                ' Codes 0 to 3 follow the radio-button order. SetOption maps 0, 1 and 2 back to
                ' their buttons and treats any other value as the last option.
                sOption = "0"
            ElseIf strctSetOpt.rdoBetubetu.Checked = True Then
                sOption = "1"
            ElseIf strctSetOpt.rdoMondaiOnly.Checked = True Then
                sOption = "2"
            Else
                sOption = "3"
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "TestMondaiOrder", sOption)

            '作成情報
            If strctSetOpt.chkOPutFileNo.Checked = True Then
                ' The flag string holds one '0' or '1' each for FileNo, Nendo, Nittei, Memo,
                ' Joken, Bunrui and Bikou, then a fixed '0', eight characters in all. Example:
                ' only FileNo and Memo checked gives "10010000".
                sOption = "1"
            Else
                sOption = "0"
            End If

            If strctSetOpt.chkOPutNendo.Checked = True Then
                sOption = sOption & "1"
            Else
                sOption = sOption & "0"
            End If

            If strctSetOpt.chkOPutNittei.Checked = True Then
                sOption = sOption & "1"
            Else
                sOption = sOption & "0"
            End If

            If strctSetOpt.chkOPutMemo.Checked = True Then
                sOption = sOption & "1"
            Else
                sOption = sOption & "0"
            End If

            If strctSetOpt.chkOPutJoken.Checked = True Then
                sOption = sOption & "1"
            Else
                sOption = sOption & "0"
            End If

            If strctSetOpt.chkOPutBunrui.Checked = True Then
                sOption = sOption & "1"
            Else
                sOption = sOption & "0"
            End If

            If strctSetOpt.chkOPutBikou.Checked = True Then
                sOption = sOption & "1"
            Else
                sOption = sOption & "0"
            End If

            ' The eighth character is always '0'; SetOption reads only positions 0 to 6.
            sOption = sOption & "0"

            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "TestOutputInfo", sOption)

            'ワープロアプリケーション
            If strctSetOpt.rdoWord.Checked = True Then
                ' Creating and discarding the automation object only checks that the application
                ' is registered. The choice is saved either way, after a warning when the check
                ' fails.
                sOption = "Word"    '呼び出したアプリケーション名のみを記録
                Try
                    oThis = CreateObject("Word.Application")
                    oThis = Nothing

                Catch ex As Exception
                    MessageBox.Show("MS-Word" & pb_csMsg_19, pb_csTtl_02, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Else
                sOption = "Ichitaro"
                Try
                    oThis = CreateObject("JXW.Application")
                    oThis = Nothing

                Catch ex As Exception
                    MessageBox.Show("一太郎" & pb_csMsg_19, pb_csTtl_02, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "WpApp", sOption)

            'ユーザーレベル
            SetRegValue(pv_csHKEY_CURRENT_USER, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "UserLevel", strctMySubject.sUserLevel)

        Catch ex As Exception
            MsgBox("(WriteRegistry)エラー：" & Err.Number & vbCrLf & Err.Description)
        End Try
    End Sub

    'レジストリの書き込みヘルパー
    Private Sub SetRegValue(ByVal sRootKey As String, ByVal sKey As String, ByVal sName As String, ByVal sValue As String)

        ' CreateSubKey opens the key for writing and creates it if it is absent, so first-time
        ' saves work; every value is stored as a string. Writes under HKEY_LOCAL_MACHINE need
        ' sufficient rights, and a refusal is shown as a message without stopping the caller.
        Dim KeyHnd As Microsoft.Win32.RegistryKey       'レジストリサブキー用ハンドルの生成

        Try
            '-------------------------------------------
            'ルートキーの設定
            If sRootKey = pv_csHKEY_CURRENT_USER Then
                KeyHnd = Microsoft.Win32.Registry.CurrentUser
            ElseIf sRootKey = pv_csHKEY_LOCAL_MACHINE Then
                KeyHnd = Microsoft.Win32.Registry.LocalMachine
            Else
                MsgBox("レジストリのルートキーが無効です：" & sRootKey)
                Exit Sub
            End If
            '-------------------------------------------

            'キーのオープン
            KeyHnd = KeyHnd.CreateSubKey(sKey)

            KeyHnd.SetValue(sName, sValue)

            '念のため閉じる
            KeyHnd.Close()

        Catch ex As Exception
            MsgBox("エラー：" & Err.Number & vbCrLf & Err.Description)
        End Try
    End Sub


    'レジストリヘユーザー情報書き込み
    Public Function WriteRegistInfo(ByVal sUserID As String, ByVal sKey As String) As String
        ' Stores the user ID and registration key under the subject's INFO subkey only when both
        ' are non-blank after trimming; otherwise it returns a message and writes nothing. An
        ' empty return means both values were handed to SetRegValue.
        Dim sErrMsg As String
        Try
            sErrMsg = ""
            If Trim(sUserID) = "" Then
                sErrMsg = "ユーザーＩＤが入力されていません。"
            ElseIf Trim(sKey) = "" Then
                sErrMsg = "ユーザーＩＤが入力されていません。"
            Else
                SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN & "\INFO", "USERID", sUserID)
                SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN & "\INFO", "REGKEY", sKey)
            End If
            WriteRegistInfo = sErrMsg
        Catch ex As Exception
            WriteRegistInfo = CStr(Err.Number) & ":" & Err.Description
        End Try
    End Function

    '2002、2003年の設定内容を2004継承
    Public Sub Take2002_2003DataDir()
        ' For an "admin" user, offers to copy data-folder settings from the 2002 and 2003 registry
        ' paths into the 2004 path. Nothing happens if neither older InstallDir value exists or
        ' the user answers No. The 2003 values are written after the 2002 ones, so for DataDir00
        ' to DataDir02 an existing 2003 folder wins. Each folder is copied only if it still
        ' exists.
        Dim o As Object
        Dim sDir As String
        Dim sMsg As String

        Try
            If strctMySubject.sUserLevel = "admin" Then
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2002 & "\" & strctMySubject.sSubjectNameEN, "InstallDir")
                '2002がなくて2003があるかどうか
                If IsNothing(o) = True Then
                    o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2003 & "\" & strctMySubject.sSubjectNameEN, "InstallDir")
                    '2002-2003いずれもない場合
                    If IsNothing(o) = True Then
                        Exit Sub
                    End If
                End If

                ' The result is compared numerically with MsgBoxResult.No; DialogResult and
                ' MsgBoxResult give No the same value.
                sMsg = MessageBox.Show("Xam2002/2003の問題データフォルダ設定を継承しますか？", pb_csTtl_03, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If CDbl(sMsg) = MsgBoxResult.No Then
                    Exit Sub
                End If

                '2002のデータ設定
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2002 & "\" & strctMySubject.sSubjectNameEN, "DataDir00")
                If IsNothing(o) = False Then
                    sDir = CStr(o)
                    If System.IO.Directory.Exists(sDir) = True Then
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir00", sDir)
                    End If
                End If
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2002 & "\" & strctMySubject.sSubjectNameEN, "DataDir01")
                If IsNothing(o) = False Then
                    sDir = CStr(o)
                    If System.IO.Directory.Exists(sDir) = True Then
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir01", sDir)
                    End If
                End If
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2002 & "\" & strctMySubject.sSubjectNameEN, "DataDir02")
                If IsNothing(o) = False Then
                    sDir = CStr(o)
                    If System.IO.Directory.Exists(sDir) = True Then
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir02", sDir)
                    End If
                End If
                '2003のデータ設定
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2003 & "\" & strctMySubject.sSubjectNameEN, "DataDir00")
                If IsNothing(o) = False Then
                    sDir = CStr(o)
                    If System.IO.Directory.Exists(sDir) = True Then
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir00", sDir)
                    End If
                End If
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2003 & "\" & strctMySubject.sSubjectNameEN, "DataDir01")
                If IsNothing(o) = False Then
                    sDir = CStr(o)
                    If System.IO.Directory.Exists(sDir) = True Then
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir01", sDir)
                    End If
                End If
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2003 & "\" & strctMySubject.sSubjectNameEN, "DataDir02")
                If IsNothing(o) = False Then
                    sDir = CStr(o)
                    If System.IO.Directory.Exists(sDir) = True Then
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir02", sDir)
                    End If
                End If
                o = GetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath_2003 & "\" & strctMySubject.sSubjectNameEN, "DataDir03")
                If IsNothing(o) = False Then
                    sDir = CStr(o)
                    If System.IO.Directory.Exists(sDir) = True Then
                        SetRegValue(pv_csHKEY_LOCAL_MACHINE, pv_csRegPath & "\" & strctMySubject.sSubjectNameEN, "DataDir03", sDir)
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox("(Take2002_2003DataDir)エラー：" & Err.Number & vbCrLf & Err.Description)
        End Try

    End Sub

    '入力されたファイル名から年度を判定
    Public Function GetYearByFileName(ByVal sFileName As String) As Integer
        ' Maps a year letter, A to E, to 2000 to 2004. Names longer than seven characters use the
        ' 11th character from the end; shorter names use the first character. Example: "E123456"
        ' uses 'E' and gives 2004. Any other letter falls through the Select and returns the
        ' Integer default 0; an empty name throws.
        Dim sYear As String
        '更新ログ用で全文ファイル名または問題№ファイル名が入ってくる
        If sFileName.Length > 7 Then
            'ファイル名が７文字より長い場合年度は末尾から１１文字目
            sYear = Right(sFileName, 11).Substring(0, 1)
        Else
            '７文字以下の場合年度は最初の文字
            sYear = sFileName.Substring(0, 1)
        End If
        Select Case sYear
            Case "A" : Return 2000
            Case "B" : Return 2001
            Case "C" : Return 2002
            Case "D" : Return 2003
            Case "E" : Return 2004
        End Select
    End Function

    '印刷用紙サイズリストを設定
    Public Sub SetPaperSizeList(ByRef lboxSelectFormat As ListBox, ByVal sWpApp As String)

        ' Fills the list with template file names from the subject's template directory. It uses
        ' *.jtt files in its ICHITARO folder when sWpApp is "ichitaro" in any letter case, and
        ' *.dot files in its word folder otherwise or when sWpApp is Nothing.
        Dim sPaperSize As String
        Dim sTempDir As String
        Dim sWP As String

        Try

            sTempDir = strctMySubject.sInitTempDir

            '用紙サイズリスト中身消去
            lboxSelectFormat.Items.Clear()

            '用紙サイズリスト作成
            If Not IsNothing(sWpApp) Then
                If sWpApp.ToLower = "ichitaro" Then
                    sPaperSize = sTempDir & "\ICHITARO\*.jtt"
                Else
                    sPaperSize = sTempDir & "\word\*.dot"
                End If
            Else
                sPaperSize = sTempDir & "\word\*.dot"
            End If

            'dir取得
            sWP = Dir(sPaperSize)

            ' Dir(pattern) returns the first match, and Dir() with no argument returns the next
            ' one until it returns an empty string. That enumeration state is global, so no other
            ' Dir call, including one from an event run by DoEvents, may happen inside this loop.
            Do Until sWP = ""

                lboxSelectFormat.Items.Add(sWP)
                System.Windows.Forms.Application.DoEvents()
                sWP = Dir()
            Loop
            ' On an empty list, setting index 0 throws, so when no template exists the error
            ' message appears and the list stays empty.
            lboxSelectFormat.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show("(SetPaperSizeList)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Sub

    '各設定ダイアログボックスの初期設定
    Public Sub SetOption(ByRef strctSetOpt As SET_OPTION)
        ' Loads the dialog controls from strctMySubject and applies defaults where a setting is
        ' missing. It also writes two defaults back into strctMySubject: sTestMakeOption "auto"
        ' and sUserLevel "normal".
        Dim i As Integer

        Try
            'データフォルダ表示の初期設定
            If Not (IsNothing(strctSetOpt.txtDir2004)) Then
                'データフォルダ２００４
                strctSetOpt.txtDir2004.Text = strctMySubject.sDataDir(4)
                'データフォルダ２００３
                strctSetOpt.txtDir2003.Text = strctMySubject.sDataDir(3)
                'データフォルダ２００２
                strctSetOpt.txtDir2002.Text = strctMySubject.sDataDir(2)
                'データフォルダ２００１
                strctSetOpt.txtDir2001.Text = strctMySubject.sDataDir(1)
                'データフォルダ２０００
                strctSetOpt.txtDir2000.Text = strctMySubject.sDataDir(0)
            End If

            'ワープロアプリケーション
            If IsNothing(strctMySubject.sInitWpApp) = False Then
                If strctMySubject.sInitWpApp.ToLower = "ichitaro" Then
                    strctSetOpt.rdoIchitaro.Checked = True
                Else
                    strctSetOpt.rdoWord.Checked = True
                End If
            Else
                strctSetOpt.rdoWord.Checked = True
            End If

            '数学・物理・化学・生物はWordのみ
            If strctMySubject.sSubjectCode = "M" Or strctMySubject.sSubjectCode = "P" Or strctMySubject.sSubjectCode = "C" Or strctMySubject.sSubjectCode = "B" Then
                ' For subject codes M, P, C and B, the first word-processor option is forced and
                ' both buttons are disabled, so WriteRegistry saves "Word" for these subjects.
                strctSetOpt.rdoWord.Checked = True
                strctSetOpt.rdoIchitaro.Enabled = False
                strctSetOpt.rdoWord.Enabled = False
            End If


            '問題作成方法のラジオボタンの処理
            If Not (IsNothing(strctMySubject.sTestMakeOption)) Then
                If Not (IsNothing(strctSetOpt.rdoAuto)) Then
                    If strctMySubject.sTestMakeOption.ToLower = "auto" Then
                        strctSetOpt.rdoAuto.Checked = True
                    Else
                        strctSetOpt.rdoManual.Checked = True
                    End If
                End If
            Else
                strctMySubject.sTestMakeOption = "auto"
            End If

            'テンプレートファイルリストをリストボックスに設定----------------------------------
            SetPaperSizeList(strctSetOpt.lboxSelectFormat, strctMySubject.sInitWpApp)
            ' Index 0 stays selected unless the saved template name matches a list item in the
            ' loop below.
            strctSetOpt.lboxSelectFormat.SelectedIndex = 0

            'デフォルトテンプレートの選択
            If Not (IsNothing(strctMySubject.sDefTemplate)) Then
                For i = 0 To strctSetOpt.lboxSelectFormat.Items.Count - 1
                    ' This is an exact, case-sensitive comparison of the saved name with each
                    ' entry, late-bound under Option Strict Off.
                    If strctMySubject.sDefTemplate = strctSetOpt.lboxSelectFormat.Items(i) Then
                        strctSetOpt.lboxSelectFormat.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If

            '問題作成順
            If Not (IsNothing(strctMySubject.iTestMakeOrder)) Then
                ' iTestMakeOrder is an Integer, so the IsNothing test above always passes. Any
                ' value other than 0, 1 or 2 selects the last option.
                If strctMySubject.iTestMakeOrder = 0 Then
                    strctSetOpt.rdoKougo.Checked = True
                ElseIf strctMySubject.iTestMakeOrder = 1 Then
                    strctSetOpt.rdoBetubetu.Checked = True
                ElseIf strctMySubject.iTestMakeOrder = 2 Then
                    strctSetOpt.rdoMondaiOnly.Checked = True
                Else
                    strctSetOpt.rdoKaitouOnly.Checked = True
                End If
            Else
                strctSetOpt.rdoKougo.Checked = True
            End If

            '履歴の作成設定
            If Not (IsNothing(strctMySubject.sTestMakeHistory)) Then
                If strctMySubject.sTestMakeHistory.ToLower = "yes" Then
                    strctSetOpt.chkHistory.Checked = True
                Else
                    strctSetOpt.chkHistory.Checked = False
                End If
            Else
                strctSetOpt.chkHistory.Checked = True
            End If

            'テスト作成ファイルへの情報出力
            If Not (IsNothing(strctMySubject.sTestOutPutInfo)) Then
                ' Positions 0 to 6 of the flag string set the seven check boxes. A stored string
                ' shorter than seven characters makes Substring throw; the method then ends at its
                ' error message, and the later settings are not loaded.
                If strctMySubject.sTestOutPutInfo.Substring(0, 1) = "1" Then
                    strctSetOpt.chkOPutFileNo.Checked = True
                Else
                    strctSetOpt.chkOPutFileNo.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(1, 1) = "1" Then
                    strctSetOpt.chkOPutNendo.Checked = True
                Else
                    strctSetOpt.chkOPutNendo.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(2, 1) = "1" Then
                    strctSetOpt.chkOPutNittei.Checked = True
                Else
                    strctSetOpt.chkOPutNittei.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(3, 1) = "1" Then
                    strctSetOpt.chkOPutMemo.Checked = True
                Else
                    strctSetOpt.chkOPutMemo.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(4, 1) = "1" Then
                    strctSetOpt.chkOPutJoken.Checked = True
                Else
                    strctSetOpt.chkOPutJoken.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(5, 1) = "1" Then
                    strctSetOpt.chkOPutBunrui.Checked = True
                Else
                    strctSetOpt.chkOPutBunrui.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(6, 1) = "1" Then
                    strctSetOpt.chkOPutBikou.Checked = True
                Else
                    strctSetOpt.chkOPutBikou.Checked = False
                End If
            End If

            '年度設定
            If Not (IsNothing(strctMySubject.b2000)) Or Not (IsNothing(strctMySubject.b2001)) Or Not (IsNothing(strctMySubject.b2002)) Or _
               Not (IsNothing(strctMySubject.b2003)) Or Not (IsNothing(strctMySubject.b2004)) Then
                ' IsNothing on these Boolean flags is always False, so this block always runs and
                ' sets each year box from b2000 to b2004.
                If strctMySubject.b2000 = True Then
                    strctSetOpt.chk2000.Checked = True
                Else
                    strctSetOpt.chk2000.Checked = False
                End If
                If strctMySubject.b2001 = True Then
                    strctSetOpt.chk2001.Checked = True
                Else
                    strctSetOpt.chk2001.Checked = False
                End If
                If strctMySubject.b2002 = True Then
                    strctSetOpt.chk2002.Checked = True
                Else
                    strctSetOpt.chk2002.Checked = False
                End If
                If strctMySubject.b2003 = True Then
                    strctSetOpt.chk2003.Checked = True
                Else
                    strctSetOpt.chk2003.Checked = False
                End If
                If strctMySubject.b2004 = True Then
                    strctSetOpt.chk2004.Checked = True
                Else
                    strctSetOpt.chk2004.Checked = False
                End If
            End If

            '全文検索見出しインデックス表示
            If Not (IsNothing(strctMySubject.sZenbunKensakuPreView)) Then
                ' Any stored value other than "normal", in any case, selects the small-index
                ' option. A missing value leaves both buttons as they were.
                If strctMySubject.sZenbunKensakuPreView.ToLower = "normal" Then
                    strctSetOpt.rdoPreDspON.Checked = True
                Else
                    strctSetOpt.rdoPreDspOFF.Checked = True
                End If
            End If

            'ユーザーレベル未設定の場合
            If IsNothing(strctMySubject.sUserLevel) Then
                strctMySubject.sUserLevel = "normal"
            End If


        Catch ex As Exception
            MessageBox.Show("(SetOption)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")

        End Try
    End Sub

    'DaimonNoからFileNoとDaimonIDを得る
    Public Function GetFileNo(ByVal sDaimonNo As String, ByRef sFileNo As String, ByRef iDaimonID As Integer) As String
        ' Finds a question's FileNo and DaimonID from its DaimonNo by joining MainIndex to
        ' FileIndex on FileID; only the first matching row is used. Returns an empty string on
        ' success, a not-found message, or the error description.
        Dim cn As New OleDbConnection           'コネクションオブジェクト
        Dim ds As New DataSet("DS_FILENO")
        Dim da As OleDbDataAdapter
        Dim sbSQL As String
        Dim dtRET As DataTable
        Dim intRows As Integer
        Dim dr As DataRow
        Dim sErrNo As String
        Try
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & "Jet OLEDB:Database Password=" & pb_csPasswd & ";"

            'FileIndex.FileNo,MainIndex.DaimonID
            sbSQL = "SELECT "
            sbSQL = sbSQL & "FileIndex.FileNo,MainIndex.DaimonID "
            sbSQL = sbSQL & "FROM FileIndex,MainIndex "
            sbSQL = sbSQL & "WHERE MainIndex.DaimonNo=?"
            sbSQL = sbSQL & "  AND MainIndex.FileID=FileIndex.FileID"

            da = New OleDbDataAdapter(sbSQL, cn)
            da.SelectCommand.Parameters.Add("@DaimonNo", OleDbType.VarWChar).Value = sDaimonNo & ""
            da.Fill(ds, pb_csDT_MainIndex)
            dtRET = ds.Tables(pb_csDT_MainIndex)
            intRows = dtRET.Rows.Count

            '追加1/28
            If intRows > 0 Then
                dr = dtRET.Rows(0)
                sFileNo = CType(dr(0), String)
                iDaimonID = CType(dr(1), Integer)

                ' An "E" file number is rebuilt as its first six characters plus one character for
                ' DaimonID: 0 to 9 as digits, and 10 upward as letters from 'A'. Example: DaimonID
                ' 12 gives Chr(65 + 2) = "C", so the result is the six-character prefix followed
                ' by "C".
                If sFileNo.Substring(0, 1) = "E" Then
                    Dim sDaimonID As String
                    If iDaimonID < 10 Then
                        sDaimonID = CStr(iDaimonID)
                    Else
                        sDaimonID = Chr(65 + (iDaimonID - 10))
                    End If
                    sFileNo = sFileNo.Substring(0, 6) & sDaimonID
                End If

                sErrNo = ""
            Else
                ' When nothing matches, sFileNo and iDaimonID keep the values the caller passed
                ' in.
                sErrNo = "該当するデータがありません"
            End If

            '-----------------------
            cn.Close()
            GetFileNo = sErrNo
        Catch eT As Exception
            GetFileNo = Err.Description
        End Try
    End Function

    'ブラウザデータ（URL)の取得
    Public Function GetURL(ByVal sItem As String) As String
        ' Returns the text from the first "http:" up to the next space or the end of sItem, or an
        ' empty string when "http:" is absent. Example: "x http:abc y" gives "http:abc". The
        ' search is case-sensitive, and "https:" does not contain "http:", so neither "HTTP:" nor
        ' "https:" is found.
        Try
            Dim iCount As Integer
            Dim iPointE As Integer
            Dim iLength As Integer
            Dim sURL As String

            '「http:」の後のスペース検索
            iCount = sItem.IndexOf("http:")
            If iCount = -1 Then
                GetURL = ""
                Exit Function
            End If

            iPointE = sItem.IndexOf(" ", iCount)
            iLength = sItem.Length

            If iPointE = -1 Then
                sURL = sItem.Substring(iCount, iLength - iCount)
            Else
                sURL = sItem.Substring(iCount, iPointE - iCount)
            End If

            GetURL = sURL

        Catch ex As Exception
            MessageBox.Show("(GetURL)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try
    End Function

End Module
