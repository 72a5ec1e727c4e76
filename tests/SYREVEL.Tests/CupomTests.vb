' Cupom's fiscal jobs beside the SAT ones of DispositivosTests: an NFC-e issued for a paid order, the NF-e
' correction letter and the receipt sent by e-mail, all through the outside programs' stand-in
' (stubs/Monitor: UniNFe's folder NFe, the ACBr monitor's ACBr\ENT.Txt, mail kept in /var/tmp/syrevel/mail).
Public Class CupomTests
    <Fact>
    Public Sub NfceDoPedidoPagoVaiParaAutorizacaoEImprimeADanfe()
        Dim num = PedidoFiscal.Novo(70, 5)
        Dim antes = CInt(ApoioTelas.Escalar("select NumNFCe from Empresa"))
        Using f = PedidoFiscal.AbreCupom("3")
            ' Simples, with the NF-e's PIS CST 01 at 0,65%.
            With Ambiente.Login
                .wCRT = "1" : .wEmpPISNFe = "01" : .wEmpPISAliqNFe = "0,6500"
            End With
            PedidoFiscal.Carrega(f, num)
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnEmitir.PerformClick())
            Assert.Contains("NFCe enviada para Autorização. Tecle Ok p/Imprimir", msgs)
        End Using
        Dim chave = CStr(ApoioTelas.Escalar("select CFe from Pedido where numpedido = @p0", CInt(num))).Trim()
        Dim pis = Xml.Linq.XDocument.Load(Path.Combine(Application.StartupPath, chave & "-nfe.xml")).Descendants().First(Function(e) e.Name.LocalName = "PISAliq")
        Dim valor = Function(nome As String) Decimal.Parse(pis.Elements().First(Function(e) e.Name.LocalName = nome).Value, Globalization.CultureInfo.InvariantCulture)
        Assert.Equal(0.65D, valor("pPIS"))
        Assert.Equal(Math.Round(valor("vBC") * 0.0065D, 2), valor("vPIS"))
        Assert.Equal("I", CStr(ApoioTelas.Escalar("select impresso from Pedido where numpedido = @p0", CInt(num))).Trim())
        Assert.Equal("NFe" & SYREVEL.FechaCupom.digito("35" & Now.ToString("yyMM") & "11222333000181" & "65578" & CStr(antes + 1).PadLeft(9, "0"c) & "1" & num.PadLeft(8, "0"c)), chave)
        Assert.Equal(antes + 1, CInt(ApoioTelas.Escalar("select NumNFCe from Empresa")))
        Assert.True(PedidoFiscal.Espera(Function() PedidoFiscal.Papel().Contains("Chave de acesso: " & PedidoFiscal.Grupos(chave.Substring(3)))))
    End Sub

    ' An NF-e of 10,00 three times and then 0,10, with 0,50 off the order: the third row's rounded share (0,17)
    ' is more than what is left (0,16), so it gets what is left and the shares still add up to 0,50. The key
    ' already on screen stops the note after the shares.
    <Fact>
    Public Sub NFeReparteODescontoPelosItens()
        Dim num = PedidoNFe(0.1D, 3, "descontoval = 0.5")
        Using f = AbreNFe(num)
            f.txtChavNFe.Text = "NFe1"
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() Evento(f, "btnGerNFe_Click"))
            Assert.Equal({"Não será possível gerar esta NFe, pois consta sua existência"}, msgs)
            Dim partes = f.dgvItens.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDec(r.Cells(16).Value)).ToArray()
            Assert.Equal({0.17D, 0.17D, 0.16D, 0D}, partes)
        End Using
    End Sub

    ' The order's wrong CNPJ stops the NF-e and leaves the field ready for the right one. With the order's CNPJ
    ' corrected and the order loaded again, an NF-e of three items of 10,00 with 10,00 of freight: the items'
    ' vFrete add up to 10,00, in the note and in its validation copy.
    <Fact>
    Public Sub NFeRepartefreteDepoisDeUmCnpjInvalido()
        Dim num = PedidoNFe(10D, 2, "cpf_cnpj = '11222333000100'")
        Using f = AbreNFe(num)
            f.txtNFeEnd.Text = "RUA DIREITA, 10" : f.txtNFeBai.Text = "CENTRO"
            Assert.Equal({"CNPJ Inválido"}, ApoioTelas.Responde(DialogResult.OK, Sub() Evento(f, "btnGerNFe_Click")))
            f.mskCPF.Text = "11222333000181"
            Assert.Equal("11222333000181", New String(f.mskCPF.Text.Where(AddressOf Char.IsDigit).ToArray()))
        End Using
        ApoioTelas.Executa("update Pedido set cpf_cnpj = '11222333000181' where numpedido = @p0", CInt(num))
        Using f = AbreNFe(num)
            f.txtNFeEnd.Text = "RUA DIREITA, 10" : f.txtNFeBai.Text = "CENTRO" : f.txtFrete.Text = "10,00"
            Dim fretes = Function(arquivo As String) Xml.Linq.XDocument.Load(arquivo).Descendants().Where(Function(e) e.Name.LocalName = "det").Select(Function(d) Decimal.Parse(d.Descendants().First(Function(e) e.Name.LocalName = "vFrete").Value, Globalization.CultureInfo.InvariantCulture)).ToArray()
            ' The validation copy (freight by third parties) shares it the same way.
            Dim inicio = Now.AddSeconds(-1)
            f.txtNFeCMu.Text = "3550308" : f.cmbFrete.SelectedIndex = 2
            ApoioTelas.Responde(DialogResult.OK, Sub() Evento(f, "btnValidar_Click"))
            Dim validacao = Directory.GetFiles(Application.StartupPath, "*" & num.PadLeft(8, "0"c) & "?-nfe.xml", SearchOption.AllDirectories).Single(Function(a) File.GetLastWriteTime(a) >= inicio)
            Assert.Equal(10D, fretes(validacao).Sum())
            ApoioTelas.Responde(DialogResult.OK, Sub() Evento(f, "btnGerNFe_Click"))
            Dim nota = fretes(Path.Combine(Application.StartupPath, f.txtChavNFe.Text & ".xml"))
            Assert.Equal(3, nota.Length)
            Assert.Equal(10D, nota.Sum())
        End Using
    End Sub

    ' A new order whose item is 1 x primeiro, followed by `mais` items of 10,00, with the order's column set as
    ' pedido says.
    Private Shared Function PedidoNFe(ByVal primeiro As Decimal, ByVal mais As Integer, ByVal pedido As String) As String
        Dim num = PedidoFiscal.Novo(0)
        ApoioTelas.Executa("update Det_Pedido set valor = @p1, qtd = 1 where numpedido = @p0; update Pedido set " & pedido & " where numpedido = @p0", CInt(num), primeiro)
        For i = 1 To mais
            ApoioTelas.Executa("insert into Det_Pedido (numpedido, cod_pro, qtd, qtdent, qtdfator1, qtdfator2, estatus, valor, icm, ipi, iss, descontop, descontov, entrega, observacao, DescPro) select numpedido, cod_pro, 1, 0, 0, 0, ' ', 10, 18, 0, 0, 0, 0, entrega, '', DescPro from Det_Pedido where numpedido = @p0 and sequencia = (select min(sequencia) from Det_Pedido where numpedido = @p0)", CInt(num))
        Next
        Return num
    End Function

    ' Cupom with the order loaded for an NF-e to a non-contributor in SP.
    Private Shared Function AbreNFe(ByVal num As String) As SYREVEL.Cupom
        Dim f = PedidoFiscal.AbreCupom("2")
        Ambiente.Login.wTermImpNFe = "S"
        PedidoFiscal.Carrega(f, num)
        f.cmbTipCont.SelectedIndex = 2 : f.txtNFeUF.Text = "SP" : f.txtNFeCEP.Text = "01001-000"
        Return f
    End Function

    <Fact>
    Public Sub CartaDeCorrecaoVaiParaOUniNFeEFicaNoPedido()
        Dim num = PedidoFiscal.Novo(0)
        Dim chave = SYREVEL.FechaCupom.digito("35" & Now.ToString("yyMM") & "11222333000181" & "55001" & num.PadLeft(9, "0"c) & "1" & num.PadLeft(8, "0"c))
        Dim msgs As List(Of String) = Nothing
        Using f = PedidoFiscal.AbreCupom("2")
            f.txtPedido.Text = num
            f.txtChavNFe.Text = "NFe" & chave
            Dim titulos = ApoioTelas.Informa("Endereco de entrega corrigido", Sub() msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnCC.PerformClick()))
            Assert.Equal({"Carta de Correção (15 letras no mínimo)"}, titulos)
        End Using
        Assert.Equal({"Deseja realmente Emitir a Carta de Correção? ", "NFe" & chave}, msgs)
        Assert.Equal(chave & "_01", CStr(ApoioTelas.Escalar("select UENFe from Pedido where numpedido = @p0", CInt(num))).Trim())
        Dim evento = Path.Combine(Ambiente.Login.wLocalNFeXML.Replace("\", "/"), "20" & chave.Substring(2, 4), chave & "_01-procEventoNFe.xml")
        Assert.True(PedidoFiscal.Espera(Function() File.Exists(evento)))
        Assert.Contains("Endereco de entrega corrigido", File.ReadAllText(evento))
    End Sub

    <Fact>
    Public Sub CupomSatVaiPorEmailComXmlEPdf()
        Dim num = PedidoFiscal.Novo(70, 5)
        PedidoFiscal.ItemSemNcm(num)
        Dim cliente = "cliente" & num & "@localhost"
        Using f = PedidoFiscal.AbreCupom("2")
            PedidoFiscal.Carrega(f, num)
            ApoioTelas.Responde(DialogResult.OK, Sub() f.btnEmitir.PerformClick())
            PedidoFiscal.Carrega(f, num)
            Dim msgs As List(Of String) = Nothing
            ApoioTelas.Informa(cliente, Sub() msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnEnviaSat.PerformClick()))
            Assert.Equal({"Arquivo Enviado com sucesso"}, msgs)
        End Using
        Dim chave = CStr(ApoioTelas.Escalar("select CFe from Pedido where numpedido = @p0", CInt(num))).Trim()
        Dim m = PedidoFiscal.Mensagem("Cupom Fiscal Emitido Referente ao Pedido: " & num)
        Assert.Contains(cliente, m)
        Assert.Contains("name=" & chave & ".xml", m)
        Assert.Contains("name=" & chave & ".pdf", m)
        ' The lime, with no NCM rate, carries none of the sand's approximate tax.
        Assert.Equal({"0.27", "0.00", "8.74"}, PedidoFiscal.TributoDosItens(chave))
    End Sub

    ' The order list on pages (wTipoPedido "P"): 25 orders of a day go on past the first page.
    <Fact>
    Public Sub RelacaoDePedidosEmFolhaSegueNasPaginas()
        Dim dia As New Date(2037, 3, 3)
        PedidoFiscal.Configura()
        For i = 1 To 25
            ApoioTelas.Executa("insert into Pedido (data, dataentrega, cod_cli, cod_usu, valor, estatus, controle, nome, cpf_cnpj, cond_ped, tipopedido, descontoval, descontoper, disponivel, impresso, RegistroPed, PedidoAbre, frete, observacao) values (@p0, @p0, 1, 1, 10, 'P', ' ', 'CLIENTE FOLHA', '', 'R', 'V', 0, 0, 'D', 'I', @p0, '', 0, '')", dia)
        Next
        Dim tipo = Ambiente.Login.wTipoPedido
        Try
            Using f = PedidoFiscal.AbreCupom("2")
                Ambiente.Login.wTipoPedido = "P"
                f.dtpDataImpF.Value = dia : f.dtpDataImpI.Value = dia
                Assert.Equal(25, f.dgvPedidos.RowCount)
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnImpSat.PerformClick())
                GetType(SYREVEL.Cupom).GetField("wdados", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, 0)
                Assert.True(ComprasTests.Paginas(f.PrintPreviewDialog1.Document) > 1)
            End Using
        Finally
            Ambiente.Login.wTipoPedido = tipo
            ApoioTelas.Executa("delete from Pedido where data = @p0 and nome = 'CLIENTE FOLHA'", dia)
        End Try
    End Sub

    ' The cash-withdrawal slip (two copies) goes to the PDF queue with its amount beside "Valor": the amount is
    ' drawn into a RectangleF, which libgdiplus lost while it printed text 100/72 too large.
    <Fact>
    Public Sub SangriaImprimeOValorNoPdf()
        Dim inicio = Now.AddSeconds(-1)
        Using f = PedidoFiscal.AbreCupom("2")
            ApoioTelas.Informa("123,45", Sub() f.btnSangria.PerformClick())
        End Using
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(Impresso(inicio, "Registro de SANGRIA (Caixa)"), "Valor\.+ +R\$ 123,45").Count)
    End Sub

    ' The text of the first PDF the queue printed since inicio that holds marca.
    Friend Shared Function Impresso(ByVal inicio As Date, ByVal marca As String) As String
        Dim texto As String = Nothing
        Assert.True(PedidoFiscal.Espera(Function()
                                            texto = Directory.GetFiles("/var/tmp/syrevel/PDF", "*.pdf").Where(Function(x) File.GetLastWriteTime(x) >= inicio).Select(AddressOf PdfTexto).FirstOrDefault(Function(x) x.Contains(marca))
                                            Return texto IsNot Nothing
                                        End Function))
        Return texto
    End Function

    Private Shared Function PdfTexto(ByVal pdf As String) As String
        Using p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim s = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return s
        End Using
    End Function
End Class

' What the fiscal tests share: a paid order as Pedido leaves it, Cupom opened with the company's fiscal
' settings as sign-in reads them, and the paper and mailbox the stand-ins fill.
Friend Module PedidoFiscal
    Private ReadOnly inicio As Date = Now

    ' Header, one item (2 x 32,50 of a product with NCM, CFOP and barcode) and, when pago is above 0, a cash
    ' payment under a form the cashier can pick (type V).
    Function Novo(ByVal pago As Decimal, Optional ByVal troco As Decimal = 0) As String
        Configura()
        Dim prod = ApoioTelas.Escalar("select max(codigo) from Produtos where codbarras = '7891234567895'")
        If IsDBNull(prod) Then prod = ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, venda, custo, unidade, cod_ncm, cfop, icm, ipi, qtd, estatus, margem, atacado) values ('CIMENTO CP II 50KG', 'CIM50', '7891234567895', 32.5, 20, 'SC', '25232910', '5102', 18, 0, 100, 'A', 0, 0); select max(codigo) from Produtos")
        Dim num = CStr(ApoioTelas.Escalar("insert into Pedido (data, dataentrega, cod_cli, cod_usu, valor, estatus, controle, nome, cpf_cnpj, cond_ped, tipopedido, descontoval, descontoper, disponivel, impresso, RegistroPed, PedidoAbre, frete, observacao) " &
            "values (@p0, @p0, 1, 1, 65, 'F', ' ', 'CONSUMIDOR FISCAL', '52998224725', 'R', 'V', 0, 0, 'D', '', @p0, '', 0, ''); select max(numpedido) from Pedido", Date.Today))
        ApoioTelas.Executa("insert into Det_Pedido (numpedido, cod_pro, qtd, qtdent, qtdfator1, qtdfator2, estatus, valor, icm, ipi, iss, descontop, descontov, entrega, observacao, DescPro) values (@p0, @p1, 2, 0, 0, 0, ' ', 32.5, 18, 0, 0, 0, 0, @p2, '', 'CIMENTO CP II 50KG')", CInt(num), prod, Date.Today)
        If pago > 0 Then ApoioTelas.Executa("insert into Caixa (dataoper, codigo, descricao, controle, valor, valorsaida, formapgt, documento, usuario, horaslanc, troco, tiplan, lanc) values (@p0, 0, 'Movimentacao de Vendas', 'P', @p1, 0, @p2, @p3, 'teste', '10:00', @p4, 'R', 'P')", Date.Today, pago, Forma(), CInt(num), troco)
        Return num
    End Function

    ' Two more items: 1 x 0,50 of lime, whose NCM has no rate row, then 1 x 2,00 of sand (13,45%). The grid lists
    ' the newest first, so the lime follows an item that has a rate.
    Sub ItemSemNcm(ByVal num As String)
        For Each item In {New Object() {"CAL HIDRATADA", "25223000", 0.5D}, New Object() {"AREIA MEDIA", "25051000", 2D}}
            ApoioTelas.Executa("insert into Produtos (descricao, referencia, codbarras, venda, custo, unidade, cod_ncm, cfop, icm, ipi, qtd, estatus, margem, atacado) values (@p2, 'NCM', '', @p4, 0, 'UN', @p3, '5102', 18, 0, 100, 'A', 0, 0); " &
                               "insert into Det_Pedido (numpedido, cod_pro, qtd, qtdent, qtdfator1, qtdfator2, estatus, valor, icm, ipi, iss, descontop, descontov, entrega, observacao, DescPro) select @p0, max(codigo), 1, 0, 0, 0, ' ', @p4, 18, 0, 0, 0, 0, @p1, '', @p2 from Produtos where descricao = @p2", CInt(num), Date.Today, item(0), item(1), item(2))
        Next
    End Sub

    ' The approximate tax of each item of the issued CF-e, in item order.
    Function TributoDosItens(ByVal chave As String) As String()
        Dim x = Xml.Linq.XDocument.Load(Path.Combine(Application.StartupPath, "CFes", chave & ".xml"))
        Return x.Descendants().Where(Function(e) e.Name.LocalName = "vItem12741").Select(Function(e) e.Value).ToArray()
    End Function

    Function Forma() As Integer
        Dim cod = ApoioTelas.Escalar("select max(codigo) from FormaPgto where forma = 'DINHEIRO CAIXA'")
        If IsDBNull(cod) Then cod = ApoioTelas.Escalar("insert into FormaPgto (forma, opccupom, estatus, tipoforma, gercred, taxa, aluguel, desconto, banco, datadisp, somafec, disporc, credito, prazo, descricao) values ('DINHEIRO CAIXA', '01', 'A', 'V', 'N', 0, 0, 0, 0, 'N', 'S', 'S', '', '', ''); select max(codigo) from FormaPgto")
        Return cod
    End Function

    ' The company as sign-in copies it from Empresa: SAT (modimpressora 2) on the Epson route (SGDepositoCup.txt
    ' "I00002"), mail on this machine.
    Sub Configura()
        Ambiente.Prepara()
        With Ambiente.Login
            .wCupomFisc = "I" : .wModeloImpressora = "2" : .wGerenImp = "N" : .wwwSTFin = "S" : .wContinNFe = "N" : .wLayoutNFe = "4.00"
            .wEmpreCnpj = "11.222.333/0001-81" : .wEmpreIE = "111.111.111.111" : .wEmpICMS = "102" : .wEmpPIS = "04" : .wEmpCOFINS = "04"
            .wLocalACBr = ".\ACBr" : .wLayoutSAT = "0.07" : .wEmpreCVSAT = "ASSINATURA DO AC" : .wEmpreCASAT = "12345678" : .wVencCertificado = Now.AddYears(1)
            .wwwSerSMTP = "127.0.0.1" : .wwwtxtPorta = "587" : .wwwtxtEmail = "loja@localhost" : .wEmpreRazao = "Loja Teste"
        End With
    End Sub

    Function AbreCupom(ByVal modelo As String) As SYREVEL.Cupom
        Configura()
        Dim f As New SYREVEL.Cupom
        ApoioTelas.Responde(DialogResult.OK, Sub() f.Show())
        GetType(SYREVEL.Cupom).GetField("WModeloFiscal", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, modelo)
        Return f
    End Function

    ' The order number typed and confirmed with Enter.
    Sub Carrega(ByVal f As Form, ByVal num As String)
        Dim campo = CType(f.Controls.Find("txtPedido", True)(0), TextBox)
        campo.Enabled = True
        campo.Text = num
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(campo, {New KeyPressEventArgs(ControlChars.Cr)})
    End Sub

    Function Papel() As String
        Return If(File.Exists("Papel.txt"), File.ReadAllText("Papel.txt"), "")
    End Function

    Function Grupos(ByVal chave As String) As String
        Return String.Join(" ", Enumerable.Range(0, 11).Select(Function(i) chave.Substring(4 * i, 4)))
    End Function

    Function Espera(ByVal condicao As Func(Of Boolean)) As Boolean
        For i = 1 To 150
            If condicao() Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ' The first message the mail server kept that is not among antes (its .eml files before the send).
    Function Nova(ByVal antes As String()) As String
        Dim achada As String = Nothing
        Espera(Function()
                   achada = Directory.GetFiles("/var/tmp/syrevel/mail", "*.eml").Except(antes).FirstOrDefault()
                   Return achada IsNot Nothing
               End Function)
        Assert.NotNull(achada)
        Return File.ReadAllText(achada)
    End Function

    ' The message the mail server kept since these tests began whose text holds marca.
    Function Mensagem(ByVal marca As String) As String
        Dim achada As String = Nothing
        Espera(Function()
                   achada = Directory.GetFiles("/var/tmp/syrevel/mail", "*.eml").Where(Function(x) File.GetLastWriteTime(x) >= inicio).Select(Function(x) File.ReadAllText(x)).FirstOrDefault(Function(x) x.Contains(marca))
                   Return achada IsNot Nothing
               End Function)
        Assert.NotNull(achada)
        Return achada
    End Function
End Module
