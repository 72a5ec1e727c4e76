' UniNFe's part: each document the program drops in <ArqNFe.Prn> is checked (well-formed, Id and access key
' with its check digit) and answered as if SEFAZ had authorised it, with a protocol number of its own:
' -nfe.xml / -env-dpec.xml -> <base>-procNFe.xml; -ped-eve.txt -> <key>_<tpEvento>_<seq>-procEventoNFe.xml;
' -env-cce.txt -> <key>_<seq>-procEventoNFe.xml (all in the key's yyyyMM folder); -ped-inu.xml ->
' <base>-procInutNFe.xml (this month's folder); -ped-sta.xml -> <ArqNFeRet.Prn>\<base>-sta.xml. Authorised
' files go to <ArqNFeXML.Prn>\yyyyMM and to C:\Unimake\UniNFe\<CNPJ>\Enviado\Autorizados\yyyyMM, where
' the program also looks (the .Prn files ship UniNFe's folders C:\Unimake\UniNFe\<CNPJ>\...). A -nfe.xml in <ArqNFeVali.Prn> is only validated, then moved to its Validado
' folder. A rejected file leaves <ArqNFeRet.Prn>\<name>.err with the reason.
Module UniNFe
    Private ReadOnly Ns As XNamespace = "http://www.portalfiscal.inf.br/nfe"
    Private sequencia As Long = CLng((Now - New Date(2020, 1, 1)).TotalSeconds) * 10

    Sub Verifica(ByVal pasta As String)
        If Ajuste(pasta, "ArqNFe.Prn") = "" Then Return
        Dim envio = Local(pasta, Ajuste(pasta, "ArqNFe.Prn")), validar = Local(pasta, Ajuste(pasta, "ArqNFeVali.Prn"))
        Dim retorno = Local(pasta, Ajuste(pasta, "ArqNFeRet.Prn"))
        For Each d In {envio, retorno, validar, validar & "/Validado", Local(pasta, Ajuste(pasta, "ArqNFeXML.Prn"))}
            Directory.CreateDirectory(d)
        Next
        For Each f In Directory.GetFiles(envio).Concat(Directory.GetFiles(validar))
            ' Given time to be closed by the program's writer.
            If (Now - File.GetLastWriteTime(f)).TotalMilliseconds < 500 Then Continue For
            Dim nome = Path.GetFileName(f), n = nome.ToLowerInvariant()
            Try
                If Path.GetDirectoryName(f) = validar Then
                    If Not n.EndsWith("-nfe.xml") Then Continue For
                    Valida(XDocument.Load(f).Root)
                    File.Move(f, validar & "/Validado/" & nome, True)
                    Registra(pasta, "validada " & nome)
                    Continue For
                ElseIf n.EndsWith("-nfe.xml") OrElse n.EndsWith("-env-dpec.xml") Then
                    Autoriza(pasta, XDocument.Load(f).Root, nome.Substring(0, nome.Length - If(n.EndsWith("-nfe.xml"), 8, 13)))
                ElseIf n.EndsWith("-ped-eve.txt") OrElse n.EndsWith("-env-cce.txt") Then
                    Evento(pasta, File.ReadAllLines(f), n.EndsWith("-env-cce.txt"))
                ElseIf n.EndsWith("-ped-inu.xml") Then
                    Inutiliza(pasta, XDocument.Load(f).Root, nome.Substring(0, nome.Length - 12))
                ElseIf n.EndsWith("-ped-sta.xml") Then
                    Dim ped = XDocument.Load(f).Root
                    Salva(New XElement(Ns + "retConsStatServ", New XAttribute("versao", If(ped.@versao, "")),
                          Campos("tpAmb", V(ped, "tpAmb"), "verAplic", "SYREVEL", "cStat", "107", "xMotivo", "Serviço em Operação",
                                 "cUF", V(ped, "cUF"), "dhRecbto", Agora())), retorno & "/" & nome.Substring(0, nome.Length - 12) & "-sta.xml")
                Else
                    Continue For
                End If
                Registra(pasta, "processado " & nome)
            Catch ex As Exception
                File.WriteAllText(retorno & "/" & Path.GetFileNameWithoutExtension(nome) & ".err", ex.Message & vbLf)
                Registra(pasta, "rejeitado " & nome & ": " & ex.Message)
            End Try
            File.Delete(f)
        Next
    End Sub

    ' An NF-e/NFC-e as the program writes it: root NFe, infNFe Id "NFe" + 44-digit key whose last digit is
    ' the modulo-11 check digit of the other 43. Returns the key.
    Private Function Valida(ByVal nfe As XElement) As String
        Dim inf = nfe.Elements().FirstOrDefault(Function(x) x.Name.LocalName = "infNFe")
        If nfe.Name.LocalName <> "NFe" OrElse inf Is Nothing Then Throw New InvalidDataException("Rejeição: o documento não é uma NF-e")
        Dim id = If(inf.@Id, "")
        If Not Text.RegularExpressions.Regex.IsMatch(id, "^NFe[0-9]{44}$") Then Throw New InvalidDataException("Rejeição: Id da NF-e inválido (" & id & ")")
        If Digito(id.Substring(3, 43)) <> id(46) Then Throw New InvalidDataException("Rejeição: dígito verificador da chave de acesso inválido")
        Return id.Substring(3)
    End Function

    Function Digito(ByVal numeros As String) As Char
        Dim soma = 0, peso = 2
        For i = numeros.Length - 1 To 0 Step -1
            soma += (AscW(numeros(i)) - 48) * peso
            peso = If(peso = 9, 2, peso + 1)
        Next
        Dim resto = soma Mod 11
        Return If(resto < 2, "0"c, ChrW(48 + 11 - resto))
    End Function

    Private Sub Autoriza(ByVal pasta As String, ByVal nfe As XElement, ByVal base As String)
        Dim chave = Valida(nfe), versao = If(nfe.Elements().First().@versao, "")
        Dim digest = Convert.ToBase64String(Security.Cryptography.SHA1.HashData(Encoding.UTF8.GetBytes(nfe.ToString(SaveOptions.DisableFormatting))))
        Dim proc = New XElement(Ns + "nfeProc", New XAttribute("versao", versao), nfe,
                                New XElement(Ns + "protNFe", New XAttribute("versao", versao),
                                             New XElement(Ns + "infProt", Campos("tpAmb", V(nfe, "tpAmb"), "verAplic", "SYREVEL", "chNFe", chave,
                                                 "dhRecbto", Agora(), "nProt", Protocolo(), "digVal", digest, "cStat", "100", "xMotivo", "Autorizado o uso da NF-e"))))
        Autorizado(pasta, proc, chave.Substring(6, 14), "20" & chave.Substring(2, 4), base & "-procNFe.xml")
    End Sub

    ' The event files are "field|value" lines (idLote, evento, Id, cOrgao, tpAmb, CNPJ, chNFe, dhEvento,
    ' tpEvento, nSeqEvento, verEvento, then the event's own fields).
    Private Sub Evento(ByVal pasta As String, ByVal linhas As String(), ByVal cce As Boolean)
        Dim c As New Dictionary(Of String, String)
        For Each l In linhas.Where(Function(x) x.Contains("|"c))
            c(l.Substring(0, l.IndexOf("|"c)).Trim()) = l.Substring(l.IndexOf("|"c) + 1).Trim()
        Next
        For Each k In {"chNFe", "tpEvento", "nSeqEvento", "Id"}
            If Not c.ContainsKey(k) Then Throw New InvalidDataException("Rejeição: falta o campo " & k)
        Next
        Dim chave = c("chNFe")
        If Not Text.RegularExpressions.Regex.IsMatch(chave, "^[0-9]{44}$") OrElse Digito(chave.Substring(0, 43)) <> chave(43) Then Throw New InvalidDataException("Rejeição: chave de acesso inválida")
        Dim cabeca = {"Id", "cOrgao", "tpAmb", "CNPJ", "chNFe", "dhEvento", "tpEvento", "nSeqEvento", "verEvento"}
        Dim versao = If(c.ContainsKey("verEvento"), c("verEvento"), "1.00"), desc = If(c.ContainsKey("descEvento"), c("descEvento"), "")
        Dim det = New XElement(Ns + "detEvento", New XAttribute("versao", versao),
                               c.Where(Function(x) Not cabeca.Contains(x.Key) AndAlso x.Key <> "idLote" AndAlso x.Key <> "evento").Select(Function(x) New XElement(Ns + x.Key, x.Value)))
        Dim inf = New XElement(Ns + "infEvento", New XAttribute("Id", c("Id")), cabeca.Skip(1).Where(Function(x) c.ContainsKey(x)).Select(Function(x) New XElement(Ns + x, c(x))), det)
        Dim ret = New XElement(Ns + "retEvento", New XAttribute("versao", versao),
                               New XElement(Ns + "infEvento", Campos("tpAmb", If(c.ContainsKey("tpAmb"), c("tpAmb"), ""), "verAplic", "SYREVEL", "cOrgao", "35", "cStat", "135",
                                   "xMotivo", "Evento registrado e vinculado a NF-e", "chNFe", chave, "tpEvento", c("tpEvento"), "xEvento", desc,
                                   "nSeqEvento", c("nSeqEvento"), "dhRegEvento", Agora(), "nProt", Protocolo())))
        Dim proc = New XElement(Ns + "procEventoNFe", New XAttribute("versao", versao), New XElement(Ns + "evento", New XAttribute("versao", versao), inf), ret)
        Autorizado(pasta, proc, chave.Substring(6, 14), "20" & chave.Substring(2, 4), chave & If(cce, "", "_" & c("tpEvento")) & "_" & CInt(c("nSeqEvento")).ToString("00") & "-procEventoNFe.xml")
    End Sub

    Private Sub Inutiliza(ByVal pasta As String, ByVal ped As XElement, ByVal base As String)
        If ped.Name.LocalName <> "inutNFe" OrElse Not Text.RegularExpressions.Regex.IsMatch(If(ped.Elements().First().@Id, ""), "^ID[0-9]{41}$") Then Throw New InvalidDataException("Rejeição: pedido de inutilização inválido")
        If CLng(V(ped, "nNFIni")) > CLng(V(ped, "nNFFin")) Then Throw New InvalidDataException("Rejeição: número inicial maior que o número final")
        Dim versao = If(ped.@versao, "")
        Dim ret = New XElement(Ns + "retInutNFe", New XAttribute("versao", versao),
                               New XElement(Ns + "infInut", Campos("tpAmb", V(ped, "tpAmb"), "verAplic", "SYREVEL", "cStat", "102", "xMotivo", "Inutilização de número homologado",
                                   "cUF", V(ped, "cUF"), "ano", V(ped, "ano"), "CNPJ", V(ped, "CNPJ"), "mod", V(ped, "mod"), "serie", V(ped, "serie"),
                                   "nNFIni", V(ped, "nNFIni"), "nNFFin", V(ped, "nNFFin"), "dhRecbto", Agora(), "nProt", Protocolo())))
        Autorizado(pasta, New XElement(Ns + "ProcInutNFe", New XAttribute("versao", versao), ped, ret), ped.Elements().First().@Id.Substring(6, 14), Now.ToString("yyyyMM"), base & "-procInutNFe.xml")
    End Sub

    ' Written to <ArqNFeXML.Prn>\<mes> and to UniNFe's own C:\Unimake\UniNFe\<CNPJ>\Enviado\Autorizados\<mes> (the same
    ' folder as shipped), which Mono opens as the folders C:/Unimake/... of the run folder. Mono 6.8's File.Exists and
    ' folder listings take such a drive path as one name in the run folder: the file is kept under that name too,
    ' and the month's folder is linked under its name with the closing "\" (CompactArq zips it).
    Private Sub Autorizado(ByVal pasta As String, ByVal doc As XElement, ByVal cnpj As String, ByVal mes As String, ByVal nome As String)
        Dim unimake = "C:\Unimake\UniNFe\" & cnpj & "\Enviado\Autorizados\" & mes & "\"
        For Each d In {Local(pasta, Ajuste(pasta, "ArqNFeXML.Prn") & "\" & mes), Local(pasta, unimake)}.Distinct()
            Salva(doc, d & "/" & nome)
        Next
        Salva(doc, pasta & "/" & unimake & nome)
        If Not Path.Exists(pasta & "/" & unimake) Then File.CreateSymbolicLink(pasta & "/" & unimake, Local(pasta, unimake))
    End Sub

    Private Sub Salva(ByVal doc As XElement, ByVal destino As String)
        Directory.CreateDirectory(Path.GetDirectoryName(destino))
        File.WriteAllText(destino, "<?xml version=""1.0"" encoding=""UTF-8""?>" & doc.ToString(SaveOptions.DisableFormatting))
    End Sub

    Private Function Campos(ByVal ParamArray pares() As String) As IEnumerable(Of XElement)
        Return Enumerable.Range(0, pares.Length \ 2).Select(Function(i) New XElement(Ns + pares(2 * i), pares(2 * i + 1)))
    End Function

    Function V(ByVal e As XContainer, ByVal nome As String) As String
        Return If(e?.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = nome)?.Value, "")
    End Function

    Private Function Agora() As String
        Return Now.ToString("yyyy-MM-ddTHH:mm:sszzz")
    End Function

    ' 15 digits: 1, the state (35), the year and a sequence that only grows (started from the clock).
    Private Function Protocolo() As String
        sequencia += 1
        Return "135" & Now.ToString("yy") & (sequencia Mod 10000000000L).ToString("0000000000")
    End Function
End Module
