''' <summary>
''' A user enters an ID and a key split across four boxes, and the form accepts the key only if the
''' boxes, joined with hyphens, equal the string Generate returns for the trimmed ID. On a match, OK
''' saves the ID and joined key through WriteRegistInfo and closes the form. On load, the form fills
''' itself from strctMySubject and runs the same check; if the stored pair already matches, it locks
''' every input and shows the registered status. Each key box moves focus onward once it holds
''' exactly four characters, ending on the OK button.
''' </summary>
Public Class frmUsrRegist
    '4 digit
    Private Const pv_ciEachKeyLength As Integer = 4

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '--------------------------------------------------------------------------------------
        'Routine    :btnOK_Click
        'Purpose    :regist btn
        'Parameter  :nothing
        'Return     :nothing
        '--------------------------------------------------------------------------------------
        Dim sRegMsg As String
        ' The blank-ID check runs before CheckKey, and the saved key uses the same hyphen-joined
        ' layout that CheckKey compares and Load later splits at fixed offsets.
        Try
            'check userid
            If Trim(txtUserID.Text) = "" Then
                ' Trim makes an ID of only spaces count as blank, and Exit Sub skips both the key
                ' check and the write.
                MessageBox.Show("ユーザーＩＤが入力されていません", "エラー")
                Exit Sub
            End If

            'check key
            If CheckKey() = True Then
                'key is true
                'write regist file
                sRegMsg = WriteRegistInfo(Trim(txtUserID.Text), txtKey_1.Text & "-" & txtKey_2.Text & "-" & txtKey_3.Text & "-" & txtKey_4.Text)
                ' This message and the close are reached only if WriteRegistInfo returns without
                ' throwing; an exception jumps to the handler and the form stays open.
                MessageBox.Show("キー登録が完了しました。", "メッセージ")
                'close
                Me.Close()
            Else
                'key is wrong
                MessageBox.Show("ユーザーＩＤに対するキーが不正です。", "エラー")
            End If
        Catch excp As Exception

            ' Err() here reports the number and description of the exception just caught.
            MessageBox.Show("(btnOK_Click)エラー番号：" & Err().Number & vbCrLf & Err().Description, "エラーメッセージ")
        End Try
    End Sub

    ''' <summary>
    ''' The result comes only from an exact string comparison between the joined boxes and
    ''' Generate(trimmed ID).
    ''' </summary>
    Private Function CheckKey() As Boolean
        '--------------------------------------------------------------------------------------
        'Routine    :CheckKey
        'Purpose    :check the key is right
        'Parameter  :nothing
        'Return     :boolean
        '--------------------------------------------------------------------------------------
        Dim blReturnFlg As Boolean
        Dim sKey As String

        'variable for key
        Dim vStrKey1 As String
        Dim vStrKey2 As String
        Dim vStrKey3 As String
        Dim vStrKey4 As String

        ' blReturnFlg is False before any step that could throw, so an exception in Generate or
        ' the comparison counts as an invalid key.
        Try
            'initial value for return vale
            blReturnFlg = False

            'get 4 keys
            vStrKey1 = txtKey_1.Text
            vStrKey2 = txtKey_2.Text
            vStrKey3 = txtKey_3.Text
            vStrKey4 = txtKey_4.Text

            '' ''get certain key
            sKey = Generate(Trim(txtUserID.Text))

            'make key
            '' ''check key
            If sKey = vStrKey1 & "-" & vStrKey2 & "-" & vStrKey3 & "-" & vStrKey4 Then
                ' The key parts are not trimmed, so boxes "AB12", "CD34", "EF56", "GH78" form
                ' "AB12-CD34-EF56-GH78", and a trailing space in any box makes the comparison
                ' fail.
                blReturnFlg = True
            Else
                blReturnFlg = False
            End If

            'return
            Return blReturnFlg

        Catch excp As Exception

            MessageBox.Show("(btnOK_Click)エラー番号：" & Err().Number & vbCrLf & Err().Description, "エラーメッセージ")

            'return
            Return blReturnFlg
        End Try
    End Function

    ''' <summary>
    ''' Clearing the key boxes raises their TextChanged handlers, but a length of 0 never equals 4,
    ''' so focus does not move.
    ''' </summary>
    Private Sub ClearScreen()
        '--------------------------------------------------------------------------------------
        'Routine    :ClearScreen()
        'Purpose    :initial screen
        'Parameter  :nothing
        'Return     :nothing
        '--------------------------------------------------------------------------------------
        Try
            txtUserID.Text = ""
            txtKey_1.Text = ""
            txtKey_2.Text = ""
            txtKey_3.Text = ""
            txtKey_4.Text = ""
        Catch excp As Exception

            MessageBox.Show("(ClearScreen)エラー番号：" & Err().Number & vbCrLf & Err().Description, "エラーメッセージ")
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: clear, then copy in stored values, then check, so the status label
    ''' reflects the stored pair rather than leftover input.
    ''' </summary>
    Private Sub frmUsrRegist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--------------------------------------------------------------------------------------
        'Routine    :frmUsrRegist_Load
        'Purpose    :Load screen
        'Parameter  :nothing
        'Return     :nothing
        '--------------------------------------------------------------------------------------
        'initial screen
        Call ClearScreen()

        'show read key info
        If strctMySubject.sUserID <> "" Then
            txtUserID.Text = strctMySubject.sUserID
        End If
        ' The stored key is read as "AAAA-BBBB-CCCC-DDDD": the substrings start at 0, 5, 10 and
        ' 15, skipping hyphens at 4, 9 and 14. This requires a key of at least 19 characters.
        If strctMySubject.sRegKey <> "" Then
            txtKey_1.Text = strctMySubject.sRegKey.Substring(0, 4)
            txtKey_2.Text = strctMySubject.sRegKey.Substring(5, 4)
            txtKey_3.Text = strctMySubject.sRegKey.Substring(10, 4)
            txtKey_4.Text = strctMySubject.sRegKey.Substring(15, 4)
        End If

        'check the key
        If CheckKey() = True Then
            'key is true
            'disabled key
            txtUserID.Enabled = False
            txtKey_1.Enabled = False
            txtKey_2.Enabled = False
            txtKey_3.Enabled = False
            txtKey_4.Enabled = False
            btnOK.Enabled = False
            ' Only a successful check greys this label and disables the inputs and OK, so a
            ' registered pair cannot be edited or resubmitted from this form.
            lblMessage_1.ForeColor = Color.Gray
            '' ''write message

            lblStatus.Text = "登録済"
        Else
            'key is wrong
            lblStatus.Text = "未登録"
        End If
    End Sub

    ''' <summary>
    ''' Cancel closes the form without saving anything.
    ''' </summary>
    Private Sub btnCan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCan.Click
        '--------------------------------------------------------------------------------------
        'Routine    :btnCan_Click
        'Purpose    :cancel btn
        'Parameter  :nothing
        'Return     :nothing
        '--------------------------------------------------------------------------------------
        Try
            'close
            Me.Close()
        Catch excp As Exception

            MessageBox.Show("(btnCan_Click)エラー番号：" & Err().Number & vbCrLf & Err().Description, "エラーメッセージ")
        End Try
    End Sub


    Private Sub txtKey_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey_1.TextChanged
        '--------------------------------------------------------------------------------------
        'Routine    :txtKey_1_TextChanged
        'Purpose    :Select other textbox
        'Parameter  :nothing
        'Return     :nothing
        '--------------------------------------------------------------------------------------
        Try
            ' The test is equality, not "at least", so focus moves only when the box holds exactly
            ' four characters.
            If txtKey_1.Text.Length = pv_ciEachKeyLength Then
                txtKey_2.Focus()
            End If
        Catch excp As Exception

            MessageBox.Show("(txtKey_1_TextChanged)エラー番号：" & Err().Number & vbCrLf & Err().Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub txtKey_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey_2.TextChanged
        '--------------------------------------------------------------------------------------
        'Routine    : txtKey_2_TextChanged
        'Purpose    :Select other textbox
        'Parameter  :nothing
        'Return     :nothing
        '--------------------------------------------------------------------------------------
        Try
            ' The second box passes focus to the third under the same four-character rule.
            If txtKey_2.Text.Length = pv_ciEachKeyLength Then
                txtKey_3.Focus()
            End If
        Catch excp As Exception

            MessageBox.Show("(txtKey_2_TextChanged)エラー番号：" & Err().Number & vbCrLf & Err().Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub txtKey_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey_3.TextChanged
        '--------------------------------------------------------------------------------------
        'Routine    : txtKey_3_TextChanged
        'Purpose    :Select other textbox
        'Parameter  :nothing
        'Return     :nothing
        '--------------------------------------------------------------------------------------
        Try
            ' The third box passes focus to the fourth under the same rule.
            If txtKey_3.Text.Length = pv_ciEachKeyLength Then
                txtKey_4.Focus()
            End If
        Catch excp As Exception

            MessageBox.Show("(txtKey_3_TextChanged)エラー番号：" & Err().Number & vbCrLf & Err().Description, "エラーメッセージ")
        End Try
    End Sub

    Private Sub txtKey_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey_4.TextChanged
        '--------------------------------------------------------------------------------------
        'Routine    : txtKey_4_TextChanged
        'Purpose    :Select other textbox
        'Parameter  :nothing
        'Return     :nothing
        '--------------------------------------------------------------------------------------
        Try
            ' The last box has no next key box, so reaching four characters puts focus on OK.
            If txtKey_4.Text.Length = pv_ciEachKeyLength Then
                btnOK.Focus()
            End If
        Catch excp As Exception

            MessageBox.Show("(txtKey_4_TextChanged)エラー番号：" & Err().Number & vbCrLf & Err().Description, "エラーメッセージ")
        End Try
    End Sub
End Class
