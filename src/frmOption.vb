''' <summary>
''' Shows and saves the program's option settings: five per-year data folder paths with folder
''' pickers, a template type that fills a format list, output checkboxes, and a preview on/off
''' choice. Loading and saving both go through setObject, which packs the form's controls into a
''' SET_OPTION value. On load, SetOption fills the controls from that value. On OK, WriteRegistry
''' reads the controls, then Set_SubjectCode runs. Shared module state links this form to the rest
''' of the program: strctMySubject supplies the user level and subject code, pb_bChgValFlg records
''' year-checkbox changes, and pb_bOptionSet_Success decides whether OK closes the form.
''' </summary>
Public Class frmOption

    Public Sub New()
        ' InitializeComponent creates every control that the Load handler, setObject and the click
        ' handlers use, so it must run before any of them.
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '----------------------------------------------
        '概要:OKボタンクリック処理
        '----------------------------------------------
        '書式:
        '戻り:
        '備考:[2014.01.20]
        '----------------------------------------------
        'Option設定登録
        PutReg()
        ' The settings are written before Set_SubjectCode runs. pb_bOptionSet_Success is read
        ' right after that call. When it is not True, the form stays open for correction, even
        ' though PutReg has already written the options.
        Set_SubjectCode()
        If pb_bOptionSet_Success = True Then
            Close()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Cancel skips PutReg, so any edits made in the controls are not written. pb_bChgValFlg is not
    ''' reset here, so a year checkbox toggled before Cancel leaves it True.
    ''' </summary>
    Private Sub btnCan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCan.Click
        '----------------------------------------------
        '概要:キャンセルボタンクリック処理
        '----------------------------------------------
        '書式:
        '戻り:
        '備考:[2014.01.20]
        '----------------------------------------------
        Close()
    End Sub

    ''' <summary>
    ''' DspReg fills the controls first, and that can raise the year checkboxes' CheckedChanged
    ''' handlers, which set pb_bChgValFlg. Clearing the flag afterwards means it reflects only
    ''' changes the user makes once the form is shown.
    ''' </summary>
    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------------
        '概要:画面ロード処理
        '----------------------------------------------
        '書式:
        '戻り:
        '備考:[2014.01.20]
        '----------------------------------------------
        'オプション内容の設定
        DspReg()
        'ディレクトリ変更フラグをクリア
        pb_bChgValFlg = False
        '権限に対応したオプション設定画面のコントロール設定
        If strctMySubject.sUserLevel.ToLower = "normal" Then
            ' The user level is compared after ToLower, so "Normal" and "NORMAL" also match. Only
            ' the five folder paths and their buttons are locked; the year checkboxes and all
            ' other options stay editable.
            txtDir2004.Enabled = False      ' Xam04
            btnDirEdit2004.Enabled = False  ' ディレクトリ変更ボタン Xam04
            txtDir2003.Enabled = False      ' Xam03
            btnDirEdit2003.Enabled = False  ' ディレクトリ変更ボタン Xam03
            txtDir2002.Enabled = False      ' Xam02
            btnDirEdit2002.Enabled = False  ' ディレクトリ変更ボタン Xam02
            txtDir2001.Enabled = False      ' Xam01
            btnDirEdit2001.Enabled = False  ' ディレクトリ変更ボタン Xam01
            txtDir2000.Enabled = False      ' Xam00
            btnDirEdit2000.Enabled = False  ' ディレクトリ変更ボタン Xam00
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored options into the controls. setObject must run first so that SetOption
    ''' receives the controls it is to fill.
    ''' </summary>
    Private Sub DspReg()
        '----------------------------------------------
        '概要:オプション情報の取得
        '----------------------------------------------
        '書式:private sub DspReg()
        '戻り:
        '備考:[2014.01.20]
        '----------------------------------------------
        Dim strctOpt As SET_OPTION  ' オプション情報  [2014.01.20]
        setObject(strctOpt)
        SetOption(strctOpt)
    End Sub

    ''' <summary>
    ''' Saves whatever the controls hold at the moment OK is clicked, including folder paths chosen
    ''' through OpenCommonDialog.
    ''' </summary>
    Private Sub PutReg()
        '----------------------------------------------
        '概要:オプション情報の書き込み
        '----------------------------------------------
        '書式:private sub PutReg()
        '戻り:
        '備考:[2014.01.20]
        '----------------------------------------------
        Dim strctOpt As SET_OPTION  ' オプション情報  [2014.01.20]
        setObject(strctOpt)
        WriteRegistry(strctOpt)
    End Sub

    ''' <summary>
    ''' Assigns each form control to the same-named field of the SET_OPTION value. It is ByRef
    ''' because DspReg and PutReg declare that value without New and then use the filled result. A
    ''' new option control needs a line here, or neither loading nor saving will see it.
    ''' </summary>
    Private Sub setObject(ByRef strctObject As SET_OPTION)
        '----------------------------------------------
        '概要:オプション内容登録シート名オブジェクトに退避
        '----------------------------------------------
        '書式:private sub setObject(ByRef strctObject as SET_OPTION)
        '戻り:
        '備考:[2014.01.20]
        '----------------------------------------------
        With strctObject
            ' ｵﾌﾟｼｮﾝ内容ｲﾝｽﾀﾝｽ
            .txtDir2004 = txtDir2004
            .txtDir2003 = txtDir2003
            .txtDir2002 = txtDir2002
            .txtDir2001 = txtDir2001
            .txtDir2000 = txtDir2000
            .rdoWord = rdoWord
            .rdoIchitaro = rdoIchitaro
            .rdoAuto = rdoAuto
            .rdoManual = rdoManual
            .lboxSelectFormat = lboxSelectFormat
            .rdoKougo = rdoKougo
            .rdoBetubetu = rdoBetubetu
            .rdoMondaiOnly = rdoMondaiOnly
            .rdoKaitouOnly = rdoKaitouOnly
            .chkHistory = chkHistory
            .chkOPutFileNo = chkOPutFileNo
            .chkOPutNendo = chkOPutNendo
            .chkOPutNittei = chkOPutNittei
            .chkOPutMemo = chkOPutMemo
            .chkOPutJoken = chkOPutJoken
            .chkOPutBunrui = chkOPutBunrui
            .chkOPutBikou = chkOPutBikou
            .chk2000 = chk2000
            .chk2001 = chk2001
            .chk2002 = chk2002
            .chk2003 = chk2003
            .chk2004 = chk2004
            .rdoPreDspON = rdoPreDspON
            .rdoPreDspOFF = rdoPreDspOFF
        End With
    End Sub

    ''' <summary>
    ''' The year passed to OpenCommonDialog only changes the dialog's prompt text. An empty result,
    ''' from a cancel or an error, leaves the current path unchanged.
    ''' </summary>
    Private Sub btnDirEdit2004_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2004.Click
        '----------------------------------------------
        '概要:年度別データフォルダ選択
        '----------------------------------------------
        '書式:private sub btnDirEdit2004_Click(byval sender as object, ByVal e As system.eventargs)
        '戻り:
        '備考:<Xam04>[2014.01.20]
        '----------------------------------------------
        Dim sNewDir As String

        sNewDir = OpenCommonDialog(txtDir2004.Text, 2004)
        If sNewDir <> "" Then
            txtDir2004.Text = sNewDir
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the 2004 button, for the 2003 path.
    ''' </summary>
    Private Sub btnDirEdit2003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2003.Click
        '----------------------------------------------
        '概要:年度別データフォルダ選択
        '----------------------------------------------
        '書式:private sub btnDirEdit2003_Click(byval sender as object, ByVal e As system.eventargs)
        '戻り:
        '備考:<Xam03>[2014.01.20]
        '----------------------------------------------
        Dim sNewDir As String

        sNewDir = OpenCommonDialog(txtDir2003.Text, 2003)
        If sNewDir <> "" Then
            txtDir2003.Text = sNewDir
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, for the 2002 path.
    ''' </summary>
    Private Sub btnDirEdit2002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2002.Click
        '----------------------------------------------
        '概要:年度別データフォルダ選択
        '----------------------------------------------
        '書式:private sub btnDirEdit2002_Click(byval sender as object, ByVal e As system.eventargs)
        '戻り:
        '備考:<Xam02>[2014.01.20]
        '----------------------------------------------
        Dim sNewDir As String

        sNewDir = OpenCommonDialog(txtDir2002.Text, 2002)
        If sNewDir <> "" Then
            txtDir2002.Text = sNewDir
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, for the 2001 path.
    ''' </summary>
    Private Sub btnDirEdit2001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2001.Click
        '----------------------------------------------
        '概要:年度別データフォルダ選択
        '----------------------------------------------
        '書式:private sub btnDirEdit2001_Click(byval sender as object, ByVal e As system.eventargs)
        '戻り:
        '備考:<Xam01>[2014.01.20]
        '----------------------------------------------
        Dim sNewDir As String

        sNewDir = OpenCommonDialog(txtDir2001.Text, 2001)
        If sNewDir <> "" Then
            txtDir2001.Text = sNewDir
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, for the 2000 path.
    ''' </summary>
    Private Sub btnDirEdit2000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2000.Click
        '----------------------------------------------
        '概要:年度別データフォルダ選択
        '----------------------------------------------
        '書式:private sub btnDirEdit2000_Click(byval sender as object, ByVal e As system.eventargs)
        '戻り:
        '備考:<Xam00>[2014.01.20]
        '----------------------------------------------
        Dim sNewDir As String

        sNewDir = OpenCommonDialog(txtDir2000.Text, 2000)
        If sNewDir <> "" Then
            txtDir2000.Text = sNewDir
        End If
    End Sub

    ''' <summary>
    ''' Returns the chosen folder's full path, or "" when the dialog is not closed with OK. If an
    ''' exception occurs, a message box is shown and the function ends without a Return, so it
    ''' yields Nothing. In VB, Nothing compares equal to "", so callers treat this like a cancel.
    ''' </summary>
    Private Function OpenCommonDialog(ByVal sCurrentDir As String, ByVal iYear As Integer) As String
        '----------------------------------------------
        '概要:対象年度のデータフォルダを選択する
        '----------------------------------------------
        '書式:private function OpenCommonDialog(ByVal sCurrentDir as string, ByVal iYear as integer) as string
        '戻り:String(データフォルダのフルパス[ｷｬﾝｾﾙ:""])
        '備考:<Xam04,Xam03,Xam02,Xam01,Xam00×1>[2014.01.20]
        '----------------------------------------------
        Dim oResult As DialogResult
        Dim sDir As String

        Try
            With Me.FolderBrowserDialog1
                ' The Integer is joined as text. For example, iYear 2003 with subject code ABC
                ' gives "Xam2003データフォルダ（TestDoc_ABC）を指定してください。"
                .Description = "Xam" & iYear & _
                                        "データフォルダ（TestDoc_" & strctMySubject.sSubjectCode & "）を指定してください。"
                .ShowNewFolderButton = True
                ' Seeding SelectedPath with the text box's current path opens the dialog at that
                ' folder.
                .SelectedPath = sCurrentDir
                oResult = Me.FolderBrowserDialog1.ShowDialog()
                If oResult = DialogResult.OK Then
                    sDir = .SelectedPath
                    Return (sDir)
                Else
                    Return ("")
                End If
            End With
        Catch ex As Exception
            ' Inside the Catch block, VB fills Err from the caught exception, so Err.Number and
            ' Err.Description describe the exception in ex.
            MsgBox("(OpenCommonDialog)エラー：" & CStr(Err.Number) & vbNewLine & Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Picking the Word template type refills lboxSelectFormat with the Word list, replacing
    ''' whatever format list was shown before.
    ''' </summary>
    Private Sub rdoWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoWord.Click
        '----------------------------------------------
        '概要:テストテンプレートタイプ設定
        '----------------------------------------------
        '書式:Private Sub rdoWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '戻り:
        '備考:[2014.01.20]
        '----------------------------------------------
        SetPaperSizeList(lboxSelectFormat, "Word")
    End Sub
    ''' <summary>
    ''' Same as rdoWord_Click, but fills the list for the Ichitaro template type.
    ''' </summary>
    Private Sub rdoIchitaro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoIchitaro.Click
        '----------------------------------------------
        '概要:テストテンプレートタイプ設定
        '----------------------------------------------
        '書式:Private Sub rdoIchitaro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '戻り:
        '備考:[2014.01.20]
        '----------------------------------------------
        SetPaperSizeList(lboxSelectFormat, "Ichitaro")
    End Sub

    ''' <summary>
    ''' Toggling any of the five year checkboxes sets the shared change flag. Toggling back does not
    ''' clear it, so the flag means "touched", not "different".
    ''' </summary>
    Private Sub chk2004_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2004.CheckedChanged
        pb_bChgValFlg = True
    End Sub

    ''' <summary>
    ''' Same as chk2004, for the 2003 checkbox.
    ''' </summary>
    Private Sub chk2003_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2003.CheckedChanged
        pb_bChgValFlg = True
    End Sub

    ''' <summary>
    ''' Same as chk2004, for the 2002 checkbox.
    ''' </summary>
    Private Sub chk2002_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2002.CheckedChanged
        pb_bChgValFlg = True
    End Sub

    ''' <summary>
    ''' Same as chk2004, for the 2001 checkbox.
    ''' </summary>
    Private Sub chk2001_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2001.CheckedChanged
        pb_bChgValFlg = True
    End Sub

    ''' <summary>
    ''' Same as chk2004, for the 2000 checkbox.
    ''' </summary>
    Private Sub chk2000_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2000.CheckedChanged
        pb_bChgValFlg = True
    End Sub
End Class
