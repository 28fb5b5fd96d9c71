Option Strict Off
Option Explicit On 
Partial Class frmInitSetUp
#Region "Windows フォーム デザイナによって生成されたコード "
	
	Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は、コンポーネント一覧をクリーンアップするために Dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	
	'メモ
	'フォームの変更には Windows フォーム デザイナが必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents rdoPreDspOFF As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents GroupBox_PageBtn As System.Windows.Forms.GroupBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Panel_5 As System.Windows.Forms.Panel
	Friend WithEvents Panel_4 As System.Windows.Forms.Panel
	Friend WithEvents lblSubjectName As System.Windows.Forms.Label
	Friend WithEvents Panel_3 As System.Windows.Forms.Panel
	Friend WithEvents Panel_2 As System.Windows.Forms.Panel
	Friend WithEvents Panel_1 As System.Windows.Forms.Panel
	Friend WithEvents btnBack As System.Windows.Forms.Button
	Friend WithEvents btnForward As System.Windows.Forms.Button
	Friend WithEvents rdoPreDspON As System.Windows.Forms.RadioButton
	Friend WithEvents chk2001 As System.Windows.Forms.CheckBox
	Friend WithEvents chk2002 As System.Windows.Forms.CheckBox
	Friend WithEvents chk2003 As System.Windows.Forms.CheckBox
	Friend WithEvents chk2004 As System.Windows.Forms.CheckBox
	Friend WithEvents chkHistory As System.Windows.Forms.CheckBox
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
	Friend WithEvents lboxSelectFormat As System.Windows.Forms.ListBox
	Friend WithEvents rdoIchitaro As System.Windows.Forms.RadioButton
	Friend WithEvents rdoWord As System.Windows.Forms.RadioButton
	Friend WithEvents chk2000 As System.Windows.Forms.CheckBox
	'注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInitSetUp))
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblSubjectName = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Panel_4 = New System.Windows.Forms.Panel
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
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
		Me.Panel_3 = New System.Windows.Forms.Panel
		Me.Label21 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.chkHistory = New System.Windows.Forms.CheckBox
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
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
		Me.Label6 = New System.Windows.Forms.Label
		Me.Panel_2 = New System.Windows.Forms.Panel
		Me.Label19 = New System.Windows.Forms.Label
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.lboxSelectFormat = New System.Windows.Forms.ListBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me.rdoIchitaro = New System.Windows.Forms.RadioButton
		Me.rdoWord = New System.Windows.Forms.RadioButton
		Me.Label7 = New System.Windows.Forms.Label
		Me.Panel_1 = New System.Windows.Forms.Panel
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Panel_5 = New System.Windows.Forms.Panel
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.GroupBox_PageBtn = New System.Windows.Forms.GroupBox
		Me.btnForward = New System.Windows.Forms.Button
		Me.btnBack = New System.Windows.Forms.Button
		Me.Panel_4.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.Panel_3.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.Panel_2.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		Me.Panel_1.SuspendLayout()
		Me.Panel_5.SuspendLayout()
		Me.GroupBox_PageBtn.SuspendLayout()
		Me.SuspendLayout()
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(216, 96)
		Me.PictureBox1.TabIndex = 0
		Me.PictureBox1.TabStop = False
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(232, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(168, 16)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "全国大学入試問題データベース"
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(256, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(56, 16)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Xam2004"
		'
		'lblSubjectName
		'
		Me.lblSubjectName.Location = New System.Drawing.Point(320, 40)
		Me.lblSubjectName.Name = "lblSubjectName"
		Me.lblSubjectName.Size = New System.Drawing.Size(56, 16)
		Me.lblSubjectName.TabIndex = 3
		Me.lblSubjectName.Text = "科目名"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(280, 64)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(64, 16)
		Me.Label4.TabIndex = 4
		Me.Label4.Text = "初期設定"
		'
		'Panel_4
		'
		Me.Panel_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel_4.Controls.Add(Me.Label18)
		Me.Panel_4.Controls.Add(Me.Label5)
		Me.Panel_4.Controls.Add(Me.Label14)
		Me.Panel_4.Controls.Add(Me.GroupBox8)
		Me.Panel_4.Controls.Add(Me.Label13)
		Me.Panel_4.Controls.Add(Me.GroupBox7)
		Me.Panel_4.Location = New System.Drawing.Point(432, 384)
		Me.Panel_4.Name = "Panel_4"
		Me.Panel_4.Size = New System.Drawing.Size(424, 264)
		Me.Panel_4.TabIndex = 5
		'
		'Label18
		'
		Me.Label18.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.Label18.Location = New System.Drawing.Point(376, 8)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(32, 16)
		Me.Label18.TabIndex = 17
		Me.Label18.Text = "(4/5)"
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Red
		Me.Label5.Location = New System.Drawing.Point(8, 8)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(88, 24)
		Me.Label5.TabIndex = 16
		Me.Label5.Text = "検索設定"
		'
		'Label14
		'
		Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Label14.Location = New System.Drawing.Point(208, 112)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(208, 24)
		Me.Label14.TabIndex = 15
		Me.Label14.Text = "年度が少ない方が検索が速くなります。"
		'
		'GroupBox8
		'
		Me.GroupBox8.Controls.Add(Me.rdoPreDspOFF)
		Me.GroupBox8.Controls.Add(Me.rdoPreDspON)
		Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox8.Location = New System.Drawing.Point(8, 200)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(184, 56)
		Me.GroupBox8.TabIndex = 14
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "簡易問題表示 , 全文検索"
		'
		'rdoPreDspOFF
		'
		Me.rdoPreDspOFF.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.rdoPreDspOFF.Location = New System.Drawing.Point(20, 32)
		Me.rdoPreDspOFF.Name = "rdoPreDspOFF"
		Me.rdoPreDspOFF.Size = New System.Drawing.Size(116, 16)
		Me.rdoPreDspOFF.TabIndex = 2
		Me.rdoPreDspOFF.Text = "無効"
		'
		'rdoPreDspON
		'
		Me.rdoPreDspON.Checked = True
		Me.rdoPreDspON.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.rdoPreDspON.Location = New System.Drawing.Point(20, 16)
		Me.rdoPreDspON.Name = "rdoPreDspON"
		Me.rdoPreDspON.Size = New System.Drawing.Size(116, 16)
		Me.rdoPreDspON.TabIndex = 1
		Me.rdoPreDspON.TabStop = True
		Me.rdoPreDspON.Text = "有効(標準)"
		'
		'Label13
		'
		Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Label13.Location = New System.Drawing.Point(208, 64)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(208, 40)
		Me.Label13.TabIndex = 13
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
		Me.GroupBox7.Location = New System.Drawing.Point(8, 40)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(184, 152)
		Me.GroupBox7.TabIndex = 12
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "対象とする年度"
		'
		'chk2000
		'
		Me.chk2000.Checked = True
		Me.chk2000.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chk2000.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chk2000.Location = New System.Drawing.Point(16, 120)
		Me.chk2000.Name = "chk2000"
		Me.chk2000.Size = New System.Drawing.Size(152, 16)
		Me.chk2000.TabIndex = 4
		Me.chk2000.Text = "2000年度(平成12年度)"
		'
		'chk2001
		'
		Me.chk2001.Checked = True
		Me.chk2001.CheckState = System.Windows.Forms.CheckState.Checked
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
		'Panel_3
		'
		Me.Panel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel_3.Controls.Add(Me.Label21)
		Me.Panel_3.Controls.Add(Me.GroupBox1)
		Me.Panel_3.Controls.Add(Me.GroupBox6)
		Me.Panel_3.Controls.Add(Me.GroupBox5)
		Me.Panel_3.Controls.Add(Me.Label6)
		Me.Panel_3.Location = New System.Drawing.Point(432, 112)
		Me.Panel_3.Name = "Panel_3"
		Me.Panel_3.Size = New System.Drawing.Size(424, 264)
		Me.Panel_3.TabIndex = 6
		'
		'Label21
		'
		Me.Label21.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.Label21.Location = New System.Drawing.Point(376, 8)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(32, 16)
		Me.Label21.TabIndex = 20
		Me.Label21.Text = "(3/5)"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.chkHistory)
		Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox1.Location = New System.Drawing.Point(16, 184)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(176, 56)
		Me.GroupBox1.TabIndex = 19
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "ヒストリー設定"
		'
		'chkHistory
		'
		Me.chkHistory.Checked = True
		Me.chkHistory.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkHistory.Location = New System.Drawing.Point(20, 24)
		Me.chkHistory.Name = "chkHistory"
		Me.chkHistory.Size = New System.Drawing.Size(136, 16)
		Me.chkHistory.TabIndex = 7
		Me.chkHistory.Text = "ヒストリーに記録"
		'
		'GroupBox6
		'
		Me.GroupBox6.Controls.Add(Me.chkOPutBikou)
		Me.GroupBox6.Controls.Add(Me.chkOPutBunrui)
		Me.GroupBox6.Controls.Add(Me.chkOPutJoken)
		Me.GroupBox6.Controls.Add(Me.chkOPutMemo)
		Me.GroupBox6.Controls.Add(Me.chkOPutNittei)
		Me.GroupBox6.Controls.Add(Me.chkOPutNendo)
		Me.GroupBox6.Controls.Add(Me.chkOPutFileNo)
		Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox6.Location = New System.Drawing.Point(200, 40)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(208, 200)
		Me.GroupBox6.TabIndex = 18
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "解答用紙への出力情報"
		'
		'chkOPutBikou
		'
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
		Me.GroupBox5.Location = New System.Drawing.Point(16, 40)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(176, 128)
		Me.GroupBox5.TabIndex = 17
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
		'Label6
		'
		Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.Red
		Me.Label6.Location = New System.Drawing.Point(8, 8)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(136, 24)
		Me.Label6.TabIndex = 16
		Me.Label6.Text = "テスト作成設定"
		'
		'Panel_2
		'
		Me.Panel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel_2.Controls.Add(Me.Label19)
		Me.Panel_2.Controls.Add(Me.GroupBox4)
		Me.Panel_2.Controls.Add(Me.GroupBox9)
		Me.Panel_2.Controls.Add(Me.Label7)
		Me.Panel_2.Location = New System.Drawing.Point(8, 384)
		Me.Panel_2.Name = "Panel_2"
		Me.Panel_2.Size = New System.Drawing.Size(424, 264)
		Me.Panel_2.TabIndex = 7
		'
		'Label19
		'
		Me.Label19.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.Label19.Location = New System.Drawing.Point(376, 8)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(32, 16)
		Me.Label19.TabIndex = 21
		Me.Label19.Text = "(2/5)"
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.lboxSelectFormat)
		Me.GroupBox4.Controls.Add(Me.Label10)
		Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox4.Location = New System.Drawing.Point(208, 48)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(192, 178)
		Me.GroupBox4.TabIndex = 20
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "用紙サイズ・用紙方向"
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
		'GroupBox9
		'
		Me.GroupBox9.Controls.Add(Me.rdoIchitaro)
		Me.GroupBox9.Controls.Add(Me.rdoWord)
		Me.GroupBox9.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox9.Location = New System.Drawing.Point(16, 48)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(176, 80)
		Me.GroupBox9.TabIndex = 17
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "使用するワープロソフト"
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
		'Label7
		'
		Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.Red
		Me.Label7.Location = New System.Drawing.Point(8, 8)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(224, 24)
		Me.Label7.TabIndex = 16
		Me.Label7.Text = "ワープロ・テンプレート設定"
		'
		'Panel_1
		'
		Me.Panel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel_1.Controls.Add(Me.Label20)
		Me.Panel_1.Controls.Add(Me.Label11)
		Me.Panel_1.Controls.Add(Me.Label9)
		Me.Panel_1.Controls.Add(Me.Label8)
		Me.Panel_1.Location = New System.Drawing.Point(8, 112)
		Me.Panel_1.Name = "Panel_1"
		Me.Panel_1.Size = New System.Drawing.Size(424, 264)
		Me.Panel_1.TabIndex = 8
		'
		'Label20
		'
		Me.Label20.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.Label20.Location = New System.Drawing.Point(376, 8)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(32, 16)
		Me.Label20.TabIndex = 19
		Me.Label20.Text = "(1/5)"
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(24, 96)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(288, 16)
		Me.Label11.TabIndex = 18
		Me.Label11.Text = "次へのボタンをクリックしてください。"
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(24, 72)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(288, 16)
		Me.Label9.TabIndex = 17
		Me.Label9.Text = "はじめての起動ですので、初期設定を行います。"
		'
		'Label8
		'
		Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Red
		Me.Label8.Location = New System.Drawing.Point(8, 8)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(88, 24)
		Me.Label8.TabIndex = 16
		Me.Label8.Text = "初期設定"
		'
		'Panel_5
		'
		Me.Panel_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel_5.Controls.Add(Me.Label22)
		Me.Panel_5.Controls.Add(Me.Label17)
		Me.Panel_5.Controls.Add(Me.Label12)
		Me.Panel_5.Controls.Add(Me.Label15)
		Me.Panel_5.Controls.Add(Me.Label16)
		Me.Panel_5.Location = New System.Drawing.Point(856, 112)
		Me.Panel_5.Name = "Panel_5"
		Me.Panel_5.Size = New System.Drawing.Size(424, 264)
		Me.Panel_5.TabIndex = 9
		'
		'Label22
		'
		Me.Label22.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.Label22.Location = New System.Drawing.Point(376, 8)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(32, 16)
		Me.Label22.TabIndex = 20
		Me.Label22.Text = "(5/5)"
		'
		'Label17
		'
		Me.Label17.Location = New System.Drawing.Point(24, 120)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(288, 16)
		Me.Label17.TabIndex = 19
		Me.Label17.Text = "メニューの「ツール」→「オプション」を選んでください。"
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(24, 104)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(288, 16)
		Me.Label12.TabIndex = 18
		Me.Label12.Text = "後から設定を変更することもできます。"
		'
		'Label15
		'
		Me.Label15.Location = New System.Drawing.Point(24, 72)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(288, 16)
		Me.Label15.TabIndex = 17
		Me.Label15.Text = "ここまでの設定でよろしければ[完了]をクリックしてください。"
		'
		'Label16
		'
		Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label16.ForeColor = System.Drawing.Color.Red
		Me.Label16.Location = New System.Drawing.Point(8, 8)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(88, 24)
		Me.Label16.TabIndex = 16
		Me.Label16.Text = "設定終了"
		'
		'GroupBox_PageBtn
		'
		Me.GroupBox_PageBtn.Controls.Add(Me.btnForward)
		Me.GroupBox_PageBtn.Controls.Add(Me.btnBack)
		Me.GroupBox_PageBtn.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox_PageBtn.Location = New System.Drawing.Point(880, 424)
		Me.GroupBox_PageBtn.Name = "GroupBox_PageBtn"
		Me.GroupBox_PageBtn.Size = New System.Drawing.Size(168, 48)
		Me.GroupBox_PageBtn.TabIndex = 10
		Me.GroupBox_PageBtn.TabStop = False
		'
		'btnForward
		'
		Me.btnForward.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnForward.Location = New System.Drawing.Point(96, 16)
		Me.btnForward.Name = "btnForward"
		Me.btnForward.Size = New System.Drawing.Size(56, 24)
		Me.btnForward.TabIndex = 1
		Me.btnForward.Text = "次へ"
		'
		'btnBack
		'
		Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnBack.Location = New System.Drawing.Point(16, 16)
		Me.btnBack.Name = "btnBack"
		Me.btnBack.Size = New System.Drawing.Size(56, 24)
		Me.btnBack.TabIndex = 0
		Me.btnBack.Text = "戻る"
		'
		'frmInitSetUp
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(438, 428)
		Me.ControlBox = False
		Me.Controls.Add(Me.GroupBox_PageBtn)
		Me.Controls.Add(Me.Panel_5)
		Me.Controls.Add(Me.Panel_1)
		Me.Controls.Add(Me.Panel_2)
		Me.Controls.Add(Me.Panel_3)
		Me.Controls.Add(Me.Panel_4)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.lblSubjectName)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.PictureBox1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmInitSetUp"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "初期設定"
		Me.Panel_4.ResumeLayout(False)
		Me.GroupBox8.ResumeLayout(False)
		Me.GroupBox7.ResumeLayout(False)
		Me.Panel_3.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox5.ResumeLayout(False)
		Me.Panel_2.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox9.ResumeLayout(False)
		Me.Panel_1.ResumeLayout(False)
		Me.Panel_5.ResumeLayout(False)
		Me.GroupBox_PageBtn.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region

End Class
