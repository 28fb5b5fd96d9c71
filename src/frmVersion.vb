Public Class frmVersion
    Inherits System.Windows.Forms.Form

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' All ten constants currently hold the same value, so every listed code shows the same version
    ''' text. Changing one constant affects only the branch for its own code.
    ''' </summary>
    Const pv_csVersion_B As String = "1.01.0000"
    Const pv_csVersion_C As String = "1.01.0000"
    Const pv_csVersion_E As String = "1.01.0000"
    Const pv_csVersion_G As String = "1.01.0000"
    Const pv_csVersion_H As String = "1.01.0000"
    Const pv_csVersion_J As String = "1.01.0000"
    Const pv_csVersion_M As String = "1.01.0000"
    Const pv_csVersion_P As String = "1.01.0000"
    Const pv_csVersion_V As String = "1.01.0000"
    Const pv_csVersion_W As String = "1.01.0000"

    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblSubject.Text = strctMySubject.sProductName

        ' Codes are compared exactly, so case matters. For example, code "E" shows "Ver
        ' 1.01.0000", while a code not in the list, or a lowercase one, leaves lblVersion with its
        ' designer text.
        If strctMySubject.sSubjectCode = "B" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_B
        ElseIf strctMySubject.sSubjectCode = "C" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_C
        ElseIf strctMySubject.sSubjectCode = "E" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_E
        ElseIf strctMySubject.sSubjectCode = "G" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_G
        ElseIf strctMySubject.sSubjectCode = "H" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_H
        ElseIf strctMySubject.sSubjectCode = "J" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_J
        ElseIf strctMySubject.sSubjectCode = "M" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_M
        ElseIf strctMySubject.sSubjectCode = "P" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_P
        ElseIf strctMySubject.sSubjectCode = "V" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_V
        ElseIf strctMySubject.sSubjectCode = "W" Then
            Me.lblVersion.Text = "Ver " & pv_csVersion_W
        End If

        '2004/12/01 Ver 1.01.0000 追記
        lblCopyright.Text = "Copyright(C)" & "1995" & "-" & "2004" & vbNewLine & "Example Learning Co." & vbNewLine & "Allright reserved."

        lblName.Text = strctMySubject.sUserName
        lblHoujin.Text = strctMySubject.sCompanyName

        Dim sMsg As String
        sMsg = "本製品は著作権により保護されていますので、許諾契約の範囲外で製品のすべてまたは一部を他人に譲渡・販売・複製したり"
        sMsg = sMsg & "ネットワーク上でご使用になることはできません。"
        ' Two line breaks in a row end the first paragraph and leave one blank line in the label
        ' before the next paragraph.
        sMsg = sMsg & vbNewLine
        sMsg = sMsg & vbNewLine
        sMsg = sMsg & "本製品はテスト作成や教材研究等のための教師用ソフトであり、コンピュータ室などで生徒向けにはご利用になれません。"
        sMsg = sMsg & vbNewLine
        sMsg = sMsg & vbNewLine
        sMsg = sMsg & "その他、使用条件などについては、製品CD-ROMパッケージ裏面か、ＰＤＦマニュアル内のソフトウェア使用許諾契約をご覧ください。"
        sMsg = sMsg & ""

        lblCoution.Text = sMsg

    End Sub

End Class
