Imports System.XML
Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Each control field is declared WithEvents, so its Handles clauses follow whatever object the
    ''' field currently holds. Assigning a new control to one of these fields detaches those
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents btnJK_A As System.Windows.Forms.Button
    Friend WithEvents btnJK_B As System.Windows.Forms.Button
    Friend WithEvents btnJK_C As System.Windows.Forms.Button
    Friend WithEvents btnJKMar As System.Windows.Forms.Button
    Friend WithEvents btnJKZenki As System.Windows.Forms.Button
    Friend WithEvents btnJKKouki As System.Windows.Forms.Button
    Friend WithEvents btnTiiki As System.Windows.Forms.Button
    Friend WithEvents btnJKFeb As System.Windows.Forms.Button
    Friend WithEvents btnJKJan As System.Windows.Forms.Button
    Friend WithEvents btnNanidoEasy As System.Windows.Forms.Button
    Friend WithEvents btnDispWpAppAll As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnNanidoNormal As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDispWpApp As System.Windows.Forms.Button
    Friend WithEvents btnJKNanidoDifficult As System.Windows.Forms.Button
    Friend WithEvents btnDispText As System.Windows.Forms.Button
    Friend WithEvents btnJKNanidoVDifficult As System.Windows.Forms.Button
    Friend WithEvents btnDispPDF As System.Windows.Forms.Button
    Friend WithEvents btnJKKaitouKijutu As System.Windows.Forms.Button
    Friend WithEvents btnJKKaitouMark As System.Windows.Forms.Button
    Friend WithEvents btnJKKaitouAnaume As System.Windows.Forms.Button
    Friend WithEvents btnJKKaitouRonjutu As System.Windows.Forms.Button
    Friend WithEvents btnJKKaitouSentaku As System.Windows.Forms.Button
    ''' <summary>
    ''' A PictureBox does not dispose of an Image that is replaced through its Image property, so
    ''' the old bitmap stays in memory until something disposes of it or the garbage collector
    ''' reclaims it.
    ''' </summary>
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnJKDaigaku As System.Windows.Forms.Button
    Friend WithEvents btnJKMondaiNaiyou As System.Windows.Forms.Button
    Friend WithEvents btnClearJoken As System.Windows.Forms.Button
    Friend WithEvents btnJKGakubu As System.Windows.Forms.Button
    Friend WithEvents btnForwardJoken As System.Windows.Forms.Button
    Friend WithEvents btnBackJoken As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' TextBox.MaxLength defaults to 32767 characters and limits only what the user types; text
    ''' assigned to Text in code is not cut to that length. Line breaks show as separate lines only
    ''' while Multiline is True.
    ''' </summary>
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A TreeView does not move SelectedNode on a right-click, so when this menu opens, the
    ''' selected node can differ from the node under the pointer. A handler that needs the clicked
    ''' node has to find it with GetNodeAt at the mouse position.
    ''' </summary>
    Friend WithEvents ContextMenu_TreeView As System.Windows.Forms.ContextMenu
    Friend WithEvents conMenuTrVw_Kakunou As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Under the default DropDown style, a ComboBox accepts typed text that is not in Items.
    ''' SelectedIndex is then -1 and only Text holds the entry, so code that reads SelectedItem
    ''' alone misses words the user typed.
    ''' </summary>
    Friend WithEvents cboFreeWord As System.Windows.Forms.ComboBox
    Friend WithEvents txtKaniHyouji As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A RadioButton with AutoCheck on unchecks its siblings in the same parent container. Each
    ''' switch raises CheckedChanged twice, once on the button being cleared and once on the one
    ''' being set, so a handler that does not test Checked runs twice per click.
    ''' </summary>
    Friend WithEvents rdoHidukeJun As System.Windows.Forms.RadioButton
    Friend WithEvents btnAllUnChecked As System.Windows.Forms.Button
    Friend WithEvents btnAllChecked As System.Windows.Forms.Button
    Friend WithEvents btnPutTray As System.Windows.Forms.Button
    Friend WithEvents lblMaxRecCount As System.Windows.Forms.Label
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents rdo50OnJun As System.Windows.Forms.RadioButton
    Friend WithEvents txtRecCount As System.Windows.Forms.TextBox
    Friend WithEvents btnMovePre As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents rdoMondai As System.Windows.Forms.RadioButton
    Friend WithEvents btnMakeTest As System.Windows.Forms.Button
    Friend WithEvents rdoMemo As System.Windows.Forms.RadioButton
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents rdoDaigaku As System.Windows.Forms.RadioButton
    Friend WithEvents cmbJKBunya As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A DataGrid row index follows the order of the bound view, so after the user sorts by
    ''' clicking a header, row n on screen is no longer row n of the underlying DataTable. Reading a
    ''' cell through the grid's indexer, as dgResult(row, column), goes through that view and
    ''' matches the screen.
    ''' </summary>
    Friend WithEvents dgResult As System.Windows.Forms.DataGrid
    Friend WithEvents cmbJKKeitou As System.Windows.Forms.ComboBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbJKKana As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbJKKanaGyou As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' When nothing is selected in a ListView, SelectedItems is empty and reading its first element
    ''' throws ArgumentOutOfRangeException, so Count has to be checked first.
    ''' </summary>
    Friend WithEvents lvSiborikomi As System.Windows.Forms.ListView
    Friend WithEvents cmbJKTodoufuken As System.Windows.Forms.ComboBox
    Friend WithEvents btnJKNendo2000 As System.Windows.Forms.Button
    Friend WithEvents cmbJKchiiki As System.Windows.Forms.ComboBox
    Friend WithEvents MenuExit As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTrVw_DeleteNode As System.Windows.Forms.MenuItem
    Friend WithEvents lblMdsiNanido As System.Windows.Forms.Label
    Friend WithEvents lblMdsiKaitou As System.Windows.Forms.Label
    Friend WithEvents lblMdsiBunrui1 As System.Windows.Forms.Label
    Friend WithEvents lblMdsiBunrui5 As System.Windows.Forms.Label
    Friend WithEvents lblMdsiBunrui2 As System.Windows.Forms.Label
    Friend WithEvents lblMdsiBunrui6 As System.Windows.Forms.Label
    Friend WithEvents lblMdsiBunrui3 As System.Windows.Forms.Label
    Friend WithEvents lblMdsiBunrui7 As System.Windows.Forms.Label
    Friend WithEvents conMenuTrVw_NameChg As System.Windows.Forms.MenuItem
    Friend WithEvents lblTitleKanihyouji As System.Windows.Forms.Label
    Friend WithEvents lblMdsiBunrui4 As System.Windows.Forms.Label
    Friend WithEvents lblMdsiBunrui8 As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupBox is a container of its own. Radio buttons inside it form a group separate from
    ''' those elsewhere on the form, and checking one here leaves the others untouched.
    ''' </summary>
    Friend WithEvents gboxKensakuTaisyou As System.Windows.Forms.GroupBox
    Friend WithEvents gboxListJunjo As System.Windows.Forms.GroupBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents MenuHVersion As System.Windows.Forms.MenuItem
    Friend WithEvents lblNittei As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndexChanged is raised when code changes the selection as well as when the user
    ''' does. A handler that fills or selects in another combo box therefore sets off that box's own
    ''' handler in turn, before the first handler returns.
    ''' </summary>
    Friend WithEvents cmbJKSyoubunrui As System.Windows.Forms.ComboBox
    Friend WithEvents cmbJKCyubunrui As System.Windows.Forms.ComboBox
    Friend WithEvents lblGakka As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents txtPreTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtDummy As System.Windows.Forms.TextBox
    ''' <summary>
    ''' DataGrid.HitTest reports -1 for Row and Column when the point lies outside any cell, such as
    ''' on a header or the empty area below the last row. A row or column taken from it has to be
    ''' checked before it is used as an index.
    ''' </summary>
    Friend WithEvents dgWel As System.Windows.Forms.DataGrid
    Friend WithEvents btnJKMemoAri As System.Windows.Forms.Button
    Friend WithEvents btnJKMemoNasi As System.Windows.Forms.Button
    Friend WithEvents btnJKKaitouAri As System.Windows.Forms.Button
    Friend WithEvents btnJKKaitouNasi As System.Windows.Forms.Button
    Friend WithEvents btnJKHensyuAri As System.Windows.Forms.Button
    Friend WithEvents btnJKHensyuNasi As System.Windows.Forms.Button
    Friend WithEvents btnJKKousyuKouritu As System.Windows.Forms.Button
    Friend WithEvents cmbJKDaibunrui As System.Windows.Forms.ComboBox
    Friend WithEvents btnJKKousyuSiritu As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSlctKamoku As System.Windows.Forms.GroupBox
    Friend WithEvents lblSyoubunrui As System.Windows.Forms.Label
    Friend WithEvents lblCyubunrui As System.Windows.Forms.Label
    Friend WithEvents btnJKKousyuKokuritu As System.Windows.Forms.Button
    Friend WithEvents lblDaibunrui As System.Windows.Forms.Label
    Friend WithEvents btnJKKousyuCenter As System.Windows.Forms.Button
    Friend WithEvents btnJKNendo2004 As System.Windows.Forms.Button
    Friend WithEvents btnJKNendo2003 As System.Windows.Forms.Button
    Friend WithEvents MenuFOpenPDF As System.Windows.Forms.MenuItem
    Friend WithEvents btnJKNendo2002 As System.Windows.Forms.Button
    Friend WithEvents MenuFOpenWord As System.Windows.Forms.MenuItem
    Friend WithEvents btnJKNendo2001 As System.Windows.Forms.Button
    Friend WithEvents MenuFOpenIchitaro As System.Windows.Forms.MenuItem
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents MenuFOpenText As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' One ToolTip component serves every control given to it through SetToolTip, and it keeps the
    ''' text separately for each control. Passing Nothing or an empty string removes that control's
    ''' tip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanelRightRight As System.Windows.Forms.Panel
    Friend WithEvents MenuFOpenLib As System.Windows.Forms.MenuItem
    Friend WithEvents PanelRightTop As System.Windows.Forms.Panel
    Friend WithEvents MenuEEditPDF As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEEditText As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEEditDoc As System.Windows.Forms.MenuItem
    Friend WithEvents PanelRightBtm As System.Windows.Forms.Panel
    Friend WithEvents btnPreViewAriaControl As System.Windows.Forms.Button
    Friend WithEvents btnShowIchiranTable_ As System.Windows.Forms.Button
    Friend WithEvents MenuTool As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTMakeTest As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTAddTest As System.Windows.Forms.MenuItem
    Friend WithEvents btnDispPDF_ As System.Windows.Forms.Button
    Friend WithEvents MenuTInstData As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHAtFirst As System.Windows.Forms.MenuItem
    Friend WithEvents btnDispText_ As System.Windows.Forms.Button
    Friend WithEvents MenuHTut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHPDFManual As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHUserRegist As System.Windows.Forms.MenuItem
    Friend WithEvents btnEditTest_ As System.Windows.Forms.Button
    ''' <summary>
    ''' ShowDialog returns DialogResult.Cancel when the user backs out, and FileName then still
    ''' holds the earlier choice, so it is meaningful only after an OK result. Unless
    ''' RestoreDirectory is True, browsing can change the process's current directory, which shifts
    ''' any relative path resolved afterwards.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnEditAnswer_ As System.Windows.Forms.Button
    Friend WithEvents btnPreViewAriaControl2 As System.Windows.Forms.Button
    Friend WithEvents MenuTHistory As System.Windows.Forms.MenuItem
    Friend WithEvents btnDispTestRecord_ As System.Windows.Forms.Button
    Friend WithEvents MenuTHistoryExp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTHistoryInp As System.Windows.Forms.MenuItem
    Friend WithEvents btnKensakuJoken_ As System.Windows.Forms.Button
    Friend WithEvents MenuEPreView As System.Windows.Forms.MenuItem
    Friend WithEvents btnMakeTest_ As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' OverwritePrompt is True by default, so picking an existing file asks the user before the
    ''' dialog returns. The dialog itself writes nothing; a file appears only when code opens
    ''' FileName.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents rdoKamoku_7 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKamoku_6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents rdoKamoku_5 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents rdoKamoku_4 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents rdoKamoku_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKamoku_2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents rdoKamoku_1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Elapsed on a System.Timers.Timer is raised on a thread-pool thread unless
    ''' SynchronizingObject is set to a control. Without that, a handler that touches controls on
    ''' this form must marshal the call back through Invoke or BeginInvoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Timers.Timer
    ''' <summary>
    ''' Headers are shown in the order they sit in the ListView's Columns collection. SubItems(0) is
    ''' the item's own text, so the first header lines up with SubItems(0) and the second with
    ''' SubItems(1).
    ''' </summary>
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents MenuHUserKey As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTWebUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents txtNittei As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtGakubu As System.Windows.Forms.TextBox
    Friend WithEvents txtNanido As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtKaitoHousiki As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Controls on a TabPage that has not yet been shown have no window handle yet. Their
    ''' properties can still be set and read from code, and the handle is created when the page is
    ''' first displayed.
    ''' </summary>
    Friend WithEvents TabCtrKensakuJoken As System.Windows.Forms.TabControl
    Friend WithEvents PanelMidBtm As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Splitter resizes the control docked immediately before it in z-order on the same edge. The
    ''' order of panels and splitters in the container's Controls collection therefore decides which
    ''' panel each splitter drags, and reordering them can attach a splitter to the wrong panel.
    ''' </summary>
    Friend WithEvents splMidMid As System.Windows.Forms.Splitter
    Friend WithEvents txtBunrui1 As System.Windows.Forms.TextBox
    Friend WithEvents PanelMidTop As System.Windows.Forms.Panel
    Friend WithEvents txtBunrui2 As System.Windows.Forms.TextBox
    Friend WithEvents PanelMid As System.Windows.Forms.Panel
    Friend WithEvents txtBunrui3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui4 As System.Windows.Forms.TextBox
    Friend WithEvents splRight As System.Windows.Forms.Splitter
    Friend WithEvents txtBunrui5 As System.Windows.Forms.TextBox
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents txtBunrui6 As System.Windows.Forms.TextBox
    Friend WithEvents PanelLeftBtm As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents txtBunrui7 As System.Windows.Forms.TextBox
    Friend WithEvents PanelLeftTop As System.Windows.Forms.Panel
    Friend WithEvents txtBunrui8 As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents splLeft As System.Windows.Forms.Splitter
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A StatusBar shows its Text only while ShowPanels is False. Once panels are shown, text has
    ''' to go into a StatusBarPanel instead.
    ''' </summary>
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents conMenuResult_WpTan As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_WpTan As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_Text As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents conMenuResult_PDF As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_WpAll As System.Windows.Forms.MenuItem
    Friend WithEvents PanelToolBar As System.Windows.Forms.Panel
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_Text As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' TreeNode.FullPath joins the node texts from the root down with PathSeparator, a backslash by
    ''' default. A node text that itself contains a backslash cannot be told apart from a level
    ''' break in that path.
    ''' </summary>
    Friend WithEvents tvHistory As System.Windows.Forms.TreeView
    Friend WithEvents conMenuResult_CheckOff As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_PDF As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_CheckOn As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTOption As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_TrayDel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents txtBikou As System.Windows.Forms.TextBox
    Friend WithEvents conMenuResult_TrayIn As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_WpAll As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu_Tray As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' A MainMenu takes effect through the form's Menu property. A MenuItem whose Text is a single
    ''' hyphen is drawn as a separator and raises no useful Click.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ContextMenu.SourceControl gives the control that opened the menu. This lets one menu be
    ''' shared by several controls while its Click handlers still tell them apart.
    ''' </summary>
    Friend WithEvents ContextMenu_Result As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents lblBikou As System.Windows.Forms.Label
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

#End Region

#Region " 共通定数宣言 "
    ''' <summary>
    ''' A Mutex is owned by the thread that acquired it. ReleaseMutex called from any other thread
    ''' throws ApplicationException.
    ''' </summary>
    Dim objMutex As Mutex
    ''' <summary>
    ''' If text joined with this character is split on it again, any part that itself contains &gt;
    ''' is divided too. For example, "a" &amp; "&gt;" &amp; "b" splits into two parts, but "a&gt;x"
    ''' &amp; "&gt;" &amp; "b" splits into three.
    ''' </summary>
    Private Const pv_csJokenKugiri As String = ">"
    ''' <summary>
    ''' Compared with = under the default Option Compare Binary, this text matches only an exact
    ''' character-for-character copy. A full-width or half-width variant, or a trailing space,
    ''' compares as different.
    ''' </summary>
    Private Const pv_csAllRecords As String = "全レコード"
    ''' <summary>
    ''' Before its first assignment this field is Nothing. Because = treats Nothing as equal to an
    ''' empty string, an unassigned field already falls into the first case of the rule beside it,
    ''' while calling Length on it would throw NullReferenceException.
    ''' </summary>
    Dim pv_sHensyu_Exist As String 'tree内編集可能なのかどうか（"": 編集可能, <> "": 編集不可）
    ''' <summary>
    ''' The file ID column sits at 21 and the major question number column at 22, next to each
    ''' other. Adding or removing a column before position 21 shifts both, so both constants must
    ''' change together.
    ''' </summary>
    Private Const pv_ciColumnFileID As Integer = 21
    ''' <summary>
    ''' Columns of a DataTable and cells of a DataGrid are counted from zero, so 22 names the
    ''' twenty-third column. Against a table with 22 or fewer columns, that index throws.
    ''' </summary>
    Private Const pv_ciColumnDaimonID As Integer = 22 'ふりわけ表示時、AcessDB大問番号カラム
    ''' <summary>
    ''' Strings are immutable, so this field keeps the text exactly as it was when assigned. Later
    ''' edits to any control it was copied from do not reach it until it is assigned again.
    ''' </summary>
    Private pv_sJokenNow As String 'txtKensakuNow.Text の値を保存するエリア
    ''' <summary>
    ''' The value ends in a period, so an extension has to be appended to form a full file name.
    ''' Used on its own, Windows drops a trailing period from a file name.
    ''' </summary>
    Private Const pv_csWpTempFileName As String = "B5縦-無地."
    ''' <summary>
    ''' Holds 0 until first assigned. Width setters accept 0, so restoring a width from it before a
    ''' value has been captured collapses the control rather than raising an error.
    ''' </summary>
    Dim iPanelRightWidth As Integer 'frmMainの幅
    ''' <summary>
    ''' Being a Const, the limit is fixed at compile time and cannot be tuned while the program
    ''' runs. With a limit of 20, a count of 21 is the first one that exceeds it.
    ''' </summary>
    Private Const pv_ciMaxDispCol As Integer = 20 'ワルツ一覧表の許可縦行数（以下数値を超すようであれば、HTML表示へ）
    ''' <summary>
    ''' Held as a String, so it must be converted before any arithmetic. CInt on an empty string or
    ''' on Nothing throws InvalidCastException.
    ''' </summary>
    Private pv_sDropDownRow As String 'dgWel用ドロップダウンの"行数"（。。。3常行になった。よって"3"…でok）
    ''' <summary>
    ''' Like the row value above it, this is text. A value such as "3" has to pass through CInt or
    ''' Integer.Parse before any arithmetic, while Integer.TryParse returns False instead of
    ''' throwing when the field is still Nothing or empty.
    ''' </summary>
    Private pv_sDropDownClm As String 'dgWel用ドロップダウンの"列数"
    ''' <summary>
    ''' Before the first drag, this holds Nothing, which matches neither "Result" nor "Tray".
    ''' </summary>
    Private pv_sWhichFrom As String 'datagridがどちらからdropされたか知るため（"Result" or "Tray"　の２つ）
    ''' <summary>
    ''' Integer fields start at 0, which is also a valid row index. Before the first mouse-down,
    ''' this value and the column below it both point at the first cell.
    ''' </summary>
    Private iWelMouseDownRow As Integer 'ワルツ一覧のmousedown行
    Private iWelMouseDownCol As Integer 'ワルツ一覧のmousedown列

    ''' <summary>
    ''' Until it is first assigned, this field is Nothing, not an empty string. In Visual Basic, the
    ''' = operator treats Nothing and "" as equal, but methods such as Length throw on Nothing.
    ''' </summary>
    Private pv_sFullPath As String 'err処理用。ただし、TreeViewにてclickした時にpv_sFullPathにその個所値を保存。その他ではpv_sFullPath ＝ ""。
    ''' <summary>
    ''' A stored TreeNode reference keeps the node object alive after it is removed from its tree.
    ''' Its TreeView property then returns Nothing, so the reference can outlast the tree's
    ''' contents.
    ''' </summary>
    Private pv_mySelectedNode As TreeNode
    ''' <summary>
    ''' With LabelEdit on, AfterLabelEdit passes a Label of Nothing when the user cancels or leaves
    ''' the text unchanged, so a rename handler has to treat Nothing as no change rather than as an
    ''' empty name. Setting CancelEdit to True puts back the old text.
    ''' </summary>
    Private pv_myBeforeEditNode As TreeNode
#End Region

End Class
