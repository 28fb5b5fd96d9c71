'検索 SQL の組み立てと絞り込み履歴
Public Class SearchSqlTests

    Private Sub ChooseYears(ByVal b2003 As Boolean, ByVal b2004 As Boolean, Optional ByVal bOthers As Boolean = False)
        ' Years 2000 to 2002 are always switched together. The value -1 is set as the step index
        ' before InitSQL.
        strctMySubject.b2000 = bOthers
        strctMySubject.b2001 = bOthers
        strctMySubject.b2002 = bOthers
        strctMySubject.b2003 = b2003
        strctMySubject.b2004 = b2004
        pb_iSiborikomiSelectNum = -1
    End Sub

    <Fact>
    Public Sub InitSQL_ChosenYearsAreOredInsideParentheses()
        ChooseYears(True, True)
        InitSQL()
        ' Two chosen years are joined with "or" inside one parenthesis, and the history starts
        ' with this SQL as entry 0.
        Assert.StartsWith("SELECT NULL AS ﾁｪｯｸ,MainIndex.DaimonNo AS 問題ｺｰﾄﾞ,", pb_sSql)
        Assert.Contains(" FROM 検索結果表示用クエリ WHERE ( MainIndex.NendoCode = 2003  or  MainIndex.NendoCode = 2004 ) ORDER BY FileID,DaimonID", pb_sSql)
        Assert.Equal(0, pb_iSqlHistoryNum)
        Assert.Equal(pb_sSql, pb_sSqlHistory(0))
    End Sub

    <Fact>
    Public Sub SearchQuery_GivesEverySampleRecordThroughTheSavedQuery()
        ChooseYears(True, True, True)
        InitSQL()
        ' With every year chosen, the generated SQL runs against the installed sample and returns
        ' all 7 rows.
        Dim dt As DataTable = Query(pb_sSql)
        Assert.Equal(7, dt.Rows.Count)
        Assert.Equal("問題ｺｰﾄﾞ", dt.Columns(1).ColumnName)
        Assert.Equal("E001G11", dt.Rows(0)(1))
        Assert.Equal("北海道大学", dt.Rows(0)(5))
        Assert.Equal("平野", dt.Rows(0)(10))
    End Sub

    <Fact>
    Public Sub InitSQL_AllYearsGiveTheMatchEveryRowCondition()
        ChooseYears(True, True, True)
        InitSQL()
        ' With all years chosen, the year list is replaced by a condition on FileID.
        Assert.Equal("MainIndex.FileID<>0", pb_sWhere)
    End Sub

    <Fact>
    Public Sub MakeJoken_ConditionsAreAndedToThePreviousStep()
        ChooseYears(False, True)
        InitSQL()
        ' Each MakeJoken call is preceded by the index of the step it adds; each condition is
        ' appended to the last with AND, so five calls leave pb_iSqlHistoryNum at 5.
        pb_iSiborikomiSelectNum = 0
        MakeJokenNendo(2004)
        Assert.Equal("( MainIndex.NendoCode = 2004 ) AND RIGHT(LEFT(MainIndex.FileID,6),2) = 26", pb_sWhere)
        pb_iSiborikomiSelectNum = 1
        MakeJokenHensyuUmu(True)
        Assert.EndsWith(" AND MainIndex.DocExistCode = True", pb_sWhere)
        pb_iSiborikomiSelectNum = 2
        MakeJokenMemoUmu(False)
        Assert.EndsWith(" AND (TRIM(MainIndex.MainMemo)='' OR ISNULL(MainIndex.MainMemo))", pb_sWhere)
        pb_iSiborikomiSelectNum = 3
        MakeJokenKaitou(2)
        Assert.EndsWith(" AND STR(MainIndex.KaihouCode) LIKE '%2%'", pb_sWhere)
        pb_iSiborikomiSelectNum = 4
        MakeJokenWord(1, "O'Neil")
        ' The single quote in O'Neil is doubled inside the LIKE patterns.
        Assert.EndsWith("(MainIndex.MainMemo LIKE '%O''Neil%' OR MainIndex.ExtraMemo LIKE '%O''Neil%')", pb_sWhere)
        Assert.Equal(5, pb_iSqlHistoryNum)
    End Sub

    <Fact>
    Public Sub MakeJokenBunrui_CodeEndingIn00MatchesItsFirstTwoDigits()
        Dim dt As New DataTable
        dt.Columns.Add("BunruiCode", GetType(String))
        dt.Rows.Add("010000")
        ChooseYears(True, True)
        InitSQL()
        ' "010000" is matched on the first two digits of each Bunrui column; "010203" is compared
        ' whole.
        MakeJokenBunrui(dt, 2)
        Assert.Contains("(LEFT(MainIndex.Bunrui1,2) = 01 OR LEFT(MainIndex.Bunrui2,2) = 01", pb_sWhere)
        dt.Rows(0)(0) = "010203"
        InitSQL()
        MakeJokenBunrui(dt, 2)
        Assert.Contains("(MainIndex.Bunrui1 = 010203 OR", pb_sWhere)
    End Sub

    <Fact>
    Public Sub History_ReturningToAStepRestoresItsWhereAndDropsLaterSteps()
        Dim lv As New ListView
        ChooseYears(True, True)
        InitSQL()
        Dim sFirstWhere As String = pb_sWhere
        pb_iSiborikomiSelectNum = 0
        MakeJokenKousyu(2)
        pb_iSiborikomiSelectNum = 1
        MakeJokenNanido(3)
        ' Two steps after InitSQL leave history entries 0 to 2.
        Assert.Equal(2, UBound(pb_sSqlHistory))

        pb_iSiborikomiSelectNum = 0
        ' Going back to step 0 restores that entry's SQL and WHERE; Trim is used because the
        ' stored WHERE may carry surrounding spaces.
        ReturnSQL_History(lv)
        Assert.Equal(pb_sSqlHistory(0), pb_sSql)
        Assert.Equal(sFirstWhere, Trim(pb_sWhere))

        ' A new condition added from step 0 drops the later entries and becomes entry 1, so UBound
        ' falls from 2 to 1.
        MakeJokenMemoUmu(True)
        Assert.Equal(1, UBound(pb_sSqlHistory))
        Assert.Equal(sFirstWhere & " AND TRIM(MainIndex.MainMemo)<>''", Trim(pb_sWhere))
    End Sub

End Class
