Option Strict Off
Option Explicit On

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.MenuFOpenPDF = New System.Windows.Forms.MenuItem
		Me.MenuFOpenWord = New System.Windows.Forms.MenuItem
		Me.MenuFOpenIchitaro = New System.Windows.Forms.MenuItem
		Me.MenuFOpenText = New System.Windows.Forms.MenuItem
		Me.MenuFOpenLib = New System.Windows.Forms.MenuItem
		Me.MenuItem29 = New System.Windows.Forms.MenuItem
		Me.MenuExit = New System.Windows.Forms.MenuItem
		Me.MenuItem7 = New System.Windows.Forms.MenuItem
		Me.MenuEEditPDF = New System.Windows.Forms.MenuItem
		Me.MenuEEditText = New System.Windows.Forms.MenuItem
		Me.MenuEEditDoc = New System.Windows.Forms.MenuItem
		Me.MenuItem31 = New System.Windows.Forms.MenuItem
		Me.MenuEPreView = New System.Windows.Forms.MenuItem
		Me.MenuTool = New System.Windows.Forms.MenuItem
		Me.MenuTMakeTest = New System.Windows.Forms.MenuItem
		Me.MenuTAddTest = New System.Windows.Forms.MenuItem
		Me.MenuItem18 = New System.Windows.Forms.MenuItem
		Me.MenuTInstData = New System.Windows.Forms.MenuItem
		Me.MenuTHistory = New System.Windows.Forms.MenuItem
		Me.MenuTHistoryExp = New System.Windows.Forms.MenuItem
		Me.MenuTHistoryInp = New System.Windows.Forms.MenuItem
		Me.MenuItem20 = New System.Windows.Forms.MenuItem
		Me.MenuTWebUpdate = New System.Windows.Forms.MenuItem
		Me.MenuItem3 = New System.Windows.Forms.MenuItem
		Me.MenuTOption = New System.Windows.Forms.MenuItem
		Me.MenuItem9 = New System.Windows.Forms.MenuItem
		Me.MenuHAtFirst = New System.Windows.Forms.MenuItem
		Me.MenuHTut = New System.Windows.Forms.MenuItem
		Me.MenuItem24 = New System.Windows.Forms.MenuItem
		Me.MenuHPDFManual = New System.Windows.Forms.MenuItem
		Me.MenuItem26 = New System.Windows.Forms.MenuItem
		Me.MenuHUserRegist = New System.Windows.Forms.MenuItem
		Me.MenuHUserKey = New System.Windows.Forms.MenuItem
		Me.MenuHVersion = New System.Windows.Forms.MenuItem
		Me.PanelToolBar = New System.Windows.Forms.Panel
		Me.btnKensakuJoken_ = New System.Windows.Forms.Button
		Me.btnDispTestRecord_ = New System.Windows.Forms.Button
		Me.btnEditAnswer_ = New System.Windows.Forms.Button
		Me.btnEditTest_ = New System.Windows.Forms.Button
		Me.btnDispText_ = New System.Windows.Forms.Button
		Me.btnDispPDF_ = New System.Windows.Forms.Button
		Me.btnMakeTest_ = New System.Windows.Forms.Button
		Me.btnShowIchiranTable_ = New System.Windows.Forms.Button
		Me.Splitter1 = New System.Windows.Forms.Splitter
		Me.StatusBar1 = New System.Windows.Forms.StatusBar
		Me.PanelLeft = New System.Windows.Forms.Panel
		Me.PanelLeftBtm = New System.Windows.Forms.Panel
		Me.tvHistory = New System.Windows.Forms.TreeView
		Me.ContextMenu_TreeView = New System.Windows.Forms.ContextMenu
		Me.conMenuTrVw_Kakunou = New System.Windows.Forms.MenuItem
		Me.conMenuTrVw_DeleteNode = New System.Windows.Forms.MenuItem
		Me.conMenuTrVw_NameChg = New System.Windows.Forms.MenuItem
		Me.Panel6 = New System.Windows.Forms.Panel
		Me.PictureBox5 = New System.Windows.Forms.PictureBox
		Me.Splitter2 = New System.Windows.Forms.Splitter
		Me.PanelLeftTop = New System.Windows.Forms.Panel
		Me.Panel5 = New System.Windows.Forms.Panel
		Me.PictureBox4 = New System.Windows.Forms.PictureBox
		Me.gboxKensakuTaisyou = New System.Windows.Forms.GroupBox
		Me.rdoDaigaku = New System.Windows.Forms.RadioButton
		Me.rdoMondai = New System.Windows.Forms.RadioButton
		Me.rdoMemo = New System.Windows.Forms.RadioButton
		Me.gboxListJunjo = New System.Windows.Forms.GroupBox
		Me.rdo50OnJun = New System.Windows.Forms.RadioButton
		Me.rdoHidukeJun = New System.Windows.Forms.RadioButton
		Me.cboFreeWord = New System.Windows.Forms.ComboBox
		Me.btnGo = New System.Windows.Forms.Button
		Me.TabCtrKensakuJoken = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.btnJKNendo2000 = New System.Windows.Forms.Button
		Me.btnJKKousyuKouritu = New System.Windows.Forms.Button
		Me.btnJKMemoNasi = New System.Windows.Forms.Button
		Me.btnJKMemoAri = New System.Windows.Forms.Button
		Me.Label39 = New System.Windows.Forms.Label
		Me.btnJKKaitouNasi = New System.Windows.Forms.Button
		Me.btnJKKaitouAri = New System.Windows.Forms.Button
		Me.Label37 = New System.Windows.Forms.Label
		Me.btnJKHensyuNasi = New System.Windows.Forms.Button
		Me.btnJKHensyuAri = New System.Windows.Forms.Button
		Me.Label36 = New System.Windows.Forms.Label
		Me.btnJKKousyuCenter = New System.Windows.Forms.Button
		Me.btnJKKousyuKokuritu = New System.Windows.Forms.Button
		Me.btnJKKousyuSiritu = New System.Windows.Forms.Button
		Me.Label35 = New System.Windows.Forms.Label
		Me.btnJKNendo2001 = New System.Windows.Forms.Button
		Me.btnJKNendo2002 = New System.Windows.Forms.Button
		Me.btnJKNendo2003 = New System.Windows.Forms.Button
		Me.Label34 = New System.Windows.Forms.Label
		Me.btnJKNendo2004 = New System.Windows.Forms.Button
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.btnJKMondaiNaiyou = New System.Windows.Forms.Button
		Me.cmbJKSyoubunrui = New System.Windows.Forms.ComboBox
		Me.lblSyoubunrui = New System.Windows.Forms.Label
		Me.cmbJKCyubunrui = New System.Windows.Forms.ComboBox
		Me.lblCyubunrui = New System.Windows.Forms.Label
		Me.cmbJKDaibunrui = New System.Windows.Forms.ComboBox
		Me.lblDaibunrui = New System.Windows.Forms.Label
		Me.GroupBoxSlctKamoku = New System.Windows.Forms.GroupBox
		Me.rdoKamoku_7 = New System.Windows.Forms.RadioButton
		Me.rdoKamoku_6 = New System.Windows.Forms.RadioButton
		Me.rdoKamoku_5 = New System.Windows.Forms.RadioButton
		Me.rdoKamoku_4 = New System.Windows.Forms.RadioButton
		Me.rdoKamoku_3 = New System.Windows.Forms.RadioButton
		Me.rdoKamoku_2 = New System.Windows.Forms.RadioButton
		Me.rdoKamoku_1 = New System.Windows.Forms.RadioButton
		Me.TabPage5 = New System.Windows.Forms.TabPage
		Me.btnJKGakubu = New System.Windows.Forms.Button
		Me.cmbJKBunya = New System.Windows.Forms.ComboBox
		Me.Label49 = New System.Windows.Forms.Label
		Me.cmbJKKeitou = New System.Windows.Forms.ComboBox
		Me.Label48 = New System.Windows.Forms.Label
		Me.TabPage3 = New System.Windows.Forms.TabPage
		Me.Label44 = New System.Windows.Forms.Label
		Me.cmbJKKana = New System.Windows.Forms.ComboBox
		Me.cmbJKKanaGyou = New System.Windows.Forms.ComboBox
		Me.Label43 = New System.Windows.Forms.Label
		Me.btnJKDaigaku = New System.Windows.Forms.Button
		Me.TabPage6 = New System.Windows.Forms.TabPage
		Me.btnJKKaitouSentaku = New System.Windows.Forms.Button
		Me.btnJKKaitouRonjutu = New System.Windows.Forms.Button
		Me.btnJKKaitouAnaume = New System.Windows.Forms.Button
		Me.btnJKKaitouMark = New System.Windows.Forms.Button
		Me.btnJKKaitouKijutu = New System.Windows.Forms.Button
		Me.TabPage7 = New System.Windows.Forms.TabPage
		Me.btnJKNanidoVDifficult = New System.Windows.Forms.Button
		Me.btnJKNanidoDifficult = New System.Windows.Forms.Button
		Me.btnNanidoNormal = New System.Windows.Forms.Button
		Me.Label51 = New System.Windows.Forms.Label
		Me.btnNanidoEasy = New System.Windows.Forms.Button
		Me.TabPage4 = New System.Windows.Forms.TabPage
		Me.btnTiiki = New System.Windows.Forms.Button
		Me.cmbJKTodoufuken = New System.Windows.Forms.ComboBox
		Me.cmbJKchiiki = New System.Windows.Forms.ComboBox
		Me.Label47 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.TabPage8 = New System.Windows.Forms.TabPage
		Me.btnJKKouki = New System.Windows.Forms.Button
		Me.btnJKZenki = New System.Windows.Forms.Button
		Me.btnJK_C = New System.Windows.Forms.Button
		Me.btnJK_B = New System.Windows.Forms.Button
		Me.btnJK_A = New System.Windows.Forms.Button
		Me.Label53 = New System.Windows.Forms.Label
		Me.btnJKMar = New System.Windows.Forms.Button
		Me.btnJKFeb = New System.Windows.Forms.Button
		Me.Label52 = New System.Windows.Forms.Label
		Me.btnJKJan = New System.Windows.Forms.Button
		Me.splLeft = New System.Windows.Forms.Splitter
		Me.PanelRight = New System.Windows.Forms.Panel
		Me.PanelRightBtm = New System.Windows.Forms.Panel
		Me.txtBikou = New System.Windows.Forms.TextBox
		Me.lblBikou = New System.Windows.Forms.Label
		Me.txtBunrui8 = New System.Windows.Forms.TextBox
		Me.txtBunrui7 = New System.Windows.Forms.TextBox
		Me.txtBunrui6 = New System.Windows.Forms.TextBox
		Me.txtBunrui5 = New System.Windows.Forms.TextBox
		Me.txtBunrui4 = New System.Windows.Forms.TextBox
		Me.txtBunrui3 = New System.Windows.Forms.TextBox
		Me.txtBunrui2 = New System.Windows.Forms.TextBox
		Me.txtBunrui1 = New System.Windows.Forms.TextBox
		Me.txtKaitoHousiki = New System.Windows.Forms.TextBox
		Me.txtNanido = New System.Windows.Forms.TextBox
		Me.txtGakubu = New System.Windows.Forms.TextBox
		Me.txtNittei = New System.Windows.Forms.TextBox
		Me.txtMemo = New System.Windows.Forms.TextBox
		Me.txtKaniHyouji = New System.Windows.Forms.TextBox
		Me.txtPreTitle = New System.Windows.Forms.TextBox
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.lblGakka = New System.Windows.Forms.Label
		Me.lblNittei = New System.Windows.Forms.Label
		Me.lblTitleKanihyouji = New System.Windows.Forms.Label
		Me.lblMemo = New System.Windows.Forms.Label
		Me.lblMdsiBunrui8 = New System.Windows.Forms.Label
		Me.lblMdsiBunrui4 = New System.Windows.Forms.Label
		Me.lblMdsiBunrui7 = New System.Windows.Forms.Label
		Me.lblMdsiBunrui3 = New System.Windows.Forms.Label
		Me.lblMdsiBunrui6 = New System.Windows.Forms.Label
		Me.lblMdsiBunrui2 = New System.Windows.Forms.Label
		Me.lblMdsiBunrui5 = New System.Windows.Forms.Label
		Me.lblMdsiBunrui1 = New System.Windows.Forms.Label
		Me.lblMdsiKaitou = New System.Windows.Forms.Label
		Me.lblMdsiNanido = New System.Windows.Forms.Label
		Me.PanelRightTop = New System.Windows.Forms.Panel
		Me.btnDispPDF = New System.Windows.Forms.Button
		Me.btnDispText = New System.Windows.Forms.Button
		Me.btnDispWpApp = New System.Windows.Forms.Button
		Me.btnDispWpAppAll = New System.Windows.Forms.Button
		Me.PanelRightRight = New System.Windows.Forms.Panel
		Me.btnPreViewAriaControl2 = New System.Windows.Forms.Button
		Me.btnPreViewAriaControl = New System.Windows.Forms.Button
		Me.splRight = New System.Windows.Forms.Splitter
		Me.PanelMid = New System.Windows.Forms.Panel
		Me.PanelMidBtm = New System.Windows.Forms.Panel
		Me.dgWel = New System.Windows.Forms.DataGrid
		Me.ContextMenu_Tray = New System.Windows.Forms.ContextMenu
		Me.conMenuTray_TrayDel = New System.Windows.Forms.MenuItem
		Me.conMenuTray_PDF = New System.Windows.Forms.MenuItem
		Me.conMenuTray_Text = New System.Windows.Forms.MenuItem
		Me.conMenuTray_WpTan = New System.Windows.Forms.MenuItem
		Me.conMenuTray_WpAll = New System.Windows.Forms.MenuItem
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.btnUp = New System.Windows.Forms.Button
		Me.btnDown = New System.Windows.Forms.Button
		Me.btnMakeTest = New System.Windows.Forms.Button
		Me.btnClearAll = New System.Windows.Forms.Button
		Me.txtDummy = New System.Windows.Forms.TextBox
		Me.splMidMid = New System.Windows.Forms.Splitter
		Me.PanelMidTop = New System.Windows.Forms.Panel
		Me.dgResult = New System.Windows.Forms.DataGrid
		Me.ContextMenu_Result = New System.Windows.Forms.ContextMenu
		Me.conMenuResult_TrayIn = New System.Windows.Forms.MenuItem
		Me.conMenuResult_CheckOn = New System.Windows.Forms.MenuItem
		Me.conMenuResult_CheckOff = New System.Windows.Forms.MenuItem
		Me.conMenuResult_PDF = New System.Windows.Forms.MenuItem
		Me.conMenuResult_Text = New System.Windows.Forms.MenuItem
		Me.conMenuResult_WpTan = New System.Windows.Forms.MenuItem
		Me.conMenuResult_WpAll = New System.Windows.Forms.MenuItem
		Me.Panel4 = New System.Windows.Forms.Panel
		Me.lblMaxRecCount = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.btnLast = New System.Windows.Forms.Button
		Me.btnNext = New System.Windows.Forms.Button
		Me.txtRecCount = New System.Windows.Forms.TextBox
		Me.btnMovePre = New System.Windows.Forms.Button
		Me.btnMoveFirst = New System.Windows.Forms.Button
		Me.Panel3 = New System.Windows.Forms.Panel
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.btnPutTray = New System.Windows.Forms.Button
		Me.btnAllChecked = New System.Windows.Forms.Button
		Me.btnAllUnChecked = New System.Windows.Forms.Button
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.PictureBox3 = New System.Windows.Forms.PictureBox
		Me.btnBackJoken = New System.Windows.Forms.Button
		Me.btnForwardJoken = New System.Windows.Forms.Button
		Me.btnClearJoken = New System.Windows.Forms.Button
		Me.lvSiborikomi = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.Timer1 = New System.Timers.Timer
		Me.PanelToolBar.SuspendLayout()
		Me.PanelLeft.SuspendLayout()
		Me.PanelLeftBtm.SuspendLayout()
		Me.Panel6.SuspendLayout()
		Me.PanelLeftTop.SuspendLayout()
		Me.Panel5.SuspendLayout()
		Me.gboxKensakuTaisyou.SuspendLayout()
		Me.gboxListJunjo.SuspendLayout()
		Me.TabCtrKensakuJoken.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.GroupBoxSlctKamoku.SuspendLayout()
		Me.TabPage5.SuspendLayout()
		Me.TabPage3.SuspendLayout()
		Me.TabPage6.SuspendLayout()
		Me.TabPage7.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.TabPage8.SuspendLayout()
		Me.PanelRight.SuspendLayout()
		Me.PanelRightBtm.SuspendLayout()
		Me.PanelRightTop.SuspendLayout()
		Me.PanelRightRight.SuspendLayout()
		Me.PanelMid.SuspendLayout()
		Me.PanelMidBtm.SuspendLayout()
		CType(Me.dgWel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel2.SuspendLayout()
		Me.PanelMidTop.SuspendLayout()
		CType(Me.dgResult, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel4.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.Panel1.SuspendLayout()
		CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem7, Me.MenuTool, Me.MenuItem9})
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 0
		Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFOpenPDF, Me.MenuFOpenWord, Me.MenuFOpenIchitaro, Me.MenuFOpenText, Me.MenuFOpenLib, Me.MenuItem29, Me.MenuExit})
		Me.MenuItem1.Text = "ファイル(&F)"
		'
		'MenuFOpenPDF
		'
		Me.MenuFOpenPDF.Index = 0
		Me.MenuFOpenPDF.Text = "Xam2004PDFを開く(&P)"
		'
		'MenuFOpenWord
		'
		Me.MenuFOpenWord.Index = 1
		Me.MenuFOpenWord.Text = "Xam2004Wordを開く(&W)"
		'
		'MenuFOpenIchitaro
		'
		Me.MenuFOpenIchitaro.Index = 2
		Me.MenuFOpenIchitaro.Text = "Xam2004一太郎を開く(&I)"
		'
		'MenuFOpenText
		'
		Me.MenuFOpenText.Index = 3
		Me.MenuFOpenText.Text = "Xam2004ﾃｷｽﾄを開く(&T)"
		'
		'MenuFOpenLib
		'
		Me.MenuFOpenLib.Index = 4
		Me.MenuFOpenLib.Text = "Xam2004ﾗｲﾌﾞﾗﾘを開く(&L)"
		'
		'MenuItem29
		'
		Me.MenuItem29.Index = 5
		Me.MenuItem29.Text = "-"
		'
		'MenuExit
		'
		Me.MenuExit.Index = 6
		Me.MenuExit.Text = "終了(&X)"
		'
		'MenuItem7
		'
		Me.MenuItem7.Index = 1
		Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEEditPDF, Me.MenuEEditText, Me.MenuEEditDoc, Me.MenuItem31, Me.MenuEPreView})
		Me.MenuItem7.Text = "表示/編集(&E)"
		'
		'MenuEEditPDF
		'
		Me.MenuEEditPDF.Index = 0
		Me.MenuEEditPDF.Text = "PDF表示(&P)"
		'
		'MenuEEditText
		'
		Me.MenuEEditText.Index = 1
		Me.MenuEEditText.Text = "ﾃｷｽﾄ表示(&T)"
		'
		'MenuEEditDoc
		'
		Me.MenuEEditDoc.Index = 2
		Me.MenuEEditDoc.Text = "問題編集(&E)"
		'
		'MenuItem31
		'
		Me.MenuItem31.Index = 3
		Me.MenuItem31.Text = "-"
		'
		'MenuEPreView
		'
		Me.MenuEPreView.Index = 4
		Me.MenuEPreView.Text = "プレビュー(&V)"
		'
		'MenuTool
		'
		Me.MenuTool.Index = 2
		Me.MenuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuTMakeTest, Me.MenuTAddTest, Me.MenuItem18, Me.MenuTInstData, Me.MenuTHistory, Me.MenuItem20, Me.MenuTWebUpdate, Me.MenuItem3, Me.MenuTOption})
		Me.MenuTool.Text = "ツール(&T)"
		'
		'MenuTMakeTest
		'
		Me.MenuTMakeTest.Index = 0
		Me.MenuTMakeTest.Text = "テスト作成(&M)"
		'
		'MenuTAddTest
		'
		Me.MenuTAddTest.Index = 1
		Me.MenuTAddTest.Text = "テスト問題追加(&A)"
		Me.MenuTAddTest.Visible = False
		'
		'MenuItem18
		'
		Me.MenuItem18.Index = 2
		Me.MenuItem18.Text = "-"
		'
		'MenuTInstData
		'
		Me.MenuTInstData.Index = 3
		Me.MenuTInstData.Text = "問題データのインストール(&C)"
		'
		'MenuTHistory
		'
		Me.MenuTHistory.Index = 4
		Me.MenuTHistory.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuTHistoryExp, Me.MenuTHistoryInp})
		Me.MenuTHistory.Text = "履歴ファイル"
		'
		'MenuTHistoryExp
		'
		Me.MenuTHistoryExp.Index = 0
		Me.MenuTHistoryExp.Text = "履歴ファイルのエクスポート"
		'
		'MenuTHistoryInp
		'
		Me.MenuTHistoryInp.Index = 1
		Me.MenuTHistoryInp.Text = "履歴ファイルのインポート"
		'
		'MenuItem20
		'
		Me.MenuItem20.Index = 5
		Me.MenuItem20.Text = "-"
		'
		'MenuTWebUpdate
		'
		Me.MenuTWebUpdate.Index = 6
		Me.MenuTWebUpdate.Text = "Webアップデート(&W)"
		'
		'MenuItem3
		'
		Me.MenuItem3.Index = 7
		Me.MenuItem3.Text = "-"
		'
		'MenuTOption
		'
		Me.MenuTOption.Index = 8
		Me.MenuTOption.Text = "オプション(&O)"
		'
		'MenuItem9
		'
		Me.MenuItem9.Index = 3
		Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHAtFirst, Me.MenuHTut, Me.MenuItem24, Me.MenuHPDFManual, Me.MenuItem26, Me.MenuHUserRegist, Me.MenuHUserKey, Me.MenuHVersion})
		Me.MenuItem9.Text = "ヘルプ(&H)"
		'
		'MenuHAtFirst
		'
		Me.MenuHAtFirst.Index = 0
		Me.MenuHAtFirst.Text = "はじめに(&F)"
		'
		'MenuHTut
		'
		Me.MenuHTut.Index = 1
		Me.MenuHTut.Text = "操作方法(&C)"
		'
		'MenuItem24
		'
		Me.MenuItem24.Index = 2
		Me.MenuItem24.Text = "-"
		'
		'MenuHPDFManual
		'
		Me.MenuHPDFManual.Index = 3
		Me.MenuHPDFManual.Text = "PDFﾏﾆｭｱﾙ(&P)"
		'
		'MenuItem26
		'
		Me.MenuItem26.Index = 4
		Me.MenuItem26.Text = "-"
		'
		'MenuHUserRegist
		'
		Me.MenuHUserRegist.Index = 5
		Me.MenuHUserRegist.Text = "ﾕｰｻﾞｰ登録(&R)"
		Me.MenuHUserRegist.Visible = False
		'
		'MenuHUserKey
		'
		Me.MenuHUserKey.Index = 6
		Me.MenuHUserKey.Text = "キー登録(&K)"
		'
		'MenuHVersion
		'
		Me.MenuHVersion.Index = 7
		Me.MenuHVersion.Text = "ﾊﾞｰｼﾞｮﾝ情報(&A)"
		'
		'PanelToolBar
		'
		Me.PanelToolBar.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnKensakuJoken_, Me.btnDispTestRecord_, Me.btnEditAnswer_, Me.btnEditTest_, Me.btnDispText_, Me.btnDispPDF_, Me.btnMakeTest_, Me.btnShowIchiranTable_})
		Me.PanelToolBar.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanelToolBar.Location = New System.Drawing.Point(0, 0)
		Me.PanelToolBar.Name = "PanelToolBar"
		Me.PanelToolBar.Size = New System.Drawing.Size(1016, 0)
		Me.PanelToolBar.TabIndex = 1
		Me.PanelToolBar.Visible = False
		'
		'btnKensakuJoken_
		'
		Me.btnKensakuJoken_.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnKensakuJoken_.Location = New System.Drawing.Point(616, 0)
		Me.btnKensakuJoken_.Name = "btnKensakuJoken_"
		Me.btnKensakuJoken_.Size = New System.Drawing.Size(88, 0)
		Me.btnKensakuJoken_.TabIndex = 7
		Me.btnKensakuJoken_.Text = "検索条件"
		'
		'btnDispTestRecord_
		'
		Me.btnDispTestRecord_.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnDispTestRecord_.Location = New System.Drawing.Point(528, 0)
		Me.btnDispTestRecord_.Name = "btnDispTestRecord_"
		Me.btnDispTestRecord_.Size = New System.Drawing.Size(88, 0)
		Me.btnDispTestRecord_.TabIndex = 6
		Me.btnDispTestRecord_.Text = "テスト記録"
		'
		'btnEditAnswer_
		'
		Me.btnEditAnswer_.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnEditAnswer_.Location = New System.Drawing.Point(440, 0)
		Me.btnEditAnswer_.Name = "btnEditAnswer_"
		Me.btnEditAnswer_.Size = New System.Drawing.Size(88, 0)
		Me.btnEditAnswer_.TabIndex = 5
		Me.btnEditAnswer_.Text = "解答編集"
		'
		'btnEditTest_
		'
		Me.btnEditTest_.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnEditTest_.Location = New System.Drawing.Point(352, 0)
		Me.btnEditTest_.Name = "btnEditTest_"
		Me.btnEditTest_.Size = New System.Drawing.Size(88, 0)
		Me.btnEditTest_.TabIndex = 4
		Me.btnEditTest_.Text = "問題編集"
		'
		'btnDispText_
		'
		Me.btnDispText_.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnDispText_.Location = New System.Drawing.Point(264, 0)
		Me.btnDispText_.Name = "btnDispText_"
		Me.btnDispText_.Size = New System.Drawing.Size(88, 0)
		Me.btnDispText_.TabIndex = 3
		Me.btnDispText_.Text = "ﾃｷｽﾄ表示"
		'
		'btnDispPDF_
		'
		Me.btnDispPDF_.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnDispPDF_.Location = New System.Drawing.Point(176, 0)
		Me.btnDispPDF_.Name = "btnDispPDF_"
		Me.btnDispPDF_.Size = New System.Drawing.Size(88, 0)
		Me.btnDispPDF_.TabIndex = 2
		Me.btnDispPDF_.Text = "PDF表示"
		'
		'btnMakeTest_
		'
		Me.btnMakeTest_.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnMakeTest_.Location = New System.Drawing.Point(88, 0)
		Me.btnMakeTest_.Name = "btnMakeTest_"
		Me.btnMakeTest_.Size = New System.Drawing.Size(88, 0)
		Me.btnMakeTest_.TabIndex = 1
		Me.btnMakeTest_.Text = "テスト作成"
		'
		'btnShowIchiranTable_
		'
		Me.btnShowIchiranTable_.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnShowIchiranTable_.Location = New System.Drawing.Point(0, 0)
		Me.btnShowIchiranTable_.Name = "btnShowIchiranTable_"
		Me.btnShowIchiranTable_.Size = New System.Drawing.Size(88, 0)
		Me.btnShowIchiranTable_.TabIndex = 0
		Me.btnShowIchiranTable_.Text = "一覧表"
		'
		'Splitter1
		'
		Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Splitter1.Enabled = False
		Me.Splitter1.Location = New System.Drawing.Point(0, 0)
		Me.Splitter1.Name = "Splitter1"
		Me.Splitter1.Size = New System.Drawing.Size(1016, 5)
		Me.Splitter1.TabIndex = 2
		Me.Splitter1.TabStop = False
		'
		'StatusBar1
		'
		Me.StatusBar1.Location = New System.Drawing.Point(0, 709)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(1016, 16)
		Me.StatusBar1.TabIndex = 3
		'
		'PanelLeft
		'
		Me.PanelLeft.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelLeftBtm, Me.Splitter2, Me.PanelLeftTop})
		Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
		Me.PanelLeft.Location = New System.Drawing.Point(0, 5)
		Me.PanelLeft.Name = "PanelLeft"
		Me.PanelLeft.Size = New System.Drawing.Size(216, 704)
		Me.PanelLeft.TabIndex = 4
		'
		'PanelLeftBtm
		'
		Me.PanelLeftBtm.Controls.AddRange(New System.Windows.Forms.Control() {Me.tvHistory, Me.Panel6})
		Me.PanelLeftBtm.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanelLeftBtm.Location = New System.Drawing.Point(0, 445)
		Me.PanelLeftBtm.Name = "PanelLeftBtm"
		Me.PanelLeftBtm.Size = New System.Drawing.Size(216, 259)
		Me.PanelLeftBtm.TabIndex = 2
		'
		'tvHistory
		'
		Me.tvHistory.ContextMenu = Me.ContextMenu_TreeView
		Me.tvHistory.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tvHistory.HotTracking = True
		Me.tvHistory.ImageIndex = -1
		Me.tvHistory.Location = New System.Drawing.Point(0, 24)
		Me.tvHistory.Name = "tvHistory"
		Me.tvHistory.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("履歴", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("日付", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("コード/年度/大学"), New System.Windows.Forms.TreeNode("コード/年度/大学")}), New System.Windows.Forms.TreeNode("日付", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("コード/年度/大学"), New System.Windows.Forms.TreeNode("コード/年度/大学")})})})
		Me.tvHistory.Scrollable = False
		Me.tvHistory.SelectedImageIndex = -1
		Me.tvHistory.Size = New System.Drawing.Size(216, 235)
		Me.tvHistory.TabIndex = 71
		'
		'ContextMenu_TreeView
		'
		Me.ContextMenu_TreeView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.conMenuTrVw_Kakunou, Me.conMenuTrVw_DeleteNode, Me.conMenuTrVw_NameChg})
		'
		'conMenuTrVw_Kakunou
		'
		Me.conMenuTrVw_Kakunou.Index = 0
		Me.conMenuTrVw_Kakunou.Text = "テストトレイに格納(&E)"
		'
		'conMenuTrVw_DeleteNode
		'
		Me.conMenuTrVw_DeleteNode.Index = 1
		Me.conMenuTrVw_DeleteNode.Text = "削除(&D)"
		'
		'conMenuTrVw_NameChg
		'
		Me.conMenuTrVw_NameChg.Index = 2
		Me.conMenuTrVw_NameChg.Text = "名前を変更(&C)"
		'
		'Panel6
		'
		Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
		Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel6.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox5})
		Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel6.Location = New System.Drawing.Point(0, 0)
		Me.Panel6.Name = "Panel6"
		Me.Panel6.Size = New System.Drawing.Size(216, 24)
		Me.Panel6.TabIndex = 13
		'
		'PictureBox5
		'
		Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox5.Location = New System.Drawing.Point(8, 1)
		Me.PictureBox5.Name = "PictureBox5"
		Me.PictureBox5.Size = New System.Drawing.Size(84, 18)
		Me.PictureBox5.TabIndex = 12
		Me.PictureBox5.TabStop = False
		'
		'Splitter2
		'
		Me.Splitter2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
		Me.Splitter2.Enabled = False
		Me.Splitter2.Location = New System.Drawing.Point(0, 440)
		Me.Splitter2.Name = "Splitter2"
		Me.Splitter2.Size = New System.Drawing.Size(216, 5)
		Me.Splitter2.TabIndex = 1
		Me.Splitter2.TabStop = False
		'
		'PanelLeftTop
		'
		Me.PanelLeftTop.BackgroundImage = CType(resources.GetObject("PanelLeftTop.BackgroundImage"), System.Drawing.Image)
		Me.PanelLeftTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel5, Me.gboxKensakuTaisyou, Me.gboxListJunjo, Me.cboFreeWord, Me.btnGo, Me.TabCtrKensakuJoken})
		Me.PanelLeftTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanelLeftTop.Location = New System.Drawing.Point(0, 0)
		Me.PanelLeftTop.Name = "PanelLeftTop"
		Me.PanelLeftTop.Size = New System.Drawing.Size(216, 440)
		Me.PanelLeftTop.TabIndex = 0
		'
		'Panel5
		'
		Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
		Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox4})
		Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel5.Location = New System.Drawing.Point(0, 0)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(216, 24)
		Me.Panel5.TabIndex = 12
		'
		'PictureBox4
		'
		Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox4.Location = New System.Drawing.Point(8, 1)
		Me.PictureBox4.Name = "PictureBox4"
		Me.PictureBox4.Size = New System.Drawing.Size(84, 18)
		Me.PictureBox4.TabIndex = 12
		Me.PictureBox4.TabStop = False
		'
		'gboxKensakuTaisyou
		'
		Me.gboxKensakuTaisyou.BackColor = System.Drawing.Color.Transparent
		Me.gboxKensakuTaisyou.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdoDaigaku, Me.rdoMondai, Me.rdoMemo})
		Me.gboxKensakuTaisyou.Location = New System.Drawing.Point(8, 56)
		Me.gboxKensakuTaisyou.Name = "gboxKensakuTaisyou"
		Me.gboxKensakuTaisyou.Size = New System.Drawing.Size(96, 68)
		Me.gboxKensakuTaisyou.TabIndex = 11
		Me.gboxKensakuTaisyou.TabStop = False
		Me.gboxKensakuTaisyou.Text = "検索対象"
		'
		'rdoDaigaku
		'
		Me.rdoDaigaku.BackColor = System.Drawing.Color.Transparent
		Me.rdoDaigaku.Checked = True
		Me.rdoDaigaku.Location = New System.Drawing.Point(8, 16)
		Me.rdoDaigaku.Name = "rdoDaigaku"
		Me.rdoDaigaku.Size = New System.Drawing.Size(88, 16)
		Me.rdoDaigaku.TabIndex = 10
		Me.rdoDaigaku.TabStop = True
		Me.rdoDaigaku.Text = "大学･学部"
		'
		'rdoMondai
		'
		Me.rdoMondai.BackColor = System.Drawing.Color.Transparent
		Me.rdoMondai.Location = New System.Drawing.Point(8, 32)
		Me.rdoMondai.Name = "rdoMondai"
		Me.rdoMondai.Size = New System.Drawing.Size(88, 16)
		Me.rdoMondai.TabIndex = 9
		Me.rdoMondai.Text = "問題文"
		'
		'rdoMemo
		'
		Me.rdoMemo.BackColor = System.Drawing.Color.Transparent
		Me.rdoMemo.Location = New System.Drawing.Point(8, 48)
		Me.rdoMemo.Name = "rdoMemo"
		Me.rdoMemo.Size = New System.Drawing.Size(88, 16)
		Me.rdoMemo.TabIndex = 8
		Me.rdoMemo.Text = "メモ・備考"
		'
		'gboxListJunjo
		'
		Me.gboxListJunjo.BackColor = System.Drawing.Color.Transparent
		Me.gboxListJunjo.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdo50OnJun, Me.rdoHidukeJun})
		Me.gboxListJunjo.Location = New System.Drawing.Point(112, 56)
		Me.gboxListJunjo.Name = "gboxListJunjo"
		Me.gboxListJunjo.Size = New System.Drawing.Size(96, 68)
		Me.gboxListJunjo.TabIndex = 10
		Me.gboxListJunjo.TabStop = False
		Me.gboxListJunjo.Text = "リストの順序"
		'
		'rdo50OnJun
		'
		Me.rdo50OnJun.BackColor = System.Drawing.Color.Transparent
		Me.rdo50OnJun.Location = New System.Drawing.Point(8, 40)
		Me.rdo50OnJun.Name = "rdo50OnJun"
		Me.rdo50OnJun.Size = New System.Drawing.Size(88, 16)
		Me.rdo50OnJun.TabIndex = 9
		Me.rdo50OnJun.Text = "五十音順"
		'
		'rdoHidukeJun
		'
		Me.rdoHidukeJun.BackColor = System.Drawing.Color.Transparent
		Me.rdoHidukeJun.Checked = True
		Me.rdoHidukeJun.Location = New System.Drawing.Point(8, 16)
		Me.rdoHidukeJun.Name = "rdoHidukeJun"
		Me.rdoHidukeJun.Size = New System.Drawing.Size(88, 16)
		Me.rdoHidukeJun.TabIndex = 8
		Me.rdoHidukeJun.TabStop = True
		Me.rdoHidukeJun.Text = "使用日時順"
		'
		'cboFreeWord
		'
		Me.cboFreeWord.Location = New System.Drawing.Point(8, 32)
		Me.cboFreeWord.Name = "cboFreeWord"
		Me.cboFreeWord.Size = New System.Drawing.Size(160, 20)
		Me.cboFreeWord.TabIndex = 9
		'
		'btnGo
		'
		Me.btnGo.BackColor = System.Drawing.Color.Transparent
		Me.btnGo.BackgroundImage = CType(resources.GetObject("btnGo.BackgroundImage"), System.Drawing.Image)
		Me.btnGo.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnGo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnGo.Location = New System.Drawing.Point(176, 32)
		Me.btnGo.Name = "btnGo"
		Me.btnGo.Size = New System.Drawing.Size(20, 20)
		Me.btnGo.TabIndex = 5
		'
		'TabCtrKensakuJoken
		'
		Me.TabCtrKensakuJoken.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage5, Me.TabPage3, Me.TabPage6, Me.TabPage7, Me.TabPage4, Me.TabPage8})
		Me.TabCtrKensakuJoken.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.TabCtrKensakuJoken.HotTrack = True
		Me.TabCtrKensakuJoken.ItemSize = New System.Drawing.Size(170, 22)
		Me.TabCtrKensakuJoken.Location = New System.Drawing.Point(0, 125)
		Me.TabCtrKensakuJoken.Multiline = True
		Me.TabCtrKensakuJoken.Name = "TabCtrKensakuJoken"
		Me.TabCtrKensakuJoken.SelectedIndex = 0
		Me.TabCtrKensakuJoken.Size = New System.Drawing.Size(216, 315)
		Me.TabCtrKensakuJoken.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.TabCtrKensakuJoken.TabIndex = 3
		'
		'TabPage1
		'
		Me.TabPage1.BackColor = System.Drawing.Color.Gray
		Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnJKNendo2000, Me.btnJKKousyuKouritu, Me.btnJKMemoNasi, Me.btnJKMemoAri, Me.Label39, Me.btnJKKaitouNasi, Me.btnJKKaitouAri, Me.Label37, Me.btnJKHensyuNasi, Me.btnJKHensyuAri, Me.Label36, Me.btnJKKousyuCenter, Me.btnJKKousyuKokuritu, Me.btnJKKousyuSiritu, Me.Label35, Me.btnJKNendo2001, Me.btnJKNendo2002, Me.btnJKNendo2003, Me.Label34, Me.btnJKNendo2004})
		Me.TabPage1.Location = New System.Drawing.Point(4, 70)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Size = New System.Drawing.Size(208, 241)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "基本検索"
		'
		'btnJKNendo2000
		'
		Me.btnJKNendo2000.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKNendo2000.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKNendo2000.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKNendo2000.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKNendo2000.Location = New System.Drawing.Point(120, 36)
		Me.btnJKNendo2000.Name = "btnJKNendo2000"
		Me.btnJKNendo2000.Size = New System.Drawing.Size(72, 20)
		Me.btnJKNendo2000.TabIndex = 34
		Me.btnJKNendo2000.Text = "2000年"
		'
		'btnJKKousyuKouritu
		'
		Me.btnJKKousyuKouritu.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKousyuKouritu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKousyuKouritu.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKousyuKouritu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKousyuKouritu.Location = New System.Drawing.Point(120, 108)
		Me.btnJKKousyuKouritu.Name = "btnJKKousyuKouritu"
		Me.btnJKKousyuKouritu.Size = New System.Drawing.Size(72, 20)
		Me.btnJKKousyuKouritu.TabIndex = 33
		Me.btnJKKousyuKouritu.Text = "公立"
		'
		'btnJKMemoNasi
		'
		Me.btnJKMemoNasi.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKMemoNasi.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKMemoNasi.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKMemoNasi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKMemoNasi.Location = New System.Drawing.Point(120, 200)
		Me.btnJKMemoNasi.Name = "btnJKMemoNasi"
		Me.btnJKMemoNasi.Size = New System.Drawing.Size(72, 20)
		Me.btnJKMemoNasi.TabIndex = 32
		Me.btnJKMemoNasi.Text = "メモなし"
		'
		'btnJKMemoAri
		'
		Me.btnJKMemoAri.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKMemoAri.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKMemoAri.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKMemoAri.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKMemoAri.Location = New System.Drawing.Point(40, 200)
		Me.btnJKMemoAri.Name = "btnJKMemoAri"
		Me.btnJKMemoAri.Size = New System.Drawing.Size(72, 20)
		Me.btnJKMemoAri.TabIndex = 31
		Me.btnJKMemoAri.Text = "メモあり"
		'
		'Label39
		'
		Me.Label39.ForeColor = System.Drawing.Color.White
		Me.Label39.Location = New System.Drawing.Point(8, 200)
		Me.Label39.Name = "Label39"
		Me.Label39.Size = New System.Drawing.Size(32, 32)
		Me.Label39.TabIndex = 30
		Me.Label39.Text = "メモ有無"
		'
		'btnJKKaitouNasi
		'
		Me.btnJKKaitouNasi.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKaitouNasi.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKaitouNasi.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKaitouNasi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKaitouNasi.Location = New System.Drawing.Point(120, 168)
		Me.btnJKKaitouNasi.Name = "btnJKKaitouNasi"
		Me.btnJKKaitouNasi.Size = New System.Drawing.Size(72, 20)
		Me.btnJKKaitouNasi.TabIndex = 26
		Me.btnJKKaitouNasi.Text = "解答なし"
		'
		'btnJKKaitouAri
		'
		Me.btnJKKaitouAri.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKaitouAri.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKaitouAri.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKaitouAri.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKaitouAri.Location = New System.Drawing.Point(40, 168)
		Me.btnJKKaitouAri.Name = "btnJKKaitouAri"
		Me.btnJKKaitouAri.Size = New System.Drawing.Size(72, 20)
		Me.btnJKKaitouAri.TabIndex = 25
		Me.btnJKKaitouAri.Text = "解答あり"
		'
		'Label37
		'
		Me.Label37.ForeColor = System.Drawing.Color.White
		Me.Label37.Location = New System.Drawing.Point(8, 168)
		Me.Label37.Name = "Label37"
		Me.Label37.Size = New System.Drawing.Size(32, 32)
		Me.Label37.TabIndex = 24
		Me.Label37.Text = "解答有無"
		'
		'btnJKHensyuNasi
		'
		Me.btnJKHensyuNasi.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKHensyuNasi.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKHensyuNasi.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKHensyuNasi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKHensyuNasi.Location = New System.Drawing.Point(120, 136)
		Me.btnJKHensyuNasi.Name = "btnJKHensyuNasi"
		Me.btnJKHensyuNasi.Size = New System.Drawing.Size(72, 20)
		Me.btnJKHensyuNasi.TabIndex = 23
		Me.btnJKHensyuNasi.Text = "編集なし"
		'
		'btnJKHensyuAri
		'
		Me.btnJKHensyuAri.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKHensyuAri.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKHensyuAri.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKHensyuAri.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKHensyuAri.Location = New System.Drawing.Point(40, 136)
		Me.btnJKHensyuAri.Name = "btnJKHensyuAri"
		Me.btnJKHensyuAri.Size = New System.Drawing.Size(72, 20)
		Me.btnJKHensyuAri.TabIndex = 22
		Me.btnJKHensyuAri.Text = "編集あり"
		'
		'Label36
		'
		Me.Label36.ForeColor = System.Drawing.Color.White
		Me.Label36.Location = New System.Drawing.Point(8, 136)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(32, 32)
		Me.Label36.TabIndex = 21
		Me.Label36.Text = "編集有無"
		'
		'btnJKKousyuCenter
		'
		Me.btnJKKousyuCenter.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKousyuCenter.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKousyuCenter.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKousyuCenter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKousyuCenter.Location = New System.Drawing.Point(120, 88)
		Me.btnJKKousyuCenter.Name = "btnJKKousyuCenter"
		Me.btnJKKousyuCenter.Size = New System.Drawing.Size(72, 20)
		Me.btnJKKousyuCenter.TabIndex = 20
		Me.btnJKKousyuCenter.Text = "センター"
		'
		'btnJKKousyuKokuritu
		'
		Me.btnJKKousyuKokuritu.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKousyuKokuritu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKousyuKokuritu.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKousyuKokuritu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKousyuKokuritu.Location = New System.Drawing.Point(40, 108)
		Me.btnJKKousyuKokuritu.Name = "btnJKKousyuKokuritu"
		Me.btnJKKousyuKokuritu.Size = New System.Drawing.Size(72, 20)
		Me.btnJKKousyuKokuritu.TabIndex = 19
		Me.btnJKKousyuKokuritu.Text = "国立"
		'
		'btnJKKousyuSiritu
		'
		Me.btnJKKousyuSiritu.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKousyuSiritu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKousyuSiritu.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKousyuSiritu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKousyuSiritu.Location = New System.Drawing.Point(40, 88)
		Me.btnJKKousyuSiritu.Name = "btnJKKousyuSiritu"
		Me.btnJKKousyuSiritu.Size = New System.Drawing.Size(72, 20)
		Me.btnJKKousyuSiritu.TabIndex = 18
		Me.btnJKKousyuSiritu.Text = "私立"
		'
		'Label35
		'
		Me.Label35.ForeColor = System.Drawing.Color.White
		Me.Label35.Location = New System.Drawing.Point(8, 88)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(32, 16)
		Me.Label35.TabIndex = 17
		Me.Label35.Text = "校種"
		'
		'btnJKNendo2001
		'
		Me.btnJKNendo2001.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKNendo2001.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKNendo2001.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKNendo2001.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKNendo2001.Location = New System.Drawing.Point(120, 16)
		Me.btnJKNendo2001.Name = "btnJKNendo2001"
		Me.btnJKNendo2001.Size = New System.Drawing.Size(72, 20)
		Me.btnJKNendo2001.TabIndex = 16
		Me.btnJKNendo2001.Text = "2001年"
		'
		'btnJKNendo2002
		'
		Me.btnJKNendo2002.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKNendo2002.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKNendo2002.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKNendo2002.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKNendo2002.Location = New System.Drawing.Point(40, 56)
		Me.btnJKNendo2002.Name = "btnJKNendo2002"
		Me.btnJKNendo2002.Size = New System.Drawing.Size(72, 20)
		Me.btnJKNendo2002.TabIndex = 15
		Me.btnJKNendo2002.Text = "2002年"
		'
		'btnJKNendo2003
		'
		Me.btnJKNendo2003.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKNendo2003.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKNendo2003.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKNendo2003.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKNendo2003.Location = New System.Drawing.Point(40, 36)
		Me.btnJKNendo2003.Name = "btnJKNendo2003"
		Me.btnJKNendo2003.Size = New System.Drawing.Size(72, 20)
		Me.btnJKNendo2003.TabIndex = 14
		Me.btnJKNendo2003.Text = "2003年"
		'
		'Label34
		'
		Me.Label34.ForeColor = System.Drawing.Color.White
		Me.Label34.Location = New System.Drawing.Point(8, 16)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(32, 16)
		Me.Label34.TabIndex = 13
		Me.Label34.Text = "年度"
		'
		'btnJKNendo2004
		'
		Me.btnJKNendo2004.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKNendo2004.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKNendo2004.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKNendo2004.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKNendo2004.Location = New System.Drawing.Point(40, 16)
		Me.btnJKNendo2004.Name = "btnJKNendo2004"
		Me.btnJKNendo2004.Size = New System.Drawing.Size(72, 20)
		Me.btnJKNendo2004.TabIndex = 12
		Me.btnJKNendo2004.Text = "2004年"
		'
		'TabPage2
		'
		Me.TabPage2.BackColor = System.Drawing.Color.Gray
		Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnJKMondaiNaiyou, Me.cmbJKSyoubunrui, Me.lblSyoubunrui, Me.cmbJKCyubunrui, Me.lblCyubunrui, Me.cmbJKDaibunrui, Me.lblDaibunrui, Me.GroupBoxSlctKamoku})
		Me.TabPage2.Location = New System.Drawing.Point(4, 70)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Size = New System.Drawing.Size(208, 241)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "問題内容"
		Me.TabPage2.Visible = False
		'
		'btnJKMondaiNaiyou
		'
		Me.btnJKMondaiNaiyou.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKMondaiNaiyou.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKMondaiNaiyou.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKMondaiNaiyou.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKMondaiNaiyou.Location = New System.Drawing.Point(128, 216)
		Me.btnJKMondaiNaiyou.Name = "btnJKMondaiNaiyou"
		Me.btnJKMondaiNaiyou.Size = New System.Drawing.Size(72, 20)
		Me.btnJKMondaiNaiyou.TabIndex = 33
		Me.btnJKMondaiNaiyou.Text = "実行"
		'
		'cmbJKSyoubunrui
		'
		Me.cmbJKSyoubunrui.Location = New System.Drawing.Point(8, 192)
		Me.cmbJKSyoubunrui.Name = "cmbJKSyoubunrui"
		Me.cmbJKSyoubunrui.Size = New System.Drawing.Size(192, 20)
		Me.cmbJKSyoubunrui.TabIndex = 19
		'
		'lblSyoubunrui
		'
		Me.lblSyoubunrui.ForeColor = System.Drawing.Color.White
		Me.lblSyoubunrui.Location = New System.Drawing.Point(8, 176)
		Me.lblSyoubunrui.Name = "lblSyoubunrui"
		Me.lblSyoubunrui.Size = New System.Drawing.Size(48, 16)
		Me.lblSyoubunrui.TabIndex = 18
		Me.lblSyoubunrui.Text = "小分類"
		'
		'cmbJKCyubunrui
		'
		Me.cmbJKCyubunrui.Location = New System.Drawing.Point(8, 152)
		Me.cmbJKCyubunrui.Name = "cmbJKCyubunrui"
		Me.cmbJKCyubunrui.Size = New System.Drawing.Size(192, 20)
		Me.cmbJKCyubunrui.TabIndex = 17
		'
		'lblCyubunrui
		'
		Me.lblCyubunrui.ForeColor = System.Drawing.Color.White
		Me.lblCyubunrui.Location = New System.Drawing.Point(8, 136)
		Me.lblCyubunrui.Name = "lblCyubunrui"
		Me.lblCyubunrui.Size = New System.Drawing.Size(48, 16)
		Me.lblCyubunrui.TabIndex = 16
		Me.lblCyubunrui.Text = "中分類"
		'
		'cmbJKDaibunrui
		'
		Me.cmbJKDaibunrui.Location = New System.Drawing.Point(8, 112)
		Me.cmbJKDaibunrui.Name = "cmbJKDaibunrui"
		Me.cmbJKDaibunrui.Size = New System.Drawing.Size(192, 20)
		Me.cmbJKDaibunrui.TabIndex = 15
		'
		'lblDaibunrui
		'
		Me.lblDaibunrui.ForeColor = System.Drawing.Color.White
		Me.lblDaibunrui.Location = New System.Drawing.Point(8, 96)
		Me.lblDaibunrui.Name = "lblDaibunrui"
		Me.lblDaibunrui.Size = New System.Drawing.Size(48, 16)
		Me.lblDaibunrui.TabIndex = 14
		Me.lblDaibunrui.Text = "大分類"
		'
		'GroupBoxSlctKamoku
		'
		Me.GroupBoxSlctKamoku.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdoKamoku_7, Me.rdoKamoku_6, Me.rdoKamoku_5, Me.rdoKamoku_4, Me.rdoKamoku_3, Me.rdoKamoku_2, Me.rdoKamoku_1})
		Me.GroupBoxSlctKamoku.ForeColor = System.Drawing.Color.White
		Me.GroupBoxSlctKamoku.Location = New System.Drawing.Point(8, 8)
		Me.GroupBoxSlctKamoku.Name = "GroupBoxSlctKamoku"
		Me.GroupBoxSlctKamoku.Size = New System.Drawing.Size(192, 85)
		Me.GroupBoxSlctKamoku.TabIndex = 0
		Me.GroupBoxSlctKamoku.TabStop = False
		Me.GroupBoxSlctKamoku.Text = "科目選択"
		'
		'rdoKamoku_7
		'
		Me.rdoKamoku_7.Location = New System.Drawing.Point(104, 64)
		Me.rdoKamoku_7.Name = "rdoKamoku_7"
		Me.rdoKamoku_7.Size = New System.Drawing.Size(80, 16)
		Me.rdoKamoku_7.TabIndex = 6
		Me.rdoKamoku_7.Text = "他分類"
		'
		'rdoKamoku_6
		'
		Me.rdoKamoku_6.Location = New System.Drawing.Point(104, 48)
		Me.rdoKamoku_6.Name = "rdoKamoku_6"
		Me.rdoKamoku_6.Size = New System.Drawing.Size(80, 16)
		Me.rdoKamoku_6.TabIndex = 5
		Me.rdoKamoku_6.Text = "数学C"
		'
		'rdoKamoku_5
		'
		Me.rdoKamoku_5.Location = New System.Drawing.Point(104, 32)
		Me.rdoKamoku_5.Name = "rdoKamoku_5"
		Me.rdoKamoku_5.Size = New System.Drawing.Size(80, 16)
		Me.rdoKamoku_5.TabIndex = 4
		Me.rdoKamoku_5.Text = "数学B"
		'
		'rdoKamoku_4
		'
		Me.rdoKamoku_4.Location = New System.Drawing.Point(104, 16)
		Me.rdoKamoku_4.Name = "rdoKamoku_4"
		Me.rdoKamoku_4.Size = New System.Drawing.Size(80, 16)
		Me.rdoKamoku_4.TabIndex = 3
		Me.rdoKamoku_4.Text = "数学A"
		'
		'rdoKamoku_3
		'
		Me.rdoKamoku_3.Location = New System.Drawing.Point(16, 48)
		Me.rdoKamoku_3.Name = "rdoKamoku_3"
		Me.rdoKamoku_3.Size = New System.Drawing.Size(80, 16)
		Me.rdoKamoku_3.TabIndex = 2
		Me.rdoKamoku_3.Text = "数学Ⅲ"
		'
		'rdoKamoku_2
		'
		Me.rdoKamoku_2.Location = New System.Drawing.Point(16, 32)
		Me.rdoKamoku_2.Name = "rdoKamoku_2"
		Me.rdoKamoku_2.Size = New System.Drawing.Size(80, 16)
		Me.rdoKamoku_2.TabIndex = 1
		Me.rdoKamoku_2.Text = "数学Ⅱ"
		'
		'rdoKamoku_1
		'
		Me.rdoKamoku_1.Checked = True
		Me.rdoKamoku_1.Location = New System.Drawing.Point(16, 16)
		Me.rdoKamoku_1.Name = "rdoKamoku_1"
		Me.rdoKamoku_1.Size = New System.Drawing.Size(80, 16)
		Me.rdoKamoku_1.TabIndex = 0
		Me.rdoKamoku_1.TabStop = True
		Me.rdoKamoku_1.Text = "数学Ⅰ"
		'
		'TabPage5
		'
		Me.TabPage5.BackColor = System.Drawing.Color.Gray
		Me.TabPage5.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnJKGakubu, Me.cmbJKBunya, Me.Label49, Me.cmbJKKeitou, Me.Label48})
		Me.TabPage5.Location = New System.Drawing.Point(4, 70)
		Me.TabPage5.Name = "TabPage5"
		Me.TabPage5.Size = New System.Drawing.Size(208, 241)
		Me.TabPage5.TabIndex = 4
		Me.TabPage5.Text = "学部・学科"
		Me.TabPage5.Visible = False
		'
		'btnJKGakubu
		'
		Me.btnJKGakubu.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKGakubu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKGakubu.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKGakubu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKGakubu.Location = New System.Drawing.Point(104, 112)
		Me.btnJKGakubu.Name = "btnJKGakubu"
		Me.btnJKGakubu.Size = New System.Drawing.Size(72, 20)
		Me.btnJKGakubu.TabIndex = 34
		Me.btnJKGakubu.Text = "実行"
		'
		'cmbJKBunya
		'
		Me.cmbJKBunya.Location = New System.Drawing.Point(24, 80)
		Me.cmbJKBunya.Name = "cmbJKBunya"
		Me.cmbJKBunya.Size = New System.Drawing.Size(112, 20)
		Me.cmbJKBunya.TabIndex = 18
		'
		'Label49
		'
		Me.Label49.ForeColor = System.Drawing.Color.White
		Me.Label49.Location = New System.Drawing.Point(64, 64)
		Me.Label49.Name = "Label49"
		Me.Label49.Size = New System.Drawing.Size(32, 16)
		Me.Label49.TabIndex = 17
		Me.Label49.Text = "↓"
		'
		'cmbJKKeitou
		'
		Me.cmbJKKeitou.Location = New System.Drawing.Point(24, 40)
		Me.cmbJKKeitou.Name = "cmbJKKeitou"
		Me.cmbJKKeitou.Size = New System.Drawing.Size(112, 20)
		Me.cmbJKKeitou.TabIndex = 16
		'
		'Label48
		'
		Me.Label48.ForeColor = System.Drawing.Color.White
		Me.Label48.Location = New System.Drawing.Point(16, 16)
		Me.Label48.Name = "Label48"
		Me.Label48.Size = New System.Drawing.Size(32, 16)
		Me.Label48.TabIndex = 14
		Me.Label48.Text = "系統"
		'
		'TabPage3
		'
		Me.TabPage3.BackColor = System.Drawing.Color.Gray
		Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label44, Me.cmbJKKana, Me.cmbJKKanaGyou, Me.Label43, Me.btnJKDaigaku})
		Me.TabPage3.Location = New System.Drawing.Point(4, 70)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Size = New System.Drawing.Size(208, 241)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "大学"
		Me.TabPage3.Visible = False
		'
		'Label44
		'
		Me.Label44.ForeColor = System.Drawing.Color.White
		Me.Label44.Location = New System.Drawing.Point(88, 48)
		Me.Label44.Name = "Label44"
		Me.Label44.Size = New System.Drawing.Size(20, 16)
		Me.Label44.TabIndex = 18
		Me.Label44.Text = "→"
		'
		'cmbJKKana
		'
		Me.cmbJKKana.Location = New System.Drawing.Point(112, 40)
		Me.cmbJKKana.Name = "cmbJKKana"
		Me.cmbJKKana.Size = New System.Drawing.Size(44, 20)
		Me.cmbJKKana.TabIndex = 17
		'
		'cmbJKKanaGyou
		'
		Me.cmbJKKanaGyou.Location = New System.Drawing.Point(16, 40)
		Me.cmbJKKanaGyou.Name = "cmbJKKanaGyou"
		Me.cmbJKKanaGyou.Size = New System.Drawing.Size(64, 20)
		Me.cmbJKKanaGyou.TabIndex = 16
		'
		'Label43
		'
		Me.Label43.ForeColor = System.Drawing.Color.White
		Me.Label43.Location = New System.Drawing.Point(16, 16)
		Me.Label43.Name = "Label43"
		Me.Label43.Size = New System.Drawing.Size(64, 16)
		Me.Label43.TabIndex = 15
		Me.Label43.Text = "最初の１字"
		'
		'btnJKDaigaku
		'
		Me.btnJKDaigaku.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKDaigaku.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKDaigaku.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKDaigaku.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKDaigaku.Location = New System.Drawing.Point(80, 72)
		Me.btnJKDaigaku.Name = "btnJKDaigaku"
		Me.btnJKDaigaku.Size = New System.Drawing.Size(72, 20)
		Me.btnJKDaigaku.TabIndex = 14
		Me.btnJKDaigaku.Text = "実行"
		'
		'TabPage6
		'
		Me.TabPage6.BackColor = System.Drawing.Color.Gray
		Me.TabPage6.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnJKKaitouSentaku, Me.btnJKKaitouRonjutu, Me.btnJKKaitouAnaume, Me.btnJKKaitouMark, Me.btnJKKaitouKijutu})
		Me.TabPage6.Location = New System.Drawing.Point(4, 70)
		Me.TabPage6.Name = "TabPage6"
		Me.TabPage6.Size = New System.Drawing.Size(208, 241)
		Me.TabPage6.TabIndex = 5
		Me.TabPage6.Text = "解答方式"
		Me.TabPage6.Visible = False
		'
		'btnJKKaitouSentaku
		'
		Me.btnJKKaitouSentaku.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKaitouSentaku.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKaitouSentaku.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKaitouSentaku.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKaitouSentaku.Location = New System.Drawing.Point(48, 160)
		Me.btnJKKaitouSentaku.Name = "btnJKKaitouSentaku"
		Me.btnJKKaitouSentaku.Size = New System.Drawing.Size(80, 20)
		Me.btnJKKaitouSentaku.TabIndex = 39
		Me.btnJKKaitouSentaku.Text = "選択"
		'
		'btnJKKaitouRonjutu
		'
		Me.btnJKKaitouRonjutu.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKaitouRonjutu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKaitouRonjutu.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKaitouRonjutu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKaitouRonjutu.Location = New System.Drawing.Point(48, 128)
		Me.btnJKKaitouRonjutu.Name = "btnJKKaitouRonjutu"
		Me.btnJKKaitouRonjutu.Size = New System.Drawing.Size(80, 20)
		Me.btnJKKaitouRonjutu.TabIndex = 38
		Me.btnJKKaitouRonjutu.Text = "論述"
		'
		'btnJKKaitouAnaume
		'
		Me.btnJKKaitouAnaume.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKaitouAnaume.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKaitouAnaume.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKaitouAnaume.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKaitouAnaume.Location = New System.Drawing.Point(48, 96)
		Me.btnJKKaitouAnaume.Name = "btnJKKaitouAnaume"
		Me.btnJKKaitouAnaume.Size = New System.Drawing.Size(80, 20)
		Me.btnJKKaitouAnaume.TabIndex = 37
		Me.btnJKKaitouAnaume.Text = "穴埋め"
		'
		'btnJKKaitouMark
		'
		Me.btnJKKaitouMark.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKaitouMark.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKaitouMark.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKaitouMark.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKaitouMark.Location = New System.Drawing.Point(48, 64)
		Me.btnJKKaitouMark.Name = "btnJKKaitouMark"
		Me.btnJKKaitouMark.Size = New System.Drawing.Size(80, 20)
		Me.btnJKKaitouMark.TabIndex = 36
		Me.btnJKKaitouMark.Text = "マーク"
		'
		'btnJKKaitouKijutu
		'
		Me.btnJKKaitouKijutu.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKaitouKijutu.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKaitouKijutu.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKaitouKijutu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKaitouKijutu.Location = New System.Drawing.Point(48, 32)
		Me.btnJKKaitouKijutu.Name = "btnJKKaitouKijutu"
		Me.btnJKKaitouKijutu.Size = New System.Drawing.Size(80, 20)
		Me.btnJKKaitouKijutu.TabIndex = 35
		Me.btnJKKaitouKijutu.Text = "記述"
		'
		'TabPage7
		'
		Me.TabPage7.BackColor = System.Drawing.Color.Gray
		Me.TabPage7.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnJKNanidoVDifficult, Me.btnJKNanidoDifficult, Me.btnNanidoNormal, Me.Label51, Me.btnNanidoEasy})
		Me.TabPage7.Location = New System.Drawing.Point(4, 70)
		Me.TabPage7.Name = "TabPage7"
		Me.TabPage7.Size = New System.Drawing.Size(208, 241)
		Me.TabPage7.TabIndex = 6
		Me.TabPage7.Text = "難易度"
		Me.TabPage7.Visible = False
		'
		'btnJKNanidoVDifficult
		'
		Me.btnJKNanidoVDifficult.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKNanidoVDifficult.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKNanidoVDifficult.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKNanidoVDifficult.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKNanidoVDifficult.Location = New System.Drawing.Point(72, 160)
		Me.btnJKNanidoVDifficult.Name = "btnJKNanidoVDifficult"
		Me.btnJKNanidoVDifficult.Size = New System.Drawing.Size(80, 20)
		Me.btnJKNanidoVDifficult.TabIndex = 41
		Me.btnJKNanidoVDifficult.Text = "難しい"
		'
		'btnJKNanidoDifficult
		'
		Me.btnJKNanidoDifficult.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKNanidoDifficult.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKNanidoDifficult.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKNanidoDifficult.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKNanidoDifficult.Location = New System.Drawing.Point(72, 112)
		Me.btnJKNanidoDifficult.Name = "btnJKNanidoDifficult"
		Me.btnJKNanidoDifficult.Size = New System.Drawing.Size(80, 20)
		Me.btnJKNanidoDifficult.TabIndex = 40
		Me.btnJKNanidoDifficult.Text = "やや難しい"
		'
		'btnNanidoNormal
		'
		Me.btnNanidoNormal.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnNanidoNormal.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnNanidoNormal.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnNanidoNormal.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnNanidoNormal.Location = New System.Drawing.Point(72, 64)
		Me.btnNanidoNormal.Name = "btnNanidoNormal"
		Me.btnNanidoNormal.Size = New System.Drawing.Size(80, 20)
		Me.btnNanidoNormal.TabIndex = 39
		Me.btnNanidoNormal.Text = "普通"
		'
		'Label51
		'
		Me.Label51.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label51.ForeColor = System.Drawing.Color.White
		Me.Label51.Location = New System.Drawing.Point(16, 48)
		Me.Label51.Name = "Label51"
		Me.Label51.Size = New System.Drawing.Size(96, 16)
		Me.Label51.TabIndex = 38
		Me.Label51.Text = "センター試験レベル"
		'
		'btnNanidoEasy
		'
		Me.btnNanidoEasy.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnNanidoEasy.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnNanidoEasy.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnNanidoEasy.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnNanidoEasy.Location = New System.Drawing.Point(72, 16)
		Me.btnNanidoEasy.Name = "btnNanidoEasy"
		Me.btnNanidoEasy.Size = New System.Drawing.Size(80, 20)
		Me.btnNanidoEasy.TabIndex = 37
		Me.btnNanidoEasy.Text = "やさしい"
		'
		'TabPage4
		'
		Me.TabPage4.BackColor = System.Drawing.Color.Gray
		Me.TabPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnTiiki, Me.cmbJKTodoufuken, Me.cmbJKchiiki, Me.Label47, Me.Label46})
		Me.TabPage4.Location = New System.Drawing.Point(4, 70)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Size = New System.Drawing.Size(208, 241)
		Me.TabPage4.TabIndex = 3
		Me.TabPage4.Text = "地域"
		Me.TabPage4.Visible = False
		'
		'btnTiiki
		'
		Me.btnTiiki.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnTiiki.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnTiiki.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnTiiki.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnTiiki.Location = New System.Drawing.Point(80, 160)
		Me.btnTiiki.Name = "btnTiiki"
		Me.btnTiiki.Size = New System.Drawing.Size(72, 20)
		Me.btnTiiki.TabIndex = 20
		Me.btnTiiki.Text = "実行"
		'
		'cmbJKTodoufuken
		'
		Me.cmbJKTodoufuken.Location = New System.Drawing.Point(24, 112)
		Me.cmbJKTodoufuken.Name = "cmbJKTodoufuken"
		Me.cmbJKTodoufuken.Size = New System.Drawing.Size(104, 20)
		Me.cmbJKTodoufuken.TabIndex = 19
		'
		'cmbJKchiiki
		'
		Me.cmbJKchiiki.Location = New System.Drawing.Point(24, 40)
		Me.cmbJKchiiki.Name = "cmbJKchiiki"
		Me.cmbJKchiiki.Size = New System.Drawing.Size(104, 20)
		Me.cmbJKchiiki.TabIndex = 18
		'
		'Label47
		'
		Me.Label47.ForeColor = System.Drawing.Color.White
		Me.Label47.Location = New System.Drawing.Point(16, 88)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(56, 16)
		Me.Label47.TabIndex = 17
		Me.Label47.Text = "都道府県"
		'
		'Label46
		'
		Me.Label46.ForeColor = System.Drawing.Color.White
		Me.Label46.Location = New System.Drawing.Point(16, 16)
		Me.Label46.Name = "Label46"
		Me.Label46.Size = New System.Drawing.Size(56, 16)
		Me.Label46.TabIndex = 16
		Me.Label46.Text = "地域"
		'
		'TabPage8
		'
		Me.TabPage8.BackColor = System.Drawing.Color.Gray
		Me.TabPage8.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnJKKouki, Me.btnJKZenki, Me.btnJK_C, Me.btnJK_B, Me.btnJK_A, Me.Label53, Me.btnJKMar, Me.btnJKFeb, Me.Label52, Me.btnJKJan})
		Me.TabPage8.Location = New System.Drawing.Point(4, 70)
		Me.TabPage8.Name = "TabPage8"
		Me.TabPage8.Size = New System.Drawing.Size(208, 241)
		Me.TabPage8.TabIndex = 7
		Me.TabPage8.Text = "日程・方式"
		Me.TabPage8.Visible = False
		'
		'btnJKKouki
		'
		Me.btnJKKouki.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKKouki.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKKouki.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKKouki.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKKouki.Location = New System.Drawing.Point(112, 128)
		Me.btnJKKouki.Name = "btnJKKouki"
		Me.btnJKKouki.Size = New System.Drawing.Size(80, 20)
		Me.btnJKKouki.TabIndex = 47
		Me.btnJKKouki.Text = "後期"
		'
		'btnJKZenki
		'
		Me.btnJKZenki.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKZenki.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKZenki.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKZenki.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKZenki.Location = New System.Drawing.Point(112, 104)
		Me.btnJKZenki.Name = "btnJKZenki"
		Me.btnJKZenki.Size = New System.Drawing.Size(80, 20)
		Me.btnJKZenki.TabIndex = 46
		Me.btnJKZenki.Text = "前期"
		'
		'btnJK_C
		'
		Me.btnJK_C.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJK_C.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJK_C.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJK_C.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJK_C.Location = New System.Drawing.Point(24, 152)
		Me.btnJK_C.Name = "btnJK_C"
		Me.btnJK_C.Size = New System.Drawing.Size(80, 20)
		Me.btnJK_C.TabIndex = 45
		Me.btnJK_C.Text = "Ｃ"
		'
		'btnJK_B
		'
		Me.btnJK_B.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJK_B.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJK_B.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJK_B.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJK_B.Location = New System.Drawing.Point(24, 128)
		Me.btnJK_B.Name = "btnJK_B"
		Me.btnJK_B.Size = New System.Drawing.Size(80, 20)
		Me.btnJK_B.TabIndex = 44
		Me.btnJK_B.Text = "Ｂ"
		'
		'btnJK_A
		'
		Me.btnJK_A.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJK_A.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJK_A.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJK_A.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJK_A.Location = New System.Drawing.Point(24, 104)
		Me.btnJK_A.Name = "btnJK_A"
		Me.btnJK_A.Size = New System.Drawing.Size(80, 20)
		Me.btnJK_A.TabIndex = 43
		Me.btnJK_A.Text = "Ａ"
		'
		'Label53
		'
		Me.Label53.ForeColor = System.Drawing.Color.White
		Me.Label53.Location = New System.Drawing.Point(16, 88)
		Me.Label53.Name = "Label53"
		Me.Label53.Size = New System.Drawing.Size(72, 16)
		Me.Label53.TabIndex = 42
		Me.Label53.Text = "試験方式"
		'
		'btnJKMar
		'
		Me.btnJKMar.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKMar.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKMar.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKMar.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKMar.Location = New System.Drawing.Point(112, 32)
		Me.btnJKMar.Name = "btnJKMar"
		Me.btnJKMar.Size = New System.Drawing.Size(80, 20)
		Me.btnJKMar.TabIndex = 41
		Me.btnJKMar.Text = "３月"
		'
		'btnJKFeb
		'
		Me.btnJKFeb.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKFeb.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKFeb.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKFeb.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKFeb.Location = New System.Drawing.Point(24, 56)
		Me.btnJKFeb.Name = "btnJKFeb"
		Me.btnJKFeb.Size = New System.Drawing.Size(80, 20)
		Me.btnJKFeb.TabIndex = 40
		Me.btnJKFeb.Text = "２月"
		'
		'Label52
		'
		Me.Label52.ForeColor = System.Drawing.Color.White
		Me.Label52.Location = New System.Drawing.Point(16, 16)
		Me.Label52.Name = "Label52"
		Me.Label52.Size = New System.Drawing.Size(72, 16)
		Me.Label52.TabIndex = 39
		Me.Label52.Text = "試験日程"
		'
		'btnJKJan
		'
		Me.btnJKJan.BackColor = System.Drawing.Color.LightSteelBlue
		Me.btnJKJan.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnJKJan.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnJKJan.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnJKJan.Location = New System.Drawing.Point(24, 32)
		Me.btnJKJan.Name = "btnJKJan"
		Me.btnJKJan.Size = New System.Drawing.Size(80, 20)
		Me.btnJKJan.TabIndex = 38
		Me.btnJKJan.Text = "１月"
		'
		'splLeft
		'
		Me.splLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.splLeft.Enabled = False
		Me.splLeft.Location = New System.Drawing.Point(216, 5)
		Me.splLeft.Name = "splLeft"
		Me.splLeft.Size = New System.Drawing.Size(5, 704)
		Me.splLeft.TabIndex = 5
		Me.splLeft.TabStop = False
		'
		'PanelRight
		'
		Me.PanelRight.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelRightBtm, Me.PanelRightTop, Me.PanelRightRight})
		Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Right
		Me.PanelRight.Location = New System.Drawing.Point(626, 5)
		Me.PanelRight.Name = "PanelRight"
		Me.PanelRight.Size = New System.Drawing.Size(390, 704)
		Me.PanelRight.TabIndex = 6
		'
		'PanelRightBtm
		'
		Me.PanelRightBtm.BackColor = System.Drawing.Color.Silver
		Me.PanelRightBtm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PanelRightBtm.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtBikou, Me.lblBikou, Me.txtBunrui8, Me.txtBunrui7, Me.txtBunrui6, Me.txtBunrui5, Me.txtBunrui4, Me.txtBunrui3, Me.txtBunrui2, Me.txtBunrui1, Me.txtKaitoHousiki, Me.txtNanido, Me.txtGakubu, Me.txtNittei, Me.txtMemo, Me.txtKaniHyouji, Me.txtPreTitle, Me.lblCopyright, Me.lblGakka, Me.lblNittei, Me.lblTitleKanihyouji, Me.lblMemo, Me.lblMdsiBunrui8, Me.lblMdsiBunrui4, Me.lblMdsiBunrui7, Me.lblMdsiBunrui3, Me.lblMdsiBunrui6, Me.lblMdsiBunrui2, Me.lblMdsiBunrui5, Me.lblMdsiBunrui1, Me.lblMdsiKaitou, Me.lblMdsiNanido})
		Me.PanelRightBtm.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanelRightBtm.Location = New System.Drawing.Point(0, 24)
		Me.PanelRightBtm.Name = "PanelRightBtm"
		Me.PanelRightBtm.Size = New System.Drawing.Size(366, 680)
		Me.PanelRightBtm.TabIndex = 4
		'
		'txtBikou
		'
		Me.txtBikou.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBikou.Location = New System.Drawing.Point(16, 592)
		Me.txtBikou.Multiline = True
		Me.txtBikou.Name = "txtBikou"
		Me.txtBikou.ReadOnly = True
		Me.txtBikou.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtBikou.Size = New System.Drawing.Size(336, 32)
		Me.txtBikou.TabIndex = 71
		Me.txtBikou.Text = ""
		'
		'lblBikou
		'
		Me.lblBikou.Location = New System.Drawing.Point(8, 576)
		Me.lblBikou.Name = "lblBikou"
		Me.lblBikou.Size = New System.Drawing.Size(32, 16)
		Me.lblBikou.TabIndex = 70
		Me.lblBikou.Text = "備考"
		'
		'txtBunrui8
		'
		Me.txtBunrui8.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBunrui8.Location = New System.Drawing.Point(224, 496)
		Me.txtBunrui8.Name = "txtBunrui8"
		Me.txtBunrui8.ReadOnly = True
		Me.txtBunrui8.Size = New System.Drawing.Size(128, 19)
		Me.txtBunrui8.TabIndex = 69
		Me.txtBunrui8.Text = ""
		'
		'txtBunrui7
		'
		Me.txtBunrui7.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBunrui7.Location = New System.Drawing.Point(224, 472)
		Me.txtBunrui7.Name = "txtBunrui7"
		Me.txtBunrui7.ReadOnly = True
		Me.txtBunrui7.Size = New System.Drawing.Size(128, 19)
		Me.txtBunrui7.TabIndex = 68
		Me.txtBunrui7.Text = ""
		'
		'txtBunrui6
		'
		Me.txtBunrui6.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBunrui6.Location = New System.Drawing.Point(224, 448)
		Me.txtBunrui6.Name = "txtBunrui6"
		Me.txtBunrui6.ReadOnly = True
		Me.txtBunrui6.Size = New System.Drawing.Size(128, 19)
		Me.txtBunrui6.TabIndex = 67
		Me.txtBunrui6.Text = ""
		'
		'txtBunrui5
		'
		Me.txtBunrui5.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBunrui5.Location = New System.Drawing.Point(224, 424)
		Me.txtBunrui5.Name = "txtBunrui5"
		Me.txtBunrui5.ReadOnly = True
		Me.txtBunrui5.Size = New System.Drawing.Size(128, 19)
		Me.txtBunrui5.TabIndex = 66
		Me.txtBunrui5.Text = ""
		'
		'txtBunrui4
		'
		Me.txtBunrui4.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBunrui4.Location = New System.Drawing.Point(48, 496)
		Me.txtBunrui4.Name = "txtBunrui4"
		Me.txtBunrui4.ReadOnly = True
		Me.txtBunrui4.Size = New System.Drawing.Size(128, 19)
		Me.txtBunrui4.TabIndex = 65
		Me.txtBunrui4.Text = ""
		'
		'txtBunrui3
		'
		Me.txtBunrui3.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBunrui3.Location = New System.Drawing.Point(48, 472)
		Me.txtBunrui3.Name = "txtBunrui3"
		Me.txtBunrui3.ReadOnly = True
		Me.txtBunrui3.Size = New System.Drawing.Size(128, 19)
		Me.txtBunrui3.TabIndex = 64
		Me.txtBunrui3.Text = ""
		'
		'txtBunrui2
		'
		Me.txtBunrui2.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBunrui2.Location = New System.Drawing.Point(48, 448)
		Me.txtBunrui2.Name = "txtBunrui2"
		Me.txtBunrui2.ReadOnly = True
		Me.txtBunrui2.Size = New System.Drawing.Size(128, 19)
		Me.txtBunrui2.TabIndex = 63
		Me.txtBunrui2.Text = ""
		'
		'txtBunrui1
		'
		Me.txtBunrui1.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtBunrui1.Location = New System.Drawing.Point(48, 424)
		Me.txtBunrui1.Name = "txtBunrui1"
		Me.txtBunrui1.ReadOnly = True
		Me.txtBunrui1.Size = New System.Drawing.Size(128, 19)
		Me.txtBunrui1.TabIndex = 62
		Me.txtBunrui1.Text = ""
		'
		'txtKaitoHousiki
		'
		Me.txtKaitoHousiki.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtKaitoHousiki.Location = New System.Drawing.Point(216, 400)
		Me.txtKaitoHousiki.Name = "txtKaitoHousiki"
		Me.txtKaitoHousiki.ReadOnly = True
		Me.txtKaitoHousiki.Size = New System.Drawing.Size(136, 19)
		Me.txtKaitoHousiki.TabIndex = 61
		Me.txtKaitoHousiki.Text = ""
		'
		'txtNanido
		'
		Me.txtNanido.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtNanido.Location = New System.Drawing.Point(64, 400)
		Me.txtNanido.Name = "txtNanido"
		Me.txtNanido.ReadOnly = True
		Me.txtNanido.Size = New System.Drawing.Size(72, 19)
		Me.txtNanido.TabIndex = 60
		Me.txtNanido.Text = ""
		'
		'txtGakubu
		'
		Me.txtGakubu.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtGakubu.Location = New System.Drawing.Point(16, 368)
		Me.txtGakubu.Multiline = True
		Me.txtGakubu.Name = "txtGakubu"
		Me.txtGakubu.ReadOnly = True
		Me.txtGakubu.Size = New System.Drawing.Size(336, 28)
		Me.txtGakubu.TabIndex = 59
		Me.txtGakubu.Text = ""
		'
		'txtNittei
		'
		Me.txtNittei.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtNittei.Location = New System.Drawing.Point(16, 320)
		Me.txtNittei.Multiline = True
		Me.txtNittei.Name = "txtNittei"
		Me.txtNittei.ReadOnly = True
		Me.txtNittei.Size = New System.Drawing.Size(336, 28)
		Me.txtNittei.TabIndex = 58
		Me.txtNittei.Text = ""
		'
		'txtMemo
		'
		Me.txtMemo.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtMemo.Location = New System.Drawing.Point(16, 536)
		Me.txtMemo.Multiline = True
		Me.txtMemo.Name = "txtMemo"
		Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtMemo.Size = New System.Drawing.Size(336, 32)
		Me.txtMemo.TabIndex = 57
		Me.txtMemo.Text = "TextBox1"
		'
		'txtKaniHyouji
		'
		Me.txtKaniHyouji.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtKaniHyouji.Location = New System.Drawing.Point(16, 40)
		Me.txtKaniHyouji.Multiline = True
		Me.txtKaniHyouji.Name = "txtKaniHyouji"
		Me.txtKaniHyouji.ReadOnly = True
		Me.txtKaniHyouji.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtKaniHyouji.Size = New System.Drawing.Size(336, 256)
		Me.txtKaniHyouji.TabIndex = 56
		Me.txtKaniHyouji.Text = "TextBox1"
		'
		'txtPreTitle
		'
		Me.txtPreTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.txtPreTitle.Dock = System.Windows.Forms.DockStyle.Top
		Me.txtPreTitle.Location = New System.Drawing.Point(0, 0)
		Me.txtPreTitle.Multiline = True
		Me.txtPreTitle.Name = "txtPreTitle"
		Me.txtPreTitle.ReadOnly = True
		Me.txtPreTitle.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtPreTitle.Size = New System.Drawing.Size(362, 19)
		Me.txtPreTitle.TabIndex = 55
		Me.txtPreTitle.Text = "問題のタイトルをここに表示"
		'
		'lblCopyright
		'
		Me.lblCopyright.Location = New System.Drawing.Point(64, 632)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(288, 16)
		Me.lblCopyright.TabIndex = 54
		Me.lblCopyright.Text = "Copyright(C)1995-2004 Sample Publishing Co. Inc."
		'
		'lblGakka
		'
		Me.lblGakka.Location = New System.Drawing.Point(8, 352)
		Me.lblGakka.Name = "lblGakka"
		Me.lblGakka.Size = New System.Drawing.Size(144, 16)
		Me.lblGakka.TabIndex = 52
		Me.lblGakka.Text = "学部・学科(詳細)"
		'
		'lblNittei
		'
		Me.lblNittei.Location = New System.Drawing.Point(8, 304)
		Me.lblNittei.Name = "lblNittei"
		Me.lblNittei.Size = New System.Drawing.Size(144, 16)
		Me.lblNittei.TabIndex = 50
		Me.lblNittei.Text = "日程・方式(詳細)"
		'
		'lblTitleKanihyouji
		'
		Me.lblTitleKanihyouji.Location = New System.Drawing.Point(8, 24)
		Me.lblTitleKanihyouji.Name = "lblTitleKanihyouji"
		Me.lblTitleKanihyouji.Size = New System.Drawing.Size(96, 16)
		Me.lblTitleKanihyouji.TabIndex = 46
		Me.lblTitleKanihyouji.Text = "問題簡易表示"
		'
		'lblMemo
		'
		Me.lblMemo.Location = New System.Drawing.Point(8, 520)
		Me.lblMemo.Name = "lblMemo"
		Me.lblMemo.Size = New System.Drawing.Size(24, 16)
		Me.lblMemo.TabIndex = 44
		Me.lblMemo.Text = "メモ"
		'
		'lblMdsiBunrui8
		'
		Me.lblMdsiBunrui8.Location = New System.Drawing.Point(184, 496)
		Me.lblMdsiBunrui8.Name = "lblMdsiBunrui8"
		Me.lblMdsiBunrui8.Size = New System.Drawing.Size(40, 16)
		Me.lblMdsiBunrui8.TabIndex = 42
		Me.lblMdsiBunrui8.Text = "分類８"
		'
		'lblMdsiBunrui4
		'
		Me.lblMdsiBunrui4.Location = New System.Drawing.Point(8, 496)
		Me.lblMdsiBunrui4.Name = "lblMdsiBunrui4"
		Me.lblMdsiBunrui4.Size = New System.Drawing.Size(40, 16)
		Me.lblMdsiBunrui4.TabIndex = 40
		Me.lblMdsiBunrui4.Text = "分類４"
		'
		'lblMdsiBunrui7
		'
		Me.lblMdsiBunrui7.Location = New System.Drawing.Point(184, 472)
		Me.lblMdsiBunrui7.Name = "lblMdsiBunrui7"
		Me.lblMdsiBunrui7.Size = New System.Drawing.Size(40, 16)
		Me.lblMdsiBunrui7.TabIndex = 38
		Me.lblMdsiBunrui7.Text = "分類７"
		'
		'lblMdsiBunrui3
		'
		Me.lblMdsiBunrui3.Location = New System.Drawing.Point(8, 472)
		Me.lblMdsiBunrui3.Name = "lblMdsiBunrui3"
		Me.lblMdsiBunrui3.Size = New System.Drawing.Size(40, 16)
		Me.lblMdsiBunrui3.TabIndex = 36
		Me.lblMdsiBunrui3.Text = "分類３"
		'
		'lblMdsiBunrui6
		'
		Me.lblMdsiBunrui6.Location = New System.Drawing.Point(184, 448)
		Me.lblMdsiBunrui6.Name = "lblMdsiBunrui6"
		Me.lblMdsiBunrui6.Size = New System.Drawing.Size(40, 16)
		Me.lblMdsiBunrui6.TabIndex = 34
		Me.lblMdsiBunrui6.Text = "分類６"
		'
		'lblMdsiBunrui2
		'
		Me.lblMdsiBunrui2.Location = New System.Drawing.Point(8, 448)
		Me.lblMdsiBunrui2.Name = "lblMdsiBunrui2"
		Me.lblMdsiBunrui2.Size = New System.Drawing.Size(40, 16)
		Me.lblMdsiBunrui2.TabIndex = 32
		Me.lblMdsiBunrui2.Text = "分類２"
		'
		'lblMdsiBunrui5
		'
		Me.lblMdsiBunrui5.Location = New System.Drawing.Point(184, 424)
		Me.lblMdsiBunrui5.Name = "lblMdsiBunrui5"
		Me.lblMdsiBunrui5.Size = New System.Drawing.Size(40, 16)
		Me.lblMdsiBunrui5.TabIndex = 30
		Me.lblMdsiBunrui5.Text = "分類５"
		'
		'lblMdsiBunrui1
		'
		Me.lblMdsiBunrui1.Location = New System.Drawing.Point(8, 424)
		Me.lblMdsiBunrui1.Name = "lblMdsiBunrui1"
		Me.lblMdsiBunrui1.Size = New System.Drawing.Size(40, 16)
		Me.lblMdsiBunrui1.TabIndex = 28
		Me.lblMdsiBunrui1.Text = "分類１"
		'
		'lblMdsiKaitou
		'
		Me.lblMdsiKaitou.Location = New System.Drawing.Point(152, 400)
		Me.lblMdsiKaitou.Name = "lblMdsiKaitou"
		Me.lblMdsiKaitou.Size = New System.Drawing.Size(56, 16)
		Me.lblMdsiKaitou.TabIndex = 26
		Me.lblMdsiKaitou.Text = "解答方式"
		'
		'lblMdsiNanido
		'
		Me.lblMdsiNanido.Location = New System.Drawing.Point(8, 400)
		Me.lblMdsiNanido.Name = "lblMdsiNanido"
		Me.lblMdsiNanido.Size = New System.Drawing.Size(48, 16)
		Me.lblMdsiNanido.TabIndex = 24
		Me.lblMdsiNanido.Text = "難易度"
		'
		'PanelRightTop
		'
		Me.PanelRightTop.BackgroundImage = CType(resources.GetObject("PanelRightTop.BackgroundImage"), System.Drawing.Image)
		Me.PanelRightTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PanelRightTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnDispPDF, Me.btnDispText, Me.btnDispWpApp, Me.btnDispWpAppAll})
		Me.PanelRightTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanelRightTop.Location = New System.Drawing.Point(0, 0)
		Me.PanelRightTop.Name = "PanelRightTop"
		Me.PanelRightTop.Size = New System.Drawing.Size(366, 24)
		Me.PanelRightTop.TabIndex = 3
		'
		'btnDispPDF
		'
		Me.btnDispPDF.BackColor = System.Drawing.Color.Transparent
		Me.btnDispPDF.BackgroundImage = CType(resources.GetObject("btnDispPDF.BackgroundImage"), System.Drawing.Image)
		Me.btnDispPDF.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnDispPDF.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnDispPDF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDispPDF.Location = New System.Drawing.Point(42, 0)
		Me.btnDispPDF.Name = "btnDispPDF"
		Me.btnDispPDF.Size = New System.Drawing.Size(80, 20)
		Me.btnDispPDF.TabIndex = 6
		'
		'btnDispText
		'
		Me.btnDispText.BackColor = System.Drawing.Color.Transparent
		Me.btnDispText.BackgroundImage = CType(resources.GetObject("btnDispText.BackgroundImage"), System.Drawing.Image)
		Me.btnDispText.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnDispText.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnDispText.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDispText.Location = New System.Drawing.Point(122, 0)
		Me.btnDispText.Name = "btnDispText"
		Me.btnDispText.Size = New System.Drawing.Size(80, 20)
		Me.btnDispText.TabIndex = 5
		'
		'btnDispWpApp
		'
		Me.btnDispWpApp.BackColor = System.Drawing.Color.Transparent
		Me.btnDispWpApp.BackgroundImage = CType(resources.GetObject("btnDispWpApp.BackgroundImage"), System.Drawing.Image)
		Me.btnDispWpApp.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnDispWpApp.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnDispWpApp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDispWpApp.Location = New System.Drawing.Point(202, 0)
		Me.btnDispWpApp.Name = "btnDispWpApp"
		Me.btnDispWpApp.Size = New System.Drawing.Size(80, 20)
		Me.btnDispWpApp.TabIndex = 4
		'
		'btnDispWpAppAll
		'
		Me.btnDispWpAppAll.BackColor = System.Drawing.Color.Transparent
		Me.btnDispWpAppAll.BackgroundImage = CType(resources.GetObject("btnDispWpAppAll.BackgroundImage"), System.Drawing.Image)
		Me.btnDispWpAppAll.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnDispWpAppAll.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnDispWpAppAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDispWpAppAll.Location = New System.Drawing.Point(282, 0)
		Me.btnDispWpAppAll.Name = "btnDispWpAppAll"
		Me.btnDispWpAppAll.Size = New System.Drawing.Size(80, 20)
		Me.btnDispWpAppAll.TabIndex = 3
		'
		'PanelRightRight
		'
		Me.PanelRightRight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PanelRightRight.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnPreViewAriaControl2, Me.btnPreViewAriaControl})
		Me.PanelRightRight.Dock = System.Windows.Forms.DockStyle.Right
		Me.PanelRightRight.Location = New System.Drawing.Point(366, 0)
		Me.PanelRightRight.Name = "PanelRightRight"
		Me.PanelRightRight.Size = New System.Drawing.Size(24, 704)
		Me.PanelRightRight.TabIndex = 2
		'
		'btnPreViewAriaControl2
		'
		Me.btnPreViewAriaControl2.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnPreViewAriaControl2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnPreViewAriaControl2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnPreViewAriaControl2.Image = CType(resources.GetObject("btnPreViewAriaControl2.Image"), System.Drawing.Image)
		Me.btnPreViewAriaControl2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnPreViewAriaControl2.Location = New System.Drawing.Point(0, 20)
		Me.btnPreViewAriaControl2.Name = "btnPreViewAriaControl2"
		Me.btnPreViewAriaControl2.Size = New System.Drawing.Size(20, 20)
		Me.btnPreViewAriaControl2.TabIndex = 2
		Me.btnPreViewAriaControl2.Text = "□"
		'
		'btnPreViewAriaControl
		'
		Me.btnPreViewAriaControl.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnPreViewAriaControl.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnPreViewAriaControl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnPreViewAriaControl.Image = CType(resources.GetObject("btnPreViewAriaControl.Image"), System.Drawing.Image)
		Me.btnPreViewAriaControl.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnPreViewAriaControl.Location = New System.Drawing.Point(0, 0)
		Me.btnPreViewAriaControl.Name = "btnPreViewAriaControl"
		Me.btnPreViewAriaControl.Size = New System.Drawing.Size(20, 20)
		Me.btnPreViewAriaControl.TabIndex = 1
		Me.btnPreViewAriaControl.Text = "＿"
		'
		'splRight
		'
		Me.splRight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.splRight.Dock = System.Windows.Forms.DockStyle.Right
		Me.splRight.Enabled = False
		Me.splRight.Location = New System.Drawing.Point(621, 5)
		Me.splRight.Name = "splRight"
		Me.splRight.Size = New System.Drawing.Size(5, 704)
		Me.splRight.TabIndex = 7
		Me.splRight.TabStop = False
		'
		'PanelMid
		'
		Me.PanelMid.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelMidBtm, Me.splMidMid, Me.PanelMidTop})
		Me.PanelMid.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanelMid.Location = New System.Drawing.Point(221, 5)
		Me.PanelMid.Name = "PanelMid"
		Me.PanelMid.Size = New System.Drawing.Size(400, 704)
		Me.PanelMid.TabIndex = 8
		'
		'PanelMidBtm
		'
		Me.PanelMidBtm.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgWel, Me.Panel2})
		Me.PanelMidBtm.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanelMidBtm.Location = New System.Drawing.Point(0, 447)
		Me.PanelMidBtm.Name = "PanelMidBtm"
		Me.PanelMidBtm.Size = New System.Drawing.Size(400, 257)
		Me.PanelMidBtm.TabIndex = 2
		'
		'dgWel
		'
		Me.dgWel.AllowDrop = True
		Me.dgWel.CaptionBackColor = System.Drawing.SystemColors.AppWorkspace
		Me.dgWel.ContextMenu = Me.ContextMenu_Tray
		Me.dgWel.DataMember = ""
		Me.dgWel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dgWel.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.dgWel.Location = New System.Drawing.Point(0, 24)
		Me.dgWel.Name = "dgWel"
		Me.dgWel.Size = New System.Drawing.Size(400, 233)
		Me.dgWel.TabIndex = 2
		'
		'ContextMenu_Tray
		'
		Me.ContextMenu_Tray.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.conMenuTray_TrayDel, Me.conMenuTray_PDF, Me.conMenuTray_Text, Me.conMenuTray_WpTan, Me.conMenuTray_WpAll})
		'
		'conMenuTray_TrayDel
		'
		Me.conMenuTray_TrayDel.Index = 0
		Me.conMenuTray_TrayDel.Text = "トレイから削除(&D)"
		Me.conMenuTray_TrayDel.Visible = False
		'
		'conMenuTray_PDF
		'
		Me.conMenuTray_PDF.Index = 1
		Me.conMenuTray_PDF.Text = "PDF表示(&P)"
		'
		'conMenuTray_Text
		'
		Me.conMenuTray_Text.Index = 2
		Me.conMenuTray_Text.Text = "テキスト表示(&T)"
		'
		'conMenuTray_WpTan
		'
		Me.conMenuTray_WpTan.Index = 3
		Me.conMenuTray_WpTan.Text = "ワープロ単問表示(&S)"
		'
		'conMenuTray_WpAll
		'
		Me.conMenuTray_WpAll.Index = 4
		Me.conMenuTray_WpAll.Text = "ワープロ全問表示(&A)"
		'
		'Panel2
		'
		Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
		Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.btnUp, Me.btnDown, Me.btnMakeTest, Me.btnClearAll, Me.txtDummy})
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(400, 24)
		Me.Panel2.TabIndex = 1
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(8, 1)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(84, 18)
		Me.PictureBox1.TabIndex = 9
		Me.PictureBox1.TabStop = False
		'
		'btnUp
		'
		Me.btnUp.BackColor = System.Drawing.Color.Transparent
		Me.btnUp.BackgroundImage = CType(resources.GetObject("btnUp.BackgroundImage"), System.Drawing.Image)
		Me.btnUp.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnUp.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnUp.Location = New System.Drawing.Point(196, 0)
		Me.btnUp.Name = "btnUp"
		Me.btnUp.Size = New System.Drawing.Size(20, 20)
		Me.btnUp.TabIndex = 8
		'
		'btnDown
		'
		Me.btnDown.BackColor = System.Drawing.Color.Transparent
		Me.btnDown.BackgroundImage = CType(resources.GetObject("btnDown.BackgroundImage"), System.Drawing.Image)
		Me.btnDown.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnDown.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnDown.Location = New System.Drawing.Point(216, 0)
		Me.btnDown.Name = "btnDown"
		Me.btnDown.Size = New System.Drawing.Size(20, 20)
		Me.btnDown.TabIndex = 7
		'
		'btnMakeTest
		'
		Me.btnMakeTest.BackColor = System.Drawing.Color.Transparent
		Me.btnMakeTest.BackgroundImage = CType(resources.GetObject("btnMakeTest.BackgroundImage"), System.Drawing.Image)
		Me.btnMakeTest.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnMakeTest.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnMakeTest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnMakeTest.Location = New System.Drawing.Point(236, 0)
		Me.btnMakeTest.Name = "btnMakeTest"
		Me.btnMakeTest.Size = New System.Drawing.Size(80, 20)
		Me.btnMakeTest.TabIndex = 6
		'
		'btnClearAll
		'
		Me.btnClearAll.BackColor = System.Drawing.Color.Transparent
		Me.btnClearAll.BackgroundImage = CType(resources.GetObject("btnClearAll.BackgroundImage"), System.Drawing.Image)
		Me.btnClearAll.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClearAll.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnClearAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnClearAll.Location = New System.Drawing.Point(316, 0)
		Me.btnClearAll.Name = "btnClearAll"
		Me.btnClearAll.Size = New System.Drawing.Size(80, 20)
		Me.btnClearAll.TabIndex = 5
		'
		'txtDummy
		'
		Me.txtDummy.Location = New System.Drawing.Point(64, 136)
		Me.txtDummy.Name = "txtDummy"
		Me.txtDummy.Size = New System.Drawing.Size(0, 19)
		Me.txtDummy.TabIndex = 2
		Me.txtDummy.Text = ""
		'
		'splMidMid
		'
		Me.splMidMid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.splMidMid.Dock = System.Windows.Forms.DockStyle.Top
		Me.splMidMid.Location = New System.Drawing.Point(0, 440)
		Me.splMidMid.Name = "splMidMid"
		Me.splMidMid.Size = New System.Drawing.Size(400, 7)
		Me.splMidMid.TabIndex = 1
		Me.splMidMid.TabStop = False
		'
		'PanelMidTop
		'
		Me.PanelMidTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgResult, Me.Panel4, Me.Panel3, Me.Panel1})
		Me.PanelMidTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanelMidTop.Location = New System.Drawing.Point(0, 0)
		Me.PanelMidTop.Name = "PanelMidTop"
		Me.PanelMidTop.Size = New System.Drawing.Size(400, 440)
		Me.PanelMidTop.TabIndex = 0
		'
		'dgResult
		'
		Me.dgResult.AllowDrop = True
		Me.dgResult.ContextMenu = Me.ContextMenu_Result
		Me.dgResult.DataMember = ""
		Me.dgResult.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dgResult.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.dgResult.Location = New System.Drawing.Point(0, 68)
		Me.dgResult.Name = "dgResult"
		Me.dgResult.Size = New System.Drawing.Size(400, 348)
		Me.dgResult.TabIndex = 4
		'
		'ContextMenu_Result
		'
		Me.ContextMenu_Result.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.conMenuResult_TrayIn, Me.conMenuResult_CheckOn, Me.conMenuResult_CheckOff, Me.conMenuResult_PDF, Me.conMenuResult_Text, Me.conMenuResult_WpTan, Me.conMenuResult_WpAll})
		'
		'conMenuResult_TrayIn
		'
		Me.conMenuResult_TrayIn.Index = 0
		Me.conMenuResult_TrayIn.Text = "トレイに入れる(&I)"
		'
		'conMenuResult_CheckOn
		'
		Me.conMenuResult_CheckOn.Index = 1
		Me.conMenuResult_CheckOn.Text = "チェックオン(&N)"
		'
		'conMenuResult_CheckOff
		'
		Me.conMenuResult_CheckOff.Index = 2
		Me.conMenuResult_CheckOff.Text = "チェックオフ(&F)"
		'
		'conMenuResult_PDF
		'
		Me.conMenuResult_PDF.Index = 3
		Me.conMenuResult_PDF.Text = "PDF表示(&P)"
		'
		'conMenuResult_Text
		'
		Me.conMenuResult_Text.Index = 4
		Me.conMenuResult_Text.Text = "テキスト表示(&T)"
		'
		'conMenuResult_WpTan
		'
		Me.conMenuResult_WpTan.Index = 5
		Me.conMenuResult_WpTan.Text = "ワープロ単問表示(&S)"
		'
		'conMenuResult_WpAll
		'
		Me.conMenuResult_WpAll.Index = 6
		Me.conMenuResult_WpAll.Text = "ワープロ全問表示(&A)"
		'
		'Panel4
		'
		Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblMaxRecCount, Me.Label1, Me.btnLast, Me.btnNext, Me.txtRecCount, Me.btnMovePre, Me.btnMoveFirst})
		Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel4.Location = New System.Drawing.Point(0, 416)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(400, 24)
		Me.Panel4.TabIndex = 3
		'
		'lblMaxRecCount
		'
		Me.lblMaxRecCount.Dock = System.Windows.Forms.DockStyle.Left
		Me.lblMaxRecCount.Location = New System.Drawing.Point(180, 0)
		Me.lblMaxRecCount.Name = "lblMaxRecCount"
		Me.lblMaxRecCount.Size = New System.Drawing.Size(48, 20)
		Me.lblMaxRecCount.TabIndex = 6
		Me.lblMaxRecCount.Text = "14000"
		Me.lblMaxRecCount.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'Label1
		'
		Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
		Me.Label1.Location = New System.Drawing.Point(160, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(20, 20)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = " / "
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'btnLast
		'
		Me.btnLast.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnLast.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnLast.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnLast.Location = New System.Drawing.Point(135, 0)
		Me.btnLast.Name = "btnLast"
		Me.btnLast.Size = New System.Drawing.Size(25, 20)
		Me.btnLast.TabIndex = 4
		Me.btnLast.Text = ">>"
		'
		'btnNext
		'
		Me.btnNext.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnNext.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnNext.Location = New System.Drawing.Point(110, 0)
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Size = New System.Drawing.Size(25, 20)
		Me.btnNext.TabIndex = 3
		Me.btnNext.Text = ">"
		'
		'txtRecCount
		'
		Me.txtRecCount.Dock = System.Windows.Forms.DockStyle.Left
		Me.txtRecCount.Location = New System.Drawing.Point(50, 0)
		Me.txtRecCount.Name = "txtRecCount"
		Me.txtRecCount.ReadOnly = True
		Me.txtRecCount.Size = New System.Drawing.Size(60, 19)
		Me.txtRecCount.TabIndex = 2
		Me.txtRecCount.Text = "38"
		Me.txtRecCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'btnMovePre
		'
		Me.btnMovePre.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnMovePre.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnMovePre.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnMovePre.Location = New System.Drawing.Point(25, 0)
		Me.btnMovePre.Name = "btnMovePre"
		Me.btnMovePre.Size = New System.Drawing.Size(25, 20)
		Me.btnMovePre.TabIndex = 1
		Me.btnMovePre.Text = "<"
		'
		'btnMoveFirst
		'
		Me.btnMoveFirst.Dock = System.Windows.Forms.DockStyle.Left
		Me.btnMoveFirst.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnMoveFirst.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnMoveFirst.Location = New System.Drawing.Point(0, 0)
		Me.btnMoveFirst.Name = "btnMoveFirst"
		Me.btnMoveFirst.Size = New System.Drawing.Size(25, 20)
		Me.btnMoveFirst.TabIndex = 0
		Me.btnMoveFirst.Text = "<<"
		'
		'Panel3
		'
		Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
		Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox2, Me.btnPutTray, Me.btnAllChecked, Me.btnAllUnChecked})
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel3.Location = New System.Drawing.Point(0, 44)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(400, 24)
		Me.Panel3.TabIndex = 2
		'
		'PictureBox2
		'
		Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(8, 1)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(84, 18)
		Me.PictureBox2.TabIndex = 10
		Me.PictureBox2.TabStop = False
		'
		'btnPutTray
		'
		Me.btnPutTray.BackColor = System.Drawing.Color.Transparent
		Me.btnPutTray.BackgroundImage = CType(resources.GetObject("btnPutTray.BackgroundImage"), System.Drawing.Image)
		Me.btnPutTray.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnPutTray.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnPutTray.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnPutTray.ForeColor = System.Drawing.Color.Black
		Me.btnPutTray.Location = New System.Drawing.Point(156, 0)
		Me.btnPutTray.Name = "btnPutTray"
		Me.btnPutTray.Size = New System.Drawing.Size(80, 20)
		Me.btnPutTray.TabIndex = 5
		'
		'btnAllChecked
		'
		Me.btnAllChecked.BackColor = System.Drawing.Color.Transparent
		Me.btnAllChecked.BackgroundImage = CType(resources.GetObject("btnAllChecked.BackgroundImage"), System.Drawing.Image)
		Me.btnAllChecked.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAllChecked.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnAllChecked.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnAllChecked.Location = New System.Drawing.Point(236, 0)
		Me.btnAllChecked.Name = "btnAllChecked"
		Me.btnAllChecked.Size = New System.Drawing.Size(80, 20)
		Me.btnAllChecked.TabIndex = 4
		'
		'btnAllUnChecked
		'
		Me.btnAllUnChecked.BackColor = System.Drawing.Color.Transparent
		Me.btnAllUnChecked.BackgroundImage = CType(resources.GetObject("btnAllUnChecked.BackgroundImage"), System.Drawing.Image)
		Me.btnAllUnChecked.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAllUnChecked.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnAllUnChecked.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnAllUnChecked.Location = New System.Drawing.Point(316, 0)
		Me.btnAllUnChecked.Name = "btnAllUnChecked"
		Me.btnAllUnChecked.Size = New System.Drawing.Size(80, 20)
		Me.btnAllUnChecked.TabIndex = 3
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Transparent
		Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox3, Me.btnBackJoken, Me.btnForwardJoken, Me.btnClearJoken, Me.lvSiborikomi})
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(400, 44)
		Me.Panel1.TabIndex = 0
		'
		'PictureBox3
		'
		Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox3.Location = New System.Drawing.Point(8, 1)
		Me.PictureBox3.Name = "PictureBox3"
		Me.PictureBox3.Size = New System.Drawing.Size(84, 18)
		Me.PictureBox3.TabIndex = 11
		Me.PictureBox3.TabStop = False
		'
		'btnBackJoken
		'
		Me.btnBackJoken.BackColor = System.Drawing.Color.Transparent
		Me.btnBackJoken.BackgroundImage = CType(resources.GetObject("btnBackJoken.BackgroundImage"), System.Drawing.Image)
		Me.btnBackJoken.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnBackJoken.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnBackJoken.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnBackJoken.Location = New System.Drawing.Point(276, 0)
		Me.btnBackJoken.Name = "btnBackJoken"
		Me.btnBackJoken.Size = New System.Drawing.Size(20, 20)
		Me.btnBackJoken.TabIndex = 6
		'
		'btnForwardJoken
		'
		Me.btnForwardJoken.BackColor = System.Drawing.Color.Transparent
		Me.btnForwardJoken.BackgroundImage = CType(resources.GetObject("btnForwardJoken.BackgroundImage"), System.Drawing.Image)
		Me.btnForwardJoken.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnForwardJoken.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnForwardJoken.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnForwardJoken.Location = New System.Drawing.Point(296, 0)
		Me.btnForwardJoken.Name = "btnForwardJoken"
		Me.btnForwardJoken.Size = New System.Drawing.Size(20, 20)
		Me.btnForwardJoken.TabIndex = 5
		'
		'btnClearJoken
		'
		Me.btnClearJoken.BackColor = System.Drawing.Color.Transparent
		Me.btnClearJoken.BackgroundImage = CType(resources.GetObject("btnClearJoken.BackgroundImage"), System.Drawing.Image)
		Me.btnClearJoken.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClearJoken.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnClearJoken.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnClearJoken.Location = New System.Drawing.Point(316, 0)
		Me.btnClearJoken.Name = "btnClearJoken"
		Me.btnClearJoken.Size = New System.Drawing.Size(80, 20)
		Me.btnClearJoken.TabIndex = 4
		'
		'lvSiborikomi
		'
		Me.lvSiborikomi.AutoArrange = False
		Me.lvSiborikomi.BackColor = System.Drawing.Color.MintCream
		Me.lvSiborikomi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
		Me.lvSiborikomi.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lvSiborikomi.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.lvSiborikomi.Location = New System.Drawing.Point(0, 20)
		Me.lvSiborikomi.Name = "lvSiborikomi"
		Me.lvSiborikomi.Scrollable = False
		Me.lvSiborikomi.Size = New System.Drawing.Size(396, 20)
		Me.lvSiborikomi.TabIndex = 3
		Me.lvSiborikomi.View = System.Windows.Forms.View.SmallIcon
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Width = 10
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Width = 10
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Width = 10
		'
		'ColumnHeader4
		'
		Me.ColumnHeader4.Width = 10
		'
		'ColumnHeader5
		'
		Me.ColumnHeader5.Width = 10
		'
		'ColumnHeader6
		'
		Me.ColumnHeader6.Width = 10
		'
		'ColumnHeader7
		'
		Me.ColumnHeader7.Width = 10
		'
		'ColumnHeader8
		'
		Me.ColumnHeader8.Width = 10
		'
		'ColumnHeader9
		'
		Me.ColumnHeader9.Width = 10
		'
		'ColumnHeader10
		'
		Me.ColumnHeader10.Width = 10
		'
		'ColumnHeader11
		'
		Me.ColumnHeader11.Width = 10
		'
		'ColumnHeader12
		'
		Me.ColumnHeader12.Width = 10
		'
		'Timer1
		'
		Me.Timer1.Interval = 500
		Me.Timer1.SynchronizingObject = Me
		'
		'frmMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(1016, 725)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelMid, Me.splRight, Me.PanelRight, Me.splLeft, Me.PanelLeft, Me.StatusBar1, Me.Splitter1, Me.PanelToolBar})
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Menu = Me.MainMenu1
		Me.Name = "frmMain"
		Me.Text = "Xam2004 科目"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.PanelToolBar.ResumeLayout(False)
		Me.PanelLeft.ResumeLayout(False)
		Me.PanelLeftBtm.ResumeLayout(False)
		Me.Panel6.ResumeLayout(False)
		Me.PanelLeftTop.ResumeLayout(False)
		Me.Panel5.ResumeLayout(False)
		Me.gboxKensakuTaisyou.ResumeLayout(False)
		Me.gboxListJunjo.ResumeLayout(False)
		Me.TabCtrKensakuJoken.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage2.ResumeLayout(False)
		Me.GroupBoxSlctKamoku.ResumeLayout(False)
		Me.TabPage5.ResumeLayout(False)
		Me.TabPage3.ResumeLayout(False)
		Me.TabPage6.ResumeLayout(False)
		Me.TabPage7.ResumeLayout(False)
		Me.TabPage4.ResumeLayout(False)
		Me.TabPage8.ResumeLayout(False)
		Me.PanelRight.ResumeLayout(False)
		Me.PanelRightBtm.ResumeLayout(False)
		Me.PanelRightTop.ResumeLayout(False)
		Me.PanelRightRight.ResumeLayout(False)
		Me.PanelMid.ResumeLayout(False)
		Me.PanelMidBtm.ResumeLayout(False)
		CType(Me.dgWel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel2.ResumeLayout(False)
		Me.PanelMidTop.ResumeLayout(False)
		CType(Me.dgResult, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel4.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
