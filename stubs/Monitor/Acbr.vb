' The ACBr monitor's part: the program writes one command at a time into <LocalACBr.Prn>\ENT.Txt, replacing
' the last one a second later, and reads no answer. A complete command (WriteLine's line end is there) is
' taken at once and the file removed; the e-mail being built (EMAIL.*) is kept per run folder until Enviar
' sends it through the mail server; prints are appended to the run folder's Papel.txt, PDFs written where
' asked (NF-e: <ArqNFePDF.Prn>\yyyyMM\NFe, NFC-e: C:\ACBrMonitorPLUS\PDF\<CNPJ>\NFCe\yyyyMM\NFCe).
Module Acbr
    Private Class Email
        Public Para As New List(Of MailAddress), Copia As New List(Of MailAddress), Anexos As New List(Of String)
        Public Assunto As String = "", Texto As String = "", Html As Boolean
    End Class

    Private ReadOnly emails As New Dictionary(Of String, Email)

    Sub Verifica(ByVal pasta As String)
        Dim dir = Programa.Local(pasta, Ajuste(pasta, "LocalACBr.Prn"))
        If Ajuste(pasta, "LocalACBr.Prn") = "" OrElse Not Directory.Exists(dir) Then Return
        Dim ent = Directory.EnumerateFiles(dir).FirstOrDefault(Function(x) Path.GetFileName(x).Equals("ENT.Txt", StringComparison.OrdinalIgnoreCase))
        If ent Is Nothing Then Return
        Dim texto As String
        Using f As New FileStream(ent, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete), l As New StreamReader(f)
            texto = l.ReadToEnd()
        End Using
        ' Still empty or half written (a writer may stay open before its first line): left for the next look.
        If Not texto.EndsWith(vbLf) Then Return
        File.Delete(ent)
        texto = texto.TrimEnd(ControlChars.Cr, ControlChars.Lf)
        Registra(pasta, texto)
        Try
            Executa(pasta, texto)
        Catch ex As Exception
            Registra(pasta, "ERRO: " & ex.Message)
        End Try
    End Sub

    ' Name(arg1,arg2,...): the text between the first "(" and the last ")" (a missing ")" is forgiven).
    Private Sub Executa(ByVal pasta As String, ByVal texto As String)
        Dim abre = texto.IndexOf("("c)
        Dim nome = If(abre < 0, texto, texto.Substring(0, abre)).Trim().ToUpperInvariant()
        Dim arg = If(abre < 0, "", texto.Substring(abre + 1))
        If arg.LastIndexOf(")"c) >= 0 Then arg = arg.Substring(0, arg.LastIndexOf(")"c))
        Dim partes = arg.Split(","c).Select(Function(x) x.Trim()).ToArray()
        If Not emails.ContainsKey(pasta) Then emails(pasta) = New Email
        Dim m = emails(pasta)
        Select Case nome
            Case "EMAIL.NOVO" : emails(pasta) = New Email
            Case "EMAIL.USARHTML" : m.Html = partes(0).Equals("TRUE", StringComparison.OrdinalIgnoreCase) OrElse partes(0) = "1"
            Case "EMAIL.ADICIONAPARA" : m.Para.Add(New MailAddress(partes(0), If(partes.Length > 1, partes(1), "")))
            Case "EMAIL.ADICIONACC" : m.Copia.Add(New MailAddress(partes(0), If(partes.Length > 1, partes(1), "")))
            Case "EMAIL.ASSUNTO" : m.Assunto = arg
            Case "EMAIL.TEXTOALTERNATIVO" : m.Texto = arg
            Case "EMAIL.ADICIONAANEXO"
                Dim f = Programa.Local(pasta, partes(0))
                If Not File.Exists(f) Then Throw New FileNotFoundException("Arquivo não encontrado: " & partes(0))
                m.Anexos.Add(f)
            Case "EMAIL.ENVIAR" : Envia(m)
            Case "SAT.IMPRIMIREXTRATOVENDA", "NFE.IMPRIMIRDANFE", "NFE.IMPRIMIREVENTO", "NFE.IMPRIMIRINUTILIZACAO"
                Papel(pasta, Impressos.Texto(Documento(pasta, partes(0))))
            Case "SAT.IMPRIMIREXTRATOCANCELAMENTO"
                ' (sale, cancellation) or the cancellation alone: the cancellation's extract names the sale.
                Papel(pasta, Impressos.Texto(Documento(pasta, partes.Last())))
            Case "SAT.GERARPDFEXTRATOVENDA"
                Pdf.Grava(Programa.Local(pasta, partes(1)), Impressos.Texto(Documento(pasta, partes(0))))
            Case "NFE.IMPRIMIRDANFEPDF"
                Dim doc = Documento(pasta, partes(0))
                Dim chave = Impressos.Chave(doc), mes = "20" & chave.Substring(2, 4)
                Dim acbr = "C:\ACBrMonitorPLUS\PDF\" & chave.Substring(6, 14) & "\NFCe\" & mes & "\NFCe"
                Dim destino = Programa.Local(pasta, If(chave.Substring(20, 2) = "65", acbr, Ajuste(pasta, "ArqNFePDF.Prn") & "\" & mes & "\NFe"))
                Pdf.Grava(destino & "/" & chave & "-nfe.pdf", Impressos.Texto(doc))
                ' Mono 6.8's File.Exists takes "C:\ACBrMonitorPLUS\..." as one file name in the run folder.
                If chave.Substring(20, 2) = "65" Then File.Copy(destino & "/" & chave & "-nfe.pdf", pasta & "/" & acbr & "\" & chave & "-nfe.pdf", True)
            Case Else
                Throw New NotSupportedException("Comando não reconhecido: " & nome)
        End Select
    End Sub

    Private Function Documento(ByVal pasta As String, ByVal caminho As String) As XDocument
        Return XDocument.Load(Programa.Local(pasta, caminho))
    End Function

    Private Sub Papel(ByVal pasta As String, ByVal texto As String)
        File.AppendAllText(Path.Combine(pasta, "Papel.txt"), texto & vbLf & New String("="c, 48) & vbLf)
    End Sub

    Private Sub Envia(ByVal m As Email)
        Using msg As New MailMessage With {.From = New MailAddress(Remetente), .Subject = m.Assunto, .Body = m.Texto, .IsBodyHtml = m.Html},
              smtp As New SmtpClient("127.0.0.1", PortaSmtp) With {.EnableSsl = True}
            m.Para.ForEach(Sub(x) msg.To.Add(x))
            m.Copia.ForEach(Sub(x) msg.CC.Add(x))
            m.Anexos.ForEach(Sub(x) msg.Attachments.Add(New Attachment(x)))
            smtp.Send(msg)
        End Using
    End Sub
End Module
