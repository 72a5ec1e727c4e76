' Stand-in for Microsoft SQL Server: listens where the program's connection strings point (127.0.0.1,1433),
' speaks TDS to System.Data.SqlClient and hands every statement, translated, to PostgreSQL.
' Usage: SqlServerStandIn <schema script folder> [postgres port] [catalogs to prepare before listening]
Imports System.Threading

Module Program
    Sub Main(args As String())
        If args.Length > 0 Then Session.ScriptDir = args(0)
        If args.Length > 1 Then Session.PgPort = args(1)
        Session.PgHost = If(Environment.GetEnvironmentVariable("PGHOST"), Session.PgHost)
        Session.PgPort = If(Environment.GetEnvironmentVariable("PGPORT"), Session.PgPort)
        Session.PgUser = If(Environment.GetEnvironmentVariable("PGUSER"), Session.PgUser)
        Session.BackupRoot = If(Environment.GetEnvironmentVariable("SYREVEL_BACKUP_ROOT"), Session.BackupRoot)
        For k = 2 To args.Length - 1
            Session.EnsureDatabase(args(k))
        Next
        Dim porta = CInt(If(Environment.GetEnvironmentVariable("SQLPORT"), "1433"))
        Dim l As New TcpListener(IPAddress.Parse(If(Environment.GetEnvironmentVariable("SQLHOST"), "127.0.0.1")), porta)
        l.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        l.Start()
        Console.WriteLine("SQL Server stand-in on " & l.LocalEndpoint.ToString & " -> PostgreSQL " & Session.PgHost & ":" & Session.PgPort & " " & Session.Prefixo & "*, scripts " & Session.ScriptDir)
        While True
            Dim s = l.AcceptSocket
            s.NoDelay = True
            Dim c As New TdsConnection(s)
            Dim th As New Thread(AddressOf c.Run) With {.IsBackground = True}
            th.Start()
        End While
    End Sub
End Module
