Imports System.IO

'テスト作成（ジョブ 13）
Public Class MakeTestTests

    '結果の行をトレイに入れ、トレイのチェックを codes だけにする
    Public Shared Sub FillTray(ByVal f As frmMain, ParamArray codes() As String)
        For Each c As String In codes
            ' Each code is found in the result grid by its position in Codes, then that row is
            ' pressed (column -1) and the grid is double-clicked; a code not in the grid gives row
            ' -1.
            Mouse(f.dgResult, "MouseDown", Array.IndexOf(Ui.Codes(f.dgResult), c), -1)
            Raise(f.dgResult, "DoubleClick")
        Next
    End Sub

    '作成した文書（ワープロの代役が書き出した最後のもの）
    Public Shared Function MakeTest(ByVal f As frmMain, ByVal onWizard As Action(Of frmMakeTestWiz), ByRef sDocument As String) As List(Of String)
        ' The output folder is removed first so that any file found afterwards was written by this
        ' run.
        If Directory.Exists(DocumentsDir) Then Directory.Delete(DocumentsDir, True)
        ' The callback gets the wizard window, runs the caller's steps on it and then closes it;
        ' DialogResult.OK goes to Answering along with the click.
        Dim msgs = Answering(Sub() Click(f.btnMakeTest), DialogResult.OK,
                             Sub(w)
                                 Dim wiz As frmMakeTestWiz = CType(w, frmMakeTestWiz)
                                 onWizard(wiz)
                                 Click(wiz.btnClose)
                             End Sub)
        ' The file that sorts last by path is read, and CRs are dropped so that expected text can
        ' use vbLf alone. If no folder was written, sDocument keeps its value.
        If Directory.Exists(DocumentsDir) Then sDocument = File.ReadAllText(Directory.GetFiles(DocumentsDir).Max()).Replace(vbCr, "")
        Return msgs
    End Function

    <Fact>
    Public Sub MakeTest_InWordAlternatingQuestionsAndAnswers_AndRecordsTheHistory()
        OnUiThread(Sub()
            ' The history table is emptied so that the row count below covers only this run.
            Execute("DELETE FROM TestLogIndex")
            Dim f As frmMain = StartMain()
            Try
                FillTray(f, "D001G12", "E003G11")
                Dim sDoc As String = Nothing
                Dim listed As String() = Nothing, dragged As String() = Nothing
                Dim msgs = MakeTest(f, Sub(wiz)
                                           listed = Rows(wiz.dgMakeTest).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
                                           ' Dragging row 0 onto row 1 in column 1 swaps the two
                                           ' questions; the second drag swaps them back, so the
                                           ' document keeps the tray order.
                                           Mouse(wiz.dgMakeTest, "MouseDown", 0, 1)
                                           Mouse(wiz.dgMakeTest, "MouseUp", 1, 1)
                                           dragged = Rows(wiz.dgMakeTest).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
                                           Mouse(wiz.dgMakeTest, "MouseDown", 1, 1)
                                           Mouse(wiz.dgMakeTest, "MouseUp", 0, 1)
                                           ' The preselected template is the DefaultTemplate value
                                           ' written by SetUser.
                                           Assert.Equal("B5縦-無地.dot", wiz.lboxSelectFormat.SelectedItem)
                                           Assert.NotNull(wiz.pBoxFormat.Image)
                                           wiz.rdoKougo.Checked = True
                                           Click(wiz.btnMakeTest)
                                       End Sub, sDoc)
                Assert.Empty(msgs)
                Assert.Equal({"D001G12", "E003G11"}, listed)
                Assert.Equal({"E003G11", "D001G12"}, dragged)
                ' These are the expected pieces of the document in order. "扇状地は" is in the list
                ' but is skipped in the loop and checked to be absent.
                Dim parts = {"【１】<D001G12> 2003 北海道大学 2/25 前期 文学部・法学部 [メモ]なし [検索条件]  [分類]稲作/気候区分" & vbLf & "稲作の分布と気候の関係を説明せよ。",
                             "【解答１】<D001G12>", "扇状地は", "稲作は夏に高温多雨の地域に広がる。",
                             "【２】<E003G11> 2004 大阪市立大学 3/12 後期 B日程 経済学部 [メモ]都市問題の基本 ",
                             "大阪の都市問題について空欄を埋めよ。", "【解答２】<E003G11>", "ドーナツ化現象"}
                Assert.StartsWith("【テンプレート B5縦-無地】", sDoc)
                Dim iAt As Integer = 0
                ' Each piece is searched for from where the previous one began; IndexOf gives -1
                ' for a missing piece, which fails the check, and so does one found only earlier.
                For Each p As String In parts.Where(Function(x) x <> "扇状地は")
                    Dim i As Integer = sDoc.IndexOf(p, iAt)
                    Assert.True(i >= iAt, "not in order: " & p & vbLf & sDoc)
                    iAt = i
                Next
                Assert.DoesNotContain("扇状地は", sDoc)
                ' History recording was left on, so both questions are stored under one test. The
                ' second row has set name "1", and the tree has one date node.
                Dim log = Query("SELECT TestKey,TestID,DaimonNo,SetName,MondaiNo FROM TestLogIndex ORDER BY TestKey")
                Assert.Equal(2, log.Rows.Count)
                Assert.Equal("D001G12", log.Rows(0)(2))
                Assert.Equal("1", log.Rows(1)(3))
                Assert.Equal(1, f.tvHistory.Nodes.Count)
            Finally
                f.Close()
                Execute("DELETE FROM TestLogIndex")
            End Try
        End Sub)
    End Sub

    '文書の中の見出し（【１】【解答１】…）の順
    Private Function Parts(ByVal sDoc As String) As String
        ' Picks out each heading 【n】 or 【解答n】 with full-width digits, in document order, and joins
        ' them with nothing between, for example "【１】【２】【解答１】【解答２】".
        Return String.Join("", Text.RegularExpressions.Regex.Matches(sDoc, "【(解答)?[０-９]+】").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Value))
    End Function

    <Fact>
    Public Sub MakeTest_TheFourOrdersGiveTheirPartSequence()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                FillTray(f, "E001G11", "D002G11")
                ' Maps each order button in the wizard to the heading sequence it must produce for
                ' two questions.
                Dim expected As New Dictionary(Of Func(Of frmMakeTestWiz, RadioButton), String) From {
                    {Function(w) w.rdoKougo, "【１】【解答１】【２】【解答２】"}, {Function(w) w.rdoBetubetu, "【１】【２】【解答１】【解答２】"},
                    {Function(w) w.rdoMondaiOnly, "【１】【２】"}, {Function(w) w.rdoKaitouOnly, "【解答１】【解答２】"}}
                For Each kv In expected
                    Dim sDoc As String = Nothing
                    MakeTest(f, Sub(wiz)
                                    ' History is switched off so that the four runs leave no rows
                                    ' in TestLogIndex, which this test never clears.
                                    wiz.chkHistory.Checked = False
                                    kv.Key(wiz).Checked = True
                                    Click(wiz.btnMakeTest)
                                End Sub, sDoc)
                    Assert.Equal(kv.Value, Parts(sDoc))
                Next
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub MakeTest_InIchitaroQuestionsThenAnswers()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain("Ichitaro")
            Try
                FillTray(f, "E001G11", "D002G11")
                Dim sDoc As String = Nothing
                Dim msgs = MakeTest(f, Sub(wiz)
                                           ' The Ichitaro user gets the .jtt form of the same
                                           ' template.
                                           Assert.Equal("B5縦-無地.jtt", wiz.lboxSelectFormat.SelectedItem)
                                           wiz.chkHistory.Checked = False
                                           wiz.rdoBetubetu.Checked = True
                                           Click(wiz.btnMakeTest)
                                       End Sub, sDoc)
                Assert.Empty(msgs)
                Assert.Equal("【１】【２】【解答１】【解答２】", Parts(sDoc))
                Dim iAt As Integer = 0
                ' Here the question number stands on its own line, with the code and university on
                ' the next line.
                For Each p As String In {"【１】" & vbLf & "<E001G11> 2004 北海道大学", "石狩平野の農業の特色を論ぜよ。", "【２】" & vbLf & "<D002G11>", "人口移動の要因として正しいものを選べ。",
                                         "【解答１】", "泥炭地を客土で改良し稲作地帯となった。", "【解答２】", "雇用の機会を求める移動が多い。"}
                    Dim i As Integer = sDoc.IndexOf(p, iAt)
                    Assert.True(i >= iAt, "not in order: " & p & vbLf & sDoc)
                    iAt = i
                Next
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub MakeTest_IsRefusedForAnEmptyTrayNoneCheckedOrMoreThanTwenty()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                ' With an empty tray the refusal comes before the wizard, and the callback would
                ' fail the test if the wizard opened. Nothing goes into a temporary for the ByRef
                ' argument.
                Assert.Equal({"作成する問題をテストトレイに追加してください"}, MakeTest(f, Sub(w) Assert.True(False, "opened"), Nothing).ToArray())
                FillTray(f, "E001G11")
                ' Column 0 holds the check, so unchecking the only row leaves none checked.
                Rows(f.dgWel).Rows(0)(0) = False
                Assert.Equal({"チェックが１つもつけられていません"}, MakeTest(f, Sub(w) Assert.True(False, "opened"), Nothing).ToArray())
                ' Adding 21 checked rows beyond the unchecked one gives 21 checked questions, one
                ' over the limit of 20.
                For i As Integer = 1 To 21
                    Rows(f.dgWel).Rows.Add(True, "E001G1" & i)
                Next
                Assert.Equal({"１度にテスト作成できるのは２０までです。"}, MakeTest(f, Sub(w) Assert.True(False, "opened"), Nothing).ToArray())
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

End Class
