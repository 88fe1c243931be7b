' Part of the stand-in for SQL Server (and for the Jet data source OTemp): turns the T-SQL the two
' programs send into SQLite SQL, and registers on each connection the functions and the collation
' that this SQL relies on. Dates are stored as text: 'yyyy-MM-dd HH:mm:ss', or 'yyyy-MM-dd' without
' a time ('HH:mm:ss' for a time alone).
Imports System.Collections.Concurrent
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Public Module Dialect
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ' Tables with an IDENTITY column -> their other columns, for INSERTs that leave the identity out.
    Private ReadOnly IdentityTables As New ConcurrentDictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)

    ' Every table -> all its columns in order, for positional INSERTs that name fewer values than columns.
    Private ReadOnly TableColumns As New ConcurrentDictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)

    ' Column names of a number type in every table that has them (True), or of a text type somewhere (False).
    Private ReadOnly NumericColumns As New ConcurrentDictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)

    ' Words that end or start a clause: never a column, an alias's left side or an operand of +.
    Private ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "LIKE", "IN", "IS", "CASE", "WHEN", "THEN", "ELSE",
        "ESCAPE", "BETWEEN", "BY", "VALUES", "SET", "ON", "HAVING", "DISTINCT", "ALL", "UNION", "AS", "DEFAULT",
        "TOP", "LIMIT", "JOIN", "LEFT", "RIGHT", "INNER", "OUTER", "CROSS", "GROUP", "ORDER", "ASC", "DESC",
        "EXISTS", "INTO", "INSERT", "UPDATE", "DELETE", "OVER", "PARTITION", "COLLATE", "EXCEPT", "INTERSECT"}

    Private ReadOnly TextTypes As String() = {"VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "TEXT", "NTEXT"}
    Private ReadOnly TextFunctions As String() = {"TSQL_CONVERT", "SUBSTRING", "SUBSTR", "UPPER", "LOWER", "REPLACE", "LTRIM", "RTRIM", "CONCAT"}

    Private ReadOnly DateRx As New Regex("^(?:(\d{4})-(\d{1,2})-(\d{1,2})|(\d{1,2})/(\d{1,2})/(\d{4}))(?:[ T]+(\d{1,2})([:.])(\d{1,2})(?:\8(\d{1,2})(?:\.\d{1,7})?)? ?([AaPp][Mm])?)?$")
    Private ReadOnly TimeRx As New Regex("^(\d{1,2}):(\d{1,2}):(\d{1,2})(?:\.\d{1,7})? ?([AaPp][Mm])?$")

    ' ---------------------------------------------------------------- tokens

    Private Class Tok
        Public K As Char      ' s string, i word, q quoted name, n number, v @variable or ?, p punctuation
        Public T As String    ' text (a string's or quoted name's value, unquoted)
        Public Sp As Boolean  ' blank before it
        Sub New(k As Char, t As String, Optional sp As Boolean = True)
            Me.K = k : Me.T = t : Me.Sp = sp
        End Sub
        Function Is_(ParamArray words As String()) As Boolean
            Return (K = "i"c OrElse K = "p"c) AndAlso words.Any(Function(w) String.Equals(w, T, StringComparison.OrdinalIgnoreCase))
        End Function
        ReadOnly Property Kw As Boolean
            Get
                Return K = "i"c AndAlso Keywords.Contains(T)
            End Get
        End Property
    End Class

    Private Function Lex(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, sp = False, n = sql.Length
        While i < n
            Dim c = sql(i), j = i + 1
            If Char.IsWhiteSpace(c) Then
                sp = True : i += 1 : Continue While
            ElseIf c = "-"c AndAlso j < n AndAlso sql(j) = "-"c Then
                While j < n AndAlso sql(j) <> vbLf : j += 1 : End While
                sp = True : i = j : Continue While
            ElseIf c = "/"c AndAlso j < n AndAlso sql(j) = "*"c Then
                j = sql.IndexOf("*/", j + 1, StringComparison.Ordinal)
                sp = True : i = If(j < 0, n, j + 2) : Continue While
            End If
            Dim t As Tok
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso j < n AndAlso sql(j) = "'"c) Then
                If c <> "'"c Then j += 1
                Dim sb As New StringBuilder
                While j < n
                    If sql(j) = "'"c Then
                        If j + 1 < n AndAlso sql(j + 1) = "'"c Then sb.Append("'"c) : j += 2 : Continue While
                        j += 1 : Exit While
                    End If
                    sb.Append(sql(j)) : j += 1
                End While
                t = New Tok("s"c, NormalizeLiteral(sb.ToString()))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c), sb As New StringBuilder
                While j < n
                    If sql(j) = close Then
                        If j + 1 < n AndAlso sql(j + 1) = close Then sb.Append(close) : j += 2 : Continue While
                        j += 1 : Exit While
                    End If
                    sb.Append(sql(j)) : j += 1
                End While
                t = New Tok("q"c, sb.ToString())
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < n AndAlso Char.IsDigit(sql(j))) Then
                ' a number ends at the first letter, as in T-SQL (`1AND` is `1 AND`)
                While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c) : j += 1 : End While
                If j + 1 < n AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso (Char.IsDigit(sql(j + 1)) OrElse "+-".Contains(sql(j + 1))) Then
                    j += 2
                    While j < n AndAlso Char.IsDigit(sql(j)) : j += 1 : End While
                End If
                t = New Tok("n"c, sql.Substring(i, j - i))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse "_@#$".Contains(sql(j))) : j += 1 : End While
                t = New Tok(If(c = "@"c, "v"c, "i"c), sql.Substring(i, j - i))
            ElseIf c = "?"c Then
                t = New Tok("v"c, "?")
            Else
                If j < n AndAlso {"<>", "<=", ">=", "!=", "||", "!<", "!>"}.Contains(sql.Substring(i, 2)) Then j += 1
                t = New Tok("p"c, sql.Substring(i, j - i))
            End If
            t.Sp = sp OrElse (r.Count > 0 AndAlso r.Last().K = "n"c AndAlso t.K = "i"c)
            r.Add(t) : sp = False : i = j
        End While
        Return r
    End Function

    Private Function Emit(ts As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder, prev As Tok = Nothing
        For Each t In ts
            If prev IsNot Nothing AndAlso (t.Sp OrElse (prev.K <> "p"c AndAlso t.K <> "p"c)) Then sb.Append(" "c)
            Select Case t.K
                Case "s"c : sb.Append("'"c).Append(t.T.Replace("'", "''")).Append("'"c)
                Case "q"c : sb.Append(""""c).Append(t.T.Replace("""", """""")).Append(""""c)
                Case Else : sb.Append(t.T)
            End Select
            prev = t
        Next
        Return sb.ToString()
    End Function

    ' index of the ")" matching the "(" at i
    Private Function CloseOf(ts As List(Of Tok), i As Integer) As Integer
        Dim d = 0
        For j = i To ts.Count - 1
            If ts(j).Is_("(") Then d += 1
            If ts(j).Is_(")") Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Throw New FormatException("unbalanced parentheses")
    End Function

    ' index of the "(" matching the ")" at i
    Private Function OpenOf(ts As List(Of Tok), i As Integer) As Integer
        Dim d = 0
        For j = i To 0 Step -1
            If ts(j).Is_(")") Then d += 1
            If ts(j).Is_("(") Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Throw New FormatException("unbalanced parentheses")
    End Function

    ' the parts of ts(a..b) split at commas outside parentheses
    Private Function SplitList(ts As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)) From {New List(Of Tok)}, d = 0
        For j = a To b
            If ts(j).Is_("(") Then d += 1
            If ts(j).Is_(")") Then d -= 1
            If d = 0 AndAlso ts(j).Is_(",") Then r.Add(New List(Of Tok)) Else r.Last().Add(ts(j))
        Next
        Return r
    End Function

    ' index of the first word w at parenthesis depth 0 from i on, or -1
    Private Function Find(ts As List(Of Tok), i As Integer, ParamArray w As String()) As Integer
        Dim d = 0
        For j = i To ts.Count - 1
            If ts(j).Is_("(") Then d += 1
            If ts(j).Is_(")") Then d -= 1
            If d = 0 AndAlso ts(j).Is_(w) Then Return j
        Next
        Return -1
    End Function

    Private Function Slice(ts As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
        Return If(b < a, New List(Of Tok), ts.GetRange(a, b - a + 1))
    End Function

    ' ---------------------------------------------------------------- statements

    Public Function Translate(sql As String) As String
        Dim out As New List(Of String), cur As New List(Of Tok)
        For Each t In Lex(sql).Append(New Tok("p"c, ";"))
            If Not t.Is_(";") Then cur.Add(t) : Continue For
            If cur.Count > 0 Then
                Try
                    out.AddRange(Statement(cur))
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentException
                    out.Add(Emit(cur)) ' not understood: SQLite reports the error
                End Try
            End If
            cur = New List(Of Tok)
        Next
        Return String.Concat(out.Where(Function(s) s <> "").Select(Function(s) s & ";" & vbLf))
    End Function

    Private Function Statement(ts As List(Of Tok)) As IEnumerable(Of String)
        Dim f = ts(0), at = Function(i As Integer) If(i < ts.Count, ts(i), New Tok("p"c, ""))
        ' transactions nest as in T-SQL: BEGIN and COMMIT are a savepoint, ROLLBACK undoes all
        If f.Is_("BEGIN") AndAlso (ts.Count = 1 OrElse at(1).Is_("TRAN", "TRANSACTION", "WORK")) Then Return {"SAVEPOINT tsql"}
        If f.Is_("COMMIT") Then Return {"RELEASE tsql"}
        ' A ROLLBACK naming a savepoint still becomes a plain ROLLBACK that ends the whole
        ' transaction, whereas SQL Server's ROLLBACK TRAN with a savepoint name undoes only the
        ' work after that savepoint.
        If f.Is_("ROLLBACK") Then Return {"ROLLBACK"}
        ' Every statement starting with SET or USE is dropped, including SET DATEFORMAT and
        ' assignments such as SET @x = 1, which SQL Server carries out.
        If f.Is_("SET", "USE") Then Return {}  ' session options
        If f.Is_("CREATE") Then
            Dim i = 1, uniq = at(1).Is_("UNIQUE")
            If uniq Then i += 1
            While at(i).Is_("CLUSTERED", "NONCLUSTERED") : i += 1 : End While
            If at(i).Is_("INDEX") AndAlso at(i + 2).Is_("ON") Then
                ' index names are per table in SQL Server, per database in SQLite
                Dim name = New Tok("q"c, at(i + 3).T & "_" & at(i + 1).T)
                Return {"CREATE " & If(uniq, "UNIQUE ", "") & "INDEX IF NOT EXISTS " & Emit({name}) & " ON " & Emit(Slice(ts, i + 3, ts.Count - 1))}
            End If
            If at(1).Is_("TABLE") Then Return {CreateTable(ts)}
        End If
        If f.Is_("ALTER") AndAlso at(1).Is_("TABLE") AndAlso at(3).Is_("ADD") Then
            Dim ignore As String = Nothing
            Return SplitList(ts, 4, ts.Count - 1).Select(Function(d) "ALTER TABLE " & Emit({ts(2)}) & " ADD COLUMN " & ColumnDef(d, ignore)).ToList()
        End If
        If f.Is_("SHOW") AndAlso at(1).Is_("COLUMNS") AndAlso at(2).Is_("FROM") Then
            Return {"SELECT name AS Field, type AS Type FROM pragma_table_info(" & Emit({New Tok("s"c, at(3).T)}) & ")"}
        End If

        ts = Expr(ts)
        If f.Is_("UPDATE") Then Return {Update(ts)}
        If f.Is_("DELETE") Then Return Delete(ts)
        If f.Is_("INSERT") Then Insert(ts)
        Return {Emit(ts)}
    End Function

    Private Function CreateTable(ts As List(Of Tok)) As String
        Dim open = 3, close = CloseOf(ts, 3), table = ts(2).T, ident As String = Nothing, cols As New List(Of String), defs As New List(Of String)
        For Each d In SplitList(ts, open + 1, close - 1)
            If d(0).Is_("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then
                defs.Add(Emit(d.Where(Function(t) Not t.Is_("CLUSTERED", "NONCLUSTERED"))))
            Else
                Dim id As String = Nothing
                defs.Add(ColumnDef(d, id))
                If id IsNot Nothing Then ident = id Else cols.Add(d(0).T)
            End If
        Next
        If ident IsNot Nothing Then IdentityTables(table) = cols.ToArray()
        TableColumns(table) = SplitList(ts, open + 1, close - 1).Where(Function(d) Not d(0).Is_("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK")).Select(Function(d) d(0).T).ToArray()
        Return "CREATE TABLE " & Emit({ts(2)}) & " (" & vbLf & "  " & String.Join("," & vbLf & "  ", defs) & ")"
    End Function

    ' one column: IDENTITY becomes an autoincrement key, text types compare without case
    Private Function ColumnDef(d As List(Of Tok), ByRef ident As String) As String
        Dim typ = d(1).T, j = 2, rest As New List(Of Tok)
        If j < d.Count AndAlso d(j).Is_("(") Then
            Dim c = CloseOf(d, j)
            ' The length stays in the declared type, but SQLite does not enforce it, so longer
            ' text is stored whole, whereas SQL Server by default rejects it as truncation.
            If Not d(j + 1).Is_("MAX") Then typ &= Emit(Slice(d, j, c)).Replace(" ", "")
            j = c + 1
        End If
        While j < d.Count
            If d(j).Is_("IDENTITY") Then
                ident = d(0).T
                If j + 1 < d.Count AndAlso d(j + 1).Is_("(") Then j = CloseOf(d, j + 1)
            ElseIf Not d(j).Is_("CLUSTERED", "NONCLUSTERED") Then
                rest.Add(d(j))
            End If
            j += 1
        End While
        If ident IsNot Nothing Then
            ' The seed and step of IDENTITY(seed, step) are skipped, so keys start at 1 and rise
            ' by 1, and the column becomes the table's primary key even where SQL Server had none.
            typ = "INTEGER PRIMARY KEY AUTOINCREMENT"
            For k = rest.Count - 2 To 0 Step -1
                If rest(k).Is_("PRIMARY") AndAlso rest(k + 1).Is_("KEY") Then rest.RemoveRange(k, 2)
            Next
        ElseIf TextTypes.Contains(d(1).T.ToUpperInvariant()) AndAlso Not rest.Any(Function(t) t.Is_("COLLATE")) Then
            ' SQLite uses a column's collation only where a column is an operand, so literals and
            ' function results such as UPPER(x) compare with case, unlike under SQL Server's
            ' case-insensitive default collation.
            typ &= " COLLATE NOCASE"
        End If
        Return Emit({d(0)}) & " " & typ & If(rest.Count > 0, " " & Emit(rest), "")
    End Function

    ' UPDATE t SET ... FROM t, a WHERE ...  ->  UPDATE t SET ... WHERE rowid IN (SELECT t.rowid FROM t, a WHERE ...)
    Private Function Update(ts As List(Of Tok)) As String
        Dim setAt = Find(ts, 0, "SET"), fromAt = Find(ts, setAt, "FROM"), whereAt = Find(ts, setAt, "WHERE")
        If fromAt > whereAt AndAlso whereAt >= 0 Then fromAt = -1
        Dim target = Slice(ts, 1, setAt - 1), sets = SplitList(ts, setAt + 1, If(fromAt >= 0, fromAt, If(whereAt >= 0, whereAt, ts.Count)) - 1)
        For Each a In sets ' SQLite takes no table name before a SET column
            If a.Count > 3 AndAlso a(1).Is_(".") Then a.RemoveRange(0, 2)
        Next
        Dim sql = " SET " & String.Join(", ", sets.Select(Function(a) Emit(a)))
        If fromAt < 0 Then Return "UPDATE " & Emit(target) & sql & If(whereAt >= 0, " " & Emit(Slice(ts, whereAt, ts.Count - 1)), "")
        Dim from = Slice(ts, fromAt + 1, ts.Count - 1)
        ' The FROM list and WHERE run only inside the rowid subquery, so the SET expressions can
        ' read the target table's columns alone, whereas SQL Server's UPDATE ... FROM lets them
        ' read the joined tables too.
        Return "UPDATE " & RealName(target, from) & sql & " WHERE rowid IN (SELECT " & Emit(target) & ".rowid FROM " & Emit(from) & ")"
    End Function

    ' DELETE t FROM t, a WHERE ...; MySQL's DELETE a, b FROM a, b WHERE ...; DELETE t WHERE ...
    Private Function Delete(ts As List(Of Tok)) As IEnumerable(Of String)
        If ts(1).Is_("FROM") Then Return {Emit(ts)}
        Dim fromAt = Find(ts, 1, "FROM")
        If fromAt < 0 Then Return {"DELETE FROM " & Emit(Slice(ts, 1, ts.Count - 1))}
        Dim targets = SplitList(ts, 1, fromAt - 1), from = Slice(ts, fromAt + 1, ts.Count - 1)
        If targets.Count = 1 Then
            Return {"DELETE FROM " & RealName(targets(0), from) & " WHERE rowid IN (SELECT " & Emit(targets(0)) & ".rowid FROM " & Emit(from) & ")"}
        End If
        ' several tables: keep the joined rows first, since deleting from one breaks the join
        Dim r As New List(Of String) From {"DROP TABLE IF EXISTS temp.tsql_del",
            "CREATE TEMP TABLE tsql_del AS SELECT " & String.Join(", ", targets.Select(Function(t, k) Emit(t) & ".rowid AS r" & k)) & " FROM " & Emit(from)}
        For k = 0 To targets.Count - 1
            r.Add("DELETE FROM " & RealName(targets(k), from) & " WHERE rowid IN (SELECT r" & k & " FROM temp.tsql_del)")
        Next
        r.Add("DROP TABLE temp.tsql_del")
        Return r
    End Function

    ' the table a DELETE or UPDATE target names: itself, or the table it is an alias of in the FROM list
    Private Function RealName(target As List(Of Tok), from As List(Of Tok)) As String
        If target.Count = 1 Then
            For j = 1 To from.Count - 1
                Dim a = from(j)
                If (a.K = "i"c OrElse a.K = "q"c) AndAlso Not a.Kw AndAlso String.Equals(a.T, target(0).T, StringComparison.OrdinalIgnoreCase) Then
                    Dim k = If(from(j - 1).Is_("AS"), j - 2, j - 1)
                    If k >= 0 AndAlso (from(k).K = "i"c OrElse from(k).K = "q"c) AndAlso Not from(k).Kw Then Return Emit({from(k)})
                End If
            Next
        End If
        Return Emit(target)
    End Function

    ' INSERT INTO t VALUES (...) that leaves out t's IDENTITY column gets the column list; one that names
    ' fewer values than t has columns gets its first columns (older positional INSERTs into a table that
    ' later gained columns at its end)
    Private Sub Insert(ts As List(Of Tok))
        Dim i = If(ts(1).Is_("INTO"), 2, 1), cols As String() = Nothing
        If i + 2 >= ts.Count OrElse Not ts(i + 1).Is_("VALUES") Then Return
        If Not IdentityTables.TryGetValue(ts(i).T, cols) AndAlso Not TableColumns.TryGetValue(ts(i).T, cols) Then Return
        Dim n = SplitList(ts, i + 3, CloseOf(ts, i + 2) - 1).Count
        ' A positional INSERT with fewer values than columns gets the first n column names and
        ' leaves the rest to their defaults, where SQL Server fails because the value count does
        ' not match the table.
        If n > cols.Length OrElse (n = cols.Length AndAlso Not IdentityTables.ContainsKey(ts(i).T)) Then Return
        Dim list = New List(Of Tok) From {New Tok("p"c, "(")}
        For Each c In cols.Take(n)
            If list.Count > 1 Then list.Add(New Tok("p"c, ",", False))
            list.Add(New Tok("q"c, c))
        Next
        list.Add(New Tok("p"c, ")", False))
        ts.InsertRange(i + 1, list)
    End Sub

    ' ---------------------------------------------------------------- expressions

    Private Function Expr(ts As List(Of Tok)) As List(Of Tok)
        ts = New List(Of Tok)(ts)
        For i = ts.Count - 1 To 0 Step -1
            Dim t = ts(i), nextOpen = i + 1 < ts.Count AndAlso ts(i + 1).Is_("(")
            If t.Is_("ISNULL") AndAlso nextOpen Then
                t.T = "IFNULL"
            ElseIf t.Is_("FORMAT") AndAlso nextOpen Then
                t.T = "TSQL_FORMAT"   ' MySQL FORMAT(x, decimals)
            ElseIf t.Is_("INFORMATION_SCHEMA") AndAlso i + 2 < ts.Count AndAlso ts(i + 1).Is_(".") AndAlso ts(i + 2).Is_("COLUMNS") Then
                ts.RemoveRange(i, 3)
                ' Only four of SQL Server's INFORMATION_SCHEMA.COLUMNS columns exist here, and
                ' DATA_TYPE is the declared type as written, e.g. VARCHAR(50), where SQL Server
                ' gives the bare lower-case type name such as varchar.
                ts.InsertRange(i, Lex("(SELECT m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, " &
                                      "p.type AS DATA_TYPE FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table')"))
            ElseIf t.Is_("CONVERT") AndAlso nextOpen Then
                Convert_(ts, i)
            End If
        Next
        EmptyAsZero(ts)
        Top(ts)
        Aliases(ts)
        Plus(ts)
        UnionParens(ts)
        Return ts
    End Function

    ' CONVERT(VARCHAR(n), x, style) -> TSQL_CONVERT(n, x, style, hint);  CONVERT(type, x) -> CAST(x AS type)
    Private Sub Convert_(ts As List(Of Tok), i As Integer)
        Dim c = CloseOf(ts, i + 1), args = SplitList(ts, i + 2, c - 1), typ = args(0), r As New List(Of Tok)
        If TextTypes.Contains(typ(0).T.ToUpperInvariant()) Then
            Dim n = If(typ.Count > 2 AndAlso typ(2).K = "n"c, typ(2).T, If(typ.Count > 2, "1000000", "30"))
            Dim x = args(1)
            While x.Count > 2 AndAlso x(0).Is_("(") AndAlso CloseOf(x, 0) = x.Count - 1 : x = Slice(x, 1, x.Count - 2) : End While
            Dim money = x.Count > 3 AndAlso x(0).Is_("CAST") AndAlso CloseOf(x, 1) = x.Count - 1 AndAlso x(x.Count - 2).Is_("MONEY")
            r.AddRange({New Tok("i"c, "TSQL_CONVERT"), New Tok("p"c, "(", False), New Tok("n"c, n, False), New Tok("p"c, ",", False)})
            r.AddRange(args(1))
            r.Add(New Tok("p"c, ",", False))
            If args.Count > 2 Then r.AddRange(args(2)) Else r.Add(New Tok("n"c, "0"))
            r.AddRange({New Tok("p"c, ",", False), New Tok("s"c, If(money, "money", "")), New Tok("p"c, ")", False)})
        Else
            r.AddRange({New Tok("i"c, "CAST"), New Tok("p"c, "(", False)})
            r.AddRange(args(1))
            r.Add(New Tok("i"c, "AS"))
            r.AddRange(typ)
            r.Add(New Tok("p"c, ")", False))
        End If
        ts.RemoveRange(i, c - i + 1)
        ts.InsertRange(i, r)
    End Sub

    ' SELECT TOP n ... -> SELECT ... LIMIT n, at the end of the SELECT's parentheses or statement
    Private Sub Top(ts As List(Of Tok))
        Dim i = 1
        While i < ts.Count
            If ts(i).Is_("TOP") AndAlso ts(i - 1).Is_("SELECT", "DISTINCT", "ALL") AndAlso i + 1 < ts.Count Then
                Dim n = If(ts(i + 1).Is_("("), Slice(ts, i + 1, CloseOf(ts, i + 1)), Slice(ts, i + 1, i + 1))
                ts.RemoveRange(i, n.Count + 1)
                Dim e = i, d = 0
                While e < ts.Count
                    If ts(e).Is_("(") Then d += 1
                    If ts(e).Is_(")") Then d -= 1
                    If d < 0 Then Exit While
                    e += 1
                End While
                n.Insert(0, New Tok("i"c, "LIMIT"))
                ts.InsertRange(e, n)
            End If
            i += 1
        End While
    End Sub

    ' expr 'Alias' and expr AS 'Alias' -> expr AS "Alias"
    Private Sub Aliases(ts As List(Of Tok))
        For i = 1 To ts.Count - 1
            If ts(i).K <> "s"c Then Continue For
            Dim p = ts(i - 1), nx = If(i + 1 < ts.Count, ts(i + 1), Nothing)
            If p.Is_("AS") Then
                ts(i).K = "q"c
            ElseIf (p.K = "n"c OrElse p.K = "q"c OrElse p.K = "s"c OrElse p.Is_(")", "END", "NULL") OrElse (p.K = "i"c AndAlso Not p.Kw)) AndAlso
                   (nx Is Nothing OrElse nx.Is_(",", "FROM", ")")) Then
                ts.Insert(i, New Tok("i"c, "AS"))
                ts(i + 1).K = "q"c
            End If
        Next
    End Sub

    ' a + b: numeric when a number is in the chain, || when a text literal or text function is,
    ' otherwise TSQL_ADD, which decides on the values (text + text joins, anything else adds)
    Private Sub Plus(ts As List(Of Tok))
        Dim i = 1
        While i < ts.Count
            If Not ts(i).Is_("+") Then i += 1 : Continue While
            Dim s0 = PrimStart(ts, i - 1), ops As New List(Of List(Of Tok)), j = i
            If s0 < 0 Then i += 1 : Continue While
            ops.Add(Slice(ts, s0, i - 1))
            While j < ts.Count AndAlso ts(j).Is_("+")
                Dim e = PrimEnd(ts, j + 1)
                If e < 0 Then Exit While
                ops.Add(Slice(ts, j + 1, e - 1)) : j = e
            End While
            Dim boundaryOk = (s0 = 0 OrElse Not ts(s0 - 1).Is_("*", "/", "%", "-", "+", "||", ".")) AndAlso
                             (j = ts.Count OrElse Not ts(j).Is_("*", "/", "%", "+", "."))
            ' A chain with a bare number literal stays SQLite's +, which reads text that is not a
            ' number as 0, e.g. 'abc' + 1 gives 1, where SQL Server raises a conversion error.
            If Not boundaryOk OrElse ops.Any(Function(o) o.Count = 1 AndAlso o(0).K = "n"c) Then i += 1 : Continue While
            Dim r As New List(Of Tok)
            ' With a non-numeric text literal or text function in the chain, + becomes ||, so 'x'
            ' + a number column joins the texts where SQL Server fails converting 'x' to a number.
            If ops.Any(AddressOf IsText) Then
                For Each o In ops
                    If r.Count > 0 Then r.Add(New Tok("p"c, "||"))
                    r.AddRange(o)
                Next
            Else
                r.AddRange(ops(0))
                For Each o In ops.Skip(1)
                    r.InsertRange(0, {New Tok("i"c, "TSQL_ADD"), New Tok("p"c, "(", False)})
                    r.Add(New Tok("p"c, ",", False)) : r.AddRange(o) : r.Add(New Tok("p"c, ")", False))
                Next
            End If
            r(0).Sp = ts(s0).Sp
            ts.RemoveRange(s0, j - s0)
            ts.InsertRange(s0, r)
            i = s0 + 1
        End While
    End Sub

    Private Function IsText(o As List(Of Tok)) As Boolean
        Dim d As Double
        If o.Count = 1 AndAlso o(0).K = "s"c Then Return Not Double.TryParse(o(0).T, NumberStyles.Float, Inv, d)
        Return o.Count > 1 AndAlso o(0).K = "i"c AndAlso o(1).Is_("(") AndAlso TextFunctions.Contains(o(0).T.ToUpperInvariant())
    End Function

    ' end (exclusive) of the operand that starts at i, or -1
    Private Function PrimEnd(ts As List(Of Tok), i As Integer) As Integer
        If i >= ts.Count Then Return -1
        Dim t = ts(i)
        If t.K = "s"c OrElse t.K = "n"c OrElse t.K = "v"c Then Return i + 1
        If t.Is_("(") Then Return CloseOf(ts, i) + 1
        If t.Is_("CASE") Then
            Dim d = 0
            For j = i To ts.Count - 1
                If ts(j).Is_("CASE") Then d += 1
                If ts(j).Is_("END") Then d -= 1
                If d = 0 Then Return j + 1
            Next
            Return -1
        End If
        If t.K = "p"c OrElse (t.Kw AndAlso Not t.Is_("NULL")) Then Return -1
        Dim e = i + 1
        While e + 1 < ts.Count AndAlso ts(e).Is_(".") : e += 2 : End While
        If e < ts.Count AndAlso ts(e).Is_("(") Then e = CloseOf(ts, e) + 1
        Return e
    End Function

    ' start of the operand that ends at e (inclusive), or -1
    Private Function PrimStart(ts As List(Of Tok), e As Integer) As Integer
        Dim t = ts(e)
        If t.K = "s"c OrElse t.K = "n"c OrElse t.K = "v"c Then Return e
        If t.Is_(")") Then
            Dim o = OpenOf(ts, e)
            If o > 0 AndAlso (ts(o - 1).K = "i"c OrElse ts(o - 1).K = "q"c) AndAlso Not ts(o - 1).Kw Then o -= 1
            Return o
        End If
        If t.Is_("END") Then
            Dim d = 0
            For j = e To 0 Step -1
                If ts(j).Is_("END") Then d += 1
                If ts(j).Is_("CASE") Then d -= 1
                If d = 0 Then Return j
            Next
            Return -1
        End If
        If t.K = "p"c OrElse (t.Kw AndAlso Not t.Is_("NULL")) Then Return -1
        Dim s = e
        While s >= 2 AndAlso ts(s - 1).Is_(".") : s -= 2 : End While
        Return s
    End Function

    ' number_column = '' (or <>, or SET number_column = ''): SQL Server reads the '' as 0
    Private Sub EmptyAsZero(ts As List(Of Tok))
        Dim numeric As Boolean
        For i = 2 To ts.Count - 1
            ' Only names numeric in every table that has them count, so col = '' stays a text
            ' comparison where the name is text somewhere, while SQL Server reads '' as 0 for any
            ' number column.
            If ts(i).K = "s"c AndAlso ts(i).T = "" AndAlso ts(i - 1).Is_("=", "<>", "!=") AndAlso (ts(i - 2).K = "i"c OrElse ts(i - 2).K = "q"c) AndAlso
               NumericColumns.TryGetValue(ts(i - 2).T, numeric) AndAlso numeric Then ts(i) = New Tok("n"c, "0", ts(i).Sp)
        Next
    End Sub

    ' (SELECT ...) UNION ALL (SELECT ...): SQLite takes no parentheses around UNION operands
    Private Sub UnionParens(ts As List(Of Tok))
        Dim i = 0
        While i + 1 < ts.Count
            If ts(i).Is_("(") AndAlso ts(i + 1).Is_("SELECT") Then
                Dim c = CloseOf(ts, i)
                If (i > 0 AndAlso ts(i - 1).Is_("UNION", "ALL", "EXCEPT", "INTERSECT")) OrElse (c + 1 < ts.Count AndAlso ts(c + 1).Is_("UNION", "EXCEPT", "INTERSECT")) Then
                    ts.RemoveAt(c) : ts.RemoveAt(i)
                    Continue While
                End If
            End If
            i += 1
        End While
    End Sub

    ' ---------------------------------------------------------------- dates

    ' a date as the programs write it ('2024-3-5 9:5:7', 'yyyy-MM-dd', '3/5/2024 9:05:07 AM', '2024-03-05 09.05.07')
    Private Function ParseDate(s As String, ByRef d As DateTime, ByRef hasTime As Boolean, ByRef timeOnly As Boolean) As Boolean
        Dim m = DateRx.Match(s), g As GroupCollection, y, mo, dy, h, mi, se As Integer, ampm As String
        timeOnly = False
        If m.Success Then
            g = m.Groups
            If g(1).Success Then y = CInt(g(1).Value) : mo = CInt(g(2).Value) : dy = CInt(g(3).Value) Else y = CInt(g(6).Value) : mo = CInt(g(4).Value) : dy = CInt(g(5).Value)
            hasTime = g(7).Success
            If hasTime AndAlso g(8).Value = "." AndAlso Not g(10).Success Then Return False
            h = If(hasTime, CInt(g(7).Value), 0) : mi = If(hasTime, CInt(g(9).Value), 0) : se = If(g(10).Success, CInt(g(10).Value), 0)
            ampm = g(11).Value
        Else
            m = TimeRx.Match(s)
            If Not m.Success Then Return False
            g = m.Groups
            y = 1900 : mo = 1 : dy = 1 : hasTime = True : timeOnly = True
            h = CInt(g(1).Value) : mi = CInt(g(2).Value) : se = CInt(g(3).Value) : ampm = g(4).Value
        End If
        If ampm <> "" Then
            If h < 1 OrElse h > 12 Then Return False
            h = (h Mod 12) + If(ampm.ToUpperInvariant() = "PM", 12, 0)
        End If
        If y < 1753 OrElse mo < 1 OrElse mo > 12 OrElse dy < 1 OrElse dy > DateTime.DaysInMonth(y, mo) OrElse h > 23 OrElse mi > 59 OrElse se > 59 Then Return False
        d = New DateTime(y, mo, dy, h, mi, se)
        Return True
    End Function

    Public Function NormalizeLiteral(s As String) As String
        Dim d As DateTime, hasTime, timeOnly As Boolean
        If s Is Nothing OrElse s.Length < 5 OrElse s.Length > 30 OrElse Not ParseDate(s, d, hasTime, timeOnly) Then Return s
        ' dd/MM/yyyy text (report fields in OTemp) is left alone; M/d/yyyy from a date's own text is not padded
        If s.Contains("/"c) AndAlso Not hasTime AndAlso Regex.IsMatch(s, "^\d\d/\d\d/") Then Return s
        If timeOnly Then Return d.ToString("HH:mm:ss", Inv)
        ' Every string literal that parses as a date is rewritten, even one bound for a text
        ' column, so '2024-3-5' is stored as '2024-03-05', whereas SQL Server keeps text as
        ' written.
        Return If(hasTime, CanonicalDate(d), d.ToString("yyyy-MM-dd", Inv))
    End Function

    Public Function CanonicalDate(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
    End Function

    ' ---------------------------------------------------------------- functions registered on each connection

    Public Sub Prepare(cn As SqliteConnection)
        ' SQL Server's default collation: case and trailing blanks do not count (ASCII folding like SQLite's own NOCASE)
        cn.CreateCollation("NOCASE", AddressOf CompareText)
        cn.CreateFunction(Of Object, Object, Object)("TSQL_ADD", AddressOf Add)
        cn.CreateFunction(Of Long, Object, Long, String, Object)("TSQL_CONVERT", AddressOf ConvertText)
        ' Unlike SQL Server's FORMAT, which takes a .NET format string, the second argument is a
        ' count of decimals used in an N format with thousands separators, and a value that is not
        ' a number comes back unchanged.
        cn.CreateFunction(Of Object, Long, Object)("TSQL_FORMAT", Function(v, n) If(IsNum(v), Number(v).ToString("N" & n, Inv), v))
        cn.CreateFunction(Of Object, Object)("CDBL", Function(v) If(IsNull(v), Nothing, CObj(Number(v))))
        ' The time is text to the whole second, where SQL Server's GETDATE returns a datetime with
        ' fractions of a second.
        cn.CreateFunction("GETDATE", Function() CanonicalDate(DateTime.Now))
        For Each p In {"YEAR", "MONTH", "DAY", "HOUR", "MINUTE", "SECOND"}
            Dim part = p
            ' These return NULL for text that is not a date, where SQL Server's YEAR, MONTH and
            ' DAY raise a conversion error; T-SQL has no HOUR, MINUTE or SECOND function, only
            ' DATEPART.
            cn.CreateFunction(Of Object, Object)(part, Function(v) DatePart(part, v))
        Next
        Using cmd = cn.CreateCommand()
            cmd.CommandText = "SELECT m.name, p.name, p.pk, m.sql LIKE '%AUTOINCREMENT%' FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table' ORDER BY m.name, p.cid"
            Dim cols As New Dictionary(Of String, List(Of String)), all As New Dictionary(Of String, List(Of String))
            Using r = cmd.ExecuteReader()
                While r.Read()
                    If Not all.ContainsKey(r.GetString(0)) Then all(r.GetString(0)) = New List(Of String)
                    all(r.GetString(0)).Add(r.GetString(1))
                    If r.GetInt64(3) = 0 Then Continue While
                    If Not cols.ContainsKey(r.GetString(0)) Then cols(r.GetString(0)) = New List(Of String)
                    If r.GetInt64(2) = 0 Then cols(r.GetString(0)).Add(r.GetString(1))
                End While
            End Using
            For Each kv In cols : IdentityTables(kv.Key) = kv.Value.ToArray() : Next
            For Each kv In all : TableColumns(kv.Key) = kv.Value.ToArray() : Next
        End Using
        ' SQL Server stores '' written into a number column as 0, SQLite keeps the text: each table's own
        ' triggers (on this connection only) turn it into 0 after every INSERT and UPDATE
        Dim numeric As New Dictionary(Of String, List(Of String))
        Using cmd = cn.CreateCommand()
            cmd.CommandText = "SELECT m.name, p.name, upper(p.type), p.pk FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%'"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim typ = r.GetString(2), isNum = {"INT", "FLOAT", "REAL", "DOUBLE", "MONEY", "DEC", "NUMERIC", "BIT"}.Any(Function(w) typ.Contains(w))
                    NumericColumns.AddOrUpdate(r.GetString(1), isNum, Function(k, was) was AndAlso isNum)
                    If Not isNum OrElse r.GetInt64(3) <> 0 Then Continue While
                    If Not numeric.ContainsKey(r.GetString(0)) Then numeric(r.GetString(0)) = New List(Of String)
                    numeric(r.GetString(0)).Add(Emit({New Tok("q"c, r.GetString(1))}))
                End While
            End Using
            For Each kv In numeric
                Dim table = Emit({New Tok("q"c, kv.Key)})
                For Each ev In {"INSERT", "UPDATE"}
                    ' Only '' is replaced: other text in a number column stays as text, and ''
                    ' also becomes 0 in DEC and NUMERIC columns, where SQL Server rejects both
                    ' with a conversion error.
                    cmd.CommandText = "CREATE TEMP TRIGGER IF NOT EXISTS " & Emit({New Tok("q"c, "tsql_zero_" & ev & "_" & kv.Key)}) & " AFTER " & ev & " ON " & table &
                        " WHEN '' IN (" & String.Join(", ", kv.Value.Select(Function(c) "new." & c)) & ") BEGIN UPDATE " & table & " SET " &
                        String.Join(", ", kv.Value.Select(Function(c) c & " = CASE WHEN " & c & " = '' THEN 0 ELSE " & c & " END")) & " WHERE rowid = new.rowid; END"
                    cmd.ExecuteNonQuery()
                Next
            Next
        End Using
    End Sub

    Private Function CompareText(a As String, b As String) As Integer
        a = a.TrimEnd(" "c) : b = b.TrimEnd(" "c)
        For i = 0 To Math.Min(a.Length, b.Length) - 1
            Dim d = AscW(Char.ToLowerInvariant(a(i))) - AscW(Char.ToLowerInvariant(b(i)))
            If d <> 0 Then Return d
        Next
        Return a.Length - b.Length
    End Function

    Private Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse v Is DBNull.Value
    End Function

    Private Function IsNum(v As Object) As Boolean
        Return TypeOf v Is Long OrElse TypeOf v Is Double
    End Function

    ' a value as a number, as SQL Server converts text in arithmetic ('' is 0)
    Private Function Number(v As Object) As Double
        If IsNum(v) Then Return Convert.ToDouble(v, Inv)
        Dim s = Convert.ToString(v, Inv).Trim(), d As Double
        If s = "" Then Return 0
        If Double.TryParse(s, NumberStyles.Float, Inv, d) Then Return d
        Throw New FormatException("Conversion failed when converting the varchar value '" & s & "' to a number.")
    End Function

    Private Function Add(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        If TypeOf a Is String AndAlso TypeOf b Is String Then Return CStr(a) & CStr(b)
        If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
        ' Numeric text adds as a double, e.g. '1.5' + 1 gives 2.5, where SQL Server converts '1.5'
        ' to int and raises a conversion error.
        Dim r = Number(a) + Number(b)
        If TypeOf a Is Double OrElse TypeOf b Is Double OrElse r <> Math.Floor(r) Then Return r
        Return CLng(r)
    End Function

    ' CONVERT(VARCHAR(n), v, style): dates by style 1, 8, 20, 103, 108 (120 as 20), money by style 0 or 1
    Private Function ConvertText(n As Long, v As Object, style As Long, hint As String) As Object
        If IsNull(v) Then Return Nothing
        Dim s As String, d As DateTime, hasTime, timeOnly As Boolean
        If IsNum(v) Then
            If hint = "money" Then s = Number(v).ToString(If(style = 1, "N2", "F2"), Inv) Else s = Convert.ToString(v, Inv)
        Else
            s = Convert.ToString(v, Inv)
            ' Styles apply to any text that parses as a date, whereas SQL Server ignores the style
            ' when converting text to text; style 0 and unlisted styles keep the stored form such
            ' as '2024-03-05 09:05:07', where SQL Server's style 0 gives 'Mar  5 2024  9:05AM'.
            If style <> 0 AndAlso ParseDate(s, d, hasTime, timeOnly) Then
                Select Case style
                    Case 1 : s = d.ToString("MM/dd/yy", Inv)
                    Case 8, 108 : s = d.ToString("HH:mm:ss", Inv)
                    Case 20, 120 : s = CanonicalDate(d)
                    Case 103 : s = d.ToString("dd/MM/yyyy", Inv)
                End Select
            End If
        End If
        Return If(s.Length > n, s.Substring(0, CInt(n)), s)
    End Function

    Private Function DatePart(part As String, v As Object) As Object
        Dim d As DateTime, hasTime, timeOnly As Boolean
        If IsNull(v) OrElse Not ParseDate(Convert.ToString(v, Inv), d, hasTime, timeOnly) Then Return Nothing
        Select Case part
            Case "YEAR" : Return CLng(d.Year)
            Case "MONTH" : Return CLng(d.Month)
            Case "DAY" : Return CLng(d.Day)
            Case "HOUR" : Return CLng(d.Hour)
            Case "MINUTE" : Return CLng(d.Minute)
            Case Else : Return CLng(d.Second)
        End Select
    End Function
End Module
