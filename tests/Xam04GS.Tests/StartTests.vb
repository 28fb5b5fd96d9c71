'起動（ジョブ 1）
Public Class StartTests

    <Fact>
    Public Sub Start_ShowsEverySampleRecordAndClosesTheStartUpWindow()
        OnUiThread(Sub()
            Dim f As frmMain = StartMain()
            Try
                Dim ds As DataSet = f.dgResult.DataSource
                ' The row count is taken from the table the grid binds through DataMember, and the
                ' count label must agree with it.
                Assert.Equal(7, ds.Tables(f.dgResult.DataMember).Rows.Count)
                Assert.Equal("7", f.lblMaxRecCount.Text)
                Assert.Equal("Xam2004 地理", f.Text)
                Assert.True(f.Visible)
                Assert.Equal("全レコード", f.lvSiborikomi.Items(0).Text)
                ' The test tray table exists but starts with no rows.
                Assert.Equal(0, CType(f.dgWel.DataSource, DataSet).Tables("t_Wel").Rows.Count)
                Assert.True(f.cmbJKKeitou.Items.Count > 0)
                Assert.True(f.cmbJKKanaGyou.Items.Count > 0)
                Assert.True(f.cmbJKchiiki.Items.Count > 0)
                Assert.True(f.cmbJKDaibunrui.Items.Count > 0)
                ' By the time StartMain returns, the start-up window is no longer open.
                Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(w) TypeOf w Is frmStartUp)
            Finally
                f.Close()
            End Try
        End Sub)
    End Sub

End Class
