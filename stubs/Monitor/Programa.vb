' Stand-in for the outside programs SYREVEL hands its fiscal and mail work to, and for its mail server:
' the ACBr monitor (Acbr.vb: the commands the program writes into <LocalACBr.Prn>\ENT.Txt), UniNFe
' (UniNFe.vb: the documents dropped in <ArqNFe.Prn> and <ArqNFeVali.Prn>, authorised here since SEFAZ
' is not rebuilt) and the SMTP server with STARTTLS (Smtp.vb). It watches every run folder it is given.
' Usage: MonitorStandIn <mail folder> <cert.pem> <key.pem> <SMTP ports a,b> <monitor's sender> <run folder>...
Module Programa
    Public PastaCorreio As String, PortaSmtp As Integer, Remetente As String

    Sub Main(args As String())
        PastaCorreio = args(0)
        Directory.CreateDirectory(PastaCorreio)
        Dim cert = Security.Cryptography.X509Certificates.X509Certificate2.CreateFromPemFile(args(1), args(2))
        For Each porta In args(3).Split(","c)
            Smtp.Escuta(CInt(porta), cert)
        Next
        PortaSmtp = CInt(args(3).Split(","c).Last())
        Remetente = args(4)
        Dim pastas = args.Skip(5).Select(Function(x) Path.GetFullPath(x)).ToList()
        Console.WriteLine("Monitor stand-in: SMTP 127.0.0.1:" & args(3) & ", mail in " & PastaCorreio & ", watching " & String.Join(", ", pastas))
        Do
            For Each pasta In pastas.Where(Function(x) Directory.Exists(x))
                Acbr.Verifica(pasta)
                UniNFe.Verifica(pasta)
            Next
            Thread.Sleep(100)
        Loop
    End Sub

    Sub Registra(ByVal pasta As String, ByVal texto As String)
        Console.WriteLine(Now.ToString("dd/MM HH:mm:ss.fff") & " " & pasta & ": " & texto)
    End Sub

    ' A path as the program writes it, opened the way Mono opens it with MONO_IOMAP=all: "\" is "/", a relative
    ' path, and a drive path too ("C:\X" is the folder "C:" of the run folder), starts at the run folder and each
    ' part matches case-insensitively.
    Function Local(ByVal pasta As String, ByVal caminho As String) As String
        Dim p = caminho.Trim().Replace("\", "/")
        If Not p.StartsWith("/") Then p = pasta & "/" & p
        Dim atual = "/"
        For Each parte In p.Split("/"c, StringSplitOptions.RemoveEmptyEntries).Where(Function(x) x <> ".")
            Dim exato = Path.Combine(atual, parte)
            If Not Path.Exists(exato) AndAlso Directory.Exists(atual) Then
                exato = If(Directory.EnumerateFileSystemEntries(atual).FirstOrDefault(Function(x) String.Equals(Path.GetFileName(x), parte, StringComparison.OrdinalIgnoreCase)), exato)
            End If
            atual = exato
        Next
        Return atual
    End Function

    ' A run folder's setting: its .Prn file's lines up to the first empty one, joined, as Login_Load reads them.
    Function Ajuste(ByVal pasta As String, ByVal arquivo As String) As String
        Dim f = Local(pasta, arquivo)
        Return If(File.Exists(f), String.Concat(File.ReadAllLines(f).TakeWhile(Function(x) x <> "")), "")
    End Function
End Module
