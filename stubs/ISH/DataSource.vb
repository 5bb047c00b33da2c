' Stand-in for the host's data source (ISH.XMLStructure.ISHDataSource), which runs T-SQL on SQL Server.
' This replacement runs the plug-in's T-SQL, as it is written, on a SQLite file through Mono.Data.Sqlite:
' before each command runs, Translate makes SQLite take the T-SQL parts that the plug-in uses.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ISH.XMLStructure

    Public Class ISHDataSource
        Private ReadOnly m_Connection As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(SqlLen))
            SqliteFunction.RegisterFunction(GetType(SqlConvert))
            SqliteFunction.RegisterFunction(GetType(SqlAdd))
        End Sub

        ''' <summary>
        ''' Opens the SQLite file at Path; the schema TORTERIO_DOX is a second file beside it
        ''' (inventar.db gives inventar.dox.db), attached under that name.
        ''' </summary>
        Public Sub New(ByVal Path As String)
            m_Connection = New SqliteConnection("Data Source=" & Path)
            m_Connection.Open()
            Using cmd As New SqliteCommand("ATTACH DATABASE @file AS torterio_dox", m_Connection)
                cmd.Parameters.AddWithValue("@file", IO.Path.ChangeExtension(Path, ".dox.db"))
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public ReadOnly Property Connection As DbConnection
            Get
                Return m_Connection
            End Get
        End Property

        Public Function RunQuery(ByVal Sql As String, ByVal ParamArray Params() As DbParameter) As DataTable
            Dim dt As New DataTable
            Using cmd As DbCommand = CreateCommand(Sql, Params), adapter As New SqliteDataAdapter(cmd)
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        Public Function ExcecuteNonQuery(ByVal Sql As String, ByVal ParamArray Params() As DbParameter) As Integer
            Using cmd As DbCommand = CreateCommand(Sql, Params)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>The first column of the first row; Nothing where there is no row or the value is NULL.</summary>
        Public Function GetValue(ByVal Sql As String, ByVal ParamArray Params() As DbParameter) As Object
            Using cmd As DbCommand = CreateCommand(Sql, Params)
                Dim v As Object = cmd.ExecuteScalar()
                If IsDBNull(v) Then Return Nothing
                Return v
            End Using
        End Function

        Public Function GetNewParameter(ByVal Name As String, ByVal Value As Object) As DbParameter
            Return New SqliteParameter(Name, If(Value, DBNull.Value))
        End Function

        Private Function CreateCommand(ByVal Sql As String, ByVal Params() As DbParameter) As DbCommand
            Dim cmd As New SqliteCommand(Translate(Sql), m_Connection)
            If Params IsNot Nothing Then cmd.Parameters.AddRange(Params)
            Return cmd
        End Function

#Region "T-SQL to SQLite"

        Private Shared ReadOnly TokenPattern As New Regex("N?'(?:[^']|'')*'|\[[^\]]*\]|[\w.@]+|\s+|.", RegexOptions.Singleline)

        ''' <summary>
        ''' Rewrites the T-SQL that the plug-in writes into SQLite: N'…' literals, INSERT without INTO,
        ''' INSERT … (SELECT …), CONVERT(type, value[, style]), ISNULL(a, b), and + that may join
        ''' strings (tsql_add decides when the values are known).
        ''' </summary>
        Public Shared Function Translate(ByVal Sql As String) As String
            Dim t As New List(Of String)
            For Each m As Match In TokenPattern.Matches(Sql)
                t.Add(If(m.Value.StartsWith("N'"), m.Value.Substring(1), m.Value))
            Next
            For i As Integer = 0 To t.Count - 1
                Dim w As String = t(i).ToUpperInvariant
                If w = "INSERT" AndAlso NextWord(t, i).ToUpperInvariant <> "INTO" Then
                    t(i) = "INSERT INTO"
                ElseIf w = "CONVERT" AndAlso NextWord(t, i) = "(" Then
                    Dim p As Integer = NextIndex(t, i)
                    Dim typ As Integer = NextIndex(t, p)
                    t(i) = "tsql_convert"
                    t(typ) = "'" & t(typ).ToLowerInvariant & "'"
                ElseIf w = "ISNULL" AndAlso NextWord(t, i) = "(" Then
                    t(i) = "ifnull"
                End If
            Next
            ' INSERT INTO t (columns) (SELECT …): SQLite takes the SELECT without its parentheses.
            For i As Integer = 0 To t.Count - 1
                If t(i).ToUpperInvariant.StartsWith("INSERT") Then
                    Dim cols As Integer = t.IndexOf("(", i)
                    If cols > 0 Then
                        Dim open As Integer = NextIndex(t, Closing(t, cols))
                        If open < t.Count AndAlso t(open) = "(" AndAlso NextWord(t, open).ToUpperInvariant = "SELECT" Then
                            t(Closing(t, open)) = ""
                            t(open) = ""
                        End If
                    End If
                End If
            Next
            Return String.Concat(FoldPlus(t))
        End Function

        Private Shared Function NextIndex(ByVal t As List(Of String), ByVal i As Integer) As Integer
            i += 1
            While i < t.Count AndAlso t(i).Trim = ""
                i += 1
            End While
            Return i
        End Function

        Private Shared Function NextWord(ByVal t As List(Of String), ByVal i As Integer) As String
            Dim n As Integer = NextIndex(t, i)
            Return If(n < t.Count, t(n), "")
        End Function

        ''' <summary>The index of the token that closes the group opened at i: ) for (, END for CASE.</summary>
        Private Shared Function Closing(ByVal t As List(Of String), ByVal i As Integer) As Integer
            Dim depth As Integer = 0
            For n As Integer = i To t.Count - 1
                Dim w As String = t(n).ToUpperInvariant
                If w = "(" OrElse w = "CASE" Then depth += 1
                If w = ")" OrElse w = "END" Then depth -= 1
                If depth = 0 Then Return n
            Next
            Return t.Count - 1
        End Function

        ''' <summary>
        ''' Turns a + b into tsql_add(a, b), left to right, at each nesting level. An operand is a
        ''' literal, a name, a (group), a function call or a CASE … END block.
        ''' </summary>
        Private Shared Function FoldPlus(ByVal tokens As List(Of String)) As List(Of String)
            ' Units: each group and CASE block becomes one unit, with its inside folded first.
            Dim u As New List(Of String)
            Dim i As Integer = 0
            While i < tokens.Count
                Dim w As String = tokens(i).ToUpperInvariant
                If w = "(" OrElse w = "CASE" Then
                    Dim c As Integer = Closing(tokens, i)
                    Dim inner As List(Of String) = FoldPlus(tokens.GetRange(i + 1, Math.Max(0, c - i - 1)))
                    u.Add(tokens(i) & String.Concat(inner) & If(c > i, tokens(c), ""))
                    i = c + 1
                Else
                    u.Add(tokens(i))
                    i += 1
                End If
            End While
            Dim plus As Integer = u.IndexOf("+")
            While plus > 0
                Dim ls As Integer = plus - 1
                While ls > 0 AndAlso u(ls).Trim = ""
                    ls -= 1
                End While
                ' A group right after a name is the argument list of a function call.
                If u(ls).StartsWith("(") AndAlso ls > 0 AndAlso Regex.IsMatch(u(ls - 1), "^\w+$") Then ls -= 1
                Dim rs As Integer = NextIndex(u, plus)
                If rs >= u.Count Then Exit While
                Dim re As Integer = rs
                If re + 1 < u.Count AndAlso u(re + 1).StartsWith("(") AndAlso Regex.IsMatch(u(re), "^\w+$") Then re += 1
                Dim folded As String = "tsql_add(" & String.Concat(u.GetRange(ls, plus - ls)) & ", " & String.Concat(u.GetRange(rs, re - rs + 1)) & ")"
                u.RemoveRange(ls, re - ls + 1)
                u.Insert(ls, folded)
                plus = u.IndexOf("+")
            End While
            Return u
        End Function

#End Region

    End Class

    ''' <summary>T-SQL LEN: the length without trailing blanks.</summary>
    <SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class SqlLen
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) OrElse args(0) Is Nothing Then Return DBNull.Value
            Return CLng(Convert.ToString(args(0)).TrimEnd(" "c).Length)
        End Function
    End Class

    ''' <summary>
    ''' T-SQL CONVERT(type, value[, style]) for int and date; a date comes back as yyyy-MM-dd, so that
    ''' dates compare as text. A date that can't be read gives NULL.
    ''' </summary>
    <SqliteFunction(Name:="tsql_convert", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class SqlConvert
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(1)) OrElse args(1) Is Nothing Then Return DBNull.Value
            Select Case CStr(args(0))
                Case "int", "bigint"
                    Return CLng(Convert.ToString(args(1)).Trim)
                Case "date", "datetime"
                    Return ToDate(args(1))
                Case Else
                    Return Convert.ToString(args(1))
            End Select
        End Function

        ''' <summary>Reads yyyymmdd, dd.mm.yyyy or dd/mm/yyyy (style 103, with any time after it) and yyyy-mm-dd.</summary>
        Friend Shared Function ToDate(ByVal Value As Object) As Object
            Dim s As String = Convert.ToString(Value).Trim
            For Each pattern As String In {"^(?<y>\d{4})(?<m>\d{2})(?<d>\d{2})$", "^(?<y>\d{4})-(?<m>\d{1,2})-(?<d>\d{1,2})", "^(?<d>\d{1,2})[./](?<m>\d{1,2})[./](?<y>\d{4})"}
                Dim m As Match = Regex.Match(s, pattern)
                If Not m.Success Then Continue For
                Dim d As Date
                If Date.TryParseExact(m.Groups("y").Value & "-" & m.Groups("m").Value.PadLeft(2, "0"c) & "-" & m.Groups("d").Value.PadLeft(2, "0"c), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d.ToString("yyyy-MM-dd")
                Return DBNull.Value
            Next
            Return DBNull.Value
        End Function
    End Class

    ''' <summary>
    ''' T-SQL +: two strings are joined, otherwise both sides are added as numbers (a string beside a
    ''' number is read as a number); NULL on either side gives NULL.
    ''' </summary>
    <SqliteFunction(Name:="tsql_add", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class SqlAdd
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim a As Object = args(0), b As Object = args(1)
            If IsDBNull(a) OrElse IsDBNull(b) OrElse a Is Nothing OrElse b Is Nothing Then Return DBNull.Value
            If TypeOf a Is String AndAlso TypeOf b Is String Then Return CStr(a) & CStr(b)
            Dim x As Double = Double.Parse(Convert.ToString(a, Globalization.CultureInfo.InvariantCulture), Globalization.CultureInfo.InvariantCulture)
            Dim y As Double = Double.Parse(Convert.ToString(b, Globalization.CultureInfo.InvariantCulture), Globalization.CultureInfo.InvariantCulture)
            If x + y = Math.Floor(x + y) AndAlso Math.Abs(x + y) < Long.MaxValue Then Return CLng(x + y)
            Return x + y
        End Function
    End Class

End Namespace
