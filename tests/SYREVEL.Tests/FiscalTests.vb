' Fiscal jobs through the outside programs' stand-in (stubs/Monitor): the ACBr monitor's commands in
' ACBr\ENT.Txt (prints on the run folder's Papel.txt, PDFs, e-mail), UniNFe's authorisation of what the
' program drops in NFe, and the mail server, which keeps each message in /var/tmp/syrevel/mail.
Public Class FiscalTests
    Private Const Correio = "/var/tmp/syrevel/mail"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so inicio is that test's start time, and Mensagem
    ''' ignores any mail older than it.
    ''' </summary>
    Private inicio As Date = Now
    ''' <summary>
    ''' Now.Ticks Mod 89999999 lies in 0 to 89999998, so pedido is always eight digits, 10000000 to
    ''' 99999998. Each test's order, note numbers and texts are therefore unlikely to meet a past
    ''' run's, and PadLeft(8) in Chave never pads.
    ''' </summary>
    Private pedido As String = CStr(10000000 + Now.Ticks Mod 89999999)

    ' The company's data as sign-in copies them from Empresa (set through Conf), mail to the local server.
    Private Sub Configura()
        Ambiente.Prepara()
        With Ambiente.Login
            .wEmpreCnpj = "11.222.333/0001-81"
            .wCupomFisc = "I"
            .wLocalACBr = ".\ACBr"
            .wwwSerSMTP = "127.0.0.1"
            .wwwtxtPorta = "587"
            .wwwtxtEmail = "loja@localhost"
            .wVencCertificado = CStr(Date.Today.AddYears(1))
        End With
    End Sub

    ' An access key as Cupom builds it: state, yyMM, CNPJ, model and series, number, emission type, order.
    Private Function Chave(ByVal modSerie As String, ByVal numero As String) As String
        ' The parts by position are: 0–1 state 35, 2–5 yyMM, 6–19 the CNPJ's digits, 20–24
        ' modSerie, 25–33 numero padded to nine, 34 emission type 1 and 35–42 pedido. These 43
        ' characters go to FechaCupom.digito. For modSerie "55001" and numero "42", characters
        ' 20–21 read 55 and 25–33 read 000000042.
        Return SYREVEL.FechaCupom.digito("35" & Now.ToString("yyMM") & "11222333000181" & modSerie & numero.PadLeft(9, "0"c) & "1" & pedido.PadLeft(8, "0"c))
    End Function

    ' The NF-e/NFC-e document Cupom writes beside the exe (NFe<key>.xml, or -nfe.xml for an NFC-e).
    Friend Shared Function Documento(ByVal chave As String) As String
        ' Model and number are read back from the key's fixed positions. So Chave("55001", "42")
        ' gives mod 55 and nNF 42, with CInt dropping the leading zeros.
        Return "<?xml version='1.0' encoding='UTF-8' ?><NFe xmlns='http://www.portalfiscal.inf.br/nfe'><infNFe Id='NFe" & chave & "' versao='4.00'>" &
               "<ide><cUF>35</cUF><natOp>Venda de Mercadorias</natOp><mod>" & chave.Substring(20, 2) & "</mod><nNF>" & CInt(chave.Substring(25, 9)) & "</nNF>" &
               "<dhEmi>" & Now.ToString("yyyy-MM-ddTHH:mm:sszzz") & "</dhEmi><tpAmb>2</tpAmb></ide><emit><CNPJ>11222333000181</CNPJ><xNome>Loja Teste</xNome></emit>" &
               "<det nItem='1'><prod><cProd>1</cProd><xProd>Cimento</xProd><qCom>2</qCom><uCom>SC</uCom><vUnCom>30.00</vUnCom><vProd>60.00</vProd></prod></det>" &
               "<total><ICMSTot><vNF>60.00</vNF></ICMSTot></total></infNFe></NFe>"
    End Function

    ' The message the mail server received since the test began whose text holds marca.
    Private Function Mensagem(ByVal marca As String) As String
        Dim achada As String = Nothing
        ' The lambda stores each attempt's match in achada, so after Espera the assertion checks
        ' what the last attempt found.
        Espera(Function()
                   ' The one-second slack keeps a message written in the same second as inicio.
                   ' Among the recent files, the first whose text holds marca is taken.
                   achada = Directory.GetFiles(Correio, "*.eml").Where(Function(x) File.GetLastWriteTime(x) >= inicio.AddSeconds(-1)).Select(Function(x) File.ReadAllText(x)).FirstOrDefault(Function(x) x.Contains(marca))
                   Return achada IsNot Nothing
               End Function)
        Assert.NotNull(achada)
        Return achada
    End Function

    <Fact>
    Public Sub SatReimprimeOExtratoPeloMonitor()
        Configura()
        ' The CF-e key is built like Chave but with model 59 after the CNPJ. Its note number is
        ' pedido.Substring(2), the six digits after pedido's first two. The same six digits go in
        ' nCFe and in the printed extract's title.
        Dim cfe = "CFe" & SYREVEL.FechaCupom.digito("35" & Now.ToString("yyMM") & "1122233300018159" & "000900001" & pedido.Substring(2) & "123456")
        File.WriteAllText("CFes/" & cfe & ".xml", "<CFe><infCFe Id='" & cfe & "'><ide><nserieSAT>900001</nserieSAT><nCFe>" & pedido.Substring(2) & "</nCFe><dEmi>" & Now.ToString("yyyyMMdd") & "</dEmi><hEmi>101500</hEmi></ide>" &
                          "<emit><CNPJ>11222333000181</CNPJ><xNome>Loja Teste</xNome></emit><dest/><det nItem='1'><prod><cProd>1</cProd><xProd>Cimento</xProd><qCom>2</qCom><uCom>SC</uCom><vUnCom>30.00</vUnCom><vProd>60.00</vProd></prod></det>" &
                          "<total><vCFe>60.00</vCFe></total><pgto><MP><cMP>01</cMP><vMP>60.00</vMP></MP></pgto></infCFe></CFe>")
        Using c As New SYREVEL.Cupom
            ApoioTelas.Responde(DialogResult.OK, Sub() c.Show())
            ' WModeloFiscal is non-public, so it is set by reflection. It is set after Show, so
            ' the value is in place when btnBuscaSAT_Click runs.
            c.GetType().GetField("WModeloFiscal", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(c, "2")
            c.txtCupom.Text = cfe
            Evento(c, "btnBuscaSAT_Click")
        End Using
        Assert.True(Espera(Function() Papel().Contains("Extrato No. " & pedido.Substring(2) & " do CUPOM FISCAL ELETRÔNICO - SAT")))
        ' cfe.Substring(3) drops the CFe prefix, leaving the bare key in the form Grupos gives it.
        Assert.Contains(Grupos(cfe.Substring(3)), Papel())
    End Sub

    <Fact>
    Public Sub NFeReenviadaEAutorizadaImprimeDanfeEVaiPorEmailComXmlEPdf()
        Configura()
        Dim chave = Me.Chave("55001", pedido)
        ' The document is written beside the exe as NFe<key>.xml, the name an NF-e from Cupom has.
        File.WriteAllText("NFe" & chave & ".xml", Documento(chave))
        Dim proc = Ambiente.Login.wLocalNFeXML.Replace("\", "/") & "/20" & chave.Substring(2, 4) & "/NFe" & chave & "-procNFe.xml"
        Using c As New SYREVEL.Cupom
            ApoioTelas.Responde(DialogResult.OK, Sub() c.Show())
            c.txtChavNFe.Text = "NFe" & chave
            c.txtPedido.Text = pedido
            c.txtNome.Text = "Cliente Teste"
            c.txtEmailCli.Text = "cliente@localhost"
            ' The first click finds no authorised file and resends the NF-e. Responde answers with
            ' OK and returns the texts shown, here only the resend notice.
            Assert.Equal({"NF-e NFe" & chave & " Reenviada"}, ApoioTelas.Responde(DialogResult.OK, Sub() Evento(c, "btnVerNFe_Click")))
            Assert.True(Espera(Function() File.Exists(proc)))
            Assert.Contains("<cStat>100</cStat>", File.ReadAllText(proc))
            ' Clicked again once the procNFe file exists, the button now prints the DANFE on Papel
            ' with the grouped key.
            Evento(c, "btnVerNFe_Click")
            Assert.True(Espera(Function() Papel().Contains("Chave de acesso: " & Grupos(chave))))
            ' Validar sends the mail that is checked after the form is disposed, with the procNFe
            ' XML and the PDF attached.
            ApoioTelas.Responde(DialogResult.OK, Sub() Evento(c, "btnValidar_Click"))
        End Using
        Dim m = Mensagem("Subject: Nota Fiscal Emitida Referente ao Pedido: " & pedido)
        Assert.Contains("cliente@localhost", m)
        Assert.Contains("name=NFe" & chave & "-procNFe.xml", m)
        Assert.Contains("name=" & chave & "-nfe.pdf", m)
    End Sub

    <Fact>
    Public Sub CancelamentoDaNFeAutorizadoEImpresso()
        Configura()
        ' The key is built the same way as in the other NF-e test, but no document file is written
        ' for it here.
        Dim chave = Me.Chave("55001", pedido)
        Using c As New SYREVEL.Cupom
            ApoioTelas.Responde(DialogResult.OK, Sub() c.Show())
            c.txtChavNFe.Text = "NFe" & chave
            c.txtPedido.Text = pedido
            c.txtProtAutorizacao.Text = "135240000000001"
            c.txtMotCancelamento.Text = "Cliente desistiu da compra"
            ' Yes answers the cancellation's confirmation.
            ApoioTelas.Responde(DialogResult.Yes, Sub() Evento(c, "btnCancNFe_Click"))
        End Using
        Assert.True(Espera(Function() Papel().Contains("NF-e: " & Grupos(chave))))
        ' Only the text from the last "EVENTO: " on Papel is checked, so events printed earlier
        ' don't match.
        Dim impresso = Papel().Substring(Papel().LastIndexOf("EVENTO: "))
        Assert.StartsWith("EVENTO: Cancelamento  (tipo 110111, sequência 1)", impresso)
        Assert.Contains("Justificativa: Cliente desistiu da compra", impresso)
        Assert.Contains("Evento registrado e vinculado a NF-e", impresso)
    End Sub

    ' An NF-e range, then an NFC-e range (model 65, series 578), voided and printed; the NFC-e one reprinted.
    <Fact>
    Public Sub CancNFeInutilizaAFaixaEImprime()
        Configura()
        ' Substring(3) leaves pedido's last five digits, so ini is 0 to 99999. With pedido
        ' 12345678, ini is 45678.
        Dim ini = CInt(pedido.Substring(3)), fim = ini + 2
        Using f As New SYREVEL.CancNFe
            ApoioTelas.Responde(DialogResult.OK, Sub() f.Show())
            ' An emptied number does nothing.
            f.txtInicio.Text = ""
            Evento(f, "btnCanNFe_Click")
            For Each modelo In {"55001", "65578"}
                f.cmbModelo.SelectedIndex = If(modelo = "55001", 0, 1)
                ' Each pass moves on by three, so the two ranges never overlap. For ini 45678 the
                ' NF-e range is 45681–45683 and the NFC-e one 45684–45686.
                ini += 3 : fim += 3
                f.txtInicio.Text = ini
                f.txtFim.Text = fim
                ApoioTelas.Responde(DialogResult.Yes, Sub() Evento(f, "btnCanNFe_Click"))
                ' The voiding's result file sits in the yyyyMM month folder. Its name is 35, the
                ' year in cmbAno, the CNPJ, model and series, and both ends padded to nine digits.
                Dim proc = Ambiente.Login.wLocalNFeXML.Replace("\", "/") & "/" & Now.ToString("yyyyMM") & "/35" & f.cmbAno.Text & "11222333000181" & modelo & CStr(ini).PadLeft(9, "0"c) & CStr(fim).PadLeft(9, "0"c) & "-procInutNFe.xml"
                ' The file is checked without waiting, so it must exist by the time the click's
                ' handler returns.
                Assert.True(File.Exists(proc))
                ' modelo "65578" is printed as Modelo 65 and Série 578.
                Assert.True(Espera(Function() Papel().Contains("Modelo " & modelo.Substring(0, 2) & "  Série " & modelo.Substring(2) & vbLf & "Números " & ini & " a " & fim)))
                Assert.Contains("Inutilização de número homologado", Papel().Substring(Papel().LastIndexOf("INUTILIZAÇÃO")))
            Next
            ' Papel's length is taken before the reprint, so the check reads only the text printed
            ' after it.
            Dim tamanho = Papel().Length
            Evento(f, "btnVerInu_Click")
            ' After the loop, ini and fim hold the NFC-e range, so the reprint must be that one.
            Assert.True(Espera(Function() Papel().Length > tamanho AndAlso Papel().Substring(tamanho).Contains("Modelo 65  Série 578" & vbLf & "Números " & ini & " a " & fim)))
        End Using
    End Sub

    ' NFCeStatus in NFC-e mode on today's NFC-e, written beside the exe as Cupom does and not yet authorised;
    ' acao gets the screen and the NFC-e's row once Verificar has marked it.
    Private Sub ComNFCeNaoAutorizada(ByVal acao As Action(Of SYREVEL.NFCeStatus, Func(Of DataGridViewRow)))
        Configura()
        Dim chave = Me.Chave("65578", pedido)
        ' An NFC-e's file name ends in -nfe.xml, unlike an NF-e's.
        File.WriteAllText("NFe" & chave & "-nfe.xml", Documento(chave))
        ' This adds a pending order of today whose CFe column holds NFe plus the key, the value
        ' the grid's first column is searched for.
        ApoioTelas.Executa("insert into Pedido (data, estatus, PedidoAbre, impresso, CFe, nome) values (@p0, 'P', '', '', @p1, 'NFCe teste')", Date.Today, "NFe" & chave)
        Using f As New SYREVEL.NFCeStatus
            f.Show()
            ' Setting Checked doesn't raise Click, so the handler is raised by hand.
            f.chkNFeNFCe.Checked = True
            Evento(f, "chkNFeNFCe_Click")
            ' linha is a function, so each call searches the grid again and callers read the row
            ' as it stands after a handler has run. First throws if the NFC-e isn't listed.
            Dim linha = Function() f.dgvNFCe.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "NFe" & chave)
            Evento(f, "btnVerificar_Click")
            Assert.Equal("Não Autorizada", linha().Cells(1).Value)
            acao(f, linha)
        End Using
    End Sub

    <Fact>
    Public Sub NFCeStatusReenviaVerificaEEnviaASituacao()
        ComNFCeNaoAutorizada(Sub(f, linha)
                                 ' The current cell picks the row that the double-click resends.
                                 f.dgvNFCe.CurrentCell = linha().Cells(0)
                                 ApoioTelas.Responde(DialogResult.OK, Sub() Evento(f, "dgvNFCe_DoubleClick"))
                                 Evento(f, "btnVerificar_Click")
                                 Assert.Equal("Autorizada", linha().Cells(1).Value)
                                 Assert.Equal({"Arquivo Enviado com sucesso"}, ApoioTelas.Responde(DialogResult.OK, Sub() Evento(f, "btnEmail_Click")))
                                 ' From a day with no NFC-e on: double-clicking the empty grid does nothing.
                                 f.dtpData.Value = Today.AddYears(3)
                                 Evento(f, "dgvNFCe_DoubleClick")
                             End Sub)
        ' The subject is an encoded word in which =20 stands for a space. The message is found by
        ' its envelope recipient, the company's fiscal address.
        Assert.Contains("Subject: =?utf-8?Q?Fechamento=20NFe:", Mensagem("X-Envelope-To: " & Ambiente.Login.wEmailFiscal))
    End Sub

    ' Validar resends every NFC-e not authorised and gives the screen back; UniNFe then authorises it.
    <Fact>
    Public Sub NFCeStatusValidarReenviaEDevolveATela()
        ComNFCeNaoAutorizada(Sub(f, linha)
                                 Evento(f, "btnValidar_Click")
                                 ' The status label reads "...." once Validar has given the screen
                                 ' back.
                                 Assert.Equal("....", f.ToolStripStatusLabel1.Text)
                                 ' Authorisation comes later, so Verificar runs again on each try
                                 ' until the row reads Autorizada.
                                 Assert.True(Espera(Function()
                                                        Evento(f, "btnVerificar_Click")
                                                        Return linha().Cells(1).Value = "Autorizada"
                                                    End Function))
                             End Sub)
    End Sub

    <Fact>
    Public Sub SuporteMandaAMensagemPeloMonitor()
        Configura()
        ' Putting pedido in the text lets Mensagem find this run's message.
        Dim texto = "Preciso de ajuda " & pedido
        Using f As New SYREVEL.Suporte
            f.Show()
            f.TextBox1.Text = texto
            ' Responde returns the texts of the message boxes raised; only the sent notice is
            ' expected.
            Assert.Equal({"Mensagem Enviada"}, ApoioTelas.Responde(DialogResult.OK, Sub() Evento(f, "Button1_Click")))
        End Using
        Dim m = Mensagem(texto)
        ' Configura sets no support address, so this recipient comes from the program.
        Assert.Contains("To: ""Fornecedor Suporte"" <suporte@fornecedor.example>", m)
        Assert.Contains("Subject: Suporte", m)
    End Sub
End Class
