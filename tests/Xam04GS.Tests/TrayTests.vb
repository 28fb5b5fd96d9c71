'チェックとテストトレイ（ジョブ 10, 11）
Public Class TrayTests

    ''' <summary>
    ''' Column 0 holds the check flag and column 1 the question code, so this returns the codes of
    ''' ticked rows in grid order.
    ''' </summary>
    Private Function Checked(ByVal f As frmMain) As String()
        Return Rows(f.dgResult).Rows.Cast(Of DataRow)().Where(Function(r) CBool(r(0))).Select(Function(r) CStr(r(1))).ToArray()
    End Function

    <Fact>
    Public Sub CheckRows_ByClickAllNoneAndContextMenu()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                ' A down/up pair on column 0 of row 1 (E001G12 in the default order) toggles its
                ' tick, so the second pair below clears it again.
                Mouse(f.dgResult, "MouseDown", 1, 0)
                Mouse(f.dgResult, "MouseUp", 1, 0)
                Assert.Equal({"E001G12"}, Checked(f))
                Mouse(f.dgResult, "MouseDown", 1, 0)
                Mouse(f.dgResult, "MouseUp", 1, 0)
                Assert.Empty(Checked(f))
                Click(f.btnAllChecked)
                Assert.Equal(7, Checked(f).Length)
                Click(f.btnAllUnChecked)
                Assert.Empty(Checked(f))
                ' A right click on row 4 (D002G11) selects that row for the context menu, and
                ' CheckOn then ticks only that row.
                Mouse(f.dgResult, "MouseDown", 4, 3, MouseButtons.Right)
                Click(f.conMenuResult_CheckOn)
                Assert.Equal({"D002G11"}, Checked(f))
                Click(f.conMenuResult_CheckOff)
                Assert.Empty(Checked(f))
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub CheckRows_AYearWithoutADataFolderCannotBeChecked()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                ' With this data folder entry emptied, only the 4 E rows can be ticked, as the
                ' final assertion shows.
                strctMySubject.sDataDir(3) = ""
                Mouse(f.dgResult, "MouseDown", 2, 0)
                Mouse(f.dgResult, "MouseUp", 2, 0)
                ' A click on the 年度 header puts the 2003 rows first.
                Dim r As Rectangle = f.dgResult.GetCellBounds(0, 2)
                ' A point 5 pixels above the first cell falls in the column header, so this sorts
                ' by that column.
                Raise(f.dgResult, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y - 5, 0))
                ' The grid indexer takes (row, column), so this reads the code in the top row.
                Assert.Equal("D001G11", f.dgResult(0, 1))
                Click(f.btnAllChecked)
                Assert.Equal({"E001G11", "E001G12", "E003G11", "E004G11"}, Checked(f))
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub PutInTray_CheckedDoubleClickedAndDroppedRowsOnce_AndMoveAndEmpty()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Click(f.btnAllChecked)
                Dim msgs = Answering(Sub() Click(f.btnPutTray))
                ' Of the 7 ticked rows, the one without an edit is refused and the other 6 enter
                ' the tray in grid order.
                Assert.Equal({"編集なしの問題がふくまれています。これをテストトレイにいれることはできませんでした"}, msgs.ToArray())
                Assert.Equal({"E001G11", "E001G12", "D001G11", "D001G12", "D002G11", "E003G11"}, Codes(f.dgWel))
                Assert.Equal("論述の練習に", Rows(f.dgWel).Rows(0)(9))
                ' Putting the same ticked rows again adds nothing, because codes already in the
                ' tray are not added twice.
                Answering(Sub() Click(f.btnPutTray))
                Assert.Equal(6, Codes(f.dgWel).Length)

                f.dgWel.CurrentRowIndex = 3
                ' Row 3 (D001G12) moves up past D001G11, and the two Down clicks then carry it
                ' from position 2 to position 4.
                Click(f.btnUp)
                Assert.Equal({"E001G11", "E001G12", "D001G12", "D001G11", "D002G11", "E003G11"}, Codes(f.dgWel))
                Click(f.btnDown)
                Click(f.btnDown)
                Assert.Equal({"E001G11", "E001G12", "D001G11", "D002G11", "D001G12", "E003G11"}, Codes(f.dgWel))

                ' Clearing asks for confirmation, and it is answered Yes.
                Answering(Sub() Click(f.btnClearAll), DialogResult.Yes)
                Assert.Empty(Codes(f.dgWel))

                ' Column -1 clicks the row header of row 2 (D001G11), and the second double click
                ' adds no duplicate.
                Mouse(f.dgResult, "MouseDown", 2, -1)
                Raise(f.dgResult, "DoubleClick")
                Mouse(f.dgResult, "MouseDown", 2, -1)
                Raise(f.dgResult, "DoubleClick")
                Assert.Equal({"D001G11"}, Codes(f.dgWel))

                ' The private fields that a drag normally sets on its source are set directly, so
                ' the drop copies row 5 (E003G11) from the result grid.
                SetField(f, "pv_sWhichFrom", "Result")
                SetField(f, "pv_sDropDownRow", "5")
                Assert.True(f.dgWel.AllowDrop)
                Raise(f.dgWel, "DragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "5"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.Equal({"D001G11", "E003G11"}, Codes(f.dgWel))
                f.dgWel.CurrentRowIndex = 1
                Click(f.btnUp)
                Assert.Equal({"E003G11", "D001G11"}, Codes(f.dgWel))
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub PutInTray_AQuestionWithoutEditIsRefused()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                ' Row 6 is the record without an edit, so both the double click and the context
                ' menu are refused.
                Mouse(f.dgResult, "MouseDown", 6, -1)
                Dim msgs = Answering(Sub() Raise(f.dgResult, "DoubleClick"))
                Assert.Equal({"編集なしの問題はテストトレイに入れられません"}, msgs.ToArray())
                Mouse(f.dgResult, "MouseDown", 6, 3, MouseButtons.Right)
                msgs = Answering(Sub() Click(f.conMenuResult_TrayIn))
                Assert.Equal({"編集なしの問題はテストトレイに入れられません"}, msgs.ToArray())
                Assert.Empty(Codes(f.dgWel))
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

End Class
