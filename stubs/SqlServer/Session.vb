' Stand-in for SQL Server for this project's development and tests (not shipped with the program).
' One Session per client connection: its own SQLite connection (so SCOPE_IDENTITY is per
' connection), the SET state (DATEFORMAT, LANGUAGE, IDENTITY_INSERT), and the execution of
' batches, every statement really run on SQLite, with result sets typed for the TDS layer.

Public Enum ColType
    Int4
    Int8
    Bit
    Float
    Money
    Dec
    NVarChar
    DateTime
    Time
End Enum

Public Class Column
    Public Name As String
    Public Type As ColType
    Public Prec As Byte = 38, Scale As Byte
    Public MaxChars As Boolean   ' nvarchar(max) needed
End Class

Public Class StatementResult
    Public Kind As String         ' SELECT, INSERT, UPDATE, DELETE, DDL
    Public Count As Long
    Public Columns As List(Of Column)
    Public Rows As List(Of Object())
    Public [Error] As Exception
End Class

Public Class SqlParam
    Public Name As String
    Public Value As Object        ' Long, Double, String, Byte(), DBNull; dates already in the stored text form
End Class

Public Class Session
    Implements IDisposable
    Public ReadOnly Conn As SqliteConnection
    ReadOnly Tr As Translator
    Public Language As String = "us_english"
    Public Dmy As Boolean = True
    Public IdentityInsert As New HashSet(Of String)
    Public InsertedInBatch As Boolean
    ReadOnly ColumnsCache As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
    Dim NameTypes As Dictionary(Of String, String)

    Public Sub New(dbPath As String)
        Conn = New SqliteConnection("Data Source=" & dbPath & ";Pooling=False;Default Timeout=30")
        Conn.Open()
        SqlFuncs.Register(Conn, Me)
        Using c = Conn.CreateCommand()
            c.CommandText = "PRAGMA journal_mode=WAL; PRAGMA busy_timeout=30000;"
            c.ExecuteNonQuery()
        End Using
        Tr = New Translator(Me)
    End Sub

    Public Sub Raw(sql As String)
        Using c = Conn.CreateCommand()
            c.CommandText = sql
            c.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>sp_reset_connection: back to the login's defaults.</summary>
    Public Sub Reset()
        Language = "us_english" : Dmy = True : IdentityInsert.Clear()
    End Sub

    Public Sub ApplySet(w As List(Of String))
        If w.Count < 2 Then Return
        Select Case w(0)
            ' Only the order of d and m counts, and the year position is ignored. So ymd acts as
            ' mdy here and ydm acts as dmy, while SQL Server keeps all six orders.
            Case "DATEFORMAT" : Dmy = w(1).ToLowerInvariant().IndexOf("d"c) < w(1).ToLowerInvariant().IndexOf("m"c)
            Case "LANGUAGE"
                Language = w(1)
                ' Any name is accepted, and every language other than us_english or english means
                ' dmy. SQL Server rejects unknown language names and uses each language's own date
                ' format.
                Dmy = Not w(1).Equals("us_english", StringComparison.OrdinalIgnoreCase) AndAlso Not w(1).Equals("english", StringComparison.OrdinalIgnoreCase)
            Case "IDENTITY_INSERT"
                Dim name = w(w.Count - 2).ToLowerInvariant()
                ' Any number of tables can be ON at once, and nothing checks that the table exists
                ' or has an identity. SQL Server allows only one such table per session and raises
                ' an error otherwise.
                If w(w.Count - 1) = "ON" Then IdentityInsert.Add(name) Else IdentityInsert.Remove(name)
        End Select
        ' other SET options (NOCOUNT, ANSI_NULLS, QUOTED_IDENTIFIER, ...) change nothing here
    End Sub

    Public Function DateText(s As String, literal As Boolean) As String
        Return SqlFuncs.DateText(s, Dmy)
    End Function

    Public Function TableColumns(table As String) As List(Of String)
        Dim r As List(Of String) = Nothing
        If ColumnsCache.TryGetValue(table, r) Then Return r
        r = New List(Of String)
        Using c = Conn.CreateCommand()
            c.CommandText = "SELECT name FROM pragma_table_info($t)"
            c.Parameters.AddWithValue("$t", table)
            Using rd = c.ExecuteReader()
                While rd.Read() : r.Add(rd.GetString(0)) : End While
            End Using
        End Using
        ColumnsCache(table) = r
        Return r
    End Function

    Public Function IdentityColumn(table As String) As String
        Using c = Conn.CreateCommand()
            c.CommandText = "SELECT name FROM pragma_table_info($t) WHERE pk=1 AND upper(type)='INTEGER' AND (SELECT count(*) FROM pragma_table_info($t) WHERE pk>0)=1"
            c.Parameters.AddWithValue("$t", table)
            Return TryCast(c.ExecuteScalar(), String)
        End Using
    End Function

    ''' <summary>Runs a T-SQL batch. Stops at the first failing statement, whose result carries the error.</summary>
    Public Shared LogAll As Boolean

    Public Function Execute(sql As String, params As List(Of SqlParam)) As List(Of StatementResult)
        Dim res As New List(Of StatementResult)
        InsertedInBatch = False
        If LogAll Then Console.WriteLine("batch: " & sql & If(params Is Nothing OrElse params.Count = 0, "", " | " & String.Join(", ", params.Select(Function(p) p.Name & "=" & Txt(p.Value)))))
        Dim statements As List(Of List(Of Tok))
        Try
            statements = Translator.Split(Translator.Tokenize(sql))
        Catch ex As Exception
            res.Add(New StatementResult With {.Error = ex})
            Return res
        End Try
        For Each st In statements
            Dim r As New StatementResult
            Try
                Dim t = Tr.Translate(st)
                If t.Kind = "NOOP" Then Continue For
                r.Kind = t.Kind
                For Each q In t.Sqls
                    Using cmd = Conn.CreateCommand()
                        cmd.CommandText = q
                        If params IsNot Nothing Then
                            For Each p In params
                                cmd.Parameters.AddWithValue(p.Name.ToLowerInvariant(), p.Value)
                            Next
                        End If
                        If t.Kind = "SELECT" Then
                            Using rd = cmd.ExecuteReader()
                                ReadResult(rd, q, t.Hints, r)
                            End Using
                        Else
                            r.Count = cmd.ExecuteNonQuery()
                            If t.Kind = "INSERT" AndAlso r.Count > 0 Then InsertedInBatch = True
                        End If
                    End Using
                Next
                If t.Kind = "DDL" Then ColumnsCache.Clear() : NameTypes = Nothing
            Catch ex As Exception
                Console.Error.WriteLine("error: " & ex.Message & vbLf & "  in: " & String.Concat(st.Select(Function(x) If(x.Kind = TK.Str, "'" & x.Text & "'", If(x.Kind = TK.QId, "[" & x.Text & "]", x.Text)))))
                r.Error = ex
                res.Add(r)
                ' The whole batch stops at the first failure. In SQL Server, many errors, such as
                ' a key violation, end only that statement and the batch goes on.
                Exit For
            End Try
            res.Add(r)
        Next
        Return res
    End Function

    Sub ReadResult(rd As SqliteDataReader, sql As String, hints As Dictionary(Of String, String), r As StatementResult)
        Dim n = rd.FieldCount
        r.Rows = New List(Of Object())
        While rd.Read()
            Dim row(n - 1) As Object
            For i = 0 To n - 1 : row(i) = rd.GetValue(i) : Next
            r.Rows.Add(row)
        End While
        r.Count = r.Rows.Count
        Dim decl = DeclTypes(sql, n)
        r.Columns = New List(Of Column)
        For i = 0 To n - 1
            Dim c As New Column With {.Name = rd.GetName(i)}
            Dim hint As String = Nothing
            If c.Name.Equals("scope_identity()", StringComparison.OrdinalIgnoreCase) Then
                hint = "decimal(38,0)"   ' SCOPE_IDENTITY() is numeric(38,0) in SQL Server
            ElseIf hints IsNot Nothing Then
                hints.TryGetValue(c.Name.ToLowerInvariant(), hint)
            End If
            If c.Name.Contains("(") Then c.Name = ""   ' an expression without alias has no name in SQL Server
            Dim known = False
            If hint IsNot Nothing Then known = FromDecl(hint, c)
            If Not known AndAlso decl(i) IsNot Nothing Then known = FromDecl(decl(i), c)
            ' no declared type and no value to go by (empty result): a table column of the same name tells
            Dim ord = i
            If Not known AndAlso r.Rows.All(Function(x) IsNull(x(ord))) Then known = FromDecl(NameType(rd.GetName(i)), c)
            If Not known Then FromValues(r.Rows, i, c)
            If c.Type = ColType.Int4 AndAlso r.Rows.Any(Function(x) TypeOf x(i) Is Long AndAlso (CLng(x(i)) > Integer.MaxValue OrElse CLng(x(i)) < Integer.MinValue)) Then c.Type = ColType.Int8
            If c.Type = ColType.NVarChar Then c.MaxChars = r.Rows.Any(Function(x) Not IsNull(x(i)) AndAlso Txt(x(i)).Length > 4000)
            r.Columns.Add(c)
        Next
    End Sub

    ''' <summary>The declared type of each result column (SQLite keeps it through views for plain column references).</summary>
    Function DeclTypes(sql As String, n As Integer) As String()
        Dim r(n - 1) As String
        Dim stmt As SQLitePCL.sqlite3_stmt = Nothing
        If SQLitePCL.raw.sqlite3_prepare_v2(Conn.Handle, sql, stmt) = 0 Then
            Using stmt
                For i = 0 To Math.Min(n, SQLitePCL.raw.sqlite3_column_count(stmt)) - 1
                    r(i) = SQLitePCL.raw.sqlite3_column_decltype(stmt, i).utf8_to_string()
                Next
            End Using
        End If
        Return r
    End Function

    Function NameType(name As String) As String
        If NameTypes Is Nothing Then
            NameTypes = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using c = Conn.CreateCommand()
                c.CommandText = "SELECT p.name, p.type FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type='table' ORDER BY m.rowid"
                Using rd = c.ExecuteReader()
                    While rd.Read()
                        If Not NameTypes.ContainsKey(rd.GetString(0)) Then NameTypes(rd.GetString(0)) = rd.GetString(1)
                    End While
                End Using
            End Using
        End If
        Dim r As String = Nothing
        NameTypes.TryGetValue(name, r)
        Return r
    End Function

    Shared Function FromDecl(decl As String, c As Column) As Boolean
        If decl Is Nothing Then Return False
        Dim d = decl.ToLowerInvariant().Replace("_real", "")
        Dim m = Regex.Match(d, "^\s*([a-z0-9]+)\s*(?:\(\s*(\d+)\s*(?:,\s*(\d+))?\s*\))?")
        Dim b = m.Groups(1).Value
        Select Case b
            Case "bigint" : c.Type = ColType.Int8
            ' smallint and tinyint are sent as a 4-byte int. SQL Server returns them with their
            ' own sizes.
            Case "int", "integer", "smallint", "tinyint" : c.Type = ColType.Int4
            Case "bit" : c.Type = ColType.Bit
            ' real is reported as an 8-byte float. SQL Server sends real as a 4-byte type.
            Case "float", "real", "double" : c.Type = ColType.Float
            Case "money", "smallmoney" : c.Type = ColType.Money
            Case "decimal", "numeric"
                c.Type = ColType.Dec
                c.Prec = If(m.Groups(2).Success, CByte(m.Groups(2).Value), CByte(18))
                c.Scale = If(m.Groups(3).Success, CByte(m.Groups(3).Value), CByte(0))
            ' char and varchar columns are sent as nvarchar. SQL Server keeps them as non-Unicode
            ' types.
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "clob" : c.Type = ColType.NVarChar
            ' date, smalldatetime and datetime2 all go out as datetime. SQL Server sends each one
            ' as its own type.
            Case "date", "datetime", "smalldatetime", "datetime2" : c.Type = ColType.DateTime
            Case "time" : c.Type = ColType.Time
            Case Else : Return False
        End Select
        Return True
    End Function

    Shared ReadOnly ReStoredDate As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$")
    Shared ReadOnly ReStoredTime As New Regex("^\d{2}:\d{2}:\d{2}$")

    ''' <summary>Computed columns: typed from their values.</summary>
    Shared Sub FromValues(rows As List(Of Object()), i As Integer, c As Column)
        Dim vals = rows.Select(Function(x) x(i)).Where(Function(v) Not IsNull(v)).ToList()
        If vals.Count = 0 Then
            c.Type = ColType.NVarChar
        ElseIf vals.Any(Function(v) TypeOf v Is String OrElse TypeOf v Is Byte()) Then
            Dim strs = vals.Select(Function(v) Txt(v)).ToList()
            If strs.All(Function(s) ReStoredDate.IsMatch(s)) Then
                c.Type = ColType.DateTime
            ElseIf strs.All(Function(s) ReStoredTime.IsMatch(s)) Then
                c.Type = ColType.Time
            Else
                c.Type = ColType.NVarChar
            End If
        ElseIf vals.Any(Function(v) TypeOf v Is Double) Then
            c.Type = ColType.Float
        Else
            c.Type = ColType.Int4
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Conn.Dispose()
    End Sub
End Class
