'Jet の規則（データベースの代役が Jet と同じ答えを返すこと）
Public Class JetStandInTests

    <Fact>
    Public Sub SearchQuery_GivesEverySampleRecordThroughTheSavedQuery()
        strctMySubject.b2000 = True : strctMySubject.b2001 = True : strctMySubject.b2002 = True
        strctMySubject.b2003 = True : strctMySubject.b2004 = True
        InitSQL()
        Dim dt As DataTable = Query(pb_sSql)
        Assert.Equal(7, dt.Rows.Count)
        Assert.Equal("問題ｺｰﾄﾞ", dt.Columns(1).ColumnName)
        Assert.Equal("E001G11", dt.Rows(0)(1))
        Assert.Equal("北海道大学", dt.Rows(0)(5))
        Assert.Equal("平野", dt.Rows(0)(10))
    End Sub

    <Fact>
    Public Sub TextIsComparedWithANumberAsANumber()
        Assert.Equal(2, Query("SELECT DaimonNo FROM MainIndex WHERE LEFT(MainIndex.Bunrui1,2) = 11").Rows.Count)
        Assert.Equal(1, Query("SELECT DaimonNo FROM MainIndex WHERE MainIndex.Bunrui1 = 110001").Rows.Count)
        Dim dt As DataTable = Query("SELECT DaimonNo FROM MainIndex WHERE RIGHT(LEFT(MainIndex.FileID,6),2) = 27 ORDER BY DaimonNo")
        Assert.Equal({"D001G11", "D001G12", "D002G11"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub BooleansIsNullTrimAndStrAnswerAsInJet()
        Assert.Equal(6, Query("SELECT DaimonNo FROM MainIndex WHERE MainIndex.DocExistCode = " & True).Rows.Count)
        Assert.Equal(4, Query("SELECT DaimonNo FROM MainIndex WHERE (TRIM(MainIndex.MainMemo)='' OR ISNULL(MainIndex.MainMemo))").Rows.Count)
        Assert.Equal(2, Query("SELECT DaimonNo FROM MainIndex WHERE STR(MainIndex.KaihouCode) LIKE '%5%'").Rows.Count)
        Assert.Equal(" 15", Query("SELECT STR(KaihouCode) FROM MainIndex WHERE DaimonNo=?", "E001G12").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub DatesAreRenderedAsJetDoesInThisCulture()
        Execute("DELETE FROM TestLogIndex")
        Execute("INSERT INTO TestLogIndex VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", 1, 1, #6/27/2004 1:02:03 PM#, _
                "D001G10", "2003", "北海道大学", "2/25", "文学部", "1", "", "", "D001G11", "国立", "北海道", "セット1")
        Assert.Equal("2004/06/27", Query("SELECT LEFT(Date,10) FROM TestLogIndex").Rows(0)(0))
        Assert.Equal(#6/27/2004 1:02:03 PM#, Query("SELECT Date FROM TestLogIndex").Rows(0)(0))
        Assert.Equal(1, Query("SELECT TestKey FROM TestLogIndex WHERE LEFT(Date,10)=#" & CStr(#6/27/2004#) & "# AND SetName=?", "セット1").Rows.Count)
        Assert.Equal(0, Query("SELECT TestKey FROM TestLogIndex WHERE LEFT(Date,10)=#2004/06/28#").Rows.Count)
        Execute("DELETE FROM TestLogIndex")
    End Sub

    <Fact>
    Public Sub SavedQueryColumnsStayNamedThroughTheirTables()
        Dim dt As DataTable = Query("SELECT MainIndex.DaimonNo,BunruiIndex.BunruiName,BunruiIndex_1.BunruiName,FileIndex.NyushiInfo " & _
                                    "FROM preView WHERE MainIndex.FileID=10012701 AND MainIndex.DaimonID=2")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("稲作", dt.Rows(0)(1))
        Assert.Equal("気候区分", dt.Rows(0)(2))
        Assert.Equal("2003年度 北海道大学 前期日程", dt.Rows(0)(3))
    End Sub

    <Fact>
    Public Sub AMissingDatabaseFileIsAnError()
        Dim cn As Object = Connection()
        cn.ConnectionString = "Data Source=/nonexistent\\IndexTbl_G.mdb;"
        Assert.ThrowsAny(Of Exception)(Sub() cn.Open())
        Assert.False(IO.File.Exists("/nonexistent/IndexTbl_G.mdb"))
    End Sub

End Class
