' Stand-in for SQL Server's T-SQL dialect: turns the T-SQL the program (and the schema script) sends into
' PostgreSQL, construct by construct, over a token list. PostgreSQL does all storing and computing.
Imports System.Globalization

Public Class Tok
    Public Kind As Char   ' W word, Q quoted name, S string, N number, P punctuation, V @variable
    Public Text As String ' what is written out (S: with quotes)
    Public Pre As String = "" ' white space before it
    Public Value As String ' S: the string's value; Q: the name
    Sub New(k As Char, t As String, Optional v As String = Nothing)
        Kind = k : Text = t : Value = v
    End Sub
    Function IsW(ParamArray words() As String) As Boolean
        If Kind <> "W"c Then Return False
        For Each w In words
            If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function
    Function IsP(p As String) As Boolean
        Return Kind = "P"c AndAlso Text = p
    End Function
    ReadOnly Property IsName As Boolean
        Get
            Return Kind = "W"c OrElse Kind = "Q"c
        End Get
    End Property
    ReadOnly Property Name As String
        Get
            Return If(Kind = "Q"c, Value, Text)
        End Get
    End Property
End Class

' One translated statement: SQL for PostgreSQL or a job the stand-in does itself.
Public Class Stmt
    Public Kind As String = "sql" ' sql, none, backup
    Public Sql As String
    Public First As String = ""   ' first keyword, upper case
    Public Names As New Dictionary(Of String, String) ' lower-case name -> name as the T-SQL wrote it
    Public Aliases As New HashSet(Of String)
    Public ListNames As New Dictionary(Of String, String) ' names written in the outer select list
    Public NewTable As String      ' CREATE TABLE/VIEW: the object's name as written
    Public NewColumns As New List(Of String()) ' CREATE TABLE: {name, T-SQL type}
    Public BackupDb As String
    Public BackupPath As String
    Public Differential As Boolean
End Class

' What the translator needs to know about the database: a column's PostgreSQL type, by table.
Public Interface ICatalog
    Function ColumnType(table As String, column As String) As String
    Function IsTable(name As String) As Boolean
End Interface

Public Module Translator

    ReadOnly StartWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "BACKUP", "TRUNCATE", "USE", "SET", "DECLARE",
        "EXEC", "EXECUTE", "PRINT", "BEGIN", "COMMIT", "ROLLBACK", "GRANT"}
    ReadOnly Keywords As String() = {"AND", "OR", "NOT", "WHERE", "ON", "SELECT", "BY", "SET", "WHEN", "THEN", "ELSE", "FROM",
        "JOIN", "HAVING", "IN", "IS", "LIKE", "AS", "DISTINCT", "CASE", "VALUES", "INTO", "TOP", "UPDATE", "DELETE", "BETWEEN"}
    ' Names PostgreSQL reserves that T-SQL lets a column or alias carry.
    ReadOnly PgOnlyReserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "limit", "offset", "only", "window", "do", "leading", "trailing", "both", "array", "analyse", "analyze",
        "returning", "verbose", "placing", "ilike", "similar", "asymmetric", "symmetric", "variadic", "lateral",
        "freeze", "notnull", "concurrently", "fetch", "cast"}

    Public Function Tokenize(sql As String, params As Dictionary(Of String, Object)) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = sql.Length
        Dim pre As New StringBuilder
        While i < n
            Dim c = sql(i)
            If Char.IsWhiteSpace(c) Then
                pre.Append(c) : i += 1 : Continue While
            End If
            If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
                pre.Append(" "c) : Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2)
                i = If(e < 0, n, e + 2) : pre.Append(" "c) : Continue While
            End If
            Dim t As Tok
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                            sb.Append("'"c) : i += 2 : Continue While
                        End If
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                t = StrTok(sb.ToString)
            ElseIf c = "["c Then
                Dim e = i + 1
                Dim sb As New StringBuilder
                While e < n
                    If sql(e) = "]"c Then
                        If e + 1 < n AndAlso sql(e + 1) = "]"c Then sb.Append("]"c) : e += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(sql(e)) : e += 1
                End While
                t = New Tok("Q"c, "", sb.ToString) : i = e + 1
            ElseIf c = """"c Then
                Dim e = sql.IndexOf(""""c, i + 1)
                If e < 0 Then e = n
                t = New Tok("Q"c, "", sql.Substring(i + 1, e - i - 1)) : i = e + 1
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                Dim s = i
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                t = New Tok("N"c, sql.Substring(s, i - s))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "@"c Then
                Dim s = i
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "#"c OrElse sql(i) = "@"c OrElse sql(i) = "$"c) : i += 1 : End While
                Dim w = sql.Substring(s, i - s)
                If c = "@"c AndAlso Not w.StartsWith("@@") Then
                    Dim v As Object = Nothing
                    If params IsNot Nothing AndAlso params.TryGetValue(w.ToLowerInvariant, v) Then
                        t = ValueTok(v)
                    Else
                        t = New Tok("V"c, w)
                    End If
                Else
                    t = New Tok("W"c, w)
                End If
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "||" OrElse two = "::" OrElse two = "!<" OrElse two = "!>" Then
                    t = New Tok("P"c, two) : i += 2
                Else
                    t = New Tok("P"c, c.ToString) : i += 1
                End If
            End If
            t.Pre = pre.ToString : pre.Clear()
            r.Add(t)
        End While
        Return r
    End Function

    Function StrTok(v As String) As Tok
        Return New Tok("S"c, "'" & v.Replace("'", "''") & "'", v)
    End Function

    ' A parameter's value written as a literal, so it goes through the same rules as the program's own literals.
    Function ValueTok(v As Object) As Tok
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return New Tok("W"c, "NULL")
        Select Case True
            Case TypeOf v Is String : Return StrTok(CStr(v))
            Case TypeOf v Is Boolean : Return New Tok("N"c, If(CBool(v), "1", "0"))
            Case TypeOf v Is DateTime : Return StrTok(CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture))
            Case TypeOf v Is Byte()
                Return New Tok("W"c, "'\x" & Convert.ToHexString(CType(v, Byte())) & "'::bytea")
            Case TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Integer OrElse
                 TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte
                Dim s = Convert.ToString(v, CultureInfo.InvariantCulture)
                Return If(s.StartsWith("-"), New Tok("W"c, "(" & s & ")"), New Tok("N"c, s))
            Case Else : Return StrTok(v.ToString)
        End Select
    End Function

    ' Splits a batch into statements: at ';' and where a statement keyword starts at the outer level.
    Public Function Split(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim all As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0
        For Each t In toks
            If t.IsP("(") Then depth += 1
            If t.IsP(")") Then depth -= 1
            If depth = 0 AndAlso t.IsP(";") Then
                If cur.Count > 0 Then all.Add(cur)
                cur = New List(Of Tok) : Continue For
            End If
            If depth = 0 AndAlso cur.Count > 0 AndAlso t.Kind = "W"c AndAlso StartsStatement(t, cur) Then
                all.Add(cur) : cur = New List(Of Tok)
            End If
            cur.Add(t)
        Next
        If cur.Count > 0 Then all.Add(cur)
        Return all
    End Function

    Function StartsStatement(t As Tok, cur As List(Of Tok)) As Boolean
        Dim prev = cur(cur.Count - 1)
        Dim first = cur(0)
        If t.IsW("SELECT") Then
            If prev.IsW("UNION", "ALL", "EXCEPT", "INTERSECT", "AS") OrElse prev.IsP("(") Then Return False
            If first.IsW("INSERT") AndAlso Not cur.Exists(Function(x) x.IsW("VALUES", "SELECT")) Then Return False
            Return Not first.IsW("DECLARE", "BEGIN", "IF")
        End If
        If Not StartWords.Contains(t.Text) Then Return False
        If prev.IsW("ON", "FOR", "AFTER", "OF", "INSTEAD") OrElse prev.IsP(",") Then Return False
        If t.IsW("SET") AndAlso first.IsW("UPDATE", "ALTER") Then Return False
        If first.IsW("BEGIN", "COMMIT", "ROLLBACK") AndAlso cur.Count = 1 AndAlso Not t.IsW("SET", "INSERT", "UPDATE", "DELETE", "DROP", "CREATE") Then Return False
        If t.IsW("ROLLBACK", "COMMIT") AndAlso first.IsW("ALTER", "SET") Then Return False
        Return True
    End Function

    Public Function Translate(s As List(Of Tok), cat As ICatalog) As Stmt
        Dim st As New Stmt
        Dim t As New List(Of Tok)(s)
        st.First = If(t(0).Kind = "W"c, t(0).Text.ToUpperInvariant, "")
        ' Names as written, for result column names (aliases win).
        Dim i As Integer
        Dim depth = 0, listDepth = -1
        For i = 0 To t.Count - 1
            If t(i).IsP("(") Then depth += 1
            If t(i).IsP(")") Then depth -= 1
            If t(i).IsW("SELECT") AndAlso listDepth < 0 Then listDepth = depth
            If t(i).IsW("FROM", "INTO") AndAlso depth = listDepth Then listDepth = -1
            If t(i).IsName AndAlso listDepth >= 0 Then st.ListNames(t(i).Name.ToLowerInvariant) = t(i).Name
            If t(i).IsName Then
                Dim nm = t(i).Name
                Dim isAlias = i > 0 AndAlso t(i - 1).IsW("AS")
                If isAlias Then st.Aliases.Add(nm.ToLowerInvariant)
                If isAlias OrElse Not st.Names.ContainsKey(nm.ToLowerInvariant) Then st.Names(nm.ToLowerInvariant) = nm
            ElseIf t(i).Kind = "S"c AndAlso i > 0 AndAlso t(i - 1).IsW("AS") Then
                st.Names(t(i).Value.ToLowerInvariant) = t(i).Value
                st.Aliases.Add(t(i).Value.ToLowerInvariant)
            End If
        Next
        Select Case st.First
            ' These statements are dropped here without any effect, whereas SQL Server carries
            ' them out: SET changes options, USE switches the database, PRINT sends a message,
            ' GRANT gives permissions and DECLARE creates variables.
            Case "SET", "USE", "PRINT", "GRANT", "DECLARE"
                st.Kind = "none" : Return st
            Case "BACKUP"
                st.Kind = "backup"
                Dim di = t.FindIndex(Function(x) x.IsW("DATABASE"))
                st.BackupDb = If(di >= 0 AndAlso di + 1 < t.Count, t(di + 1).Name, "")
                Dim ki = t.FindIndex(Function(x) x.IsW("DISK"))
                If ki >= 0 AndAlso ki + 2 < t.Count Then st.BackupPath = If(t(ki + 2).Kind = "S"c, t(ki + 2).Value, t(ki + 2).Text)
                st.Differential = t.Exists(Function(x) x.IsW("DIFFERENTIAL"))
                Return st
            Case "BEGIN", "COMMIT", "ROLLBACK"
                ' Transaction and savepoint names are thrown away, so ROLLBACK TRANSACTION with a
                ' savepoint name ends the whole transaction here, while SQL Server rolls back only
                ' to that savepoint.
                If t.Count > 1 AndAlso t(1).IsW("TRAN", "TRANSACTION", "WORK") Then t.RemoveRange(1, t.Count - 1)
                If t.Count > 1 Then t.RemoveRange(1, t.Count - 1)
                If st.First = "BEGIN" Then t.Add(New Tok("W"c, "TRANSACTION") With {.Pre = " "})
                st.Sql = Emit(t) : Return st
        End Select
        Dim tables As New List(Of String)
        For Each x In t
            If x.IsName AndAlso cat IsNot Nothing AndAlso cat.IsTable(x.Name) Then tables.Add(x.Name)
        Next

        If st.First = "CREATE" AndAlso t.Count > 2 AndAlso t(1).IsW("TABLE") Then CreateTable(t, st)
        If st.First = "CREATE" AndAlso t.Count > 2 AndAlso t(1).IsW("VIEW") Then st.NewTable = NameAt(t, 2)
        If st.First = "ALTER" OrElse st.First = "CREATE" Then DdlOptions(t, st)
        If st.First = "DELETE" AndAlso t.Count > 1 AndAlso Not t(1).IsW("FROM") Then
            t.Insert(1, New Tok("W"c, "FROM") With {.Pre = " "})
        End If

        ' Names: [x] -> x; db.dbo.x / dbo.x -> x; a leading dot or a space before a dot goes.
        i = 0
        While i < t.Count
            Dim x = t(i)
            If x.Kind = "Q"c Then
                x.Text = PgName(x.Value)
            End If
            If x.IsName AndAlso i + 1 < t.Count AndAlso t(i + 1).IsP(".") AndAlso
               (x.Name.Equals("dbo", StringComparison.OrdinalIgnoreCase) OrElse
                (i + 2 < t.Count AndAlso (t(i + 2).IsP(".") OrElse (t(i + 2).IsName AndAlso t(i + 2).Name.Equals("dbo", StringComparison.OrdinalIgnoreCase))))) Then
                Dim pre = x.Pre
                t.RemoveRange(i, 2)
                If i < t.Count Then t(i).Pre = pre
                Continue While
            End If
            If x.IsP(".") Then
                Dim p = If(i > 0, t(i - 1), Nothing)
                If p Is Nothing OrElse Not ((p.IsName AndAlso Not p.IsW(Keywords)) OrElse p.IsP(")") OrElse p.Kind = "V"c) Then
                    If i + 1 < t.Count Then t(i + 1).Pre = x.Pre
                    t.RemoveAt(i) : Continue While
                End If
                x.Pre = ""
                If i + 1 < t.Count Then t(i + 1).Pre = ""
            End If
            If x.Kind = "W"c AndAlso PgOnlyReserved.Contains(x.Text) AndAlso Not (i + 1 < t.Count AndAlso t(i + 1).IsP("(")) Then
                x.Text = """" & x.Text.ToLowerInvariant & """"
            End If
            If x.Kind = "W"c AndAlso x.Text.Contains("#"c) Then x.Text = """" & x.Text.ToLowerInvariant & """"
            If x.Kind = "S"c AndAlso i > 0 AndAlso t(i - 1).IsW("AS") AndAlso st.First <> "CREATE" Then
                x.Text = """" & x.Value.Replace("""", "") & """"
            End If
            i += 1
        End While

        ' Functions.
        For i = 0 To t.Count - 2
            If Not t(i + 1).IsP("(") Then Continue For
            ' coalesce takes its result type from all of its arguments, while SQL Server's ISNULL
            ' returns the type of its first argument and converts the replacement to that type, so
            ' results can differ in type and length.
            If t(i).IsW("ISNULL") Then t(i).Text = "coalesce"
            If t(i).IsW("DATEPART", "DATEADD", "DATEDIFF", "DATENAME") AndAlso i + 2 < t.Count AndAlso t(i + 2).Kind = "W"c Then
                t(i + 2).Text = "'" & t(i + 2).Text.ToLowerInvariant & "'"
            End If
            If t(i).IsW("CAST") Then
                Dim e = Closing(t, i + 1)
                Dim a = LastIndexOfW(t, "AS", i + 2, e)
                If a > 0 Then MapType(t, a + 1, Nothing)
            End If
        Next

        ' SELECT TOP n -> LIMIT n at the end of that SELECT.
        i = 0
        While i < t.Count
            ' Only TOP after SELECT, DISTINCT or ALL becomes LIMIT, and PERCENT and WITH TIES are
            ' not translated, while SQL Server also accepts TOP in INSERT, UPDATE and DELETE.
            If t(i).IsW("TOP") AndAlso i > 0 AndAlso (t(i - 1).IsW("SELECT", "DISTINCT", "ALL")) AndAlso i + 1 < t.Count Then
                Dim cnt As String
                Dim len = 2
                If t(i + 1).IsP("(") Then
                    cnt = Emit(t.GetRange(i + 2, Closing(t, i + 1) - i - 2)).Trim : len = Closing(t, i + 1) - i + 1
                Else
                    cnt = t(i + 1).Text
                End If
                Dim e = i + len, d = 0
                While e < t.Count
                    If t(e).IsP("(") Then d += 1
                    If t(e).IsP(")") Then
                        If d = 0 Then Exit While
                        d -= 1
                    End If
                    e += 1
                End While
                t.Insert(e, New Tok("W"c, "LIMIT " & cnt) With {.Pre = " "})
                t.RemoveRange(i, len)
                Continue While
            End If
            i += 1
        End While

        ' Literals: trailing blanks do not count in comparisons; '' and 'True' into number/date columns.
        For i = 0 To t.Count - 1
            If t(i).Kind <> "S"c Then Continue For
            Dim cmpBefore = i > 0 AndAlso IsCmp(t(i - 1))
            Dim cmpAfter = i + 1 < t.Count AndAlso IsCmp(t(i + 1))
            If cmpBefore OrElse cmpAfter Then
                Dim v = t(i).Value.TrimEnd(" "c)
                If v <> t(i).Value Then t(i) = CopyPre(StrTok(v), t(i))
                Dim col As Tok = Nothing, qual As Tok = Nothing
                If cmpBefore AndAlso i >= 2 AndAlso t(i - 2).IsName Then
                    col = t(i - 2)
                    If i >= 4 AndAlso t(i - 3).IsP(".") AndAlso t(i - 4).IsName Then qual = t(i - 4)
                ElseIf cmpAfter AndAlso i + 2 < t.Count AndAlso t(i + 2).IsName Then
                    col = t(i + 2)
                    If i + 4 < t.Count AndAlso t(i + 3).IsP(".") AndAlso t(i + 4).IsName Then qual = t(i + 4) : col = t(i + 2)
                    If qual IsNot Nothing Then Dim tmp = qual : qual = col : col = tmp
                End If
                If col IsNot Nothing Then FixLiteral(t, i, ColType(cat, tables, qual, col))
            End If
        Next
        If st.First = "INSERT" Then InsertLiterals(t, cat)
        If st.First = "UPDATE" AndAlso t.Count > 1 Then
            Dim tbl = t(1).Name
            Dim si = t.FindIndex(Function(x) x.IsW("SET"))
            For i = Math.Max(si, 0) + 1 To t.Count - 1
                If t(i).IsW("WHERE", "FROM") Then Exit For
                If t(i).Kind = "S"c AndAlso t(i - 1).IsP("=") AndAlso t(i - 2).IsName AndAlso (i + 1 = t.Count OrElse t(i + 1).IsP(",") OrElse t(i + 1).IsW("WHERE", "FROM")) Then
                    FixLiteral(t, i, If(cat Is Nothing, Nothing, cat.ColumnType(tbl, t(i - 2).Name)))
                End If
            Next
        End If
        st.Sql = Emit(t)
        Return st
    End Function

    Function CopyPre(n As Tok, o As Tok) As Tok
        n.Pre = o.Pre : Return n
    End Function

    Function IsCmp(x As Tok) As Boolean
        Return x.Kind = "P"c AndAlso (x.Text = "=" OrElse x.Text = "<>" OrElse x.Text = "!=" OrElse x.Text = "<" OrElse x.Text = ">" OrElse x.Text = "<=" OrElse x.Text = ">=")
    End Function

    Function ColType(cat As ICatalog, tables As List(Of String), qual As Tok, col As Tok) As String
        If cat Is Nothing Then Return Nothing
        If qual IsNot Nothing AndAlso cat.IsTable(qual.Name) Then Return cat.ColumnType(qual.Name, col.Name)
        For Each tb In tables
            Dim ty = cat.ColumnType(tb, col.Name)
            If ty IsNot Nothing Then Return ty
        Next
        Return Nothing
    End Function

    ' SQL Server turns '' into 0 (or 1900-01-01) and 'true'/'false' into 1/0 where a number or date is wanted.
    Sub FixLiteral(t As List(Of Tok), i As Integer, pgType As String)
        If pgType Is Nothing Then Return
        Dim v = t(i).Value.Trim
        Dim numeric = pgType = "integer" OrElse pgType = "smallint" OrElse pgType = "bigint" OrElse pgType.StartsWith("numeric") OrElse pgType = "double precision" OrElse pgType = "real"
        If numeric Then
            If v = "" Then
                t(i) = CopyPre(New Tok("N"c, "0"), t(i))
            ElseIf v.Equals("true", StringComparison.OrdinalIgnoreCase) Then
                t(i) = CopyPre(New Tok("N"c, "1"), t(i))
            ElseIf v.Equals("false", StringComparison.OrdinalIgnoreCase) Then
                t(i) = CopyPre(New Tok("N"c, "0"), t(i))
            ElseIf v <> t(i).Value Then
                t(i) = CopyPre(StrTok(v), t(i))
            End If
        ElseIf pgType.StartsWith("timestamp") OrElse pgType = "date" Then
            If v = "" Then t(i) = CopyPre(StrTok("1900-01-01"), t(i))
        ElseIf pgType = "citext" AndAlso t(i).Value.TrimEnd(" "c) <> t(i).Value Then
            ' Stored without trailing blanks, which SQL Server's comparisons ignore (char columns are padded on reading)
            t(i) = CopyPre(StrTok(t(i).Value.TrimEnd(" "c)), t(i))
        End If
    End Sub

    Sub InsertLiterals(t As List(Of Tok), cat As ICatalog)
        If cat Is Nothing Then Return
        Dim ti = If(t.Count > 1 AndAlso t(1).IsW("INTO"), 2, 1)
        If ti >= t.Count Then Return
        Dim tbl = t(ti).Name
        If Not (ti + 1 < t.Count AndAlso t(ti + 1).IsP("(")) Then Return
        Dim cols As New List(Of String)
        Dim ce = Closing(t, ti + 1)
        For k = ti + 2 To ce - 1
            If t(k).IsName Then cols.Add(t(k).Name)
        Next
        Dim vi = t.FindIndex(ce, Function(x) x.IsW("VALUES"))
        If vi < 0 Then Return
        Dim k2 = vi + 1
        While k2 < t.Count AndAlso t(k2).IsP("(")
            Dim e = Closing(t, k2), n = 0, d = 0, start = k2 + 1
            For k = k2 + 1 To e
                If t(k).IsP("(") Then d += 1
                If t(k).IsP(")") AndAlso k < e Then d -= 1
                If d = 0 AndAlso (t(k).IsP(",") OrElse k = e) Then
                    If k - start = 1 AndAlso t(start).Kind = "S"c AndAlso n < cols.Count Then FixLiteral(t, start, cat.ColumnType(tbl, cols(n)))
                    n += 1 : start = k + 1
                End If
            Next
            k2 = e + 1
            If k2 < t.Count AndAlso t(k2).IsP(",") Then k2 += 1
        End While
    End Sub

    Function NameAt(t As List(Of Tok), i As Integer) As String
        ' skips db./dbo. prefixes
        While i + 2 < t.Count AndAlso t(i + 1).IsP(".")
            i += 2
        End While
        Return t(i).Name
    End Function

    Function Closing(t As List(Of Tok), openAt As Integer) As Integer
        Dim d = 0
        For k = openAt To t.Count - 1
            If t(k).IsP("(") Then d += 1
            If t(k).IsP(")") Then
                d -= 1
                If d = 0 Then Return k
            End If
        Next
        Return t.Count - 1
    End Function

    Function LastIndexOfW(t As List(Of Tok), w As String, a As Integer, b As Integer) As Integer
        For k = b To a Step -1
            If t(k).IsW(w) Then Return k
        Next
        Return -1
    End Function

    Function PgName(n As String) As String
        If n.Length > 0 AndAlso (Char.IsLetter(n(0)) OrElse n(0) = "_"c) AndAlso n.All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "_"c) AndAlso Not PgOnlyReserved.Contains(n) Then Return n
        Return """" & n.ToLowerInvariant.Replace("""", "") & """"
    End Function

    ' T-SQL type at t(i) (with its (n) arguments) -> PostgreSQL type; returns the T-SQL type text.
    Function MapType(t As List(Of Tok), i As Integer, identity As Tok) As String
        If i >= t.Count OrElse Not t(i).IsName Then Return ""
        Dim name = t(i).Name.ToLowerInvariant
        Dim args = ""
        Dim argEnd = i
        If i + 1 < t.Count AndAlso t(i + 1).IsP("(") Then
            argEnd = Closing(t, i + 1)
            args = String.Concat(t.GetRange(i + 1, argEnd - i).Select(Function(x) If(x.Kind = "Q"c, x.Value, x.Text))).ToLowerInvariant
        End If
        Dim pg As String = Nothing
        Dim keepArgs = False
        Select Case name
            Case "int", "integer" : pg = "integer"
            ' tinyint and bit both become smallint, which accepts values SQL Server does not:
            ' there tinyint holds only 0 to 255, and bit holds only 0 and 1, turning any other
            ' non-zero number into 1.
            Case "smallint", "tinyint", "bit" : pg = "smallint"
            Case "bigint" : pg = "bigint"
            Case "decimal", "numeric", "dec"
                pg = "numeric" : keepArgs = True
                If args = "" Then pg = "numeric(18,0)"
            Case "money" : pg = "numeric(19,4)"
            Case "smallmoney" : pg = "numeric(10,4)"
            Case "float", "double" : pg = "double precision"
            Case "real" : pg = "real"
            ' citext keeps no declared length and no blank padding, whereas SQL Server, under its
            ' default settings, rejects values too long for a char or varchar column and pads
            ' char(n) values to n characters.
            Case "char", "nchar", "varchar", "nvarchar", "text", "ntext", "sysname", "xml" : pg = "citext"
            ' timestamp(3) stores any millisecond and drops a datetimeoffset's offset, while SQL
            ' Server's datetime rounds to steps of .000, .003 and .007 seconds and datetimeoffset
            ' keeps the offset.
            Case "datetime", "datetime2", "datetimeoffset" : pg = "timestamp(3)"
            Case "smalldatetime" : pg = "timestamp(0)"
            Case "date" : pg = "date"
            Case "time" : pg = "time"
            ' timestamp and rowversion become a plain bytea column that gets no value of its own,
            ' unlike SQL Server, which writes a new row version on every insert and update.
            Case "image", "varbinary", "binary", "timestamp", "rowversion" : pg = "bytea"
            Case "uniqueidentifier" : pg = "uuid"
        End Select
        If pg Is Nothing Then Return name & args
        Dim pre = t(i).Pre
        t(i) = New Tok("W"c, pg & If(keepArgs, args, "")) With {.Pre = pre}
        If argEnd > i Then t.RemoveRange(i + 1, argEnd - i)
        Return name & args
    End Function

    ' CREATE TABLE: column types, IDENTITY, and the columns' names and T-SQL types for the name map.
    Sub CreateTable(t As List(Of Tok), st As Stmt)
        st.NewTable = NameAt(t, 2)
        Dim open = t.FindIndex(Function(x) x.IsP("("))
        If open < 0 Then Return
        Dim cl = Closing(t, open)
        Dim k = open + 1
        Dim startOfItem = True
        Dim d = 0
        While k < cl
            Dim x = t(k)
            If startOfItem AndAlso x.IsName AndAlso Not x.IsW("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") Then
                Dim tsql = MapType(t, k + 1, Nothing)
                st.NewColumns.Add({x.Name, tsql})
                cl = Closing(t, open)
                k += 2
                startOfItem = False
                Continue While
            End If
            startOfItem = False
            If x.IsP("(") Then d += 1
            If x.IsP(")") Then d -= 1
            If d = 0 AndAlso x.IsP(",") Then startOfItem = True
            If x.IsW("IDENTITY") Then
                Dim seed = "1", inc = "1", len = 1
                If k + 1 < t.Count AndAlso t(k + 1).IsP("(") Then
                    Dim e = Closing(t, k + 1)
                    Dim parts = Emit(t.GetRange(k + 2, e - k - 2)).Split(","c)
                    seed = parts(0).Trim : If parts.Length > 1 Then inc = parts(1).Trim
                    len = e - k + 1
                End If
                t.RemoveRange(k, len)
                ' GENERATED BY DEFAULT accepts explicit values at any time, while SQL Server
                ' refuses values for an IDENTITY column unless IDENTITY_INSERT is on, and this
                ' stub ignores that SET statement anyway.
                t.Insert(k, New Tok("W"c, "GENERATED BY DEFAULT AS IDENTITY (START WITH " & seed & " INCREMENT BY " & inc & ")") With {.Pre = " "})
                cl = Closing(t, open)
            End If
            k += 1
        End While
    End Sub

    ' Storage options PostgreSQL has no use for: CLUSTERED, ASC in keys, WITH (...), ON [PRIMARY], TEXTIMAGE_ON.
    Sub DdlOptions(t As List(Of Tok), st As Stmt)
        Dim k = 0
        While k < t.Count
            Dim x = t(k)
            If x.IsW("CLUSTERED", "NONCLUSTERED") Then t.RemoveAt(k) : Continue While
            If x.IsW("ASC", "DESC") AndAlso k + 1 < t.Count AndAlso (t(k + 1).IsP(",") OrElse t(k + 1).IsP(")")) AndAlso Not t.Exists(Function(y) y.IsW("SELECT")) Then t.RemoveAt(k) : Continue While
            If x.IsW("WITH") AndAlso k + 1 < t.Count AndAlso t(k + 1).IsP("(") AndAlso Not t.Exists(Function(y) y.IsW("SELECT")) Then
                t.RemoveRange(k, Closing(t, k + 1) - k + 1) : Continue While
            End If
            ' WITH NOCHECK is removed, so PostgreSQL checks the new constraint against existing
            ' rows, whereas SQL Server with NOCHECK leaves existing rows unchecked.
            If x.IsW("WITH") AndAlso k + 1 < t.Count AndAlso t(k + 1).IsW("CHECK", "NOCHECK") AndAlso st.First = "ALTER" Then t.RemoveRange(k, 2) : Continue While
            If x.IsW("ON", "TEXTIMAGE_ON") AndAlso k + 1 < t.Count AndAlso t(k + 1).IsName AndAlso t(k + 1).Name.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase) Then t.RemoveRange(k, 2) : Continue While
            If x.IsW("TEXTIMAGE_ON") Then t.RemoveRange(k, 2) : Continue While
            ' ALTER TABLE t ADD [CONSTRAINT n] DEFAULT (v) FOR col -> ALTER TABLE t ALTER COLUMN col SET DEFAULT v
            If x.IsW("ADD") AndAlso st.First = "ALTER" Then
                Dim j = k + 1
                If j < t.Count AndAlso t(j).IsW("CONSTRAINT") Then j += 2
                If j < t.Count AndAlso t(j).IsW("DEFAULT") Then
                    Dim f = t.FindIndex(j, Function(y) y.IsW("FOR"))
                    If f > 0 AndAlso f + 1 < t.Count Then
                        Dim dv = t.GetRange(j + 1, f - j - 1)
                        Dim col = t(f + 1)
                        ' The constraint's name is not kept, so no constraint of that name exists
                        ' afterward, unlike SQL Server, where the default becomes a named
                        ' constraint that can later be dropped by that name.
                        t.RemoveRange(k, t.Count - k)
                        t.Add(New Tok("W"c, "ALTER COLUMN") With {.Pre = " "})
                        col.Pre = " " : t.Add(col)
                        t.Add(New Tok("W"c, "SET DEFAULT") With {.Pre = " "})
                        t.AddRange(dv)
                        Return
                    End If
                End If
                If j < t.Count AndAlso j = k + 1 AndAlso t(j).IsName AndAlso Not t(j).IsW("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "COLUMN") Then MapType(t, j + 1, Nothing)
            End If
            If x.IsW("ALTER") AndAlso k > 0 AndAlso k + 2 < t.Count AndAlso t(k + 1).IsW("COLUMN") Then
                MapType(t, k + 3, Nothing)
                t.Insert(k + 3, New Tok("W"c, "TYPE") With {.Pre = " "})
            End If
            k += 1
        End While
    End Sub

    Public Function Emit(t As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder
        For Each x In t
            sb.Append(x.Pre)
            sb.Append(If(x.Kind = "Q"c AndAlso x.Text = "", PgName(x.Value), x.Text))
        Next
        Return sb.ToString
    End Function
End Module
