' A five-page first-run setup wizard. On load, the stored settings are shown in the controls and
' page 1 opens. Forward and Back move a shared page counter, and PanelControl uses it to pick the
' visible panel and set the buttons. On the last page, Forward writes the controls back to the
' registry, runs the older-data-folder and subject-code steps, and closes the form. Reading and
' writing both start with setObject, which packs this form's controls into a SET_OPTION structure
' for the shared mdlCommon routines.
Option Strict Off
Option Explicit On 
''' <summary>
''' 初期起動で行う初期設定画面のフォーム
''' </summary>
''' <remarks></remarks>
Public Class frmInitSetUp
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Current page number, 1 to 5. Back is disabled on page 1, and Forward finishes on page 5
	''' instead of counting up, so the buttons keep the counter in range.
	''' </summary>
	Private pv_iPanelNum As Integer '表示するパネルの番号
	
	''' <summary>
	''' フォームロード時にフォーム及びコントロールを設定する
	''' </summary>
	''' <param name="eventSender"></param>
	''' <param name="eventArgs"></param>
	''' <remarks>
	''' </remarks>
	Private Sub frmInitSetUp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		'フォームプロパティ設定
		Me.Width = 448
		Me.Height = 464
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		
		'各コントロールプロパティ設定
		Me.GroupBox_PageBtn.Top = 380
		Me.GroupBox_PageBtn.Left = 250
		' The subject name comes from the shared strctMySubject structure, so it must be filled
		' before this form loads.
		Me.lblSubjectName.Text = strctMySubject.sSubjectNameJP
		
		'パネルによる表示内容変更
		pv_iPanelNum = 1
		' The counter is set to 1 before PanelControl, so the first page appears with Back
		' disabled.
		DspReg()

		PanelControl()
	End Sub
	
	
	''' <summary>
	''' 表示するパネルに応じて表示するパネルとボタンの状態を変更する
	''' </summary>
	''' <remarks></remarks>
	Private Sub PanelControl()
		
		'-----------------------------
		'各パネルの表示状態と位置を設定する
		'-----------------------------
		Panel_1.Visible = False
		Panel_2.Visible = False
		Panel_3.Visible = False
		Panel_4.Visible = False
		Panel_5.Visible = False
		
		' All five panels are hidden first, so at most one is visible afterwards. A value outside
		' 1 to 5 matches no case, leaving every panel hidden and the buttons unchanged.
		Select Case pv_iPanelNum
			Case 1
				Panel_1.Visible = True
				' Every panel is moved to the same spot, 112 down and 8 across, so each page takes
				' the same place on the form.
				Panel_1.Top = 112
				Panel_1.Left = 8
				
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = False
				
			Case 2
				Panel_2.Visible = True
				Panel_2.Top = 112
				Panel_2.Left = 8
				
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = True
				
			Case 3
				Panel_3.Visible = True
				Panel_3.Top = 112
				Panel_3.Left = 8
				
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = True
			
			Case 4
				Panel_4.Visible = True
				Panel_4.Top = 112
				Panel_4.Left = 8
				
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = True
				
			Case 5
				Panel_5.Visible = True
				Panel_5.Top = 112
				Panel_5.Left = 8
				
				' Only the last page relabels Forward as "完了" (finish). btnForward_Click treats
				' page 5 as the finishing step.
				btnForward.Text = "完了"
				btnForward.Enabled = True
				btnBack.Enabled = True
				
		End Select
	End Sub
	
	''' <summary>
	''' Forwardボタンのクリックイベントプロシージャ
	''' </summary>
	''' <param name="eventSender"></param>
	''' <param name="eventArgs"></param>
	''' <remarks></remarks>
	Private Sub btnForward_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnForward.Click
		'パネルの表示が5 (最終ページ) の時  →初期設定を終了し、フォームをclose
		If pv_iPanelNum = 5 Then
			' Settings are saved before Set_SubjectCode and the close. Exit Sub stops the counter
			' from reaching 6.
			PutReg()
			Set_SubjectCode()
			Me.Close()
			Exit Sub
		End If
		
		' For example, Forward on page 2 sets the counter to 3, and PanelControl then shows
		' Panel_3.
		pv_iPanelNum = pv_iPanelNum + 1
		PanelControl()
	End Sub
	
	''' <summary>
	''' Backボタンのクリックイベントプロシージャ
	''' </summary>
	''' <param name="eventSender"></param>
	''' <param name="eventArgs"></param>
	''' <remarks></remarks>
	Private Sub btnBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBack.Click
		' Back is disabled on page 1, so this never drops the counter below 1.
		pv_iPanelNum = pv_iPanelNum - 1
		PanelControl()
	End Sub
	
	
	''' <summary>
	''' 既存のレジストリに登録されている情報をフォームに表示する
	''' </summary>
	''' <remarks>mdlCommon.SetOption</remarks>
	Private Sub DspReg()
		' The structure holds references to this form's controls, which setObject fills before
		' SetOption is given it.
		Dim strctRegistry As mdlCommon.SET_OPTION
		
		'構造体に現在のフォーム情報を設定する
        setObject(strctRegistry)
		
		'レジストリに登録されている情報をフォームに表示する
        SetOption(strctRegistry)
	End Sub
	
	''' <summary>
	''' フォームに表示されている情報をレジストリに書き込む
	''' </summary>
	''' <remarks>mdlCommon.WriteRegistry</remarks>
	Private Sub PutReg()
		' This is packed the same way as in DspReg, so the same set of controls is read and
		' written.
		Dim strctRegistry As mdlCommon.SET_OPTION
		
		'構造体に現在のフォーム情報を設定する
        setObject(strctRegistry)
		
		'レジストリに情報を書き込む
        WriteRegistry(strctRegistry)
		
		'過去バージョンでの設定情報を取得し、データフォルダパスの更新を行う
        Take2002_2003DataDir()
	End Sub
	
	''' <summary>
	''' 各拡張子毎の構造体へ、オブジェクトプロパティの値を記述する
	''' </summary>
	''' <param name="strctObject">記述を行う構造体</param>
	''' <remarks>呼出元：DspReg(), PutReg()</remarks>
	Private Sub setObject(ByRef strctObject As mdlCommon.SET_OPTION)
		
		'--- テキストボックス
		strctObject.txtDir2004 = Nothing
		' The folder text fields are left Nothing here, so routines given the structure see no
		' control for them.
		strctObject.txtDir2003 = Nothing
		strctObject.txtDir2002 = Nothing
		strctObject.txtDir2001 = Nothing
		strctObject.txtDir2000 = Nothing
		
		'--- ラジオボタン
		strctObject.rdoWord = Me.rdoWord
		strctObject.rdoIchitaro = Me.rdoIchitaro
		' The Auto and Manual radio fields are also left Nothing.
		strctObject.rdoAuto = Nothing
		strctObject.rdoManual = Nothing
		
		strctObject.rdoKougo = Me.rdoKougo
		strctObject.rdoBetubetu = Me.rdoBetubetu
		strctObject.rdoMondaiOnly = Me.rdoMondaiOnly
		strctObject.rdoKaitouOnly = Me.rdoKaitouOnly
		
		strctObject.rdoPreDspON = Me.rdoPreDspON
		strctObject.rdoPreDspOFF = Me.rdoPreDspOFF
		
		'--- リストボックス
		strctObject.lboxSelectFormat = Me.lboxSelectFormat
		
		'--- チェックボックス
		strctObject.chkHistory = Me.chkHistory
		strctObject.chkOPutFileNo = Me.chkOPutFileNo
		strctObject.chkOPutNendo = Me.chkOPutNendo
		strctObject.chkOPutNittei = Me.chkOPutNittei
		strctObject.chkOPutMemo = Me.chkOPutMemo
		strctObject.chkOPutJoken = Me.chkOPutJoken
		strctObject.chkOPutBunrui = Me.chkOPutBunrui
		strctObject.chkOPutBikou = Me.chkOPutBikou
		
		' The year check boxes 2000 to 2004 are passed as well.
		strctObject.chk2000 = Me.chk2000
		strctObject.chk2001 = Me.chk2001
		strctObject.chk2002 = Me.chk2002
		strctObject.chk2003 = Me.chk2003
		strctObject.chk2004 = Me.chk2004
		
	End Sub
	
	''' <summary>
	''' 各種ワープロソフトによる、ワープロラジオボタン変更時の用紙サイズリストアイテム設定
	''' </summary>
	''' <remarks></remarks>
	Private Sub rdoWord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoWord.Click
        ' Clicking a word-processor option refills the paper-size list for that program through
        ' SetPaperSizeList, keyed by the name string.
        SetPaperSizeList(Me.lboxSelectFormat, "Word")
    End Sub
    ''' <summary>
    ''' This does the same for the Ichitaro option.
    ''' </summary>
    Private Sub rdoIchitaro_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoIchitaro.Click
        SetPaperSizeList(Me.lboxSelectFormat, "Ichitaro")
    End Sub
	
End Class
