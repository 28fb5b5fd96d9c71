Imports Microsoft.Win32

'初期設定、オプション、ユーザーキー、バージョン、ツール、終了（ジョブ 2, 16, 17, 18, 21, 22）
Public Class SettingsTests

    ''' <summary>
    ''' Returns the raw registry object for one value under the current user's settings key, so
    ''' callers compare it with strings or convert it with CStr.
    ''' </summary>
    Private Function UserValue(ByVal sName As String) As Object
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\LANRILOR\XAM2004\Geography")
            Return key.GetValue(sName)
        End Using
    End Function

    <Fact>
    Public Sub FirstStart_TheSetupWizardSavesTheChoicesAndTheMainWindowUsesThem()
        OnUiThread(Sub()
            Connection()
            ' Passing False lets the delete succeed whether or not an earlier run left settings
            ' behind, so the main window finds almost nothing saved and opens the setup wizard
            ' that the callback below handles.
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\LANRILOR\XAM2004\Geography", False)
            Using key = Registry.CurrentUser.CreateSubKey("SOFTWARE\LANRILOR\XAM2004\Geography")
                ' UserLevel is the only value written back, so every other setting the assertions
                ' read must come from the wizard.
                key.SetValue("UserLevel", "admin")
            End Using
            Set_SubjectCode()
            ' The callback adds one entry per wizard it handles, so expecting exactly {False}
            ' proves the wizard was handled once and that Back starts disabled on the first page.
            Dim pages As New List(Of Boolean)
            Dim f As frmMain = Nothing
            ' The form is created inside Answering so the wizard opened while it loads is
            ' answered; any message box text ends up in msgs, which must stay empty.
            Dim msgs = Answering(Sub()
                                     f = New frmMain
                                     f.Show()
                                 End Sub, DialogResult.OK,
                                 Sub(w)
                                     Dim wiz As frmInitSetUp = CType(w, frmInitSetUp)
                                     pages.Add(wiz.btnBack.Enabled)
                                     ' Forward, Back, Forward walks the page navigation in both
                                     ' directions and ends on the second page, where the two
                                     ' choices below are made.
                                     Click(wiz.btnForward)
                                     Click(wiz.btnBack)
                                     Click(wiz.btnForward)
                                     wiz.chk2003.Checked = False
                                     ' The remaining choices keep the wizard's defaults, which is
                                     ' why Word and Small are expected afterwards.
                                     wiz.rdoPreDspOFF.Checked = True
                                     ' Four more Forward clicks reach the end of the wizard, which
                                     ' must then be closed or Answering fails with "stayed open".
                                     For i As Integer = 1 To 4
                                         Click(wiz.btnForward)
                                     Next
                                 End Sub)
            Try
                Assert.Empty(msgs)
                Assert.Equal({False}, pages.ToArray())
                Assert.Equal("Word", UserValue("WpApp"))
                Assert.Equal("Small", UserValue("IndexSelect"))
                ' The flag is stored as text, and lower-casing makes the comparison independent of
                ' how the boolean was capitalised.
                Assert.Equal("false", CStr(UserValue("Select03")).ToLower)
                ' The sample has 7 records, 4 E codes and 3 D codes, and with chk2003 cleared only
                ' the 4 E codes remain.
                Assert.Equal({"E001G11", "E001G12", "E003G11", "E004G11"}, Codes(f.dgResult))
                ' txtKaniHyouji is hidden because rdoPreDspOFF was chosen in the wizard.
                Assert.False(f.txtKaniHyouji.Visible)
                Assert.True(f.Visible)
            Finally
                f.Close()
            End Try
            ' A second start reads the settings just saved and must reach a visible main window
            ' without failing.
            Dim again As frmMain = StartMain()
            Try
                Assert.True(again.Visible)
            Finally
                again.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub Options_ShowTheSettingsAndOkSavesThemAndReRunsTheSearch()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Dim shown As Boolean
                Answering(Sub() Click(f.MenuTOption), DialogResult.OK,
                          Sub(w)
                              Dim o As frmOption = CType(w, frmOption)
                              ' The dialog's initial state is captured before anything is changed,
                              ' so the assertion checks what the dialog showed rather than what
                              ' the test set.
                              shown = o.chk2003.Checked AndAlso o.rdoWord.Checked AndAlso o.txtDir2003.Text = "/opt/Xam2004/Geography/Data2003"
                              o.chk2004.Checked = False
                              o.rdoIchitaro.Checked = True
                              ' Setting Checked does not raise Click, so the Click event is raised
                              ' as well, the same as a user's click.
                              Click(o.rdoIchitaro)
                              Click(o.btnOK)
                          End Sub)
                Assert.True(shown)
                ' With chk2004 cleared, the search that OK re-runs keeps only the 3 D codes out of
                ' the 7 records.
                Assert.Equal({"D001G11", "D001G12", "D002G11"}, Codes(f.dgResult))
                Assert.Equal("false", CStr(UserValue("Select04")).ToLower)
                Assert.Equal("Ichitaro", UserValue("WpApp"))
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub Options_ADataFolderWithoutTheYearsDataIsRefused()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Dim msgs = Answering(Sub() Click(f.MenuTOption), DialogResult.OK,
                                     Sub(w)
                                         Dim o As frmOption = CType(w, frmOption)
                                         o.txtDir2004.Text = "/nonexistent"
                                         ' OK is refused with a message, and the dialog stays open
                                         ' until Cancel closes it, which Answering requires.
                                         Click(o.btnOK)
                                         Click(o.btnCan)
                                     End Sub)
                ' The messages are joined so that Contains can find the text whichever message
                ' holds it.
                Assert.Contains("設定したデータフォルダは存在しません", String.Join(";", msgs))
                ' All 7 rows remain, so the refused setting did not change the search.
                Assert.Equal(7, Codes(f.dgResult).Length)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub UserKey_EmptyIdAndEveryKeyAreRefused()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Dim status As String = ""
                Dim msgs = Answering(Sub() Click(f.MenuHUserKey), DialogResult.OK,
                                     Sub(w)
                                         Dim r As frmUsrRegist = CType(w, frmUsrRegist)
                                         ' The status is read before any button is pressed, while
                                         ' no registration has been made.
                                         status = r.lblStatus.Text
                                         ' OK with an empty ID gives the first expected message.
                                         Click(r.btnOK)
                                         r.txtUserID.Text = "T0001"
                                         r.txtKey_1.Text = "1234" : r.txtKey_2.Text = "5678" : r.txtKey_3.Text = "9012" : r.txtKey_4.Text = "3456"
                                         ' An ID with four four-digit groups is still refused,
                                         ' giving the second message, and Cancel then closes the
                                         ' dialog.
                                         Click(r.btnOK)
                                         Click(r.btnCan)
                                     End Sub)
                Assert.Equal("未登録", status)
                Assert.Equal({"ユーザーＩＤが入力されていません", "ユーザーＩＤに対するキーが不正です。"}, msgs.ToArray())
                ' Neither attempt stored a key in the shared subject state.
                Assert.Equal("", strctMySubject.sRegKey)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub WebUpdate_StaysBehindTheLicenceCheck()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Dim msgs = Answering(Sub() Click(f.MenuTWebUpdate))
                Assert.Equal({"ユーザー登録をすませてから実行してください"}, msgs.ToArray())
                ' Even with both fields filled in directly, the menu still gives the same refusal,
                ' so the check needs more than non-empty values.
                strctMySubject.sUserID = "T0001"
                strctMySubject.sRegKey = "1234-5678-9012-3456"
                msgs = Answering(Sub() Click(f.MenuTWebUpdate))
                Assert.Equal({"ユーザー登録をすませてから実行してください"}, msgs.ToArray())
                Assert.True(f.Visible)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub Version_ShowsTheProductName()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Dim sName As String = "", sVersion As String = ""
                Answering(Sub() Click(f.MenuHVersion), DialogResult.OK,
                          Sub(w)
                              sName = CType(w, frmVersion).lblSubject.Text
                              sVersion = CType(w, frmVersion).lblVersion.Text
                              Click(CType(w, frmVersion).btnOK)
                          End Sub)
                Assert.Equal("Xam2004 地理", sName)
                ' Only the prefix is checked, so the test does not depend on the version number.
                Assert.StartsWith("Ver ", sVersion)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub InstallQuestions_AMissingCopyToolIsReportedAndTheProgramStays()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            ' The copy tool is moved aside before the menu click and moved back in Finally, so
            ' later tests find it even if an assertion fails.
            IO.File.Move("/opt/Xam2004/XamCopyTool.exe", "/tmp/XamCopyTool.exe")
            Try
                Dim msgs = Answering(Sub() Click(f.MenuTInstData))
                ' The notice about closing the program comes first, and the missing-tool report
                ' follows it.
                Assert.Equal({"問題のインストールを行うためには一度プログラムを終了します。", "コピーツールが見つかりません"}, msgs.ToArray())
                Assert.True(f.Visible)
            Finally
                IO.File.Move("/tmp/XamCopyTool.exe", "/opt/Xam2004/XamCopyTool.exe")
                f.Close()
            End Try
        End Sub)
    End Sub

End Class
