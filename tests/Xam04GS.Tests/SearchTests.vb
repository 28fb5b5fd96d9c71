'検索と絞り込み（ジョブ 3 から 9）
Public Class SearchTests

    <Fact>
    Public Sub ConditionButtons_NarrowToTheRecordsThatFit()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                ' Each button is paired with the codes it must leave from the 7 sample rows, in
                ' grid order.
                Dim expected As New Dictionary(Of Button, String) From {
                    {f.btnJKNendo2003, "D001G11,D001G12,D002G11"}, {f.btnJKKousyuKokuritu, "E001G11,E001G12,D001G11,D001G12"},
                    {f.btnJKKousyuSiritu, "D002G11"}, {f.btnJKKousyuKouritu, "E003G11"}, {f.btnJKKousyuCenter, "E004G11"},
                    {f.btnJKHensyuAri, "E001G11,E001G12,D001G11,D001G12,D002G11,E003G11"}, {f.btnJKHensyuNasi, "E004G11"}, {f.btnJKKaitouNasi, "D001G12,E004G11"}, {f.btnJKMemoAri, "E001G11,D001G11,E003G11"},
                    {f.btnJKMemoNasi, "E001G12,D001G12,D002G11,E004G11"}, {f.btnNanidoEasy, "D002G11"}, {f.btnJKNanidoVDifficult, "E001G12"},
                    {f.btnJKKaitouKijutu, "E001G12,D001G11,D001G12"}, {f.btnJKKaitouMark, "E004G11"}, {f.btnJKKaitouAnaume, "D001G12,E003G11"},
                    {f.btnJKKaitouRonjutu, "E001G11,E001G12"}, {f.btnJKKaitouSentaku, "D002G11"}, {f.btnJKJan, "E004G11"}, {f.btnJKMar, "E003G11"},
                    {f.btnJK_A, "D002G11"}, {f.btnJK_B, "E003G11,E004G11"}, {f.btnJKZenki, "E001G11,E001G12,D001G11,D001G12"}, {f.btnJKKouki, "E003G11"}}
                For Each kv In expected
                    ' The conditions are cleared before each button so that it applies alone,
                    ' which leaves two steps: 全レコード and the new one.
                    Click(f.btnClearJoken)
                    Click(kv.Key)
                    Assert.Equal(kv.Value, String.Join(",", Codes(f.dgResult)))
                    Assert.Equal(2, Steps(f).Length)
                Next
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub ConditionThatFitsNothing_KeepsGridAndSteps_AndARepeatedStepRunsNothing()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Click(f.btnJKNendo2004)
                Click(f.btnJKKousyuKokuritu)
                Assert.Equal({"E001G11", "E001G12"}, Codes(f.dgResult))
                ' Private on top of 2004 and national fits nothing, so a message is shown and both
                ' the grid and the steps stay as they were.
                Dim msgs = Answering(Sub() Click(f.btnJKKousyuSiritu))
                Assert.Equal({"該当するデータが１件もありません"}, msgs.ToArray())
                Assert.Equal({"E001G11", "E001G12"}, Codes(f.dgResult))
                Assert.Equal({"全レコード", ">2004年度", ">国立"}, Steps(f))
                ' 論述 fits both rows, so it adds a step even though the grid does not change.
                Click(f.btnJKKaitouRonjutu)
                Assert.Equal({"E001G11", "E001G12"}, Codes(f.dgResult))
                Assert.Equal({"全レコード", ">2004年度", ">国立", ">論述"}, Steps(f))
                ' Repeating the 国立 condition shows no message and adds no step.
                msgs = Answering(Sub() Click(f.btnJKKousyuKokuritu))
                Assert.Empty(msgs)
                Assert.Equal(4, Steps(f).Length)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub ListChoices_FillTheNextListAndNarrow()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                ' Choosing a field fills the subject list; choosing a subject then narrows by
                ' faculty.
                f.cmbJKKeitou.SelectedItem = "文系"
                Assert.Equal({"文学", "法学", "経済学", "教育学"}, f.cmbJKBunya.Items.Cast(Of String).ToArray())
                f.cmbJKBunya.SelectedItem = "法学"
                Click(f.btnJKGakubu)
                Assert.Equal({"D001G11", "D001G12"}, Codes(f.dgResult))
                Click(f.btnClearJoken)
                ' The kana-row list alone narrows by university; with あ行 and then お, only one
                ' university fits.
                f.cmbJKKanaGyou.SelectedItem = "わ行"
                Click(f.btnJKDaigaku)
                Assert.Equal({"D002G11"}, Codes(f.dgResult))
                Click(f.btnClearJoken)
                f.cmbJKKanaGyou.SelectedItem = "あ行"
                f.cmbJKKana.SelectedItem = "お"
                Click(f.btnJKDaigaku)
                Assert.Equal({"E003G11"}, Codes(f.dgResult))
                Click(f.btnClearJoken)
                ' Choosing a region fills the prefecture list before narrowing by area.
                f.cmbJKchiiki.SelectedItem = "関東"
                Assert.Contains("東京都", f.cmbJKTodoufuken.Items.Cast(Of String))
                Click(f.btnTiiki)
                Assert.Equal({"D002G11"}, Codes(f.dgResult))
                Click(f.btnClearJoken)
                f.cmbJKDaibunrui.SelectedItem = "自然環境"
                Click(f.btnJKMondaiNaiyou)
                Assert.Equal({"E001G11", "D001G11", "D001G12", "E004G11"}, Codes(f.dgResult))
                Click(f.btnClearJoken)
                ' The middle category fills the small-category list; the small category alone
                ' narrows further and is named as the last step.
                f.cmbJKCyubunrui.SelectedItem = "気候"
                Assert.Equal({"気候区分", "世界の気温と降水"}, f.cmbJKSyoubunrui.Items.Cast(Of String).ToArray())
                Click(f.btnJKMondaiNaiyou)
                Assert.Equal({"D001G12", "E004G11"}, Codes(f.dgResult))
                Click(f.btnClearJoken)
                f.cmbJKSyoubunrui.SelectedItem = "気候区分"
                Click(f.btnJKMondaiNaiyou)
                Assert.Equal({"D001G12"}, Codes(f.dgResult))
                Assert.Equal(">気候区分", Steps(f).Last())
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub FreeWord_NarrowsAndIsKeptInKeyIndex()
        OnUiThread(Sub()
            ' KeyIndex is emptied so that exactly the three words searched here are counted.
            Execute("DELETE FROM KeyIndex")
            Dim f As frmMain = StartMain()
            Try
                f.rdoMondai.Checked = True
                f.cboFreeWord.Text = "稲作"
                Click(f.btnGo)
                Assert.Equal({"D001G12"}, Codes(f.dgResult))
                Click(f.btnClearJoken)
                f.rdoDaigaku.Checked = True
                f.cboFreeWord.Text = "早稲田"
                Click(f.btnGo)
                Assert.Equal({"D002G11"}, Codes(f.dgResult))
                Click(f.btnClearJoken)
                f.rdoMemo.Checked = True
                f.cboFreeWord.Text = "扇状地"
                ' Pressing Enter (character 13) in the box runs the search just as the Go button
                ' does.
                Raise(f.cboFreeWord, "KeyPress", New KeyPressEventArgs(ChrW(13)))
                Assert.Equal({"D001G11"}, Codes(f.dgResult))
                Assert.Equal(3, Query("SELECT KeyWord FROM KeyIndex").Rows.Count)
                f.rdo50OnJun.Checked = True
                ' After rdo50OnJun is chosen, the test expects the list in this order.
                Assert.Equal({"扇状地", "早稲田", "稲作"}, f.cboFreeWord.Items.Cast(Of String).ToArray())

                Click(f.btnClearJoken)
                ' Text of only spaces runs no search: no message, all 7 rows, and 全レコード as the
                ' only step.
                f.cboFreeWord.Text = "  "
                Assert.Empty(Answering(Sub() Click(f.btnGo)))
                Assert.Equal(7, Codes(f.dgResult).Length)
                Assert.Equal(1, Steps(f).Length)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub KeyIndex_KeepsTheTwentyNewestWords()
        OnUiThread(Sub()
            Execute("DELETE FROM KeyIndex")
            Dim f As frmMain = StartMain()
            Try
                f.rdoMemo.Checked = True
                For i As Integer = 1 To 21
                    ' Before each search, 語1 is given the oldest date; when 語21 makes 21 words, 語1
                    ' is the word dropped. On the first pass there is no 語1 row yet, so the update
                    ' changes nothing.
                    Execute("UPDATE KeyIndex SET KeyDate = '2000/01/01 00:00:00' WHERE KeyWord = ?", "語1")
                    f.cboFreeWord.Text = "語" & i
                    ' The click is wrapped in Answering, as in the no-match test above, for a word
                    ' that fits nothing.
                    Answering(Sub() Click(f.btnGo))
                    Click(f.btnClearJoken)
                Next
                Dim words = Query("SELECT KeyWord FROM KeyIndex").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
                Assert.Equal(20, words.Count)
                Assert.DoesNotContain("語1", words)
                Assert.Contains("語21", words)
                Assert.Equal(20, f.cboFreeWord.Items.Count)
            Finally
                f.Close()
                Execute("DELETE FROM KeyIndex")
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub NarrowingSteps_ReturnWalkAndClear()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Click(f.btnJKNendo2004)
                Click(f.btnJKKousyuKokuritu)
                ' A click takes the step under the mouse, a few pixels inside its label.
                Dim p As System.Drawing.Point = f.lvSiborikomi.Items(1).Position
                ' Step 1 is the 2004年度 step, so selecting it goes back to its 4 rows; Forward then
                ' returns to 国立 with 2 rows.
                f.lvSiborikomi.GetItemAt(p.X + 3, p.Y + 3).Selected = True
                Click(f.lvSiborikomi)
                Assert.Equal(4, Codes(f.dgResult).Length)
                Click(f.btnForwardJoken)
                Assert.Equal({"E001G11", "E001G12"}, Codes(f.dgResult))
                Click(f.btnBackJoken)
                Assert.Equal(4, Codes(f.dgResult).Length)
                ' Back on 全レコード, a question goes into the tray with no search condition.
                Click(f.btnBackJoken)
                ' A right-button press on row 0, column 3, opens the menu used to put the question
                ' into the tray.
                Mouse(f.dgResult, "MouseDown", 0, 3, MouseButtons.Right)
                Click(f.conMenuResult_TrayIn)
                ' Column 10 of the tray row is a single space when no condition was used.
                Assert.Equal(" ", Rows(f.dgWel).Rows(0)(10))
                Click(f.btnClearJoken)
                Assert.Equal(7, Codes(f.dgResult).Length)
                Assert.Equal({"全レコード"}, Steps(f))
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub Browse_MovesTheSelectionAndThePreview()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                ' The record count is 1-based, so the last of the 7 rows shows 7; for that row the
                ' word-processor button is off, and for row 6 it is on.
                Click(f.btnLast)
                Assert.Equal("7", f.txtRecCount.Text)
                Assert.Equal("2004年度 大学入試センター試験 本試験", f.txtPreTitle.Text)
                Assert.False(f.btnDispWpApp.Enabled)
                Click(f.btnMovePre)
                Assert.Equal("6", f.txtRecCount.Text)
                Assert.Equal("大阪の都市問題について空欄を埋めよ。", f.txtKaniHyouji.Text)
                Assert.Equal("都市問題の基本", f.txtMemo.Text)
                Assert.Equal("3/12 後期 B日程", f.txtNittei.Text)
                Assert.Equal("都市問題", f.txtBunrui1.Text)
                Assert.True(f.btnDispWpApp.Enabled)
                Click(f.btnMoveFirst)
                Click(f.btnNext)
                Assert.Equal("2", f.txtRecCount.Text)
                Assert.Equal("難", f.txtNanido.Text)
                ' Pressing and releasing on grid row 3 selects the fourth record.
                Mouse(f.dgResult, "MouseDown", 3, 3)
                Mouse(f.dgResult, "MouseUp", 3, 3)
                Assert.Equal("4", f.txtRecCount.Text)
                Assert.Equal("気候区分", f.txtBunrui2.Text)

                Click(f.MenuEPreView)
                Assert.False(f.PanelRight.Visible)
                Click(f.MenuEPreView)
                Assert.True(f.PanelRight.Visible)
                Dim iWidth As Integer = f.PanelRight.Width
                ' The first button widens PanelRight to PanelRightRight's width, and the second
                ' restores the width saved before.
                Click(f.btnPreViewAriaControl)
                Assert.Equal(f.PanelRightRight.Width, f.PanelRight.Width)
                Click(f.btnPreViewAriaControl2)
                Assert.Equal(iWidth, f.PanelRight.Width)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub PreviewSettingSmall_HidesTheQuestionText()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                strctMySubject.sZenbunKensakuPreView = "Small"
                ' SetPreViewEnable is private, so it is called by reflection to apply the Small
                ' setting at once.
                f.GetType().GetMethod("SetPreViewEnable", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
                Assert.False(f.txtKaniHyouji.Visible)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub Memo_IsSavedWhenTheBoxIsLeft()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                f.dgResult.CurrentRowIndex = 3
                f.txtMemo.Text = "図を読む"
                ' The memo is written when the box loses focus: to grid column 20 of the current
                ' row and to MainMemo of D001G12, which the Finally block sets back to NULL.
                Raise(f.txtMemo, "LostFocus")
                Assert.Equal("図を読む", f.dgResult(3, 20))
                Assert.Equal("図を読む", Query("SELECT MainMemo FROM MainIndex WHERE DaimonNo=?", "D001G12").Rows(0)(0))
            Finally
                f.Close()
                Execute("UPDATE MainIndex SET MainMemo = NULL WHERE DaimonNo = ?", "D001G12")
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub QuestionText_IsLoadedOnADoubleClick()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                f.dgResult.CurrentRowIndex = 4
                f.txtKaniHyouji.Text = ""
                ' A double-click on the emptied box loads the text of the current row, 4.
                Raise(f.txtKaniHyouji, "DoubleClick")
                Assert.Equal("人口移動の要因として正しいものを選べ。", f.txtKaniHyouji.Text)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

End Class
