<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOption
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCan As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnDirEdit2000 As System.Windows.Forms.Button
    Friend WithEvents txtDir2000 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2001 As System.Windows.Forms.Button
    Friend WithEvents txtDir2001 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2002 As System.Windows.Forms.Button
    Friend WithEvents txtDir2002 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2003 As System.Windows.Forms.Button
    Friend WithEvents txtDir2003 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2004 As System.Windows.Forms.Button
    Friend WithEvents txtDir2004 As System.Windows.Forms.TextBox
    Friend WithEvents lboxSelectFormat As System.Windows.Forms.ListBox
    Friend WithEvents chkHistory As System.Windows.Forms.CheckBox
    Friend WithEvents rdoManual As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIchitaro As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWord As System.Windows.Forms.RadioButton
    Friend WithEvents chkOPutBikou As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutBunrui As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutJoken As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutMemo As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutNittei As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutNendo As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutFileNo As System.Windows.Forms.CheckBox
    Friend WithEvents rdoKaitouOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMondaiOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBetubetu As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKougo As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPreDspOFF As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPreDspON As System.Windows.Forms.RadioButton
    Friend WithEvents chk2001 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2002 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2003 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2004 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2000 As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOption))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnDirEdit2000 = New System.Windows.Forms.Button
        Me.txtDir2000 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnDirEdit2001 = New System.Windows.Forms.Button
        Me.txtDir2001 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnDirEdit2002 = New System.Windows.Forms.Button
        Me.txtDir2002 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnDirEdit2003 = New System.Windows.Forms.Button
        Me.txtDir2003 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnDirEdit2004 = New System.Windows.Forms.Button
        Me.txtDir2004 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lboxSelectFormat = New System.Windows.Forms.ListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkHistory = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdoManual = New System.Windows.Forms.RadioButton
        Me.rdoAuto = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdoIchitaro = New System.Windows.Forms.RadioButton
        Me.rdoWord = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkOPutBikou = New System.Windows.Forms.CheckBox
        Me.chkOPutBunrui = New System.Windows.Forms.CheckBox
        Me.chkOPutJoken = New System.Windows.Forms.CheckBox
        Me.chkOPutMemo = New System.Windows.Forms.CheckBox
        Me.chkOPutNittei = New System.Windows.Forms.CheckBox
        Me.chkOPutNendo = New System.Windows.Forms.CheckBox
        Me.chkOPutFileNo = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rdoKaitouOnly = New System.Windows.Forms.RadioButton
        Me.rdoMondaiOnly = New System.Windows.Forms.RadioButton
        Me.rdoBetubetu = New System.Windows.Forms.RadioButton
        Me.rdoKougo = New System.Windows.Forms.RadioButton
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.rdoPreDspOFF = New System.Windows.Forms.RadioButton
        Me.rdoPreDspON = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chk2000 = New System.Windows.Forms.CheckBox
        Me.chk2001 = New System.Windows.Forms.CheckBox
        Me.chk2002 = New System.Windows.Forms.CheckBox
        Me.chk2003 = New System.Windows.Forms.CheckBox
        Me.chk2004 = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCan = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(474, 296)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnDirEdit2000)
        Me.TabPage1.Controls.Add(Me.txtDir2000)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.btnDirEdit2001)
        Me.TabPage1.Controls.Add(Me.txtDir2001)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.btnDirEdit2002)
        Me.TabPage1.Controls.Add(Me.txtDir2002)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.btnDirEdit2003)
        Me.TabPage1.Controls.Add(Me.txtDir2003)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.btnDirEdit2004)
        Me.TabPage1.Controls.Add(Me.txtDir2004)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(466, 271)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ﾃﾞｰﾀﾌｫﾙﾀﾞ"
        '
        'btnDirEdit2000
        '
        Me.btnDirEdit2000.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDirEdit2000.Location = New System.Drawing.Point(392, 216)
        Me.btnDirEdit2000.Name = "btnDirEdit2000"
        Me.btnDirEdit2000.Size = New System.Drawing.Size(48, 24)
        Me.btnDirEdit2000.TabIndex = 19
        Me.btnDirEdit2000.Text = "変更"
        '
        'txtDir2000
        '
        Me.txtDir2000.Location = New System.Drawing.Point(88, 216)
        Me.txtDir2000.Name = "txtDir2000"
        Me.txtDir2000.Size = New System.Drawing.Size(288, 19)
        Me.txtDir2000.TabIndex = 18
        Me.txtDir2000.Text = ""
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(32, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 16)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Xam2000"
        '
        'btnDirEdit2001
        '
        Me.btnDirEdit2001.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDirEdit2001.Location = New System.Drawing.Point(392, 192)
        Me.btnDirEdit2001.Name = "btnDirEdit2001"
        Me.btnDirEdit2001.Size = New System.Drawing.Size(48, 24)
        Me.btnDirEdit2001.TabIndex = 16
        Me.btnDirEdit2001.Text = "変更"
        '
        'txtDir2001
        '
        Me.txtDir2001.Location = New System.Drawing.Point(88, 192)
        Me.txtDir2001.Name = "txtDir2001"
        Me.txtDir2001.Size = New System.Drawing.Size(288, 19)
        Me.txtDir2001.TabIndex = 15
        Me.txtDir2001.Text = ""
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(32, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Xam2001"
        '
        'btnDirEdit2002
        '
        Me.btnDirEdit2002.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDirEdit2002.Location = New System.Drawing.Point(392, 168)
        Me.btnDirEdit2002.Name = "btnDirEdit2002"
        Me.btnDirEdit2002.Size = New System.Drawing.Size(48, 24)
        Me.btnDirEdit2002.TabIndex = 13
        Me.btnDirEdit2002.Text = "変更"
        '
        'txtDir2002
        '
        Me.txtDir2002.Location = New System.Drawing.Point(88, 168)
        Me.txtDir2002.Name = "txtDir2002"
        Me.txtDir2002.Size = New System.Drawing.Size(288, 19)
        Me.txtDir2002.TabIndex = 12
        Me.txtDir2002.Text = ""
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(32, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Xam2002"
        '
        'btnDirEdit2003
        '
        Me.btnDirEdit2003.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDirEdit2003.Location = New System.Drawing.Point(392, 144)
        Me.btnDirEdit2003.Name = "btnDirEdit2003"
        Me.btnDirEdit2003.Size = New System.Drawing.Size(48, 24)
        Me.btnDirEdit2003.TabIndex = 10
        Me.btnDirEdit2003.Text = "変更"
        '
        'txtDir2003
        '
        Me.txtDir2003.Location = New System.Drawing.Point(88, 144)
        Me.txtDir2003.Name = "txtDir2003"
        Me.txtDir2003.Size = New System.Drawing.Size(288, 19)
        Me.txtDir2003.TabIndex = 9
        Me.txtDir2003.Text = ""
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(32, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Xam2003"
        '
        'btnDirEdit2004
        '
        Me.btnDirEdit2004.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDirEdit2004.Location = New System.Drawing.Point(392, 120)
        Me.btnDirEdit2004.Name = "btnDirEdit2004"
        Me.btnDirEdit2004.Size = New System.Drawing.Size(48, 24)
        Me.btnDirEdit2004.TabIndex = 7
        Me.btnDirEdit2004.Text = "変更"
        '
        'txtDir2004
        '
        Me.txtDir2004.Location = New System.Drawing.Point(88, 120)
        Me.txtDir2004.Name = "txtDir2004"
        Me.txtDir2004.Size = New System.Drawing.Size(288, 19)
        Me.txtDir2004.TabIndex = 6
        Me.txtDir2004.Text = "C:\LANRILOR\Xam2004\TestDoc_E"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(32, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Xam2004"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(400, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "※むやみに設定変更を行うとﾃﾞｰﾀ参照ができなくなりますのでご注意ください。"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(400, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "※手動コピー&設定も可能です。詳細はPDFﾏﾆｭｱﾙや操作方法をご覧ください。"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(40, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(344, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "・Xam2004以外のﾃﾞｰﾀも同時にﾃｽﾄ作成、編集が可能になります。"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "・CD-ROMを必要としません。問題データの書き換えも可能になります。"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "[問題ﾃﾞｰﾀのインストール]を実行すると次のようなご利用が可能になります。"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(466, 271)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ﾜｰﾌﾟﾛ･ﾃｽﾄ作成"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.lboxSelectFormat)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(232, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(192, 232)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "用紙サイズ・用紙方向"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 48)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "インストール先のTemplateフォルダに追加すれば、ｵﾘｼﾞﾅﾙのﾃｽﾄﾃﾝﾌﾟﾚｰﾄも利用できます。"
        '
        'lboxSelectFormat
        '
        Me.lboxSelectFormat.ItemHeight = 12
        Me.lboxSelectFormat.Items.AddRange(New Object() {"A4横段組.dot", "A4縦.dot", "A4縦段組.dot", "B4横.dot", "B4横段組.dot", "B4縦.dot", "B4縦段組.dot", "B5横.dot", "B5縦.dot"})
        Me.lboxSelectFormat.Location = New System.Drawing.Point(24, 32)
        Me.lboxSelectFormat.Name = "lboxSelectFormat"
        Me.lboxSelectFormat.Size = New System.Drawing.Size(144, 136)
        Me.lboxSelectFormat.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(24, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "ﾃｽﾄﾃﾝﾌﾟﾚｰﾄ"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkHistory)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(24, 192)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(176, 56)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ヒストリー設定"
        '
        'chkHistory
        '
        Me.chkHistory.Checked = True
        Me.chkHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHistory.Location = New System.Drawing.Point(16, 24)
        Me.chkHistory.Name = "chkHistory"
        Me.chkHistory.Size = New System.Drawing.Size(112, 16)
        Me.chkHistory.TabIndex = 0
        Me.chkHistory.Text = "ヒストリーに記録"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdoManual)
        Me.GroupBox2.Controls.Add(Me.rdoAuto)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(24, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(176, 80)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "テスト作成オプション"
        '
        'rdoManual
        '
        Me.rdoManual.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoManual.Location = New System.Drawing.Point(16, 48)
        Me.rdoManual.Name = "rdoManual"
        Me.rdoManual.Size = New System.Drawing.Size(144, 16)
        Me.rdoManual.TabIndex = 1
        Me.rdoManual.Text = "１問ずつ問い合わせ"
        '
        'rdoAuto
        '
        Me.rdoAuto.Checked = True
        Me.rdoAuto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoAuto.Location = New System.Drawing.Point(16, 24)
        Me.rdoAuto.Name = "rdoAuto"
        Me.rdoAuto.Size = New System.Drawing.Size(144, 16)
        Me.rdoAuto.TabIndex = 0
        Me.rdoAuto.TabStop = True
        Me.rdoAuto.Text = "自動作成(標準)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoIchitaro)
        Me.GroupBox1.Controls.Add(Me.rdoWord)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(24, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "使用するワープロソフト"
        '
        'rdoIchitaro
        '
        Me.rdoIchitaro.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoIchitaro.Location = New System.Drawing.Point(16, 48)
        Me.rdoIchitaro.Name = "rdoIchitaro"
        Me.rdoIchitaro.Size = New System.Drawing.Size(144, 16)
        Me.rdoIchitaro.TabIndex = 1
        Me.rdoIchitaro.Text = "一太郎 10以上"
        '
        'rdoWord
        '
        Me.rdoWord.Checked = True
        Me.rdoWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoWord.Location = New System.Drawing.Point(16, 24)
        Me.rdoWord.Name = "rdoWord"
        Me.rdoWord.Size = New System.Drawing.Size(144, 16)
        Me.rdoWord.TabIndex = 0
        Me.rdoWord.TabStop = True
        Me.rdoWord.Text = "MS-Word 97以上"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(466, 271)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ﾃｽﾄ作成詳細"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.chkOPutBikou)
        Me.GroupBox6.Controls.Add(Me.chkOPutBunrui)
        Me.GroupBox6.Controls.Add(Me.chkOPutJoken)
        Me.GroupBox6.Controls.Add(Me.chkOPutMemo)
        Me.GroupBox6.Controls.Add(Me.chkOPutNittei)
        Me.GroupBox6.Controls.Add(Me.chkOPutNendo)
        Me.GroupBox6.Controls.Add(Me.chkOPutFileNo)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(232, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(208, 224)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "解答用紙への出力情報"
        '
        'Label12
        '
        Me.Label12.Enabled = False
        Me.Label12.ForeColor = System.Drawing.Color.Green
        Me.Label12.Location = New System.Drawing.Point(16, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 16)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "次の問題選択から有効になります。"
        Me.Label12.Visible = False
        '
        'chkOPutBikou
        '
        Me.chkOPutBikou.Enabled = False
        Me.chkOPutBikou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutBikou.Location = New System.Drawing.Point(16, 168)
        Me.chkOPutBikou.Name = "chkOPutBikou"
        Me.chkOPutBikou.Size = New System.Drawing.Size(136, 16)
        Me.chkOPutBikou.TabIndex = 6
        Me.chkOPutBikou.Text = "備考"
        Me.chkOPutBikou.Visible = False
        '
        'chkOPutBunrui
        '
        Me.chkOPutBunrui.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutBunrui.Location = New System.Drawing.Point(16, 144)
        Me.chkOPutBunrui.Name = "chkOPutBunrui"
        Me.chkOPutBunrui.Size = New System.Drawing.Size(136, 16)
        Me.chkOPutBunrui.TabIndex = 5
        Me.chkOPutBunrui.Text = "分類１～８"
        '
        'chkOPutJoken
        '
        Me.chkOPutJoken.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutJoken.Location = New System.Drawing.Point(16, 120)
        Me.chkOPutJoken.Name = "chkOPutJoken"
        Me.chkOPutJoken.Size = New System.Drawing.Size(136, 16)
        Me.chkOPutJoken.TabIndex = 4
        Me.chkOPutJoken.Text = "検索条件"
        '
        'chkOPutMemo
        '
        Me.chkOPutMemo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutMemo.Location = New System.Drawing.Point(16, 96)
        Me.chkOPutMemo.Name = "chkOPutMemo"
        Me.chkOPutMemo.Size = New System.Drawing.Size(136, 16)
        Me.chkOPutMemo.TabIndex = 3
        Me.chkOPutMemo.Text = "メモ"
        '
        'chkOPutNittei
        '
        Me.chkOPutNittei.Checked = True
        Me.chkOPutNittei.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOPutNittei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutNittei.Location = New System.Drawing.Point(16, 72)
        Me.chkOPutNittei.Name = "chkOPutNittei"
        Me.chkOPutNittei.Size = New System.Drawing.Size(136, 16)
        Me.chkOPutNittei.TabIndex = 2
        Me.chkOPutNittei.Text = "日程・学部・学科"
        '
        'chkOPutNendo
        '
        Me.chkOPutNendo.Checked = True
        Me.chkOPutNendo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOPutNendo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutNendo.Location = New System.Drawing.Point(16, 48)
        Me.chkOPutNendo.Name = "chkOPutNendo"
        Me.chkOPutNendo.Size = New System.Drawing.Size(136, 16)
        Me.chkOPutNendo.TabIndex = 1
        Me.chkOPutNendo.Text = "年度"
        '
        'chkOPutFileNo
        '
        Me.chkOPutFileNo.Checked = True
        Me.chkOPutFileNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOPutFileNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutFileNo.Location = New System.Drawing.Point(16, 24)
        Me.chkOPutFileNo.Name = "chkOPutFileNo"
        Me.chkOPutFileNo.Size = New System.Drawing.Size(136, 16)
        Me.chkOPutFileNo.TabIndex = 0
        Me.chkOPutFileNo.Text = "FileNo"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdoKaitouOnly)
        Me.GroupBox5.Controls.Add(Me.rdoMondaiOnly)
        Me.GroupBox5.Controls.Add(Me.rdoBetubetu)
        Me.GroupBox5.Controls.Add(Me.rdoKougo)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(24, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(176, 128)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "問題・解答の順序"
        '
        'rdoKaitouOnly
        '
        Me.rdoKaitouOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoKaitouOnly.Location = New System.Drawing.Point(16, 96)
        Me.rdoKaitouOnly.Name = "rdoKaitouOnly"
        Me.rdoKaitouOnly.Size = New System.Drawing.Size(144, 16)
        Me.rdoKaitouOnly.TabIndex = 3
        Me.rdoKaitouOnly.Text = "解答のみ"
        '
        'rdoMondaiOnly
        '
        Me.rdoMondaiOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoMondaiOnly.Location = New System.Drawing.Point(16, 72)
        Me.rdoMondaiOnly.Name = "rdoMondaiOnly"
        Me.rdoMondaiOnly.Size = New System.Drawing.Size(144, 16)
        Me.rdoMondaiOnly.TabIndex = 2
        Me.rdoMondaiOnly.Text = "問題のみ"
        '
        'rdoBetubetu
        '
        Me.rdoBetubetu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoBetubetu.Location = New System.Drawing.Point(16, 48)
        Me.rdoBetubetu.Name = "rdoBetubetu"
        Me.rdoBetubetu.Size = New System.Drawing.Size(144, 16)
        Me.rdoBetubetu.TabIndex = 1
        Me.rdoBetubetu.Text = "問いと解答(別々)"
        '
        'rdoKougo
        '
        Me.rdoKougo.Checked = True
        Me.rdoKougo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoKougo.Location = New System.Drawing.Point(16, 24)
        Me.rdoKougo.Name = "rdoKougo"
        Me.rdoKougo.Size = New System.Drawing.Size(144, 16)
        Me.rdoKougo.TabIndex = 0
        Me.rdoKougo.TabStop = True
        Me.rdoKougo.Text = "問いと解答(交互)"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(466, 271)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "検索"
        '
        'Label15
        '
        Me.Label15.Enabled = False
        Me.Label15.ForeColor = System.Drawing.Color.Green
        Me.Label15.Location = New System.Drawing.Point(224, 152)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(208, 40)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "ここでの設定は次回プログラムを起動したときから有効となります。"
        Me.Label15.Visible = False
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(224, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(208, 24)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "年度が少ない方が検索が速くなります。"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rdoPreDspOFF)
        Me.GroupBox8.Controls.Add(Me.rdoPreDspON)
        Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox8.Location = New System.Drawing.Point(24, 168)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(184, 80)
        Me.GroupBox8.TabIndex = 9
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "簡易問題表示 , 全文検索"
        '
        'rdoPreDspOFF
        '
        Me.rdoPreDspOFF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoPreDspOFF.Location = New System.Drawing.Point(20, 48)
        Me.rdoPreDspOFF.Name = "rdoPreDspOFF"
        Me.rdoPreDspOFF.Size = New System.Drawing.Size(116, 16)
        Me.rdoPreDspOFF.TabIndex = 2
        Me.rdoPreDspOFF.Text = "無効"
        '
        'rdoPreDspON
        '
        Me.rdoPreDspON.Checked = True
        Me.rdoPreDspON.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoPreDspON.Location = New System.Drawing.Point(20, 24)
        Me.rdoPreDspON.Name = "rdoPreDspON"
        Me.rdoPreDspON.Size = New System.Drawing.Size(116, 16)
        Me.rdoPreDspON.TabIndex = 1
        Me.rdoPreDspON.TabStop = True
        Me.rdoPreDspON.Text = "有効(標準)"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(224, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(208, 40)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "起動時に検索リストに表示される年度を指定できます。"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chk2000)
        Me.GroupBox7.Controls.Add(Me.chk2001)
        Me.GroupBox7.Controls.Add(Me.chk2002)
        Me.GroupBox7.Controls.Add(Me.chk2003)
        Me.GroupBox7.Controls.Add(Me.chk2004)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Location = New System.Drawing.Point(24, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(184, 144)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "対象とする年度"
        '
        'chk2000
        '
        Me.chk2000.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2000.Location = New System.Drawing.Point(16, 120)
        Me.chk2000.Name = "chk2000"
        Me.chk2000.Size = New System.Drawing.Size(152, 16)
        Me.chk2000.TabIndex = 4
        Me.chk2000.Text = "2000年度(平成12年度)"
        '
        'chk2001
        '
        Me.chk2001.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2001.Location = New System.Drawing.Point(16, 96)
        Me.chk2001.Name = "chk2001"
        Me.chk2001.Size = New System.Drawing.Size(152, 16)
        Me.chk2001.TabIndex = 3
        Me.chk2001.Text = "2001年度(平成13年度)"
        '
        'chk2002
        '
        Me.chk2002.Checked = True
        Me.chk2002.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2002.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2002.Location = New System.Drawing.Point(16, 72)
        Me.chk2002.Name = "chk2002"
        Me.chk2002.Size = New System.Drawing.Size(152, 16)
        Me.chk2002.TabIndex = 2
        Me.chk2002.Text = "2002年度(平成14年度)"
        '
        'chk2003
        '
        Me.chk2003.Checked = True
        Me.chk2003.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2003.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2003.Location = New System.Drawing.Point(16, 48)
        Me.chk2003.Name = "chk2003"
        Me.chk2003.Size = New System.Drawing.Size(152, 16)
        Me.chk2003.TabIndex = 1
        Me.chk2003.Text = "2003年度(平成15年度)"
        '
        'chk2004
        '
        Me.chk2004.Checked = True
        Me.chk2004.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2004.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2004.Location = New System.Drawing.Point(16, 24)
        Me.chk2004.Name = "chk2004"
        Me.chk2004.Size = New System.Drawing.Size(152, 16)
        Me.chk2004.TabIndex = 0
        Me.chk2004.Text = "2004年度(平成16年度)"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(288, 304)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnCan
        '
        Me.btnCan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCan.Location = New System.Drawing.Point(376, 304)
        Me.btnCan.Name = "btnCan"
        Me.btnCan.Size = New System.Drawing.Size(72, 24)
        Me.btnCan.TabIndex = 2
        Me.btnCan.Text = "ｷｬﾝｾﾙ"
        '
        'frmOption
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(474, 336)
        Me.Controls.Add(Me.btnCan)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.Text = "オプション"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
