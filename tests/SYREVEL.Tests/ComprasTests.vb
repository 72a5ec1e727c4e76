' Compra, MapaCompra, MapaVendas and Estatisticas, through the forms' own handlers.
Public Class ComprasTests
    ''' <summary>
    ''' The full tick count tags the supplier, group, payment form and product alike. Limpa finds
    ''' all of them through it.
    ''' </summary>
    Private marca As String = "COMPRA TESTE " & Now.Ticks

    ' Pages the form's document gives when printed again through its own PrintPage handler.
    Friend Shared Function Paginas(ByVal doc As Drawing.Printing.PrintDocument) As Integer
        ' PreviewPrintController renders pages in memory, not to a printer. Print calls the
        ' document's PrintPage handler until HasMorePages is false.
        Dim c As New Drawing.Printing.PreviewPrintController
        doc.PrintController = c
        doc.Print()
        ' GetPreviewPageInfo has one entry per rendered page.
        Return c.GetPreviewPageInfo().Length
    End Function

    ' Supplier as Fornecedor writes it (name in razao), a product of a new group and a purchase payment form.
    Private Function Cadastra() As Integer
        ' One batch with three inserts sharing @p0. The purchase form has tipoforma 'C'.
        ApoioTelas.Executa("insert into Fornecedor (razao, nomefantasia, telefone, contato) values (@p0, @p0, '1133334444', 'JOSE'); " &
                           "insert into GrupoPro (Grupo, Descricao) values (@p0, @p0); " &
                           "insert into FormaPgto (forma, estatus, tipoforma, gercred, datadisp, somafec, disporc, opccupom, taxa, desconto, aluguel, banco, credito, prazo, descricao) values (@p0, 'A', 'C', 'N', 'N', 'S', 'S', '01', 0, 0, 0, 0, '', '', '')", marca)
        ' Product with stock 20, cost 5 and sale price 9, in the group just created, found by
        ' subquery. Its code is returned.
        Return ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, cod_ncm, qtd, locacao, qtdminima, custo, venda, icm, iss, ipi, cod_gru, estatus, unidade, formacalculo) " &
                                  "values (@p0, 'REFC', '', '', 20, 0, 1, 5, 9, 0, 0, 0, (select max(cod_gru) from GrupoPro where Grupo = @p0), 'A', 'UN', '0'); select max(codigo) from Produtos where descricao = @p0", marca)
    End Function

    Private Sub Limpa()
        ' Children are deleted before parents, and every subquery reaches the rows through the
        ' supplier's razao. That is why Fornecedor is deleted last.
        ApoioTelas.Executa("delete from Caixa where documento in (select numpedido from Compra where cod_for in (select cod_for from Fornecedor where razao = @p0)); " &
                           "delete from ContasP where codigo in (select cod_for from Fornecedor where razao = @p0); " &
                           "delete from Det_Compra where numpedido in (select numpedido from Compra where cod_for in (select cod_for from Fornecedor where razao = @p0)); " &
                           "delete from Compra where cod_for in (select cod_for from Fornecedor where razao = @p0); delete from Produtos where descricao = @p0; " &
                           "delete from GrupoPro where Grupo = @p0; delete from FormaPgto where forma = @p0; delete from Fornecedor where razao = @p0", marca)
    End Sub

    <Fact>
    Public Sub PedidoDeCompraDoInicioAoCancelamento()
        Ambiente.Prepara()
        ' Copies the printer location onto Princi before Compra opens and prints.
        SYREVEL.My.MyProject.Forms.Princi.wLocalImp = Ambiente.Login.wLocalImp
        Dim cod = Cadastra()
        Try
            Using f As New SYREVEL.Compra
                f.Show()
                f.txtPedido.Text = "0"
                ' Evento invokes the form's handler by name. Enter on "0" puts a new order number
                ' into txtPedido.
                Evento(f, "txtPedido_KeyPress", New KeyPressEventArgs(ControlChars.Cr))
                Dim num = CInt(f.txtPedido.Text)
                f.txtNome.Text = marca
                ' Double-clicking the supplier found by name selects it and fills the
                ' representative from contato.
                Apoio.Duplo(f.dgvFornecedor)
                Assert.Equal("JOSE", f.txtRepresenta.Text)

                f.txtProduto.Text = marca
                ' Typing the product's description fills its code.
                Assert.Equal(cod.ToString, f.txtCodigo.Text)
                f.txtQtd.Text = "10"
                f.txtCusto.Text = "5,00"
                f.txtFrete.Text = "0,50"
                Evento(f, "txtObservacao_KeyPress", New KeyPressEventArgs(ControlChars.Cr))
                ' The asserted 55 equals 10 × (5,00 + 0,50).
                Assert.Equal(55D, CDec(ApoioTelas.Escalar("select valor from Compra where numpedido = @p0", num)))

                ' Informa answers the input box with 10. The total 49,50 equals 55 minus 10%.
                ApoioTelas.Informa("10", Sub() f.btnDesconto.PerformClick())
                Assert.Equal("49,50", f.lblTotalNota.Text)

                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnFechar.PerformClick())
                Assert.Equal("P", ApoioTelas.Escalar("select estatus from Compra where numpedido = @p0", num))

                ' FindString picks the item that starts with the form's code and two spaces.
                f.cmbForma.SelectedIndex = f.cmbForma.FindString(ApoioTelas.Escalar("select codigo from FormaPgto where forma = @p0", marca) & "  ")
                f.txtValPago.Text = "49,50"
                ' Validating records the payment: a cash outflow of 49,50 and a payable marked 'P'
                ' with document "CPR:" & num.
                Evento(f, "txtValPago_Validating", New ComponentModel.CancelEventArgs)
                Assert.Equal(49.5D, CDec(ApoioTelas.Escalar("select sum(valorsaida) from Caixa where documento = @p0", num)))
                Assert.Equal("P", ApoioTelas.Escalar("select controle from ContasP where documento = @p0", "CPR:" & num))
                Assert.True(f.btnImpPEnt.Enabled)

                Dim papel = Path.Combine(Application.StartupPath, "Papel.txt")
                Dim antes = If(File.Exists(papel), File.ReadAllText(papel).Length, 0)
                ' The sheet is read the same way as elsewhere in these tests: text added to
                ' Papel.txt since printing, polled for up to 5 seconds.
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnImpPEnt.PerformClick())
                For i = 1 To 50
                    If File.Exists(papel) AndAlso File.ReadAllText(papel).Length > antes Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Dim via = File.ReadAllText(papel).Substring(antes)
                Assert.Contains("PEDIDO DE COMPRA", via)
                Assert.Contains("PED.: " & num, via)

                ' Answering Yes undoes the payment. Cash rows and the payable are removed and the
                ' order goes back to 'O'.
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnPgto.PerformClick())
                Assert.Equal(0, CInt(ApoioTelas.Escalar("select count(*) from Caixa where documento = @p0", num)))
                Assert.Equal(0, CInt(ApoioTelas.Escalar("select count(*) from ContasP where documento = @p0", "CPR:" & num)))
                Assert.Equal("O", ApoioTelas.Escalar("select estatus from Compra where numpedido = @p0", num))

                ' The first item must be current for btnExcluir to know which one to delete.
                f.dgvItens.CurrentCell = f.dgvItens.Rows(0).Cells(0)
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal(0, CInt(ApoioTelas.Escalar("select count(*) from Det_Compra where numpedido = @p0", num)))

                Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnCancelar.PerformClick())
                Assert.Equal("Pedido Cancelado com sucesso", msgs.Last)
                ' A cancelled order closes the form, so it is no longer visible.
                Assert.False(f.Visible)
            End Using
        Finally
            Limpa()
        End Try
    End Sub

    ' An order as Compra closes it: one item of 10 due today, with nota as the internal control.
    Private Function Pedido(ByVal cod As Integer) As Integer
        ' Header of 50, matching the one item of 10 × 5 added below.
        Dim ped As New SYREVEL.ClnCompra With {.Data = Format(Date.Today, "dd/MM/yyyy"), .DataEnt = Format(Date.Today, "dd/MM/yyyy"), .Estatus = "O", .Controle = " ", .valor = 50,
            .Cod_Usu = "1", .DescontoP = 0, .DescontoV = 0, .Disponivel = "D", .Observacao = "", .Nota = cod}
        ped.cod_for = ApoioTelas.Escalar("select max(cod_for) from Fornecedor where razao = @p0", marca)
        ped.Gravar()
        ' Gravar does not hand back the number, so it is read back as the supplier's latest order.
        ped.NumPedido = ApoioTelas.Escalar("select max(numpedido) from Compra where cod_for = @p0", ped.cod_for)
        With ped
            ' The same object is reused for the item, with Estatus reset for the line.
            .CodPro = cod : .qtd_prod = 10 : .loc_prod = 0 : .qtd_entr = 0 : .Estatus = " " : .ValorUni = 5 : .ICM = 0 : .Ipi = 0 : .Iss = 0 : .Observacao = ""
        End With
        ped.GravarItem()
        ' TransfPedido is called with the new number, and the object it returns is closed at once.
        ped.TransfPedido(ped.NumPedido).Close()
        Return ped.NumPedido
    End Function

    <Fact>
    Public Sub MapaDeComprasPorGrupoDetalhePesquisaEImpressao()
        Ambiente.Prepara()
        Dim cod = Cadastra()
        Try
            Dim num = Pedido(cod)
            Using f As New SYREVEL.MapaCompra
                f.Show()
                ' The row is found by the text in column 1.
                Dim linha = f.dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value = marca)
                ' Current stock 20 and 10 on purchase order, from the single item.
                Assert.Equal(20D, CDec(linha.Cells("Est_Atual").Value))
                Assert.Equal(10D, CDec(linha.Cells("Compra").Value))
                ' Clicking the product row fills dgv2 with the orders that contain it.
                Apoio.Clique(f.dgv, linha.Index)
                Assert.Equal(num, CInt(f.dgv2.Rows(0).Cells("Pedido").Value))
                Assert.Equal("C2", f.dgv2.Columns("valor").DefaultCellStyle.Format)

                ' Search type 1 matches on the product code typed into txtReferencia.
                f.cmbTipoPesquisa.SelectedIndex = 1
                f.txtReferencia.Text = cod
                Assert.Equal(num, CInt(f.dgvPesRef.Rows(0).Cells("Pedido").Value))

                ' Dialogos answers the print dialog with Nothing.
                Dialogos(Sub() f.btnImprimir.PerformClick(), New Object() {Nothing})
                Assert.Equal(1, Paginas(f.PrintPreviewDialog1.Document))
            End Using
        Finally
            Limpa()
        End Try
    End Sub

    <Fact>
    Public Sub MapaDeEstoqueMovimentoImpressaoEEmail()
        Ambiente.Prepara()
        Dim cod = Cadastra()
        ApoioTelas.Executa("insert into MovimentaAvulsa (Codigo, Produto, Registro, Data, Entrada, Saida) values (@p0, @p1, getdate(), @p2, 4, 0)", cod, marca, Date.Today)
        Try
            Using f As New SYREVEL.MapaVendas
                f.Show()
                Dim linha = f.dgvMapa.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Descricao").Value = marca)
                Assert.Equal(4D, CDec(linha.Cells("Recebido").Value))
                ' The asserted 24 equals the stock of 20 plus the 4 entered.
                Assert.Equal(24D, CDec(linha.Cells("Est_Inicio").Value))

                ' No is answered first and Nothing second.
                Dialogos(Sub() f.btnImprimir.PerformClick(), DialogResult.No, Nothing)
                Assert.True(Paginas(f.PrintPreviewDialog1.Document) >= 1)

                ' Existing mail files are listed first, so PedidoFiscal.Nova can return the
                ' message written by this send.
                Dim antes = Directory.GetFiles("/var/tmp/syrevel/mail", "*.eml")
                Dim msgs = Dialogos(Sub() f.btnEmail.PerformClick(), "contabil@localhost", DialogResult.OK)
                Assert.Equal({"Mensagem Enviada"}, msgs)
                ' Name built as month_month_year-RMp.html.
                Dim html = Path.Combine(Application.StartupPath, Date.Today.Month & "_" & Date.Today.Month & "_" & Date.Today.Year & "-RMp.html")
                Assert.Contains(marca, File.ReadAllText(html))
                Dim correio = PedidoFiscal.Nova(antes)
                Assert.Contains("contabil@localhost", correio)
                Assert.Contains("-RMp.html", correio)
            End Using
        Finally
            ApoioTelas.Executa("delete from MovimentaAvulsa where Produto = @p0", marca)
            Limpa()
        End Try
    End Sub

    <Fact>
    Public Sub EstatisticasDoPeriodoEClientesComSaldo()
        Ambiente.Prepara()
        Dim cod = Cadastra()
        ' Customer with an open bill of 30, which dgvCliAbe must list.
        Dim cli = ApoioTelas.Escalar("insert into Cliente (Nome, Telefone, Bairro) values (@p0, '1144445555', 'CENTRO'); select max(cod_cli) from Cliente where Nome = @p0", marca)
        ApoioTelas.Executa("insert into ContasR (data, codigo, valor, descricao, controle, documento) values (@p0, @p1, 30, 'VENDA', 'A', '1')", Date.Today, cli)
        ' A paid sale of 2 x 9,00 of the product that costs 5,00.
        Dim venda = ApoioTelas.Escalar("insert into Pedido (data, nome, estatus, controle, cond_ped, disponivel, tipopedido, valor) values (@p0, @p1, 'P', ' ', 'R', 'D', 'V', 18); select max(numpedido) from Pedido where nome = @p1", Date.Today, marca)
        ' The sale item: 2 of the product at 9,00.
        ApoioTelas.Executa("insert into Det_Pedido (numpedido, cod_pro, qtd, qtdent, valor, descontov, observacao, DescPro) values (@p0, @p1, 2, 0, 9, 0, '', @p2)", venda, cod, marca)
        Try
            ' A purchase of 10 of the product, which the entries tab sums.
            Pedido(cod)
            Using f As New SYREVEL.Estatisticas
                f.Show()
                ' Sold over cost: 18,00 / 10,00, shown as 180,00%.
                Dim margem = f.dgvProdutos.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Descricao").Value = marca)
                Assert.Equal(1.8D, CDec(margem.Cells("Margem").Value))
                Dim entrada = f.dgvEntradas.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Descricao").Value = marca)
                Assert.Equal(10D, CDec(entrada.Cells("Soma").Value))
                Assert.Equal("C2", f.dgvEntradas.Columns("total").DefaultCellStyle.Format)
                Dim saldo = f.dgvCliAbe.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Nome").Value = marca)
                Assert.Equal(30D, CDec(saldo.Cells("Valor").Value))

                f.TabControl1.SelectedTab = f.TabPage5
                ' Clicking after selecting TabPage5 runs the handler that shows the print button.
                Apoio.Clique(f.TabControl1)
                Assert.True(f.btnImprimir.Visible)
                Dim papel = Path.Combine(Application.StartupPath, "Papel.txt")
                Dim antes = If(File.Exists(papel), File.ReadAllText(papel).Length, 0)
                ' Both questions are answered Yes, so the open-customers list is printed.
                Dialogos(Sub() f.btnImprimir.PerformClick(), DialogResult.Yes, DialogResult.Yes)
                For i = 1 To 50
                    If File.Exists(papel) AndAlso File.ReadAllText(papel).Length > antes Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Dim via = File.ReadAllText(papel).Substring(antes)
                Assert.Contains("CLIENTES EM ABERTO", via)
                Assert.Contains(marca, via)

                ' Toggling the checkbox refilters dgvCliAbe. Afterwards the customer no longer
                ' appears.
                Apoio.Clique(f.chkDebCreClientes)
                Assert.False(f.dgvCliAbe.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells("Nome").Value = marca))
            End Using
        Finally
            ' The customer, its bill and the sale are deleted here. The supplier's rows are left
            ' to Limpa.
            ApoioTelas.Executa("delete from ContasR where codigo = @p0; delete from Cliente where cod_cli = @p0; delete from Det_Pedido where numpedido = @p1; delete from Pedido where numpedido = @p1", cli, venda)
            Limpa()
        End Try
    End Sub

    ' A supplier as Fornecedor writes it (its name in razao only) is found by name in the pending orders.
    <Fact>
    Public Sub ConsultaDePedidosAchaFornecedorPelaRazao()
        Ambiente.Prepara()
        Dim cod = Cadastra()
        Try
            Dim num = Pedido(cod)
            Using f As New SYREVEL.ConsPedCompra
                f.Show()
                f.txtFornecedor.Text = marca
                ' The search finds the order by the supplier's razao. Its number fills txtPedido
                ' and column 2 shows the razao.
                f.btnPesquisar.PerformClick()
                Assert.Equal(num.ToString, f.txtPedido.Text)
                Assert.Equal(marca, f.dgvPedidos.Rows(0).Cells(2).Value)
            End Using
        Finally
            Limpa()
        End Try
    End Sub
End Class
