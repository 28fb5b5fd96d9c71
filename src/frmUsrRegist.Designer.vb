<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsrRegist
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmUsrRegist))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.txtKey_1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtKey_2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtKey_3 = New System.Windows.Forms.TextBox
        Me.txtKey_4 = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblMessage_1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCan = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ユーザーＩＤ："
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(56, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "キー："
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(96, 128)
        Me.txtUserID.MaxLength = 8
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(72, 19)
        Me.txtUserID.TabIndex = 2
        Me.txtUserID.Text = "99999999"
        '
        'txtKey_1
        '
        Me.txtKey_1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKey_1.Location = New System.Drawing.Point(96, 152)
        Me.txtKey_1.MaxLength = 4
        Me.txtKey_1.Name = "txtKey_1"
        Me.txtKey_1.Size = New System.Drawing.Size(48, 19)
        Me.txtKey_1.TabIndex = 3
        Me.txtKey_1.Text = "WWWW"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(147, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "-"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(211, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "-"
        '
        'txtKey_2
        '
        Me.txtKey_2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKey_2.Location = New System.Drawing.Point(160, 152)
        Me.txtKey_2.MaxLength = 4
        Me.txtKey_2.Name = "txtKey_2"
        Me.txtKey_2.Size = New System.Drawing.Size(48, 19)
        Me.txtKey_2.TabIndex = 5
        Me.txtKey_2.Text = "WWWW"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(275, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "-"
        '
        'txtKey_3
        '
        Me.txtKey_3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKey_3.Location = New System.Drawing.Point(224, 152)
        Me.txtKey_3.MaxLength = 4
        Me.txtKey_3.Name = "txtKey_3"
        Me.txtKey_3.Size = New System.Drawing.Size(48, 19)
        Me.txtKey_3.TabIndex = 7
        Me.txtKey_3.Text = "WWWW"
        '
        'txtKey_4
        '
        Me.txtKey_4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKey_4.Location = New System.Drawing.Point(288, 152)
        Me.txtKey_4.MaxLength = 4
        Me.txtKey_4.Name = "txtKey_4"
        Me.txtKey_4.Size = New System.Drawing.Size(48, 19)
        Me.txtKey_4.TabIndex = 9
        Me.txtKey_4.Text = "WWWW"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(216, 104)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'lblMessage_1
        '
        Me.lblMessage_1.Location = New System.Drawing.Point(224, 56)
        Me.lblMessage_1.Name = "lblMessage_1"
        Me.lblMessage_1.Size = New System.Drawing.Size(184, 24)
        Me.lblMessage_1.TabIndex = 11
        Me.lblMessage_1.Text = "ユーザーＩＤ、キーを入力してください。"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(240, 192)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "ＯＫ"
        '
        'btnCan
        '
        Me.btnCan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCan.Location = New System.Drawing.Point(328, 192)
        Me.btnCan.Name = "btnCan"
        Me.btnCan.TabIndex = 13
        Me.btnCan.Text = "キャンセル"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(232, 88)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(88, 16)
        Me.lblStatus.TabIndex = 14
        Me.lblStatus.Text = "Label6"
        '
        'frmUsrRegist
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(416, 229)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnCan)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblMessage_1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtKey_4)
        Me.Controls.Add(Me.txtKey_3)
        Me.Controls.Add(Me.txtKey_2)
        Me.Controls.Add(Me.txtKey_1)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsrRegist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "キー登録"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents txtKey_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblMessage_1 As System.Windows.Forms.Label
    Friend WithEvents txtKey_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey_3 As System.Windows.Forms.TextBox
    Friend WithEvents btnCan As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtKey_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
