Partial Class frmMakeTestWiz
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnMakeTest As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pBoxFormat As System.Windows.Forms.PictureBox
    Friend WithEvents lboxSelectFormat As System.Windows.Forms.ListBox
    Friend WithEvents lBoxJunjoSample As System.Windows.Forms.ListBox
    Friend WithEvents rdoKaitouOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMondaiOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBetubetu As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKougo As System.Windows.Forms.RadioButton
    Friend WithEvents chkHistory As System.Windows.Forms.CheckBox
    Friend WithEvents txtDummy As System.Windows.Forms.TextBox
    Friend WithEvents dgMakeTest As System.Windows.Forms.DataGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMakeTestWiz))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pBoxFormat = New System.Windows.Forms.PictureBox
        Me.lboxSelectFormat = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lBoxJunjoSample = New System.Windows.Forms.ListBox
        Me.rdoKaitouOnly = New System.Windows.Forms.RadioButton
        Me.rdoMondaiOnly = New System.Windows.Forms.RadioButton
        Me.rdoBetubetu = New System.Windows.Forms.RadioButton
        Me.rdoKougo = New System.Windows.Forms.RadioButton
        Me.btnMakeTest = New System.Windows.Forms.Button
        Me.chkHistory = New System.Windows.Forms.CheckBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtDummy = New System.Windows.Forms.TextBox
        Me.dgMakeTest = New System.Windows.Forms.DataGrid
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgMakeTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pBoxFormat)
        Me.GroupBox1.Controls.Add(Me.lboxSelectFormat)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 168)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "用紙サイズ・用紙方向"
        '
        'pBoxFormat
        '
        Me.pBoxFormat.BackColor = System.Drawing.Color.Transparent
        Me.pBoxFormat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pBoxFormat.Image = CType(resources.GetObject("pBoxFormat.Image"), System.Drawing.Image)
        Me.pBoxFormat.Location = New System.Drawing.Point(136, 32)
        Me.pBoxFormat.Name = "pBoxFormat"
        Me.pBoxFormat.Size = New System.Drawing.Size(100, 100)
        Me.pBoxFormat.TabIndex = 1
        Me.pBoxFormat.TabStop = False
        '
        'lboxSelectFormat
        '
        Me.lboxSelectFormat.ItemHeight = 12
        Me.lboxSelectFormat.Items.AddRange(New Object() {"A4横段組.dot"})
        Me.lboxSelectFormat.Location = New System.Drawing.Point(16, 24)
        Me.lboxSelectFormat.Name = "lboxSelectFormat"
        Me.lboxSelectFormat.Size = New System.Drawing.Size(112, 124)
        Me.lboxSelectFormat.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lBoxJunjoSample)
        Me.GroupBox2.Controls.Add(Me.rdoKaitouOnly)
        Me.GroupBox2.Controls.Add(Me.rdoMondaiOnly)
        Me.GroupBox2.Controls.Add(Me.rdoBetubetu)
        Me.GroupBox2.Controls.Add(Me.rdoKougo)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 184)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(248, 144)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "問題・解答の順序"
        '
        'lBoxJunjoSample
        '
        Me.lBoxJunjoSample.ItemHeight = 12
        Me.lBoxJunjoSample.Items.AddRange(New Object() {"【問１】", "・・・・・・・・・・", "【解答１】", "・・・・・・・・・・", "【問２】", "・・・・・・・・・・", "【解答２】", "・・・・・・・・・・"})
        Me.lBoxJunjoSample.Location = New System.Drawing.Point(152, 24)
        Me.lBoxJunjoSample.Name = "lBoxJunjoSample"
        Me.lBoxJunjoSample.Size = New System.Drawing.Size(80, 112)
        Me.lBoxJunjoSample.TabIndex = 4
        '
        'rdoKaitouOnly
        '
        Me.rdoKaitouOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoKaitouOnly.Location = New System.Drawing.Point(16, 104)
        Me.rdoKaitouOnly.Name = "rdoKaitouOnly"
        Me.rdoKaitouOnly.Size = New System.Drawing.Size(112, 16)
        Me.rdoKaitouOnly.TabIndex = 3
        Me.rdoKaitouOnly.Text = "解答のみ"
        '
        'rdoMondaiOnly
        '
        Me.rdoMondaiOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoMondaiOnly.Location = New System.Drawing.Point(16, 80)
        Me.rdoMondaiOnly.Name = "rdoMondaiOnly"
        Me.rdoMondaiOnly.Size = New System.Drawing.Size(112, 16)
        Me.rdoMondaiOnly.TabIndex = 2
        Me.rdoMondaiOnly.Text = "問題のみ"
        '
        'rdoBetubetu
        '
        Me.rdoBetubetu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoBetubetu.Location = New System.Drawing.Point(16, 56)
        Me.rdoBetubetu.Name = "rdoBetubetu"
        Me.rdoBetubetu.Size = New System.Drawing.Size(112, 16)
        Me.rdoBetubetu.TabIndex = 1
        Me.rdoBetubetu.Text = "問題と解答(別々)"
        '
        'rdoKougo
        '
        Me.rdoKougo.Checked = True
        Me.rdoKougo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoKougo.Location = New System.Drawing.Point(16, 32)
        Me.rdoKougo.Name = "rdoKougo"
        Me.rdoKougo.Size = New System.Drawing.Size(112, 16)
        Me.rdoKougo.TabIndex = 0
        Me.rdoKougo.TabStop = True
        Me.rdoKougo.Text = "問題と解答(交互)"
        '
        'btnMakeTest
        '
        Me.btnMakeTest.BackColor = System.Drawing.Color.Transparent
        Me.btnMakeTest.BackgroundImage = CType(resources.GetObject("btnMakeTest.BackgroundImage"), System.Drawing.Image)
        Me.btnMakeTest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMakeTest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMakeTest.Location = New System.Drawing.Point(40, 346)
        Me.btnMakeTest.Name = "btnMakeTest"
        Me.btnMakeTest.Size = New System.Drawing.Size(80, 20)
        Me.btnMakeTest.TabIndex = 3
        '
        'chkHistory
        '
        Me.chkHistory.Checked = True
        Me.chkHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHistory.Location = New System.Drawing.Point(136, 352)
        Me.chkHistory.Name = "chkHistory"
        Me.chkHistory.Size = New System.Drawing.Size(112, 16)
        Me.chkHistory.TabIndex = 4
        Me.chkHistory.Text = "ヒストリーに記録"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(24, 384)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(224, 16)
        Me.ProgressBar1.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnMakeTest)
        Me.Panel1.Controls.Add(Me.chkHistory)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(512, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(272, 421)
        Me.Panel1.TabIndex = 6
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Lavender
        Me.btnClose.Location = New System.Drawing.Point(0, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 0)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "閉じる"
        '
        'txtDummy
        '
        Me.txtDummy.Location = New System.Drawing.Point(512, 352)
        Me.txtDummy.Name = "txtDummy"
        Me.txtDummy.Size = New System.Drawing.Size(0, 19)
        Me.txtDummy.TabIndex = 7
        Me.txtDummy.Text = ""
        '
        'dgMakeTest
        '
        Me.dgMakeTest.DataMember = ""
        Me.dgMakeTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMakeTest.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgMakeTest.Location = New System.Drawing.Point(0, 0)
        Me.dgMakeTest.Name = "dgMakeTest"
        Me.dgMakeTest.Size = New System.Drawing.Size(512, 421)
        Me.dgMakeTest.TabIndex = 8
        '
        'frmMakeTestWiz
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(784, 421)
        Me.Controls.Add(Me.dgMakeTest)
        Me.Controls.Add(Me.txtDummy)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmMakeTestWiz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "テスト作成画面"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgMakeTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
