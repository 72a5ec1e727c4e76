' Stand-in for SQL Server's databases: one PostgreSQL session per client connection, on the PostgreSQL
' database named after the catalog (created and filled from the schema scripts when it is new).
Imports System.Globalization

' What the stand-in keeps per database: column types and the names/types the T-SQL schema wrote.
Public Class DbInfo
    Implements ICatalog
    Public Stale As Boolean = True
    Public Tables As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
    Public ByOid As New Dictionary(Of String, String())  ' "oid:attnum" -> {name as written, T-SQL type}

    Public Function ColumnType(table As String, column As String) As String Implements ICatalog.ColumnType
        Dim cols As Dictionary(Of String, String) = Nothing
        Dim ty As String = Nothing
        If Tables.TryGetValue(table, cols) AndAlso cols.TryGetValue(column, ty) Then Return ty
        Return Nothing
    End Function

    Public Function IsTable(name As String) As Boolean Implements ICatalog.IsTable
        Return Tables.ContainsKey(name)
    End Function

    Public Sub Load(c As NpgsqlConnection)
        Dim t As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Dim o As New Dictionary(Of String, String())
        Using cmd As New NpgsqlCommand("select c.oid::int8, c.relname::text, a.attnum::int, a.attname::text, format_type(a.atttypid, a.atttypmod), coalesce(col_description(c.oid, a.attnum), '') " &
            "from pg_class c join pg_attribute a on a.attrelid = c.oid where c.relnamespace = 'public'::regnamespace and c.relkind in ('r','v','m') and a.attnum > 0 and not a.attisdropped", c)
            Using r = cmd.ExecuteReader
                While r.Read
                    Dim tn = r.GetString(1)
                    If Not t.ContainsKey(tn) Then t(tn) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    t(tn)(r.GetString(3)) = r.GetString(4)
                    Dim d = r.GetString(5).Split("|"c)
                    If d.Length = 2 Then o(r.GetInt64(0) & ":" & r.GetInt32(2)) = d
                End While
            End Using
        End Using
        Tables = t : ByOid = o : Stale = False
    End Sub
End Class

Public Class Session
    Implements IDisposable

    Public Shared PgHost As String = "127.0.0.1"
    Public Shared PgPort As String = "5433"
    Public Shared PgUser As String = "postgres"
    Public Shared ScriptDir As String = ""
    Public Shared BackupRoot As String = "/var/tmp/syrevel-backup"
    ' Another store's server on this machine (SQLDBPREFIX) keeps its catalogs under this prefix.
    Public Shared Prefixo As String = If(Environment.GetEnvironmentVariable("SQLDBPREFIX"), "")
    Public Shared Trace As Boolean = Environment.GetEnvironmentVariable("SQLTRACE") = "1"
    Shared ReadOnly Known As New Dictionary(Of String, DbInfo)
    Shared ReadOnly CreateLock As New Object

    Public ReadOnly Catalog As String
    ReadOnly DbName As String
    ReadOnly Info As DbInfo
    ReadOnly Conn As NpgsqlConnection

    Sub New(catalog As String)
        Me.New(catalog, True)
    End Sub

    Private Sub New(catalog As String, ensure As Boolean)
        If catalog = "" Then catalog = "master"
        Me.Catalog = catalog
        DbName = Prefixo & catalog.ToLowerInvariant
        If ensure Then EnsureDatabase(catalog)
        SyncLock Known
            If Not Known.TryGetValue(DbName, Info) Then Info = New DbInfo : Known(DbName) = Info
        End SyncLock
        Conn = Open(DbName)
    End Sub

    Shared Function Open(db As String) As NpgsqlConnection
        Dim cs As New NpgsqlConnectionStringBuilder With {
            .Host = PgHost, .Port = CInt(PgPort), .Username = PgUser, .Database = db, .Pooling = False,
            .Options = "-c DateStyle=ISO,DMY", .Timeout = 30, .CommandTimeout = 0}
        Dim c As New NpgsqlConnection(cs.ToString)
        c.Open()
        Return c
    End Function

    ' A new catalog becomes a new PostgreSQL database, filled by running every *.sql of the script folder.
    Shared Sub EnsureDatabase(catalog As String)
        ' Any catalog given to a new Session is created on first use, whereas SQL Server refuses a
        ' login to a database that does not exist (error 4060). An existing PostgreSQL database of
        ' that name is reused without running the scripts.
        Dim db = Prefixo & catalog.ToLowerInvariant
        SyncLock CreateLock
            SyncLock Known
                If Known.ContainsKey(db) Then Return
            End SyncLock
            Dim isNew As Boolean
            Using c = Open("postgres")
                Using cmd As New NpgsqlCommand("select count(*) from pg_database where datname = $1", c)
                    cmd.Parameters.Add(New NpgsqlParameter With {.Value = db})
                    isNew = CLng(cmd.ExecuteScalar) = 0
                End Using
                If isNew Then
                    Using cmd As New NpgsqlCommand("CREATE DATABASE """ & db.Replace("""", "") & """ TEMPLATE template0 ENCODING 'UTF8'", c)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
            End Using
            Using c = Open(db)
                ' Among the functions installed here, datediff with week, quarter or day-of-year
                ' units falls to the ELSE branch and counts days: two dates 14 days apart give 14,
                ' where SQL Server gives 2 weeks. An int compared with text that is no number
                ' gives no match, where SQL Server raises conversion error 245.
                Using cmd As New NpgsqlCommand(CompatSql, c)
                    cmd.ExecuteNonQuery()
                End Using
                c.ReloadTypes()
            End Using
            If isNew Then
                Console.WriteLine("created database " & db)
                Using s As New Session(catalog, False)
                    s.RunScripts()
                End Using
            End If
            SyncLock Known
                If Not Known.ContainsKey(db) Then Known(db) = New DbInfo
            End SyncLock
        End SyncLock
    End Sub

    Sub RunScripts()
        If ScriptDir = "" OrElse Not Directory.Exists(ScriptDir) Then Return
        For Each f In Directory.GetFiles(ScriptDir, "*.sql").OrderBy(Function(x) Path.GetFileName(x), StringComparer.Ordinal)
            Dim batch As New StringBuilder
            Dim lines = File.ReadAllLines(f).ToList
            lines.Add("GO")
            Dim ok = 0, bad = 0
            For Each line In lines
                If line.Trim.Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                    If batch.ToString.Trim <> "" Then
                        Try
                            Run(batch.ToString, Nothing, Sub(a, b, c2)
                                                         End Sub)
                            ok += 1
                        Catch ex As Exception
                            bad += 1
                            Console.Error.WriteLine(Path.GetFileName(f) & ": " & ex.Message & vbLf & batch.ToString)
                        End Try
                    End If
                    batch.Clear()
                Else
                    batch.AppendLine(line)
                End If
            Next
            Console.WriteLine(Path.GetFileName(f) & ": " & ok & " batches run, " & bad & " failed")
        Next
    End Sub

    Public Sub Exec(sql As String)
        Using cmd As New NpgsqlCommand(sql, Conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Runs one batch; emit gets (columns, rows, count) for each result: columns Nothing for a count only.
    Public Sub Run(sql As String, pars As Dictionary(Of String, Object), emit As Action(Of List(Of OutCol), List(Of Object()), Long))
        For Each part In Translator.Split(Translator.Tokenize(sql, pars))
            If Info.Stale Then Info.Load(Conn)
            Dim st = Translator.Translate(part, Info)
            If Trace Then Console.WriteLine("T-SQL: " & Translator.Emit(part).Trim & vbLf & "   PG: " & st.Sql)
            Try
                Select Case st.Kind
                    Case "none"
                    Case "backup"
                        Backup(st)
                        emit(Nothing, Nothing, -1)
                    Case Else
                        RunSql(st, emit)
                End Select
            Catch ex As Exception
                Console.Error.WriteLine("failed: " & If(st.Sql, Translator.Emit(part)) & vbLf & "  -> " & ex.Message)
                Throw
            Finally
                If st.First = "CREATE" OrElse st.First = "ALTER" OrElse st.First = "DROP" Then Info.Stale = True
            End Try
        Next
    End Sub

    Sub RunSql(st As Stmt, emit As Action(Of List(Of OutCol), List(Of Object()), Long))
        Using cmd As New NpgsqlCommand(st.Sql, Conn)
            Using rd = cmd.ExecuteReader
                Do
                    If rd.FieldCount > 0 Then
                        Dim schema = rd.GetColumnSchema
                        Dim rows As New List(Of Object())
                        While rd.Read
                            Dim r(rd.FieldCount - 1) As Object
                            For k = 0 To rd.FieldCount - 1
                                r(k) = If(rd.IsDBNull(k), Nothing, rd.GetValue(k))
                            Next
                            rows.Add(r)
                        End While
                        emit(Columns(rd, schema, rows, st), rows, rows.Count)
                    Else
                        emit(Nothing, Nothing, If(st.First = "INSERT" OrElse st.First = "UPDATE" OrElse st.First = "DELETE", rd.RecordsAffected, -1))
                    End If
                Loop While rd.NextResult
            End Using
        End Using
        If st.NewTable IsNot Nothing Then NameMap(st)
    End Sub

    ' Keeps the names (and T-SQL types) the CREATE wrote, as PostgreSQL comments, for result column names.
    Sub NameMap(st As Stmt)
        Dim tbl = Translator.PgName(st.NewTable)
        Dim sb As New StringBuilder
        If st.NewColumns.Count > 0 Then
            For Each c In st.NewColumns
                sb.Append("COMMENT ON COLUMN " & tbl & "." & Translator.PgName(c(0)) & " IS '" & (c(0) & "|" & c(1)).Replace("'", "''") & "';")
            Next
        Else
            Using cmd As New NpgsqlCommand("select attname::text from pg_attribute where attrelid = $1::regclass and attnum > 0", Conn)
                cmd.Parameters.Add(New NpgsqlParameter With {.Value = tbl})
                Using r = cmd.ExecuteReader
                    While r.Read
                        Dim n = r.GetString(0), written As String = Nothing
                        If st.Names.TryGetValue(n, written) Then
                            sb.Append("COMMENT ON COLUMN " & tbl & "." & Translator.PgName(n) & " IS '" & (written & "|").Replace("'", "''") & "';")
                        End If
                    End While
                End Using
            End Using
        End If
        If sb.Length > 0 Then Exec(sb.ToString)
    End Sub

    Function Columns(rd As NpgsqlDataReader, schema As IReadOnlyList(Of Schema.NpgsqlDbColumn), rows As List(Of Object()), st As Stmt) As List(Of OutCol)
        Dim cols As New List(Of OutCol)
        For k = 0 To rd.FieldCount - 1
            Dim pgName = rd.GetName(k)
            Dim sc = schema(k)
            Dim decl As String() = Nothing
            If sc.TableOID <> 0 Then Info.ByOid.TryGetValue(sc.TableOID & ":" & sc.ColumnAttributeNumber, decl)
            Dim tsql = If(decl Is Nothing, "", decl(1).ToLowerInvariant)
            Dim c As New OutCol
            If st.Aliases.Contains(pgName) Then
                c.Name = st.Names(pgName)
            ElseIf sc.TableOID <> 0 AndAlso st.ListNames.ContainsKey(pgName) Then
                c.Name = st.ListNames(pgName)
            ElseIf decl IsNot Nothing Then
                c.Name = decl(0)
            ElseIf sc.TableOID <> 0 AndAlso st.Names.ContainsKey(pgName) Then
                c.Name = st.Names(pgName)
            ElseIf sc.TableOID = 0 AndAlso Not st.Aliases.Contains(pgName) AndAlso Not (st.Names.ContainsKey(pgName) AndAlso Not IsFunctionName(pgName)) Then
                c.Name = ""
            Else
                c.Name = If(st.Names.ContainsKey(pgName), st.Names(pgName), pgName)
            End If
            Dim ft = rd.GetFieldType(k)
            Dim ix = k
            Select Case True
                Case ft Is GetType(Short)
                    ' Only a column declared bit goes out as BIT. Any other 2-byte value,
                    ' including a tinyint column stored as smallint, is sent as a 2-byte integer
                    ' the client reads as Int16, where SQL Server sends tinyint as one byte read
                    ' as Byte.
                    If tsql = "bit" Then
                        c.Type = &H68 : c.Size = 1
                    Else
                        c.Type = &H26 : c.Size = 2
                    End If
                Case ft Is GetType(Integer)
                    c.Type = &H26 : c.Size = 4
                Case ft Is GetType(Long)
                    c.Type = &H26
                    c.Size = If(tsql = "bigint" OrElse rows.Exists(Function(r) r(ix) IsNot Nothing AndAlso (CLng(r(ix)) > Integer.MaxValue OrElse CLng(r(ix)) < Integer.MinValue)), 8, 4)
                Case ft Is GetType(Decimal)
                    If tsql.StartsWith("money") OrElse tsql.StartsWith("smallmoney") Then
                        c.Type = &H6E : c.Size = 8
                    Else
                        c.Type = &H6A
                        Dim scale = If(sc.NumericScale, -1)
                        ' With no scale in the metadata, as for a computed numeric, the scale is
                        ' taken from the rows, so one query can report different scales for
                        ' different data; SQL Server derives it from the expression's types.
                        ' Values 1.5 and 2.250 give scale 3, and a largest integer part of 5
                        ' digits caps it at 23.
                        If scale < 0 Then
                            scale = 0
                            Dim inteiros = 0
                            For Each r In rows
                                If r(ix) IsNot Nothing Then
                                    scale = Math.Max(scale, (Decimal.GetBits(CDec(r(ix)))(3) >> 16) And 255)
                                    inteiros = Math.Max(inteiros, Decimal.Truncate(Math.Abs(CDec(r(ix)))).ToString(CultureInfo.InvariantCulture).Length)
                                End If
                            Next
                            ' A computed value keeps no more decimals than the client's Decimal holds beside
                            ' its integer digits (SQL Server cuts such a scale to fit 38 digits).
                            scale = Math.Min(scale, 28 - inteiros)
                        End If
                        c.Scale = CByte(Math.Min(scale, 28))
                    End If
                ' A real column also goes out as an 8-byte float, so the client gets Double where
                ' SQL Server gives Single.
                Case ft Is GetType(Double) OrElse ft Is GetType(Single)
                    c.Type = &H6D : c.Size = 8
                Case ft Is GetType(DateTime) OrElse ft Is GetType(DateOnly) OrElse ft Is GetType(DateTimeOffset)
                    c.Type = &H6F : c.Size = 8
                    For Each r In rows
                        If TypeOf r(ix) Is DateOnly Then r(ix) = CType(r(ix), DateOnly).ToDateTime(TimeOnly.MinValue)
                        If TypeOf r(ix) Is DateTimeOffset Then r(ix) = CType(r(ix), DateTimeOffset).DateTime
                    Next
                Case ft Is GetType(Boolean)
                    c.Type = &H68 : c.Size = 1
                Case ft Is GetType(Byte())
                    c.Type = &HA5 : c.Size = -1
                Case Else
                    ' Every other type goes out as nvarchar text in the invariant culture. This
                    ' includes PostgreSQL uuid, time and interval values, so a client expecting
                    ' Guid or TimeSpan from a uniqueidentifier or time column gets a String.
                    c.Type = &HE7
                    Dim pad = 0
                    If tsql.StartsWith("char(") OrElse tsql.StartsWith("nchar(") Then Integer.TryParse(tsql.Substring(tsql.IndexOf("("c) + 1).TrimEnd(")"c), pad)
                    Dim longest = 0
                    For Each r In rows
                        If r(ix) Is Nothing Then Continue For
                        Dim s = If(TypeOf r(ix) Is String, CStr(r(ix)), Convert.ToString(r(ix), CultureInfo.InvariantCulture))
                        If pad > 0 Then s = s.PadRight(pad)
                        r(ix) = s
                        longest = Math.Max(longest, s.Length)
                    Next
                    c.Size = If(longest > 4000, -1, 4000)
            End Select
            cols.Add(c)
        Next
        Return cols
    End Function

    Shared ReadOnly FunctionNames As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "coalesce", "isnull", "sum", "count", "max", "min", "avg", "round", "left", "right", "year", "month", "day", "len",
        "upper", "lower", "ltrim", "rtrim", "substring", "getdate", "datepart", "dateadd", "datediff", "replace", "abs", "cast", "convert"}
    Shared Function IsFunctionName(n As String) As Boolean
        Return FunctionNames.Contains(n)
    End Function

    ' BACKUP DATABASE ... TO DISK = path: a real pg_dump of the database at that path. A Windows path
    ' (D:\x.bak) lands under the backup root (<root>/D/x.bak).
    Sub Backup(st As Stmt)
        Dim p = If(st.BackupPath, "")
        If p = "" Then Throw New SqlErr(3201, "Cannot open backup device ''. Operating system error 3.")
        Dim target As String
        If p.Length >= 2 AndAlso p(1) = ":"c Then
            target = Path.Combine(BackupRoot, p.Substring(0, 1).ToUpperInvariant, p.Substring(2).Replace("\"c, "/"c).TrimStart("/"c))
        ElseIf p.StartsWith("/") Then
            target = p
        Else
            target = Path.Combine(BackupRoot, p.Replace("\"c, "/"c))
        End If
        Dim db = If(st.BackupDb = "", DbName, Prefixo & st.BackupDb.ToLowerInvariant)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        Dim psi As New ProcessStartInfo(If(Environment.GetEnvironmentVariable("PG_DUMP"), "pg_dump"))
        ' The file is pg_dump's custom format (-F c), not a SQL Server .bak, and a DIFFERENTIAL
        ' backup is still a full dump; the flag only changes the log line.
        For Each a In {"-h", PgHost, "-p", PgPort, "-U", PgUser, "-F", "c", "-f", target, db}
            psi.ArgumentList.Add(a)
        Next
        psi.RedirectStandardError = True
        Using pr = Process.Start(psi)
            Dim err = pr.StandardError.ReadToEnd
            pr.WaitForExit()
            If pr.ExitCode <> 0 Then Throw New SqlErr(3201, "Cannot open backup device '" & p & "'. " & err.Trim)
        End Using
        Console.WriteLine("backup of " & db & (If(st.Differential, " (differential)", "")) & " written to " & target)
    End Sub

    Public Shared Function ToSqlErr(ex As Exception) As SqlErr
        If TypeOf ex Is SqlErr Then Return CType(ex, SqlErr)
        Dim pg = TryCast(ex, PostgresException)
        If pg Is Nothing Then Return New SqlErr(50000, ex.Message)
        Dim n = 50000
        ' Only the number is mapped to SQL Server's: 23505 becomes 2627, and anything unlisted
        ' becomes 50000. The message stays PostgreSQL's text, so code matching SQL Server's
        ' wording will not find it.
        Select Case pg.SqlState
            Case "42P01" : n = 208
            Case "42703" : n = 207
            Case "42601" : n = 102
            Case "23505" : n = 2627
            Case "23503" : n = 547
            Case "23502" : n = 515
            Case "22P02", "22007", "22008" : n = 245
            Case "22001" : n = 8152
            Case "22003" : n = 8115
            Case "22012" : n = 8134
            Case "42883" : n = 402
            Case "42P07" : n = 2714
        End Select
        Return New SqlErr(n, pg.MessageText)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try : Conn.Dispose() : Catch : End Try
    End Sub

    ' SQL Server's built-ins and operators that the program uses and PostgreSQL lacks.
    Const CompatSql As String = "
CREATE EXTENSION IF NOT EXISTS citext;
CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp(3) LANGUAGE sql STABLE AS $$SELECT localtimestamp(3)$$;
CREATE OR REPLACE FUNCTION year(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$SELECT extract(year FROM $1)::int$$;
CREATE OR REPLACE FUNCTION month(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$SELECT extract(month FROM $1)::int$$;
CREATE OR REPLACE FUNCTION day(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$SELECT extract(day FROM $1)::int$$;
CREATE OR REPLACE FUNCTION len(text) RETURNS int LANGUAGE sql IMMUTABLE AS $$SELECT length(rtrim($1, ' '))$$;
CREATE OR REPLACE FUNCTION round(double precision, int) RETURNS double precision LANGUAGE sql IMMUTABLE AS $$SELECT round($1::numeric, $2)::float8$$;
CREATE OR REPLACE FUNCTION charindex(text, text) RETURNS int LANGUAGE sql IMMUTABLE AS $$SELECT strpos($2, $1)$$;
CREATE OR REPLACE FUNCTION ms_unit(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT CASE lower($1)
  WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year' WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month' WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day'
  WHEN 'hh' THEN 'hour' WHEN 'mi' THEN 'minute' WHEN 'n' THEN 'minute' WHEN 'ss' THEN 'second' WHEN 's' THEN 'second'
  WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter' WHEN 'dy' THEN 'doy' WHEN 'y' THEN 'doy'
  WHEN 'dayofyear' THEN 'doy' WHEN 'dw' THEN 'dw' WHEN 'weekday' THEN 'dw' ELSE lower($1) END$$;
CREATE OR REPLACE FUNCTION datepart(text, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$SELECT CASE ms_unit($1)
  WHEN 'dw' THEN extract(dow FROM $2)::int + 1 ELSE extract(field FROM $2)::int END FROM (SELECT ms_unit($1) AS field) f$$;
CREATE OR REPLACE FUNCTION dateadd(text, int, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT CASE ms_unit($1)
  WHEN 'quarter' THEN $3 + make_interval(months => 3 * $2) WHEN 'doy' THEN $3 + make_interval(days => $2)
  WHEN 'dw' THEN $3 + make_interval(days => $2) ELSE $3 + ($2 || ' ' || ms_unit($1))::interval END$$;
CREATE OR REPLACE FUNCTION datediff(text, timestamp, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$SELECT CASE ms_unit($1)
  WHEN 'year' THEN extract(year FROM $3)::int - extract(year FROM $2)::int
  WHEN 'month' THEN (extract(year FROM $3)::int - extract(year FROM $2)::int) * 12 + extract(month FROM $3)::int - extract(month FROM $2)::int
  WHEN 'hour' THEN floor(extract(epoch FROM date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600)::int
  WHEN 'minute' THEN floor(extract(epoch FROM date_trunc('minute', $3) - date_trunc('minute', $2)) / 60)::int
  WHEN 'second' THEN floor(extract(epoch FROM date_trunc('second', $3) - date_trunc('second', $2)))::int
  ELSE $3::date - $2::date END$$;
CREATE OR REPLACE FUNCTION ms_adddays(timestamp, numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT $1 + $2 * interval '1 day'$$;
CREATE OR REPLACE FUNCTION ms_subdays(timestamp, numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT $1 - $2 * interval '1 day'$$;
CREATE OR REPLACE FUNCTION ms_adddays(timestamp, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT $1 + $2 * interval '1 day'$$;
CREATE OR REPLACE FUNCTION ms_subdays(timestamp, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT $1 - $2 * interval '1 day'$$;
-- int = varchar compares as numbers (SQL Server converts the varchar side); text that is no number matches nothing.
CREATE OR REPLACE FUNCTION ms_inteqtext(int, citext) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$SELECT $1 = CASE WHEN btrim($2::text) ~ '^[+-]?[0-9]{1,9}$' THEN btrim($2::text)::int END$$;
CREATE OR REPLACE FUNCTION ms_texteqint(citext, int) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$SELECT ms_inteqtext($2, $1)$$;
DO $$ BEGIN
  CREATE OPERATOR = (LEFTARG = int, RIGHTARG = citext, FUNCTION = ms_inteqtext);
  CREATE OPERATOR = (LEFTARG = citext, RIGHTARG = int, FUNCTION = ms_texteqint);
EXCEPTION WHEN duplicate_function OR duplicate_object THEN NULL; END $$;
-- number LIKE text matches the number's text form, as SQL Server converts it (90.00 for a decimal(12,2) of 90).
CREATE OR REPLACE FUNCTION ms_numlike(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$SELECT $1::text LIKE $2$$;
DO $$ BEGIN
  CREATE OPERATOR ~~ (LEFTARG = numeric, RIGHTARG = text, FUNCTION = ms_numlike);
EXCEPTION WHEN duplicate_function OR duplicate_object THEN NULL; END $$;
DO $$ BEGIN
  CREATE OPERATOR + (LEFTARG = timestamp, RIGHTARG = int, FUNCTION = ms_adddays);
  CREATE OPERATOR - (LEFTARG = timestamp, RIGHTARG = int, FUNCTION = ms_subdays);
  CREATE OPERATOR + (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = ms_adddays);
  CREATE OPERATOR - (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = ms_subdays);
  CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
EXCEPTION WHEN duplicate_function OR duplicate_object THEN NULL; END $$;
"
End Class
