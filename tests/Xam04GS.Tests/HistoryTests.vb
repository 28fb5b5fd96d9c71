Imports System.IO

'テストの履歴：ツリーと CSV（ジョブ 14, 15）
Public Class HistoryTests

    '履歴に一つのテスト（セット）を、プログラムの AddTestLogIndex で記録する
    Private Sub Record(ByVal iID As Integer, ByVal dDate As Date, ByVal sSetName As String, ParamArray codes() As String)
        For Each c As String In codes
            ' TestKey is iID * 10 plus the code's position in codes, so Record(1, …, "D001G11",
            ' "E001G12") gives keys 10 and 11, and Record(2, …, "E003G11") gives 20. Codes
            ' starting with D get year 2003 and all others 2004. MondaiNo is the text from the
            ' seventh character on, so "E001G12" gives 2. Array.IndexOf finds the first match, so
            ' a code repeated in one call would reuse the first key.
            Dim h As New HISTORYINDEX With {.iTestKey = iID * 10 + Array.IndexOf(codes, c), .iTestID = iID, .dateDate = dDate,
                .sFileNo = c, .sNendoCode = If(c.StartsWith("D"), "2003", "2004"), .sDaigakumei = "大学" & c, .sNitteiHoushiki = "2/25",
                .sGakubuGakka = "文学部", .sMondaiNo = CInt(c.Substring(6)), .sFindItems = " ", .sMemo = " ", .sDaimonNo = c,
                .sKousyuName = "国立", .sPrefName = "北海道", .sSetName = sSetName}
            ' AddTestLogIndex returns a string, and the test treats any non-empty result as a
            ' failure.
            Assert.Equal("", AddTestLogIndex(h, ""))
        Next
    End Sub

    ''' <summary>
    ''' Renders three levels of the tree (date, set, question) as one line, for example
    ''' "2004/06/27{1[D001G11,E001G12],2[E003G11]}". Question labels are cut to their first 7
    ''' characters, so a shorter label makes Substring throw, and any level below the third is
    ''' ignored.
    ''' </summary>
    Private Function Tree(ByVal tv As TreeView) As String
        Return String.Join(";", tv.Nodes.Cast(Of TreeNode).Select(Function(d) d.Text & "{" & String.Join(",", d.Nodes.Cast(Of TreeNode).Select(Function(s) s.Text & "[" & String.Join(",", s.Nodes.Cast(Of TreeNode).Select(Function(q) q.Text.Substring(0, 7))) & "]")) & "}"))
    End Function

    'メニューの名前変更で編集を始め、名前を打って確定する
    Private Sub Rename(ByVal f As frmMain, ByVal node As TreeNode, ByVal sName As String)
        ' The rename starts from the tree's context-menu item, so the node must already be
        ' selected (the caller sends MouseDown on it first), and the edit box is taken to be the
        ' first TextBox the tree view holds while a label is being edited.
        Click(f.conMenuTrVw_NameChg)
        f.tvHistory.Controls.OfType(Of TextBox)().First().Text = sName
        ' EndEdit(False) commits the typed label rather than cancelling it, and DoEvents then lets
        ' the events it raises run before the caller checks the database.
        node.EndEdit(False)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub HistoryTree_RenameRefuseDeleteAndPutBackInTheTray()
        OnUiThread(Sub()
            ' The history table is emptied first so the tree holds only the rows recorded here.
            Execute("DELETE FROM TestLogIndex")
            Record(1, #6/27/2004 10:00:00 AM#, "1", "D001G11", "E001G12")
            Record(2, #6/27/2004 10:00:00 AM#, "2", "E003G11")
            Dim f As frmMain = StartMain()
            Try
                ' Both sets share one date, so they appear as two set nodes under a single date
                ' node.
                Assert.Equal("2004/06/27{1[D001G11,E001G12],2[E003G11]}", Tree(f.tvHistory))
                f.tvHistory.ExpandAll()
                Dim setNode As TreeNode = f.tvHistory.Nodes(0).Nodes(0)
                Mouse(f.tvHistory, "MouseDown", setNode)
                Rename(f, setNode, "期末")
                ' Renaming the set node changes the SetName of both of its rows, D001G11 and
                ' E001G12.
                Assert.Equal(2, Query("SELECT TestKey FROM TestLogIndex WHERE SetName=?", "期末").Rows.Count)

                Dim other As TreeNode = f.tvHistory.Nodes(0).Nodes(1)
                Mouse(f.tvHistory, "MouseDown", other)
                ' A second set on the same date may not take a name already in use; the refusal
                ' message is the only one shown, and set "2" keeps its row.
                Dim msgs = Answering(Sub() Rename(f, other, "期末"))
                Assert.Equal({"同日、同名の名前がすでに登録されています。"}, msgs.ToArray())
                Assert.Equal(1, Query("SELECT TestKey FROM TestLogIndex WHERE SetName=?", "2").Rows.Count)

                f.tvHistory.ExpandAll()
                Mouse(f.tvHistory, "MouseDown", f.tvHistory.Nodes(0).Nodes(0))
                ' Putting the set into the tray fills dgWel with its questions in recorded order.
                Click(f.conMenuTrVw_Kakunou)
                Assert.Equal({"D001G11", "E001G12"}, Codes(f.dgWel))
                Assert.Equal("山地", Rows(f.dgWel).Rows(0)(11))

                f.tvHistory.ExpandAll()
                ' The third-level node at index 1 under set 期末 is question E001G12; only that row
                ' is deleted.
                Mouse(f.tvHistory, "MouseDown", f.tvHistory.Nodes(0).Nodes(0).Nodes(1))
                Answering(Sub() Click(f.conMenuTrVw_DeleteNode), DialogResult.Yes)
                Assert.Equal({"D001G11", "E003G11"}, Query("SELECT DaimonNo FROM TestLogIndex ORDER BY DaimonNo").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
                ' A deleted set leaves its date and the sets after it in the tree.
                f.tvHistory.ExpandAll()
                ' Deleting the set node at index 0 removes 期末 but keeps the date node and set 2.
                Mouse(f.tvHistory, "MouseDown", f.tvHistory.Nodes(0).Nodes(0))
                Answering(Sub() Click(f.conMenuTrVw_DeleteNode), DialogResult.Yes)
                Assert.Equal("2004/06/27{2[E003G11]}", Tree(f.tvHistory))
                f.tvHistory.ExpandAll()
                ' Deleting the date node removes every remaining row of that date and leaves the
                ' tree empty.
                Mouse(f.tvHistory, "MouseDown", f.tvHistory.Nodes(0))
                Answering(Sub() Click(f.conMenuTrVw_DeleteNode), DialogResult.Yes)
                Assert.Equal(0, Query("SELECT DaimonNo FROM TestLogIndex").Rows.Count)
                Assert.Equal(0, f.tvHistory.Nodes.Count)
            Finally
                f.Close()
                ' Clearing the table again keeps these rows out of other tests that read
                ' TestLogIndex.
                Execute("DELETE FROM TestLogIndex")
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub HistoryCsv_ExportReadBackByImportGivesTheSameTree()
        OnUiThread(Sub()
            Execute("DELETE FROM TestLogIndex")
            ' The two sets are recorded on different dates so that the tree has two date nodes.
            Record(1, #6/27/2004 10:00:00 AM#, "期末", "D001G11", "E001G12")
            Record(2, #6/28/2004 9:00:00 AM#, "2", "E003G11")
            Dim sCsv As String = "/tmp/xam-history.csv"
            ' Any old file is removed so that the line count below reflects only this export.
            If File.Exists(sCsv) Then File.Delete(sCsv)
            Dim f As frmMain = StartMain()
            Try
                Dim sBefore As String = Tree(f.tvHistory)
                f.SaveFileDialog1.FileName = sCsv
                Answering(Sub() Click(f.MenuTHistoryExp))
                ' Three rows were recorded, and the file holds four lines.
                Assert.Equal(4, File.ReadAllLines(sCsv).Length)
                ' With the table emptied, the tree after import can only come from what the file
                ' gave back.
                Execute("DELETE FROM TestLogIndex")
                f.OpenFileDialog1.FileName = sCsv
                Dim msgs = Answering(Sub() Click(f.MenuTHistoryInp))
                Assert.Equal(sBefore, Tree(f.tvHistory))
                ' The later date, 2004/06/28, comes first in the tree.
                Assert.Equal("2004/06/28{2[E003G11]};2004/06/27{期末[D001G11,E001G12]}", sBefore)
            Finally
                f.Close()
                Execute("DELETE FROM TestLogIndex")
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub HistoryCsv_Reads2003LayoutAndWarnsOfAnotherSubject()
        OnUiThread(Sub()
            Execute("DELETE FROM TestLogIndex")
            Dim sCsv As String = "/tmp/xam-history-2003.csv"
            ' The file uses the 11-column layout with no set-name column. It has two rows under
            ' the same test ID, with codes D001G10 and D001M10.
            File.WriteAllLines(sCsv, {"ﾃｷｽﾄｷｰ,ﾃｽﾄID,作成日時,FileNo,年度,大学,日程・方式,学部・学科,問,検索条件,メモ",
                                      "1,1,2003/11/03 10:00:00,""D001G10"",""2003"",""北海道大学"",""2/25"",""文学部"",2,"" "","" """,
                                      "2,1,2003/11/03 10:00:00,""D001M10"",""2003"",""北海道大学"",""2/25"",""文学部"",1,"" "","" """}, Text.Encoding.UTF8)
            Dim f As frmMain = StartMain()
            Try
                f.OpenFileDialog1.FileName = sCsv
                Dim msgs = Answering(Sub() Click(f.MenuTHistoryInp))
                Assert.Equal({"科目が異なる履歴データです。"}, msgs.ToArray())
                ' Only one of the two file rows is stored. The test expects DaimonNo D001G12, set
                ' name "1" and the date from the file.
                Dim log = Query("SELECT DaimonNo,SetName,LEFT(Date,10) FROM TestLogIndex")
                Assert.Equal(1, log.Rows.Count)
                Assert.Equal("D001G12", log.Rows(0)(0))
                Assert.Equal("1", log.Rows(0)(1))
                Assert.Equal("2003/11/03", log.Rows(0)(2))
            Finally
                f.Close()
                Execute("DELETE FROM TestLogIndex")
            End Try
        End Sub)
    End Sub

End Class
