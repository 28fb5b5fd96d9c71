'インストールされたサンプル（stubs/install.sh）のデータベースを、プログラムに組み込まれた
'System.Data.OleDb（Jet の代役）で読む。フレームワークの同名の型と区別するため遅延バインディングで使う
Public Module Installed

    Private Function JetType(ByVal sName As String) As Type
        ' The type is looked up in the program's own assembly, not in the framework, so the OleDb
        ' classes created below come from there; if the name is absent this returns Nothing and
        ' Activator.CreateInstance fails.
        Return GetType(frmMain).Assembly.GetType("System.Data.OleDb." & sName)
    End Function

    'デスクトップの開く係（stubs/bin/xdg-open）とワープロの代役の書き出し先
    Public ReadOnly OpenerLog As String = "/tmp/xam-opened.log"
    Public ReadOnly DocumentsDir As String = "/tmp/xam-documents"

    ''' <summary>
    ''' The module's constructor runs once, before its first member is used. The root is five
    ''' directories above the test binaries. stubs/bin is put ahead of PATH so that commands the
    ''' program starts resolve there first, and the two variables tell those commands where to log
    ''' and write documents.
    ''' </summary>
    Sub New()
        Dim sRoot As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))
        Environment.SetEnvironmentVariable("PATH", IO.Path.Combine(sRoot, "stubs/bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("XAM_OPENER_LOG", OpenerLog)
        Environment.SetEnvironmentVariable("XAM_DOCUMENTS", DocumentsDir)
    End Sub

    '前回の設定（初期設定済み：Word、プレビュー Normal、全年度）を保存して読み直す
    Public Sub SetUser(Optional ByVal sWpApp As String = "Word")
        ' CreateSubKey opens the key, creating it if it is missing, so the values are overwritten
        ' on every call.
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\LANRILOR\XAM2004\Geography")
        key.SetValue("WpApp", sWpApp)
        key.SetValue("IndexSelect", "Normal")
        key.SetValue("DefaultTemplate", "B5縦-無地.dot")
        key.SetValue("TestOutputInfo", "111111")
        key.SetValue("TestMakeOption", "Auto")
        key.SetValue("TestMakeRecord", "Yes")
        key.SetValue("TestMondaiOrder", "0")
        key.SetValue("UserLevel", "admin")
        For Each sYear As String In {"00", "01", "02", "03", "04"}
            key.SetValue("Select" & sYear, "true")
        Next
        key.Close()
        ' Set_SubjectCode is called only after every value is written and the key closed.
        Set_SubjectCode()
    End Sub

    '設定済みのユーザーで、プログラムと同じく frmMain を作って表示する
    Public Function StartMain(Optional ByVal sWpApp As String = "Word") As frmMain
        SetUser(sWpApp)
        ' The value is reset to -1 before the form is built, as ChooseYears in SearchSqlTests also
        ' does.
        pb_iSiborikomiSelectNum = -1
        Dim f As New frmMain
        f.Show()
        ' DoEvents lets the events queued by Show run before the form is returned.
        Application.DoEvents()
        Return f
    End Function

    Public Function Connection() As Object
        Set_SubjectCode()
        ' This also sets the global pb_sFillName. Each call returns a new connection that is not
        ' yet open.
        pb_sFillName = strctMySubject.sInitInstallDir & "\IndexTbl_G.mdb"
        Return Activator.CreateInstance(JetType("OleDbConnection"), "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";")
    End Function

    ''' <summary>
    ''' Values are added in order, all under the name "p", so they line up with the ? placeholders
    ''' by position. The adapter is late-bound through Object.
    ''' </summary>
    Public Function Query(ByVal sSql As String, ParamArray values() As Object) As DataTable
        Dim ds As New DataSet
        Dim da As Object = Activator.CreateInstance(JetType("OleDbDataAdapter"), sSql, Connection())
        For Each v As Object In values
            da.SelectCommand.Parameters.AddWithValue("p", v)
        Next
        da.Fill(ds, "t")
        Return ds.Tables("t")
    End Function

    Public Function Execute(ByVal sSql As String, ParamArray values() As Object) As Integer
        Dim cn As Object = Connection()
        cn.Open()
        Dim cm As Object = Activator.CreateInstance(JetType("OleDbCommand"), sSql, cn)
        For Each v As Object In values
            cm.Parameters.AddWithValue("p", v)
        Next
        ' Returns the affected-row count from ExecuteNonQuery; the connection opened above is
        ' closed after the command runs.
        Execute = cm.ExecuteNonQuery()
        cn.Close()
    End Function

End Module
