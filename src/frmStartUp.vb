'起動画面（frmMain_Activated で表示し、frmMain_Load の終わりで閉じる）
Public Class frmStartUp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With no border the form shows no title bar, so the Text set below names the window but is
    ''' never drawn on it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Text = "Xam2004"
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Size = New Size(320, 120)
        Dim lblTitle As New Label
        lblTitle.Text = "Xam2004 地理"
        lblTitle.Dock = DockStyle.Fill
        lblTitle.TextAlign = ContentAlignment.MiddleCenter
        ' The label fills the 320 by 120 form and is centred; the font keeps the label's default
        ' family at 20 points.
        lblTitle.Font = New Font(lblTitle.Font.FontFamily, 20)
        Me.Controls.Add(lblTitle)
    End Sub

End Class
