' Stand-in for the Microsoft Jet 4.0 OLE DB provider and JRO (Mono has no OleDb): only the members the
' program calls. The Jet SQL the program sends is translated and run by SQLite (Mono.Data.Sqlite).
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Implements IDisposable
        Friend Db As SqliteConnection
        Private ReadOnly stPath As String

        Public Sub New(ByVal connectionString As String)
            ' Data Source with backslashes; the password is ignored.
            stPath = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim.Replace("\", "/")
        End Sub

        Public Sub Open()
            ' A missing file throws FileNotFoundException here, where the Jet provider raises an
            ' OleDbException.
            If Not IO.File.Exists(stPath) Then Throw New IO.FileNotFoundException("Could not find file '" & stPath & "'.")
            Db = New SqliteConnection("Data Source=" & stPath)
            Db.Open()
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Dispose()
            Db = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Friend Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Friend Class OleDbCommand
        Implements IDisposable
        Private ReadOnly stSql As String
        Private ReadOnly myConn As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            stSql = cmdText
            myConn = connection
        End Sub

        ' The SQLite command for the translated text, with the `?` values bound in order.
        Friend Function Make() As SqliteCommand
            Dim cmd As SqliteCommand = myConn.Db.CreateCommand()
            cmd.CommandText = JetSql.Translate(stSql)
            For Each v As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter With {.Value = JetSql.Value(v)})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Make()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Implements IDisposable
        Public ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ' Fills the named table (made even for no rows, but, as on Jet, not when the query fails) with
        ' columns typed as Jet types them.
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim dt As DataTable
            Dim rows As New List(Of Object())
            Dim types() As Type
            ' Unlike the ADO.NET adapter, which opens a closed connection for the fill and closes
            ' it again, this needs Open called first, since Make reads the connection's Db.
            Using cmd As SqliteCommand = SelectCommand.Make(), rd As SqliteDataReader = cmd.ExecuteReader()
                dt = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
                ReDim types(rd.FieldCount - 1)
                For i As Integer = 0 To rd.FieldCount - 1
                    types(i) = JetSql.DeclType(rd.GetDataTypeName(i))
                    Dim n As String = rd.GetName(i)
                    If n = "" OrElse dt.Columns.Contains(n) Then n = "Expr" & (1000 + i).ToString.Substring(1)
                    If dt.Columns.Count <= i Then dt.Columns.Add(n)
                Next
                While rd.Read()
                    Dim r(rd.FieldCount - 1) As Object
                    For i As Integer = 0 To rd.FieldCount - 1
                        r(i) = If(rd.IsDBNull(i), DBNull.Value, rd.GetValue(i))
                    Next
                    rows.Add(r)
                End While
            End Using
            For i As Integer = 0 To types.Length - 1
                If types(i) Is Nothing Then types(i) = JetSql.ValueType(rows, i)
                If dt.Rows.Count = 0 AndAlso i < dt.Columns.Count Then dt.Columns(i).DataType = types(i)
            Next
            For Each r As Object() In rows
                For i As Integer = 0 To r.Length - 1
                    If r(i) IsNot DBNull.Value Then r(i) = JetSql.Cast(r(i), types(i))
                Next
                dt.Rows.Add(r)
            Next
            Return rows.Count
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' The translation of the program's Jet SQL into SQLite's.
    Friend Module JetSql
        Private ReadOnly DateLike As New Regex("^\s*(\d{4}[-/]\d{1,2}[-/]\d{1,2}|\d{1,2}[-/]\d{1,2}[-/]\d{4})(\s+\d{1,2}:\d{1,2}(:\d{1,2})?)?\s*$")

        ' A date given as text in any form the program writes, in the one stored form; else Nothing.
        Function CanonDate(ByVal s As String) As String
            If Not DateLike.IsMatch(s) Then Return Nothing
            Dim d As Date
            Dim st As DateTimeStyles = DateTimeStyles.AllowWhiteSpaces
            If Date.TryParse(s, CultureInfo.CurrentCulture, st, d) OrElse Date.TryParse(s, CultureInfo.InvariantCulture, st, d) Then
                Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            End If
            Return Nothing
        End Function

        Function Translate(ByVal sql As String) As String
            Dim sb As New Text.StringBuilder
            ' Quoted text stays as it is (dates in it take the stored form); the rest is translated.
            For Each m As Match In Regex.Matches(sql, "'(?:[^']|'')*'|[^']+|'")
                Dim t As String = m.Value
                If t.Length > 1 AndAlso t.StartsWith("'") AndAlso t.EndsWith("'") Then
                    Dim d As String = CanonDate(t.Substring(1, t.Length - 2))
                    sb.Append(If(d Is Nothing, t, "'" & d & "'"))
                Else
                    t = Regex.Replace(t, "#([^#]*)#", Function(x) "'" & If(CanonDate(x.Groups(1).Value), x.Groups(1).Value.Trim) & "'")
                    t = Regex.Replace(t, "\[([A-Za-z_]\w*)\.([A-Za-z_]\w*)\]", "$1.$2")
                    t = t.Replace("=<", "<=").Replace("=>", ">=")
                    t = Regex.Replace(t, "\b(Month|Day)\s*\(\s*([\w.]+)\s*\)", Function(x) "CAST(strftime('%" & If(x.Groups(1).Value.ToLower = "month", "m", "d") & "', " & x.Groups(2).Value & ") AS INTEGER)", RegexOptions.IgnoreCase)
                    t = Regex.Replace(t, "\bautoincrement\s+primary\s+key", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
                    t = Regex.Replace(t, "\b(char|text)\s*\(\s*\d+\s*\)", "$0 COLLATE NOCASE", RegexOptions.IgnoreCase)
                    t = Regex.Replace(t, "\bMSysObjects\b", "(select name COLLATE NOCASE as name, 0 as Flags, 1 as Type from sqlite_master where type='table') as MSysObjects", RegexOptions.IgnoreCase)
                    sb.Append(t)
                End If
            Next
            Return sb.ToString
        End Function

        ' A `?` value as SQLite stores it: dates in the stored form.
        Function Value(ByVal v As Object) As Object
            If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            If TypeOf v Is String Then Return If(CanonDate(CStr(v)), v)
            If TypeOf v Is Decimal Then Return CDbl(v)
            Return If(v, DBNull.Value)
        End Function

        ' The .NET type Jet gives a column of the declared type; Nothing when it has none.
        Function DeclType(ByVal decl As String) As Type
            decl = If(decl, "").ToUpperInvariant
            If decl.Contains("CHAR") OrElse decl.Contains("TEXT") OrElse decl.Contains("MEMO") Then Return GetType(String)
            If decl.Contains("MONEY") OrElse decl.Contains("CURRENCY") OrElse decl.Contains("DECIMAL") Then Return GetType(Decimal)
            If decl.Contains("DATE") OrElse decl.Contains("TIME") Then Return GetType(Date)
            If decl.Contains("BIT") OrElse decl.Contains("YESNO") OrElse decl.Contains("BOOL") Then Return GetType(Boolean)
            If decl.Contains("REAL") Then Return GetType(Single)
            If decl.Contains("FLOA") OrElse decl.Contains("DOUB") Then Return GetType(Double)
            If decl.Contains("INT") OrElse decl.Contains("LONG") OrElse decl.Contains("COUNTER") Then Return GetType(Integer)
            Return Nothing
        End Function

        ' The type of a computed column, from its values: whole numbers Int32, other numbers Decimal.
        Function ValueType(ByVal rows As List(Of Object()), ByVal i As Integer) As Type
            Dim t As Type = GetType(Integer)
            For Each r As Object() In rows
                If TypeOf r(i) Is String Then Return GetType(String)
                If TypeOf r(i) Is Double OrElse TypeOf r(i) Is Decimal Then t = GetType(Decimal)
                If TypeOf r(i) Is Long AndAlso Math.Abs(CLng(r(i))) > Integer.MaxValue AndAlso t Is GetType(Integer) Then t = GetType(Long)
            Next
            Return t
        End Function

        Function Cast(ByVal v As Object, ByVal t As Type) As Object
            If v.GetType Is t Then Return v
            If t Is GetType(Date) Then Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
            If t Is GetType(Boolean) Then Return CDbl(v) <> 0
            If t Is GetType(Decimal) AndAlso TypeOf v Is Double Then Return CDec(CDbl(v))
            Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        End Function
    End Module
End Namespace

Namespace Global.JRO
    Friend Interface JetEngine
        Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
    End Interface

    ' Compacting copies the database file to the destination, which must not exist yet.
    Friend Class JetEngineClass
        Implements JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String) Implements JetEngine.CompactDatabase
            Dim src As String = Regex.Match(SourceConnection, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Replace("\", "/")
            Dim dst As String = Regex.Match(Destconnection, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Replace("\", "/")
            ' Only Data Source is read from either string, so settings JRO would apply to the new
            ' file, such as a new database password, are dropped.
            System.IO.File.Copy(src, dst)
            Using c As New SqliteConnection("Data Source=" & dst)
                c.Open()
                Using cmd As SqliteCommand = c.CreateCommand()
                    cmd.CommandText = "VACUUM"
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class
End Namespace
