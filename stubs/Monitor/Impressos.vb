' What the monitor prints, as text for the paper file or a PDF: the SAT extract of a sale (CFe) or of its
' cancellation (CFeCanc), the DANFE of an NF-e/NFC-e (nfeProc, or a bare NFe: "without fiscal value"), an
' event (procEventoNFe) and a number voiding (ProcInutNFe), each from the document given.
Module Impressos
    Function Texto(ByVal doc As XDocument) As String
        Dim r = doc.Root, s As New StringBuilder
        Dim L = Sub(t As String) s.AppendLine(t)
        Select Case r.Name.LocalName
            Case "CFe", "CFeCanc"
                Dim canc = r.Name.LocalName = "CFeCanc"
                L(V(r, "xNome")) : L("CNPJ " & V(r, "CNPJ") & "  IE " & V(r, "IE"))
                L("Extrato No. " & V(r, "nCFe") & " do CUPOM FISCAL ELETRÔNICO - SAT" & If(canc, " - CANCELAMENTO", ""))
                If canc Then
                    L("DADOS DO CUPOM FISCAL ELETRÔNICO CANCELADO") : L("Chave: " & Grupos(V(r, "chCanc").Replace("CFe", "")))
                Else
                    Dim dest = V(Filho(r, "dest"), "CPF") & V(Filho(r, "dest"), "CNPJ")
                    If dest <> "" Then L("CPF/CNPJ do Consumidor: " & dest)
                    L("#  COD  DESC  QTD  UN  VL UN R$  VL ITEM R$")
                    For Each d In r.Descendants().Where(Function(x) x.Name.LocalName = "det")
                        L(d.@nItem & "  " & V(d, "cProd") & "  " & V(d, "xProd") & "  " & V(d, "qCom") & "  " & V(d, "uCom") & "  " & V(d, "vUnCom") & "  " & V(d, "vProd"))
                    Next
                End If
                L("TOTAL R$ " & V(r, "vCFe"))
                For Each mp In r.Descendants().Where(Function(x) x.Name.LocalName = "MP")
                    L("Pagamento " & V(mp, "cMP") & "  R$ " & V(mp, "vMP"))
                Next
                If V(r, "vTroco") <> "" Then L("Troco R$ " & V(r, "vTroco"))
                L("SAT No. " & V(r, "nserieSAT") & "  " & Data(V(r, "dEmi"), V(r, "hEmi")))
                L(Grupos(If(Filho(r, "infCFe")?.@Id, "").Replace("CFe", "")))
            Case "nfeProc", "NFe"
                Dim chave = Impressos.Chave(doc)
                L(If(chave.Substring(20, 2) = "65", "DANFE NFC-e - Documento Auxiliar da Nota Fiscal de Consumidor Eletrônica", "DANFE - Documento Auxiliar da Nota Fiscal Eletrônica"))
                Dim emit = Filho(r, "emit"), dest = Filho(r, "dest")
                L(V(emit, "xNome")) : L("CNPJ " & V(emit, "CNPJ") & "  IE " & V(emit, "IE"))
                L(V(emit, "xLgr") & ", " & V(emit, "nro") & " - " & V(emit, "xBairro") & " - " & V(emit, "xMun") & "/" & V(emit, "UF"))
                L("No. " & V(r, "nNF") & "  Série " & V(r, "serie") & "  Emissão " & V(r, "dhEmi") & "  " & V(r, "natOp"))
                If dest IsNot Nothing Then L("Destinatário: " & V(dest, "xNome") & "  " & V(dest, "CNPJ") & V(dest, "CPF"))
                L("COD  DESCRIÇÃO  QTD  UN  VL UNIT  VL TOTAL")
                For Each d In r.Descendants().Where(Function(x) x.Name.LocalName = "det")
                    L(V(d, "cProd") & "  " & V(d, "xProd") & "  " & V(d, "qCom") & "  " & V(d, "uCom") & "  " & V(d, "vUnCom") & "  " & V(d, "vProd"))
                Next
                L("VALOR TOTAL R$ " & V(Filho(r, "ICMSTot"), "vNF"))
                L("Chave de acesso: " & Grupos(chave))
                L(If(Filho(r, "protNFe") Is Nothing, "SEM VALOR FISCAL - NF-e não autorizada", "Protocolo de autorização: " & V(r, "nProt") & "  " & V(r, "dhRecbto")))
            Case "procEventoNFe"
                Dim ret = Filho(r, "retEvento")
                L("EVENTO: " & V(r, "descEvento") & "  (tipo " & V(r, "tpEvento") & ", sequência " & V(r, "nSeqEvento") & ")")
                L("NF-e: " & Grupos(V(r, "chNFe"))) : L("Data do evento: " & V(r, "dhEvento"))
                If V(r, "xCorrecao") <> "" Then L("Correção: " & V(r, "xCorrecao"))
                If V(r, "xJust") <> "" Then L("Justificativa: " & V(r, "xJust"))
                L("Protocolo: " & V(ret, "nProt") & "  " & V(ret, "dhRegEvento") & "  " & V(ret, "xMotivo"))
            Case "ProcInutNFe"
                Dim ret = Filho(r, "retInutNFe")
                L("INUTILIZAÇÃO DE NUMERAÇÃO") : L("CNPJ " & V(r, "CNPJ") & "  Ano " & V(r, "ano") & "  Modelo " & V(r, "mod") & "  Série " & V(r, "serie"))
                L("Números " & V(r, "nNFIni") & " a " & V(r, "nNFFin")) : L("Justificativa: " & V(r, "xJust"))
                L("Protocolo: " & V(ret, "nProt") & "  " & V(ret, "dhRecbto") & "  " & V(ret, "xMotivo"))
            Case Else
                Throw New InvalidDataException("Documento não reconhecido: " & r.Name.LocalName)
        End Select
        Return s.ToString().TrimEnd()
    End Function

    ' The 44 digits of an NF-e's infNFe Id.
    Function Chave(ByVal doc As XDocument) As String
        Dim inf = doc.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = "infNFe")
        Return If(inf?.@Id, "NFe").Substring(3)
    End Function

    Private Function Filho(ByVal e As XElement, ByVal nome As String) As XElement
        Return e.DescendantsAndSelf().FirstOrDefault(Function(x) x.Name.LocalName = nome)
    End Function

    Private Function Grupos(ByVal chave As String) As String
        Return String.Join(" ", Enumerable.Range(0, (chave.Length + 3) \ 4).Select(Function(i) chave.Substring(4 * i, Math.Min(4, chave.Length - 4 * i))))
    End Function

    Private Function Data(ByVal d As String, ByVal h As String) As String
        Return If(d.Length = 8, d.Substring(6, 2) & "/" & d.Substring(4, 2) & "/" & d.Substring(0, 4), d) & " " & If(h.Length = 6, h.Substring(0, 2) & ":" & h.Substring(2, 2) & ":" & h.Substring(4, 2), h)
    End Function
End Module
