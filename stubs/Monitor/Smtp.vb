' The mail server the program's SmtpClient (EnableSsl, Empresa.ServidorSMTP/PortaEmail) and the monitor
' send through: SMTP on 127.0.0.1, STARTTLS required before MAIL (TLS 1.0 too: Mono's SmtpClient asks for
' nothing newer), no AUTH offered, so no credentials are sent. Each message is kept as it came, with its
' envelope in X-Envelope-From/X-Envelope-To lines, in <mail folder>/<time>-<n>.eml.
Module Smtp
    Private numero As Integer

    Sub Escuta(ByVal porta As Integer, ByVal cert As Security.Cryptography.X509Certificates.X509Certificate2)
        Dim ouvinte As New Sockets.TcpListener(IPAddress.Loopback, porta)
        ouvinte.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim c = ouvinte.AcceptTcpClient()
                                    Call New Thread(Sub() Sessao(c, cert)) With {.IsBackground = True}.Start()
                                Loop
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Sessao(ByVal c As Sockets.TcpClient, ByVal cert As Security.Cryptography.X509Certificates.X509Certificate2)
        Using c
            Try
                c.ReceiveTimeout = 300000
                Dim fluxo As Stream = c.GetStream(), tls = False, de = "", para As New List(Of String)
                Dim leitor As New StreamReader(fluxo, Encoding.Latin1)
                Dim escritor As New StreamWriter(fluxo, Encoding.Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                escritor.WriteLine("220 127.0.0.1 ESMTP")
                Do
                    Dim linha = leitor.ReadLine()
                    If linha Is Nothing Then Exit Do
                    Dim cmd = linha.ToUpperInvariant()
                    If cmd.StartsWith("EHLO") Then
                        escritor.WriteLine(If(tls, "250 127.0.0.1", "250-127.0.0.1" & vbCrLf & "250 STARTTLS"))
                    ElseIf cmd.StartsWith("HELO") Then
                        escritor.WriteLine("250 127.0.0.1")
                    ElseIf cmd = "STARTTLS" AndAlso Not tls Then
                        escritor.WriteLine("220 Ready to start TLS")
                        Dim ssl As New Security.SslStream(fluxo)
                        ssl.AuthenticateAsServer(cert, False, Security.Authentication.SslProtocols.Tls Or Security.Authentication.SslProtocols.Tls11 Or
                                                 Security.Authentication.SslProtocols.Tls12 Or Security.Authentication.SslProtocols.Tls13, False)
                        fluxo = ssl : tls = True
                        leitor = New StreamReader(fluxo, Encoding.Latin1)
                        escritor = New StreamWriter(fluxo, Encoding.Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                    ElseIf cmd = "QUIT" Then
                        escritor.WriteLine("221 Bye")
                        Exit Do
                    ElseIf cmd = "NOOP" OrElse cmd = "RSET" Then
                        If cmd = "RSET" Then de = "" : para.Clear()
                        escritor.WriteLine("250 OK")
                    ElseIf Not tls Then
                        escritor.WriteLine("530 Must issue a STARTTLS command first")
                    ElseIf cmd.StartsWith("MAIL FROM:") Then
                        de = Endereco(linha) : para.Clear()
                        escritor.WriteLine("250 OK")
                    ElseIf cmd.StartsWith("RCPT TO:") AndAlso de <> "" Then
                        para.Add(Endereco(linha))
                        escritor.WriteLine("250 OK")
                    ElseIf cmd = "DATA" AndAlso para.Count > 0 Then
                        escritor.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                        Dim corpo As New StringBuilder
                        Do
                            linha = leitor.ReadLine()
                            ' A connection lost in the middle of a message still stores the
                            ' partial text, which standard SMTP must not deliver.
                            If linha Is Nothing OrElse linha = "." Then Exit Do
                            corpo.Append(If(linha.StartsWith("."), linha.Substring(1), linha) & vbCrLf)
                        Loop
                        Dim nome = Path.Combine(PastaCorreio, Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Interlocked.Increment(numero) & ".eml")
                        File.WriteAllText(nome & ".tmp", "X-Envelope-From: " & de & vbCrLf & "X-Envelope-To: " & String.Join(", ", para) & vbCrLf & corpo.ToString(), Encoding.Latin1)
                        File.Move(nome & ".tmp", nome)
                        Console.WriteLine(Now.ToString("dd/MM HH:mm:ss.fff") & " mensagem " & nome & " para " & String.Join(", ", para))
                        de = "" : para.Clear()
                        escritor.WriteLine("250 OK")
                    Else
                        ' A RCPT TO before MAIL FROM, or a DATA with no recipient, also lands here
                        ' with 502, where standard SMTP answers 503 for a bad sequence of
                        ' commands.
                        escritor.WriteLine("502 Command not implemented")
                    End If
                Loop
            Catch ex As Exception
                Console.WriteLine("smtp: " & ex.Message)
            End Try
        End Using
    End Sub

    Private Function Endereco(ByVal linha As String) As String
        Dim a = linha.IndexOf("<"c), b = linha.IndexOf(">"c)
        ' Addresses are never checked: "RCPT TO: x" is stored as "x" and no 501 is ever sent.
        Return If(a >= 0 AndAlso b > a, linha.Substring(a + 1, b - a - 1), linha.Substring(linha.IndexOf(":"c) + 1).Trim())
    End Function
End Module
