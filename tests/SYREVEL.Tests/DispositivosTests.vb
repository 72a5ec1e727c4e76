' Devices through Cupom: a paid order issued on the SAT (key stored on the order, CF-e kept in CFes\,
' extract printed on the Epson) and cancelled (CFeCanc kept in CFesCancelados\); a sale the SAT refuses;
' the day's order list printed through impre.bat. The paper of every printer is Papel.txt.
Public Class DispositivosTests
    ' An order as Pedido makes it: header, one item (2 x 32,50) and a cash payment of pago.
    Private Function PedidoPago(ByVal pago As String, ByVal troco As String) As String
        ' The payment form is saved first and read back through UltimoRegistro, so its codigo can
        ' be put on the cash entry as formapgto.
        Dim forma As New SYREVEL.ClnFormaPgt With {.Forma = "DINHEIRO SAT", .OpcCupom = "01", .Estatus = "A", .Taxa = "0", .Aluguel = "0", .Desconto = "0", .Banco = "0", .Atualizacao = Format(Now, "dd/MM/yyyy")}
        forma.Gravar()
        Dim rf = forma.UltimoRegistro("")
        rf.Read()
        Dim codForma = CStr(rf("codigo"))
        ' The header starts at valor 0; its numpedido is read back the same way and ties the item
        ' and the payment to this order.
        Dim v As New SYREVEL.ClnVendas With {.Data = Format(Now, "dd/MM/yyyy"), .Estatus = "F", .Controle = " ", .valor = 0, .Cod_Usu = "1", .cod_cli = "1",
            .Nome = "CONSUMIDOR SAT", .Cpf_cnpj = "52998224725", .DataEnt = Format(Now, "dd/MM/yyyy"), .Cond_Ped = "R", .TipoPedido = "V", .DescontoP = 0, .DescontoV = 0,
            .Disponivel = "D", .Impresso = "", .RegistroPed = DateTime.Now, .Frete = "0"}
        v.Gravar()
        Dim r = v.UltimoRegistro("")
        r.Read()
        Dim num = CStr(r("numpedido"))
        ' Two units at 32.50 make 65.00, the vCFe the issuing test expects.
        Dim item As New SYREVEL.ClnVendas With {.Estatus = " ", .NumPedido = num, .qtd_prod = "2", .qtd_entr = 0, .CodPro = "0", .ValorUni = "32.50", .DescontoP = 0, .DescontoV = 0,
            .DataEnt = Format(Now, "dd/MM/yyyy"), .Observacao = "", .qtd_fator1 = "0", .qtd_fator2 = "0", .ICM = "0", .Ipi = "0", .Iss = "0", .Descricao = "CIMENTO CP II 50KG"}
        item.GravarItem()
        ' A cash payment of pago against that 65.00: 70 with troco 5 covers it, while 50 with no
        ' change falls 15 short, the case the SAT refuses.
        Dim pg As New SYREVEL.ClnVendas With {.formapgto = codForma, .Data = Format(Now, "dd/MM/yyyy"), .ValorCred = pago, .valorSaida = 0, .Controle = "P", .NumPedido = num,
            .Usuario = "teste", .Descricao = "Movimentacao de Vendas", .TpLan = "R", .Lanc = "P", .Codigo = 0, .Troco = troco, .Hora = Format(Now, "HH:mm")}
        pg.GravarCaixa()
        Return num
    End Function

    ' The company's fiscal settings as sign-in reads them, with the SAT model (Empresa.modimpressora 2)
    ' and the Epson printer (SGDepositoCup.txt "I00002").
    Private Function AbreCupom() As SYREVEL.Cupom
        Ambiente.Prepara()
        ' Login's fiscal fields are set before Cupom is built: the SAT layout, the CNPJ whose
        ' digits the key pattern checks, and a certificate a year from expiry.
        With Ambiente.Login
            .wCupomFisc = "I" : .wModeloImpressora = "2" : .wGerenImp = "N" : .wwwSTFin = "S"
            .wEmpreCnpj = "11.222.333/0001-81" : .wEmpreIE = "111.111.111.111" : .wEmpICMS = "102" : .wEmpPIS = "04" : .wEmpCOFINS = "04"
            .wLocalACBr = "" : .wLayoutSAT = "0.07" : .wEmpreCVSAT = "ASSINATURA DO AC" : .wEmpreCASAT = "12345678" : .wVencCertificado = Now.AddYears(1)
        End With
        Dim f As New SYREVEL.Cupom
        ' Show runs inside Responde so a message box raised while loading gets OK instead of
        ' blocking the test.
        ApoioTelas.Responde(DialogResult.OK, Sub() f.Show())
        Application.DoEvents()
        ' Set by reflection after Show, so whatever the form put in its private WModeloFiscal
        ' while loading is replaced with "2".
        GetType(SYREVEL.Cupom).GetField("WModeloFiscal", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, "2")
        Return f
    End Function

    <Fact>
    Public Sub SatEmiteECancelaOCupomDoPedido()
        Using f = AbreCupom()
            Dim num = PedidoPago("70", "5")
            Carrega(f, num)
            ' The paper's length before emitting marks where this emission's extract begins.
            Dim antes = Papel().Length
            Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnEmitir.PerformClick())
            Assert.Equal({"Emitido com sucesso + conteúdo notas."}, msgs)

            Dim chave = CStr(ApoioTelas.Escalar("select CFe from pedido where numpedido = @p0", CInt(num))).Trim()
            Assert.Equal("I", CStr(ApoioTelas.Escalar("select impresso from pedido where numpedido = @p0", CInt(num))).Trim())
            ' The pattern's fixed middle holds the digits of the CNPJ set in AbreCupom, without
            ' its punctuation.
            Assert.Matches("^CFe35\d{4}1122233300018159\d{22}$", chave)
            ' digito receives the 43 characters after "CFe" and must return them with one final
            ' digit, giving the whole 44-character key.
            Assert.Equal(chave.Substring(3), SYREVEL.FechaCupom.digito(chave.Substring(3, 43)))
            Dim cfe = Xml.Linq.XDocument.Load(Path.Combine(Application.StartupPath, "CFes", chave & ".xml")).Root.Element("infCFe")
            Assert.Equal(chave, cfe.Attribute("Id").Value)
            Assert.Equal("65.00", cfe.Element("total").Element("vCFe").Value)
            Assert.Equal("5.00", cfe.Element("pgto").Element("vTroco").Value)
            Assert.Equal("52998224725", cfe.Element("dest").Element("CPF").Value)
            Dim extrato = Papel().Substring(antes)
            Assert.Contains("TOTAL R$", extrato)
            Assert.Contains("[CODE128 " & chave.Substring(3) & "]", extrato)

            ' Reloading must bring the stored key back into txtCupom before the cancel button is
            ' clicked.
            Carrega(f, num)
            Assert.Equal(chave, f.txtCupom.Text)
            msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnCanCupom.PerformClick())
            ' Only the second message is checked.
            Assert.Equal("Cupom cancelado com sucesso + conteúdo CF-eSAT cancelado.", msgs(1))
            Assert.Equal("", CStr(ApoioTelas.Escalar("select impresso from pedido where numpedido = @p0", CInt(num))).Trim())
            ' The cancellation is found by its chCanc attribute equal to the issued key; Single
            ' fails when no file, or more than one, cancels it.
            Dim canc = Directory.GetFiles(Path.Combine(Application.StartupPath, "CFesCancelados"), "CFe*.xml").
                Select(Function(a) Xml.Linq.XDocument.Load(a).Root.Element("infCFe")).Single(Function(x) x.Attribute("chCanc").Value = chave)
            Assert.Equal("65.00", canc.Element("total").Element("vCFe").Value)
            ' The cancellation print is sought only after the extract, so the extract's own text
            ' can't satisfy it.
            Assert.Contains("CANCELAMENTO", Papel().Substring(antes + extrato.Length))
        End Using
    End Sub

    <Fact>
    Public Sub SatRecusaPagamentoMenorQueOTotal()
        Using f = AbreCupom()
            Dim num = PedidoPago("50", "0")
            Carrega(f, num)
            Dim msgs = ApoioTelas.Responde(DialogResult.No, Sub() f.btnEmitir.PerformClick())
            Assert.Equal({"Rejeição: total dos pagamentos menor que o total do CF-e", "Deseja enviar para Peltebex Up "}, msgs)
            ' isnull makes a missing key read as empty: the refused sale stores no CFe and no
            ' impresso mark.
            Assert.Equal("", CStr(ApoioTelas.Escalar("select isnull(CFe, '') from pedido where numpedido = @p0", CInt(num))).Trim())
            Assert.Equal("", CStr(ApoioTelas.Escalar("select impresso from pedido where numpedido = @p0", CInt(num))).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub RelacaoDePedidosSaiPeloImpreBat()
        Using f = AbreCupom()
            Dim antes = Papel().Length
            ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnImpSat.PerformClick())
            ' The relation may reach the paper after the click returns, so Papel is polled every
            ' 100 ms for at most 10 seconds until it grows.
            Dim limite = Now.AddSeconds(10)
            Do While Papel().Length = antes AndAlso Now < limite
                Threading.Thread.Sleep(100)
            Loop
            Dim folha = Papel().Substring(antes)
            Assert.Contains("RELACAO DE PEDIDOS", folha)
            ' The new paper text must match, character for character, Texto.txt in the Impressao
            ' folder.
            Assert.Equal(File.ReadAllText(Path.Combine("Impressao", "Texto.txt")), folha)
        End Using
    End Sub
End Class
