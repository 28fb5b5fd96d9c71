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
        Assert.Equal("E001011", dt.Rows(0)(1))
        Assert.Equal("北海道大学", dt.Rows(0)(5))
        Assert.Equal("山地", dt.Rows(0)(10))
    End Sub

End Class
