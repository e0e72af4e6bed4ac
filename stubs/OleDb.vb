' A stand-in for System.Data.OleDb (the Microsoft Jet 4.0 provider) on this machine: Mono has
' only a shell of OleDb and there is no Jet engine on Linux. Declared under the framework's
' namespace, these classes are taken ahead of Mono's, so the program's code binds to them as it
' is. The work goes to SQLite through Mono.Data.Sqlite: the file that the connection string
' names is an SQLite database (schema in src/POSDATA.sql). Only the members the program calls are
' here, and only the Jet SQL it sends is translated (JetSql below).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection  ' open between Open and Close only

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Sqlite = OpenSqlite()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        ' Opens a new SQLite connection on the file named by "Data source=" (relative to the
        ' working folder, "\" taken as "/"). As with Jet, a missing file is an error.
        Friend Function OpenSqlite() As SqliteConnection
            Dim path As String = ""
            For Each part As String In (If(ConnectionString, "")).Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso String.Compare(kv(0).Trim, "Data Source", True) = 0 Then path = kv(1).Trim
            Next
            path = path.Replace("\", "/")
            If path = "" Then Throw New Exception("No database file is named in the connection string.")
            If Not IO.File.Exists(path) Then Throw New Exception("Could not find file '" & IO.Path.GetFullPath(path) & "'.")
            Dim cn As New SqliteConnection("Data Source=" & IO.Path.GetFullPath(path))
            cn.Open()
            Return cn
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    ' Parameters bind by position to the "?" marks of the command text, in the order added.
    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Items.Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Like OleDb, needs an opened connection. Returns the number of rows affected.
        Public Function ExecuteNonQuery() As Integer
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then
                Throw New InvalidOperationException("ExecuteNonQuery requires an open connection.")
            End If
            Using cmd As SqliteCommand = MakeSqlite(Connection.Sqlite)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Friend Function MakeSqlite(ByVal cn As SqliteConnection) As SqliteCommand
            Dim cmd As New SqliteCommand(JetSql.Translate(CommandText), cn)
            For Each p As OleDbParameter In Parameters.Items
                cmd.Parameters.Add(New SqliteParameter With {.Value = If(p.Value, DBNull.Value)})
            Next
            Return cmd
        End Function
    End Class

    ' Each Fill and Update opens the database file and closes it again, so the file is never
    ' held between calls (the program copies it while running).
    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand
        Friend HasBuilder As Boolean

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        ' Standard DataAdapter behaviour: typed columns even for no rows, merge by column name
        ' into an existing table, and a statement without rows (UPDATE, INSERT, ALTER) just runs.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Run(Function(da) da.Fill(dataTable))
        End Function

        ' With an OleDbCommandBuilder attached, Added/Modified/Deleted rows become INSERT/UPDATE/
        ' DELETE on the SELECT's table, by its primary key only, with the ids the rows carry.
        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Run(Function(da)
                           If Not HasBuilder Then Return da.Update(dataTable)
                           Using cb As New SqliteCommandBuilder(da)
                               cb.ConflictOption = ConflictOption.OverwriteChanges
                               Return da.Update(dataTable)
                           End Using
                       End Function)
        End Function

        Private Function Run(ByVal work As Func(Of SqliteDataAdapter, Integer)) As Integer
            Using cn As SqliteConnection = SelectCommand.Connection.OpenSqlite(),
                  cmd As SqliteCommand = SelectCommand.MakeSqlite(cn),
                  da As New SqliteDataAdapter(cmd)
                Return work(da)
            End Using
        End Function
    End Class

    ' Only marks the adapter; the commands are made at Update time, when the adapter's text and
    ' connection are known (frmSETTINGS builds it before setting them).
    Public Class OleDbCommandBuilder
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            adapter.HasBuilder = True
        End Sub
    End Class

    ' Rewrites the Jet SQL that the program sends into SQLite's. Not a general Jet translator.
    Friend NotInheritable Class JetSql
        ' A US date, maybe with a time: 6/5/2024, 06/05/2024 15:04:05, 6/5/2024 3:04:05 PM
        Private Const UsDate As String = "\d{1,2}/\d{1,2}/\d{4}(?:\s+\d{1,2}:\d{2}(?::\d{2})?(?:\s*[AaPp][Mm])?)?"
        Private Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        Private Shared ReadOnly Mark As String = ChrW(1)

        Friend Shared Function Translate(ByVal sql As String) As String
            ' Set the '...' literals aside so nothing below looks inside them. A literal that is a
            ' US date becomes the text Mono.Data.Sqlite stores for a DateTime (Jet converts it by
            ' the column's type), so date ranges and ORDER BY compare like with like.
            Dim literals As New List(Of String)
            Dim keep As Func(Of String, String) = Function(lit)
                                                      literals.Add(lit)
                                                      Return Mark & (literals.Count - 1) & Mark
                                                  End Function
            Dim s As String = Regex.Replace(If(sql, ""), "'(?:[^']|'')*'", Function(m)
                                                                               Dim body As String = m.Value.Substring(1, m.Length - 2)
                                                                               Return keep(If(Regex.IsMatch(body, "^" & UsDate & "$"), Canonical(body), m.Value))
                                                                           End Function)
            ' #6/5/2024# date literals
            s = Regex.Replace(s, "#(" & UsDate & ")#", Function(m) keep(Canonical(m.Groups(1).Value)))
            ' SELECT TOP n ... -> SELECT ... LIMIT n
            Dim top As Match = Regex.Match(s, "^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s+(\d+)\s+", Opts)
            If top.Success Then s = top.Groups(1).Value & s.Substring(top.Length) & " LIMIT " & top.Groups(2).Value
            ' Mid( -> substr(
            s = Regex.Replace(s, "\bMid\s*\(", "substr(", Opts)
            ' "/" always divides as real numbers in Jet
            s = s.Replace("/", "*1.0/")
            ' SUM always real, as Jet's Currency sum keeps its type: SQLite's is an integer when every
            ' value is whole, and a later fractional sum filled into that DataTable column is cut.
            s = Regex.Replace(s, "\bSUM\s*\(", "1.0*SUM(", Opts)
            ' An alias used later in its own SELECT list, in each half of a UNION
            Dim parts() As String = Regex.Split(s, "(\bUNION\s+(?:ALL\s+)?)", Opts)
            For i As Integer = 0 To parts.Length - 1 Step 2
                parts(i) = InlineAliases(parts(i))
            Next
            s = String.Join("", parts)
            Return Regex.Replace(s, Mark & "(\d+)" & Mark, Function(m) literals(CInt(m.Groups(1).Value)))
        End Function

        Private Shared Function Canonical(ByVal usText As String) As String
            Dim d As DateTime = DateTime.Parse(usText, CultureInfo.GetCultureInfo("en-US"))
            Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF", CultureInfo.InvariantCulture) & "'"
        End Function

        ' In "SELECT a AS X, (b * X) AS Y FROM ..." Jet takes X as the alias, even where a table
        ' has a column X; SQLite does not. Put the aliased expression in place of the later uses.
        Private Shared Function InlineAliases(ByVal part As String) As String
            Dim sel As Match = Regex.Match(part, "^\s*SELECT\s", Opts)
            If Not sel.Success Then Return part
            Dim fromAt As Integer = -1
            For Each f As Match In Regex.Matches(part, "\bFROM\b", Opts)
                Dim before As String = part.Substring(0, f.Index)
                If before.Split("("c).Length = before.Split(")"c).Length Then fromAt = f.Index : Exit For
            Next
            If fromAt < 0 Then Return part
            ' the SELECT list, cut at the commas outside parentheses
            Dim items As New List(Of String)
            Dim depth As Integer = 0, start As Integer = sel.Length
            For i As Integer = sel.Length To fromAt - 1
                If part(i) = "("c Then depth += 1
                If part(i) = ")"c Then depth -= 1
                If part(i) = ","c AndAlso depth = 0 Then items.Add(part.Substring(start, i - start)) : start = i + 1
            Next
            items.Add(part.Substring(start, fromAt - start))
            Dim aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To items.Count - 1
                Dim a As Match = Regex.Match(items(i), "^(.*)\s+AS\s+(\w+)\s*$", Opts)
                Dim expr As String = If(a.Success, a.Groups(1).Value, items(i))
                For Each kv As KeyValuePair(Of String, String) In aliases
                    expr = Regex.Replace(expr, "(?<![.\w])" & kv.Key & "(?!\w)", Function(m) "(" & kv.Value & ")", Opts)
                Next
                If a.Success Then
                    aliases(a.Groups(2).Value) = expr
                    items(i) = expr & items(i).Substring(a.Groups(1).Length)
                Else
                    items(i) = expr
                End If
            Next
            Return part.Substring(0, sel.Length) & String.Join(",", items) & part.Substring(fromAt)
        End Function
    End Class

End Namespace
