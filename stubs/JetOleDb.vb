' STAND-IN for the Jet database engine (Microsoft.Jet.OLEDB.4.0), which is not to be had here.
' Mono's own System.Data.OleDb is not implemented, so these classes take its full names and are
' compiled into the program in its place. Each statement that the program sends in Jet's SQL is
' rewritten into SQLite's and handed on to Mono.Data.Sqlite, against the database file that the
' connection string's Data Source names (a SQLite file built from src/IndexTbl_G.sql). The
' password is ignored. Only the members that the program calls are here.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Date] = 7
        VarWChar = 202
    End Enum

    Public Class OleDbParameter
        Public ParameterName As String
        Public OleDbType As OleDbType
        Public Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Overloads Function Add(ByVal sName As String, ByVal oType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = sName, .OleDbType = oType}
            Add(p)
            Return p
        End Function

        ''' <summary>
        ''' The type is always VarWChar here, whatever the value is; the real
        ''' OleDbParameterCollection infers OleDbType from the value's .NET type, such as Integer or
        ''' Date.
        ''' </summary>
        Public Function AddWithValue(ByVal sName As String, ByVal oValue As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = sName, .OleDbType = OleDbType.VarWChar, .Value = oValue}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbConnection
        Private Shared bFunctionsRegistered As Boolean = False
        Private cn As SqliteConnection
        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal sConnectionString As String)
            ConnectionString = sConnectionString
        End Sub

        'Data Source= の値（\ はフォルダの区切り）
        Friend ReadOnly Property DataSource As String
            Get
                Dim m As Match = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
                Return m.Groups(1).Value.Replace("\", "/")
            End Get
        End Property

        Friend ReadOnly Property IsOpen As Boolean
            Get
                Return cn IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            If cn IsNot Nothing Then Exit Sub
            If Not IO.File.Exists(DataSource) Then
                ' A missing database file throws InvalidOperationException in this stub; the real
                ' OleDbConnection raises an OleDbException when Jet cannot find the file.
                Throw New InvalidOperationException("ファイル '" & DataSource & "' が見つかりません。")
            End If
            If Not bFunctionsRegistered Then
                For Each t As Type In GetType(JetFunctions).GetNestedTypes()
                    SqliteFunction.RegisterFunction(t)
                Next
                bFunctionsRegistered = True
            End If
            cn = New SqliteConnection("Data Source=" & DataSource & ";Version=3;")
            cn.Open()
        End Sub

        Public Sub Close()
            If cn Is Nothing Then Exit Sub
            cn.Close()
            cn.Dispose()
            cn = Nothing
        End Sub

        'Jet の SQL を SQLite のコマンドにする
        Friend Function CreateCommand(ByVal sSql As String, ByVal params As OleDbParameterCollection) As SqliteCommand
            ' With a closed connection, cn is Nothing, so this fails with NullReferenceException;
            ' the real OleDbCommand throws InvalidOperationException when its connection is not
            ' open.
            Dim cmd As SqliteCommand = cn.CreateCommand()
            cmd.CommandText = JetSql.Translate(sSql, AddressOf ViewJoin)
            For Each p As OleDbParameter In params
                cmd.Parameters.Add(New SqliteParameter() With {.Value = JetSql.ToSqliteValue(p.Value)})
            Next
            Return cmd
        End Function

        '保存されたクエリ（ビュー）の FROM 句。ビューでなければ Nothing
        Private Function ViewJoin(ByVal sName As String) As String
            Using cmd As SqliteCommand = cn.CreateCommand()
                cmd.CommandText = "SELECT sql FROM sqlite_master WHERE type='view' AND name=?"
                cmd.Parameters.Add(New SqliteParameter() With {.Value = sName})
                Dim o As Object = cmd.ExecuteScalar()
                If o Is Nothing OrElse IsDBNull(o) Then Return Nothing
                Dim sView As String = CStr(o)
                Return sView.Substring(Regex.Match(sView, "\bFROM\b", RegexOptions.IgnoreCase).Index + 4).Trim().TrimEnd(";"c)
            End Using
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal sSql As String, ByVal conn As OleDbConnection)
            CommandText = sSql
            Connection = conn
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Connection.CreateCommand(CommandText, Parameters)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal sSql As String, ByVal conn As OleDbConnection)
            SelectCommand = New OleDbCommand(sSql, conn)
        End Sub

        '結果を DataSet の指定した名前のテーブルに追加する（閉じた接続は開いて閉じる）
        Public Function Fill(ByVal ds As DataSet, ByVal sTable As String) As Integer
            Dim conn As OleDbConnection = SelectCommand.Connection
            Dim bOpened As Boolean = Not conn.IsOpen
            Dim iRows As Integer = 0
            If bOpened Then conn.Open()
            Try
                Using cmd As SqliteCommand = conn.CreateCommand(SelectCommand.CommandText, SelectCommand.Parameters)
                    Using rdr As SqliteDataReader = cmd.ExecuteReader()
                        Dim dt As DataTable = ds.Tables(sTable)
                        If dt Is Nothing Then dt = ds.Tables.Add(sTable)
                        ' Columns are created only when the table has none, and each row is then
                        ' added by position; the real OleDbDataAdapter matches result columns to
                        ' the table's existing columns by name and adds any that are missing.
                        If dt.Columns.Count = 0 Then
                            For i As Integer = 0 To rdr.FieldCount - 1
                                Dim sName As String = rdr.GetName(i)
                                Dim k As Integer = 1
                                While dt.Columns.Contains(sName)
                                    sName = rdr.GetName(i) & k
                                    k += 1
                                End While
                                dt.Columns.Add(sName, JetSql.FieldType(rdr, i))
                            Next
                        End If
                        Dim values(rdr.FieldCount - 1) As Object
                        While rdr.Read()
                            For i As Integer = 0 To rdr.FieldCount - 1
                                values(i) = rdr.GetValue(i)
                            Next
                            dt.Rows.Add(values)
                            iRows += 1
                        End While
                    End Using
                End Using
            Finally
                If bOpened Then conn.Close()
            End Try
            Return iRows
        End Function
    End Class

    'Jet の SQL を SQLite の SQL に書き換える
    Friend Module JetSql
        Private ReadOnly reDateTimeText As New Regex("^\d{4}/\d{1,2}/\d{1,2} \d{1,2}:\d{2}(:\d{2})?$")
        Friend Const IsoDateTime As String = "yyyy-MM-dd HH:mm:ss"

        Friend Function Translate(ByVal sSql As String, ByVal viewJoin As Func(Of String, String)) As String
            ' 文字列リテラルを退避してから書き換える
            Dim literals As New List(Of String)
            Dim s As String = Regex.Replace(sSql, "'(?:[^']|'')*'", Function(m)
                                                                     literals.Add(m.Value)
                                                                     Return ChrW(1) & (literals.Count - 1) & ChrW(1)
                                                                 End Function)
            ' #日付# は Jet が日付を文字にしたときと同じ形の文字列に
            s = Regex.Replace(s, "#([^#]+)#", Function(m) "'" & CStr(CDate(m.Groups(1).Value)) & "'")
            s = Regex.Replace(s, "\bTrue\b", "1", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bFalse\b", "0", RegexOptions.IgnoreCase)
            ' LEFT / RIGHT は SQLite のキーワード、ISNULL は演算子なので別名の関数で受ける
            s = Regex.Replace(s, "\b(LEFT|RIGHT|ISNULL)\s*\(", "JET$1(", RegexOptions.IgnoreCase)
            s = WrapNumericComparisons(s)
            ' 保存されたクエリを結合のまま展開する（列はテーブル名で修飾されたまま使える）
            s = Regex.Replace(s, "\bFROM\s+([^\s,();]+)", Function(m)
                                                             Dim sJoin As String = viewJoin(m.Groups(1).Value)
                                                             If sJoin Is Nothing Then Return m.Value
                                                             Return "FROM " & sJoin
                                                         End Function, RegexOptions.IgnoreCase)
            Return Regex.Replace(s, ChrW(1) & "(\d+)" & ChrW(1), Function(m) RestoreLiteral(literals(CInt(m.Groups(1).Value))))
        End Function

        ' 日時の文字列リテラルは Jet が日付型に入れるときのように日時として保存する
        Private Function RestoreLiteral(ByVal sLiteral As String) As String
            Dim sText As String = sLiteral.Substring(1, sLiteral.Length - 2)
            If reDateTimeText.IsMatch(sText) Then
                Return "'" & CDate(sText).ToString(IsoDateTime, CultureInfo.InvariantCulture) & "'"
            End If
            Return sLiteral
        End Function

        ' Jet は文字列と数値を数値として比べる：「式 = 数値」の左辺を JETNUM() で包む
        Private Function WrapNumericComparisons(ByVal s As String) As String
            Dim re As New Regex("(<>|<=|>=|=|<|>)\s*-?\d+(\.\d+)?(?![\w.])")
            Dim m As Match = re.Match(s)
            While m.Success
                Dim iEnd As Integer = m.Index
                While iEnd > 0 AndAlso s(iEnd - 1) = " "c
                    iEnd -= 1
                End While
                Dim iStart As Integer = iEnd
                If iStart > 0 AndAlso s(iStart - 1) = ")"c Then
                    Dim iDepth As Integer = 0
                    Do
                        iStart -= 1
                        If s(iStart) = ")"c Then iDepth += 1
                        If s(iStart) = "("c Then iDepth -= 1
                    Loop Until iDepth = 0 OrElse iStart = 0
                End If
                While iStart > 0 AndAlso (Char.IsLetterOrDigit(s(iStart - 1)) OrElse s(iStart - 1) = "_"c OrElse s(iStart - 1) = "."c)
                    iStart -= 1
                End While
                Dim sLeft As String = s.Substring(iStart, iEnd - iStart)
                If sLeft <> "" AndAlso Not IsNumeric(sLeft) Then
                    s = s.Substring(0, iStart) & "JETNUM(" & sLeft & ")" & s.Substring(iEnd)
                    m = re.Match(s, m.Index + m.Length + 8)
                Else
                    m = m.NextMatch()
                End If
            End While
            Return s
        End Function

        Friend Function ToSqliteValue(ByVal o As Object) As Object
            If TypeOf o Is Date Then Return CDate(o).ToString(IsoDateTime, CultureInfo.InvariantCulture)
            If TypeOf o Is Boolean Then Return If(CBool(o), 1, 0)
            If o Is Nothing Then Return DBNull.Value
            Return o
        End Function

        Friend Function FieldType(ByVal rdr As SqliteDataReader, ByVal i As Integer) As Type
            Try
                Dim t As Type = rdr.GetFieldType(i)
                If t IsNot Nothing Then Return t
            Catch
            End Try
            Return GetType(Object)
        End Function
    End Module

    'Jet の関数（SQLite に登録する）
    Public Class JetFunctions

        Private Shared Function JetText(ByVal o As Object) As String
            Dim s As String = Convert.ToString(o, CultureInfo.InvariantCulture)
            Dim d As Date
            ' 日時は Jet と同じくこの地域の形の文字列になる（2004/06/27 …）
            If Date.TryParseExact(s, IsoDateTime, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return CStr(d)
            Return s
        End Function

        <SqliteFunction(Name:="JETLEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Public Class JetLeft
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                If IsDBNull(args(0)) Then Return DBNull.Value
                Return Strings.Left(JetText(args(0)), CInt(args(1)))
            End Function
        End Class

        <SqliteFunction(Name:="JETRIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Public Class JetRight
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                If IsDBNull(args(0)) Then Return DBNull.Value
                Return Strings.Right(JetText(args(0)), CInt(args(1)))
            End Function
        End Class

        <SqliteFunction(Name:="JETISNULL", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class JetIsNull
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return If(IsDBNull(args(0)), 1, 0)
            End Function
        End Class

        ' Str(): 数値を文字にし、正の数には先頭に空白を付ける
        <SqliteFunction(Name:="STR", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class JetStr
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                If IsDBNull(args(0)) Then Return DBNull.Value
                Return Conversion.Str(args(0))
            End Function
        End Class

        ' 数字だけの文字列は数値として比べる
        <SqliteFunction(Name:="JETNUM", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class JetNum
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim d As Double
                If TypeOf args(0) Is String AndAlso Double.TryParse(CStr(args(0)), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
                Return args(0)
            End Function
        End Class
    End Class

End Namespace
