' Stand-in for SQL Server for this project's development and tests (not shipped with the program).
' This file turns the T-SQL that the program and its schema script send into SQLite SQL:
' tokenizer, splitting of batches without semicolons into statements, and the rewrites.

Public Enum TK
    Ws
    Word
    QId
    Str
    Num
    Param
    Op
    LP
    RP
    Comma
    Dot
    Semi
End Enum

Public Class Tok
    Public Kind As TK
    Public Text As String
    Public Sub New(k As TK, t As String)
        Kind = k : Text = t
    End Sub
    Public ReadOnly Property U As String
        Get
            Return If(Kind = TK.Word, Text.ToUpperInvariant(), "")
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>One statement translated for SQLite. Kind: SELECT, INSERT, UPDATE, DELETE, DDL or NOOP.</summary>
Public Class Translated
    Public Kind As String = "NOOP"
    Public Sqls As New List(Of String)
    ' Result column colAlias (lower case) -> T-SQL type named in a CAST/CONVERT that makes the whole column.
    Public Hints As New Dictionary(Of String, String)
End Class

Public Class Translator
    ReadOnly S As Session
    Shared ReadOnly StatementWords As New HashSet(Of String) From {"SELECT", "INSERT", "UPDATE", "DELETE", "SET", "CREATE", "DROP", "ALTER", "USE", "DECLARE", "EXEC", "EXECUTE", "IF", "PRINT"}
    Shared ReadOnly SelectEnd As New HashSet(Of String) From {"FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "INTO"}
    Shared ReadOnly TextTypes As New HashSet(Of String) From {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"}

    Public Sub New(s As Session)
        Me.S = s
    End Sub

    ' ---------------- tokenizer ----------------
    Public Shared Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = sql.Length
        While i < n
            Dim c = sql(i)
            Dim nx = If(i + 1 < n, sql(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                While i < n AndAlso Char.IsWhiteSpace(sql(i)) : i += 1 : End While
                r.Add(New Tok(TK.Ws, " "))
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
                r.Add(New Tok(TK.Ws, " "))
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2)
                i = If(e < 0, n, e + 2)
                r.Add(New Tok(TK.Ws, " "))
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c AndAlso (i = 0 OrElse Not IsWordChar(sql(i - 1)))) Then
                If c <> "'"c Then i += 1
                r.Add(New Tok(TK.Str, ReadQuoted(sql, i, "'"c, "'"c)))
            ElseIf c = "["c Then
                r.Add(New Tok(TK.QId, ReadQuoted(sql, i, "["c, "]"c)))
            ElseIf c = """"c Then
                r.Add(New Tok(TK.QId, ReadQuoted(sql, i, """"c, """"c)))
            ElseIf c = "@"c Then
                Dim st = i : i += 1
                While i < n AndAlso (IsWordChar(sql(i)) OrElse sql(i) = "@"c) : i += 1 : End While
                r.Add(New Tok(TK.Param, sql.Substring(st, i - st)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                Dim st = i
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                r.Add(New Tok(TK.Num, sql.Substring(st, i - st)))
            ElseIf IsWordChar(c) Then
                Dim st = i
                While i < n AndAlso IsWordChar(sql(i)) : i += 1 : End While
                r.Add(New Tok(TK.Word, sql.Substring(st, i - st)))
            Else
                i += 1
                Select Case c
                    Case "("c : r.Add(New Tok(TK.LP, "("))
                    Case ")"c : r.Add(New Tok(TK.RP, ")"))
                    Case ","c : r.Add(New Tok(TK.Comma, ","))
                    Case "."c : r.Add(New Tok(TK.Dot, "."))
                    Case ";"c : r.Add(New Tok(TK.Semi, ";"))
                    Case Else
                        Dim op As String = c
                        If i < n AndAlso "<>=!|".Contains(c) AndAlso "<>=|".Contains(sql(i)) Then op &= sql(i) : i += 1
                        If op = "!=" Then op = "<>"
                        r.Add(New Tok(TK.Op, op))
                End Select
            End If
        End While
        Return r
    End Function

    Shared Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c
    End Function

    Shared Function ReadQuoted(sql As String, ByRef i As Integer, open As Char, close As Char) As String
        Dim sb As New StringBuilder
        i += 1
        While i < sql.Length
            If sql(i) = close Then
                If i + 1 < sql.Length AndAlso sql(i + 1) = close Then
                    sb.Append(close) : i += 2 : Continue While
                End If
                i += 1 : Return sb.ToString()
            End If
            sb.Append(sql(i)) : i += 1
        End While
        Throw New TSqlException(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
    End Function

    ' ---------------- statement splitting ----------------
    ''' <summary>Splits a batch into statements: at semicolons, and at the keywords that begin a new statement at the top level.</summary>
    Public Shared Function Split(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0, kind = "", prev = ""
        Dim seenValues = False, seenSelect = False, seenSet = False
        For Each t In toks
            If t.Kind = TK.LP Then depth += 1
            If t.Kind = TK.RP Then depth -= 1
            If t.Kind = TK.Semi AndAlso depth = 0 Then
                If cur.Count > 0 Then res.Add(cur)
                cur = New List(Of Tok) : kind = "" : prev = ""
                Continue For
            End If
            If t.Kind = TK.Ws AndAlso cur.Count = 0 Then Continue For
            Dim u = t.U
            If depth = 0 AndAlso t.Kind = TK.Word Then
                Dim startsNew = StatementWords.Contains(u) AndAlso cur.Count > 0
                If startsNew Then
                    If (kind = "CREATE" OrElse kind = "ALTER") AndAlso ((prev = "ON" AndAlso (u = "DELETE" OrElse u = "UPDATE")) OrElse (u = "SET" AndAlso (prev = "DELETE" OrElse prev = "UPDATE"))) Then
                        startsNew = False
                    ElseIf u = "SELECT" AndAlso (prev = "UNION" OrElse prev = "ALL" OrElse prev = "EXCEPT" OrElse prev = "INTERSECT" OrElse
                        (prev = "AS" AndAlso (kind = "CREATE" OrElse kind = "ALTER")) OrElse (kind = "INSERT" AndAlso Not seenValues AndAlso Not seenSelect)) Then
                        startsNew = False
                    ElseIf u = "SET" AndAlso kind = "UPDATE" AndAlso Not seenSet Then
                        startsNew = False
                    End If
                End If
                If startsNew Then
                    res.Add(cur) : cur = New List(Of Tok)
                    seenValues = False : seenSelect = False : seenSet = False
                End If
                If cur.Count = 0 Then kind = u
                If u = "VALUES" Then seenValues = True
                If u = "SELECT" AndAlso cur.Count > 0 Then seenSelect = True
                If u = "SET" AndAlso kind = "UPDATE" Then seenSet = True
            End If
            cur.Add(t)
            If t.Kind <> TK.Ws Then prev = If(t.Kind = TK.Word, u, t.Text)
        Next
        If cur.Count > 0 Then res.Add(cur)
        Return res
    End Function

    ' ---------------- statements ----------------
    Public Function Translate(st As List(Of Tok)) As Translated
        Dim tr As New Translated
        Dim t = st.Where(Function(x) x.Kind <> TK.Ws).ToList()
        If t.Count = 0 Then Return tr
        Dim w0 = t(0).U, w1 = If(t.Count > 1, t(1).U, "")
        Select Case w0
            Case "SET"
                S.ApplySet(t.Skip(1).Select(Function(x) If(x.Kind = TK.Word, x.U, x.Text)).ToList())
                Return tr
            ' USE and PRINT do nothing in this stub. SQL Server switches the database context for
            ' USE and returns a message for PRINT.
            Case "USE", "PRINT" : Return tr
            Case "ALTER"
                ' Constraints are logical in this program (foreign keys, defaults added afterwards): nothing to do.
                If t.Any(Function(x) x.U = "CONSTRAINT" OrElse x.U = "CHECK" OrElse x.U = "NOCHECK") Then Return tr
                tr.Kind = "DDL"
            Case "CREATE"
                If w1 = "DATABASE" OrElse w1 = "SCHEMA" OrElse w1 = "LOGIN" OrElse w1 = "USER" Then Return tr
                tr.Kind = "DDL"
                If w1 = "TABLE" Then CreateTable(st, tr) : Return tr
            Case "DROP" : tr.Kind = "DDL"
            Case "SELECT", "UPDATE", "DELETE" : tr.Kind = w0
            Case "INSERT"
                tr.Kind = w0
                tr.Sqls.Add(Insert(st, tr))
                Return tr
            Case Else
                ' DECLARE, EXEC, IF and every other statement not listed above are rejected with
                ' error 156, although SQL Server runs them. This includes the StatementWords that
                ' Split treats as statement starts.
                Throw New TSqlException(156, "Incorrect syntax near the keyword '" & t(0).Text & "' (not supported by the SQL Server stand-in).")
        End Select
        Dim sql = Rewrite(st, 0, st.Count, tr.Hints)
        If w0 = "DELETE" AndAlso w1 <> "FROM" Then sql = "DELETE FROM " & sql.Substring(sql.IndexOf("DELETE", StringComparison.OrdinalIgnoreCase) + 6)
        tr.Sqls.Add(sql)
        Return tr
    End Function
    Function Insert(st As List(Of Tok), tr As Translated) As String
        ' INSERT [INTO] name [(cols)] VALUES|SELECT ...; SQL Server leaves out the identity column when no list is given.
        Dim i = NextSig(st, 0)
        i = NextSig(st, i + 1)
        If i < st.Count AndAlso st(i).U = "INTO" Then i = NextSig(st, i + 1)
        If i + 2 < st.Count AndAlso st(i).Text.ToLowerInvariant() = "dbo" AndAlso st(i + 1).Kind = TK.Dot Then i += 2
        Dim table = st(i).Text
        Dim afterName = NextSig(st, i + 1)
        Dim cols = ""
        If afterName < st.Count AndAlso st(afterName).Kind <> TK.LP Then
            Dim idCol = S.IdentityColumn(table)
            If idCol IsNot Nothing AndAlso Not S.IdentityInsert.Contains(table.ToLowerInvariant()) Then
                cols = "(" & String.Join(",", S.TableColumns(table).Where(Function(c) Not c.Equals(idCol, StringComparison.OrdinalIgnoreCase)).Select(Function(c) QuoteId(c))) & ") "
            End If
        End If
        Return "INSERT INTO " & QuoteId(table) & " " & cols & Rewrite(st, afterName, st.Count, tr.Hints)
    End Function

    Sub CreateTable(st As List(Of Tok), tr As Translated)
        Dim i = NextSig(st, 0) : i = NextSig(st, i + 1) : i = NextSig(st, i + 1) ' CREATE TABLE <name>
        If st(i).Text.ToLowerInvariant() = "dbo" AndAlso i + 1 < st.Count AndAlso st(i + 1).Kind = TK.Dot Then i = NextSig(st, i + 2)
        Dim table = st(i).Text
        Dim lp = NextSig(st, i + 1)
        Dim rp = MatchParen(st, lp)
        Dim defs As New List(Of String)
        Dim dateCols As New List(Of String)
        Dim identity As String = Nothing
        For Each part In SplitArgs(st, lp + 1, rp)
            Dim a = NextSig(st, part.Item1)
            If a >= part.Item2 Then Continue For
            Dim w = st(a).U
            If w = "CONSTRAINT" OrElse w = "PRIMARY" OrElse w = "FOREIGN" OrElse w = "CHECK" OrElse w = "UNIQUE" OrElse w = "INDEX" Then
                Dim words = Enumerable.Range(a, part.Item2 - a).Select(Function(q) st(q)).Where(Function(x) x.Kind <> TK.Ws).ToList()
                ' Foreign keys, checks and inline indexes in CREATE TABLE are dropped, so SQL
                ' Server would reject rows or build indexes where this stub does neither.
                If words.Any(Function(x) x.U = "FOREIGN" OrElse x.U = "CHECK" OrElse x.U = "INDEX") Then Continue For
                If identity IsNot Nothing AndAlso words.Any(Function(x) x.U = "PRIMARY") Then Continue For
                defs.Add(Rewrite(st, a, part.Item2, Nothing).Replace(" CLUSTERED", "", StringComparison.OrdinalIgnoreCase))
                Continue For
            End If
            Dim colName = st(a).Text
            Dim tp = NextSig(st, a + 1)
            Dim typeName = st(tp).Text.ToLowerInvariant()
            Dim typeEnd = tp + 1
            Dim typeArgs = ""
            Dim k = NextSig(st, tp + 1)
            If k < part.Item2 AndAlso st(k).Kind = TK.LP Then
                Dim e = MatchParen(st, k)
                typeArgs = String.Concat(Enumerable.Range(k, e - k + 1).Select(Function(x) st(x).Text).Where(Function(x) x <> " "))
                typeEnd = e + 1
            End If
            Dim rest = Enumerable.Range(typeEnd, part.Item2 - typeEnd).Select(Function(x) st(x)).ToList()
            If rest.Any(Function(x) x.U = "IDENTITY") Then
                identity = colName
                ' IDENTITY seed and increment arguments are ignored. SQLite AUTOINCREMENT numbers
                ' from the highest rowid, unlike SQL Server, which honours IDENTITY(seed,
                ' increment).
                defs.Add(QuoteId(colName) & " INTEGER PRIMARY KEY AUTOINCREMENT")
                Continue For
            End If
            Dim decl As String
            Select Case typeName
                Case "money", "smallmoney", "decimal", "numeric"
                    ' Exact decimal and money values are stored as SQLite REAL floating point, and
                    ' declared precision is not checked. SQL Server stores these types exactly and
                    ' raises an overflow error.
                    decl = typeName & "_real" & typeArgs   ' keeps the declared name and gives REAL affinity
                Case Else
                    decl = typeName & If(typeArgs.ToLowerInvariant() = "(max)", "", typeArgs)
            End Select
            Select Case typeName
                Case "date" : dateCols.Add(QuoteId(colName) & "=tsql_date(" & QuoteId(colName) & ")")
                Case "datetime", "smalldatetime", "datetime2" : dateCols.Add(QuoteId(colName) & "=tsql_datetime(" & QuoteId(colName) & ")")
                Case "time" : dateCols.Add(QuoteId(colName) & "=tsql_time(" & QuoteId(colName) & ")")
            End Select
            Dim sb As New StringBuilder(QuoteId(colName) & " " & decl)
            Dim hasCollate = False
            Dim kept As New List(Of Tok)
            Dim j = 0
            While j < rest.Count
                Dim x = rest(j)
                If x.U = "COLLATE" Then
                    ' Any declared collation is replaced by TRCI, so the collation named in the
                    ' script has no effect here.
                    kept.Add(x) : kept.Add(New Tok(TK.Word, " TRCI")) : hasCollate = True
                    j = NextSig(rest, j + 1)
                ElseIf x.U = "CLUSTERED" OrElse x.U = "NONCLUSTERED" OrElse x.U = "ROWGUIDCOL" OrElse x.U = "SPARSE" Then
                ElseIf x.U = "DEFAULT" AndAlso NextSig(rest, j + 1) < rest.Count AndAlso rest(NextSig(rest, j + 1)).Kind = TK.Word AndAlso
                        NextSig(rest, NextSig(rest, j + 1) + 1) < rest.Count AndAlso rest(NextSig(rest, NextSig(rest, j + 1) + 1)).Kind = TK.LP Then
                    ' DEFAULT getdate() needs parentheses in SQLite.
                    Dim e = MatchParen(rest, NextSig(rest, NextSig(rest, j + 1) + 1))
                    kept.Add(x) : kept.Add(New Tok(TK.LP, "("))
                    kept.AddRange(rest.Skip(j + 1).Take(e - j))
                    kept.Add(New Tok(TK.RP, ")"))
                    j = e
                Else
                    kept.Add(x)
                End If
                j += 1
            End While
            sb.Append(Rewrite(kept, 0, kept.Count, Nothing))
            ' Text columns without COLLATE get TRCI, where SQL Server would use the database
            ' default collation.
            If TextTypes.Contains(typeName) AndAlso Not hasCollate Then sb.Append(" COLLATE TRCI")
            defs.Add(sb.ToString())
        Next
        Dim tq = QuoteId(table)
        tr.Sqls.Add("CREATE TABLE " & tq & " (" & String.Join(", ", defs) & ")")
        If dateCols.Count > 0 Then
            ' SQL Server keeps only the date of a date column and only the time of a time column.
            Dim upd = "UPDATE " & tq & " SET " & String.Join(", ", dateCols) & " WHERE rowid=NEW.rowid; END"
            tr.Sqls.Add("CREATE TRIGGER " & QuoteId("tsql_ins_" & table) & " AFTER INSERT ON " & tq & " BEGIN " & upd)
            tr.Sqls.Add("CREATE TRIGGER " & QuoteId("tsql_upd_" & table) & " AFTER UPDATE ON " & tq & " BEGIN " & upd)
        End If
    End Sub

    ' ---------------- expressions ----------------
    ''' <summary>Rewrites tokens [a, b) into SQLite text.</summary>
    Public Function Rewrite(t As List(Of Tok), a As Integer, b As Integer, hints As Dictionary(Of String, String)) As String
        Dim sb As New StringBuilder
        Dim i = a
        While i < b
            Dim x = t(i)
            Dim nx = NextSig(t, i + 1)
            Dim nxt As Tok = If(nx < b, t(nx), Nothing)
            Select Case x.Kind
                Case TK.Ws : sb.Append(" ")
                Case TK.Str : sb.Append(Lit(S.DateText(x.Text, True)))
                Case TK.Num : sb.Append(x.Text)
                Case TK.Param
                    ' @@IDENTITY is mapped to the same function as SCOPE_IDENTITY. In SQL Server
                    ' @@IDENTITY also sees identity values inserted by triggers, while
                    ' SCOPE_IDENTITY does not.
                    If x.Text.ToUpperInvariant() = "@@IDENTITY" Then sb.Append("scope_identity()") Else sb.Append(x.Text.ToLowerInvariant())
                Case TK.QId, TK.Word
                    Dim u = If(x.Kind = TK.Word, x.U, "")
                    If x.Text.ToLowerInvariant() = "dbo" AndAlso nxt IsNot Nothing AndAlso nxt.Kind = TK.Dot Then
                        i = nx + 1 : Continue While
                    End If
                    If x.Kind = TK.QId Then
                        sb.Append(QuoteId(x.Text))
                    ElseIf u = "SELECT" Then
                        i = SelectList(t, i, b, sb, hints) : Continue While
                    ElseIf nxt IsNot Nothing AndAlso nxt.Kind = TK.LP Then
                        i = FunctionCall(t, i, nx, sb) : Continue While
                    ElseIf u = "CLUSTERED" OrElse u = "NONCLUSTERED" Then
                    Else
                        sb.Append(x.Text)
                    End If
                Case TK.Op
                    ' '+' next to a string literal is concatenation.
                    Dim pv = PrevSig(t, i - 1)
                    ' Only a '+' next to a string literal becomes concatenation. SQL Server also
                    ' concatenates two string columns or variables with '+', but here that stays a
                    ' numeric addition.
                    If x.Text = "+" AndAlso ((pv >= a AndAlso t(pv).Kind = TK.Str) OrElse (nxt IsNot Nothing AndAlso nxt.Kind = TK.Str)) Then sb.Append("||") Else sb.Append(x.Text)
                Case Else : sb.Append(x.Text)
            End Select
            i += 1
        End While
        Return sb.ToString()
    End Function

    Function FunctionCall(t As List(Of Tok), i As Integer, lp As Integer, sb As StringBuilder) As Integer
        Dim u = t(i).U
        Dim rp = MatchParen(t, lp)
        Select Case u
            Case "GETDATE", "SYSDATETIME", "GETUTCDATE"
                ' SQLite datetime() has whole-second precision, unlike GETDATE and SYSDATETIME in
                ' SQL Server, which return fractional seconds.
                sb.Append(If(u = "GETUTCDATE", "datetime('now')", "datetime('now','localtime')"))
                Return rp + 1
            Case "SCOPE_IDENTITY"
                sb.Append("scope_identity()")
                Return rp + 1
            Case "CONVERT", "CAST", "TRY_CONVERT", "TRY_CAST"
                Dim typ As String = Nothing, expr As String = Nothing, style = "NULL"
                Dim args = SplitArgs(t, lp + 1, rp)
                If u.EndsWith("CONVERT") Then
                    typ = TypeText(t, args(0).Item1, args(0).Item2)
                    expr = Rewrite(t, args(1).Item1, args(1).Item2, Nothing)
                    If args.Count > 2 Then style = Rewrite(t, args(2).Item1, args(2).Item2, Nothing)
                Else
                    Dim asAt = -1, d = 0
                    For k = lp + 1 To rp - 1
                        If t(k).Kind = TK.LP Then d += 1
                        If t(k).Kind = TK.RP Then d -= 1
                        If d = 0 AndAlso t(k).U = "AS" Then asAt = k
                    Next
                    If asAt < 0 Then Throw New TSqlException(102, "Incorrect syntax near 'CAST'.")
                    expr = Rewrite(t, lp + 1, asAt, Nothing)
                    typ = TypeText(t, asAt + 1, rp)
                End If
                sb.Append(ConvertTo(typ, expr, style))
                Return rp + 1
            Case "DATEADD", "DATEDIFF", "DATENAME", "DATEPART"
                Dim p = NextSig(t, lp + 1)
                sb.Append("tsql_" & u.ToLowerInvariant() & "('" & t(p).Text.ToLowerInvariant() & "'")
                Return NextSig(t, p + 1) ' continues at the comma
            Case "YEAR", "MONTH", "DAY"
                sb.Append("tsql_datepart('" & u.ToLowerInvariant() & "',")
                Return lp + 1
        End Select
        Dim name = t(i).Text
        Select Case u
            Case "ISNULL" : name = "ifnull"
            Case "LEN" : name = "tsql_len"
            Case "SUBSTRING" : name = "substr"
        End Select
        sb.Append(name)
        Return lp
    End Function

    Shared Function TypeText(t As List(Of Tok), a As Integer, b As Integer) As String
        Return String.Concat(Enumerable.Range(a, b - a).Select(Function(k) t(k).Text).Where(Function(x) x <> " ")).ToLowerInvariant()
    End Function

    Shared Function ConvertTo(typ As String, expr As String, style As String) As String
        Dim m = Regex.Match(typ, "^([a-z0-9_]+)(?:\((\w+)(?:,(\d+))?\))?$")
        Dim baseT = m.Groups(1).Value
        Select Case baseT
            ' SQLite's CAST turns non-numeric text into 0 and leaves 5 as 5 for bit, and it checks
            ' no tinyint or smallint range. SQL Server raises a conversion error, turns any
            ' non-zero bit into 1 and raises overflow errors instead.
            Case "int", "integer", "bigint", "smallint", "tinyint", "bit" : Return "CAST((" & expr & ") AS INTEGER)"
            Case "float", "real" : Return "CAST((" & expr & ") AS REAL)"
            Case "decimal", "numeric" : Return "round(CAST((" & expr & ") AS REAL)," & If(m.Groups(3).Success, m.Groups(3).Value, "0") & ")"
            Case "money", "smallmoney" : Return "round(CAST((" & expr & ") AS REAL),4)"
            Case "date" : Return "tsql_date(" & expr & ")"
            Case "datetime", "datetime2", "smalldatetime" : Return "tsql_datetime(" & expr & ")"
            Case "time" : Return "tsql_time(" & expr & ")"
        End Select
        If TextTypes.Contains(baseT) Then
            Dim len = If(m.Groups(2).Success AndAlso m.Groups(2).Value <> "max", m.Groups(2).Value, If(m.Groups(2).Success, "-1", "30"))
            Return "tsql_str(" & expr & "," & style & "," & len & ")"
        End If
        ' Types such as uniqueidentifier, binary and varbinary, which SQL Server converts to, are
        ' rejected here with error 243.
        Throw New TSqlException(243, "Type " & typ & " is not a defined system type (in the SQL Server stand-in).")
    End Function

    ''' <summary>SELECT [DISTINCT] [TOP n] list: handles 'colAlias = expr' items and records CAST/CONVERT type hints.</summary>
    Function SelectList(t As List(Of Tok), i As Integer, b As Integer, sb As StringBuilder, hints As Dictionary(Of String, String)) As Integer
        sb.Append(t(i).Text)
        Dim k = NextSig(t, i + 1)
        Dim limit As String = Nothing
        Do While k < b
            If t(k).U = "DISTINCT" OrElse t(k).U = "ALL" Then
                sb.Append(" " & t(k).Text) : k = NextSig(t, k + 1)
            ElseIf t(k).U = "TOP" Then
                Dim n = NextSig(t, k + 1)
                If t(n).Kind = TK.LP Then
                    Dim e = MatchParen(t, n) : limit = Rewrite(t, n + 1, e, Nothing) : k = NextSig(t, e + 1)
                Else
                    ' TOP n PERCENT and WITH TIES are not recognized here. The number is used as a
                    ' plain row LIMIT, and the following words are left in the select list.
                    limit = t(n).Text : k = NextSig(t, n + 1)
                End If
            Else
                Exit Do
            End If
        Loop
        ' the list ends at FROM/WHERE/... or at the parenthesis closing a subquery
        Dim e2 = k, d = 0
        While e2 < b
            If t(e2).Kind = TK.LP Then d += 1
            If t(e2).Kind = TK.RP Then
                If d = 0 Then Exit While
                d -= 1
            End If
            If d = 0 AndAlso SelectEnd.Contains(t(e2).U) Then Exit While
            e2 += 1
        End While
        Dim items As New List(Of String)
        For Each it In SplitArgs(t, k, e2)
            Dim a = NextSig(t, it.Item1)
            If a >= it.Item2 Then Throw New TSqlException(102, "Incorrect syntax near ','.")
            Dim z = PrevSig(t, it.Item2 - 1)
            Dim colAlias As String = Nothing
            Dim ea = a, ez = z
            Dim eq = NextSig(t, a + 1)
            If (t(a).Kind = TK.Word OrElse t(a).Kind = TK.QId OrElse t(a).Kind = TK.Str) AndAlso eq < it.Item2 AndAlso t(eq).Kind = TK.Op AndAlso t(eq).Text = "=" Then
                colAlias = t(a).Text : ea = NextSig(t, eq + 1)
                items.Add(Rewrite(t, ea, it.Item2, hints).Trim() & " AS " & QuoteId(colAlias))
            Else
                items.Add(Rewrite(t, it.Item1, it.Item2, hints).Trim())
                Dim pz = PrevSig(t, z - 1)
                If z > a AndAlso (t(z).Kind = TK.Word OrElse t(z).Kind = TK.QId OrElse t(z).Kind = TK.Str) AndAlso pz >= a AndAlso (t(pz).U = "AS" OrElse t(pz).Kind = TK.RP) Then
                    colAlias = t(z).Text
                    ez = If(t(pz).U = "AS", PrevSig(t, pz - 1), pz)
                End If
            End If
            If colAlias IsNot Nothing AndAlso hints IsNot Nothing AndAlso (t(ea).U = "CAST" OrElse t(ea).U = "CONVERT") Then
                Dim lp = NextSig(t, ea + 1)
                If lp <= ez AndAlso t(lp).Kind = TK.LP AndAlso MatchParen(t, lp) = ez Then
                    If t(ea).U = "CONVERT" Then
                        Dim args = SplitArgs(t, lp + 1, ez)
                        hints(colAlias.ToLowerInvariant()) = TypeText(t, args(0).Item1, args(0).Item2)
                    Else
                        Dim asAt = -1, dd = 0
                        For q = lp + 1 To ez - 1
                            If t(q).Kind = TK.LP Then dd += 1
                            If t(q).Kind = TK.RP Then dd -= 1
                            If dd = 0 AndAlso t(q).U = "AS" Then asAt = q
                        Next
                        If asAt > 0 Then hints(colAlias.ToLowerInvariant()) = TypeText(t, asAt + 1, ez)
                    End If
                End If
            End If
        Next
        sb.Append(" " & String.Join(", ", items) & " ")
        If limit Is Nothing Then Return e2
        ' TOP n: LIMIT goes at the end of this (sub)query.
        Dim f = e2 : d = 0
        While f < b
            If t(f).Kind = TK.LP Then d += 1
            If t(f).Kind = TK.RP Then
                If d = 0 Then Exit While
                d -= 1
            End If
            f += 1
        End While
        sb.Append(Rewrite(t, e2, f, hints) & " LIMIT " & limit & " ")
        Return f
    End Function

    ' ---------------- helpers ----------------
    Public Shared Function NextSig(t As List(Of Tok), i As Integer) As Integer
        While i < t.Count AndAlso t(i).Kind = TK.Ws : i += 1 : End While
        Return i
    End Function
    Shared Function PrevSig(t As List(Of Tok), i As Integer) As Integer
        While i >= 0 AndAlso t(i).Kind = TK.Ws : i -= 1 : End While
        Return i
    End Function

    Shared Function MatchParen(t As List(Of Tok), lp As Integer) As Integer
        Dim d = 0
        For k = lp To t.Count - 1
            If t(k).Kind = TK.LP Then d += 1
            If t(k).Kind = TK.RP Then
                d -= 1
                If d = 0 Then Return k
            End If
        Next
        Throw New TSqlException(102, "Incorrect syntax: missing ')'.")
    End Function

    ''' <summary>Splits [a, b) at top-level commas.</summary>
    Shared Function SplitArgs(t As List(Of Tok), a As Integer, b As Integer) As List(Of Tuple(Of Integer, Integer))
        Dim r As New List(Of Tuple(Of Integer, Integer))
        Dim d = 0, st = a
        For k = a To b - 1
            If t(k).Kind = TK.LP Then d += 1
            If t(k).Kind = TK.RP Then d -= 1
            If d = 0 AndAlso t(k).Kind = TK.Comma Then r.Add(Tuple.Create(st, k)) : st = k + 1
        Next
        r.Add(Tuple.Create(st, b))
        Return r
    End Function

    Public Shared Function QuoteId(s As String) As String
        Return """" & s.Replace("""", """""") & """"
    End Function
    Public Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function
End Class

Public Class TSqlException
    Inherits Exception
    Public Number As Integer
    Public Sub New(number As Integer, msg As String)
        MyBase.New(msg)
        Me.Number = number
    End Sub
End Class
