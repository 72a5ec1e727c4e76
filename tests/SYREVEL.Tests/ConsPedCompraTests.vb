' ConsPedCompra: pending purchase orders, their items, moving an item's delivery, shifting the order's
' payables, and confirming receipt.
Public Class ConsPedCompraTests
    ''' <summary>
    ''' The ticks make the name new for every test instance. It serves as supplier name and product
    ''' description, so the max() lookups find this run's rows and Limpa deletes only them.
    ''' </summary>
    Private marca As String = "FORN TESTE " & Now.Ticks
    ''' <summary>
    ''' The delivery date is three days ahead. Tests move it five days later or query the day after
    ''' it.
    ''' </summary>
    Private entrega As Date = Date.Today.AddDays(3)

    ' An order closed the way Compra closes one: header, one item of 10 due on "entrega", estatus P,
    ' and its payable with documento "CPR:" + number.
    Private Function CriaPedido() As Integer
        ' A single @p0 fills every name column of both the supplier and the product.
        ApoioTelas.Executa("insert into Fornecedor (razao, nome, nomefantasia) values (@p0, @p0, @p0); insert into Produtos (descricao, unidade, custo, venda, margem, atacado) values (@p0, 'UN', 0, 0, 0, 0)", marca)
        Dim ped As New SYREVEL.ClnCompra
        With ped
            .Data = Format(Date.Today, "dd/MM/yyyy")
            .DataEnt = Format(entrega, "dd/MM/yyyy")
            ' Taking the highest cod_for under this run's name picks the supplier just inserted.
            .cod_for = ApoioTelas.Escalar("select max(cod_for) from Fornecedor where nome = @p0", marca)
            .Cod_Usu = "1"
            .valor = 50
            .Estatus = "O"
            .Controle = " "
            .DescontoV = 0
            .DescontoP = 0
            .Disponivel = "D"
        End With
        ped.Gravar()
        ' The new order's number is read back as this supplier's highest and kept on ped for the
        ' item, TransfPedido and the payable's documento.
        ped.NumPedido = ApoioTelas.Escalar("select max(numpedido) from Compra where cod_for = @p0", ped.cod_for)
        With ped
            .CodPro = ApoioTelas.Escalar("select max(codigo) from Produtos where descricao = @p0", marca)
            .qtd_prod = 10
            .loc_prod = 0
            .qtd_entr = 0
            .Estatus = " "
            .ValorUni = 5
            .ICM = 0
            .Ipi = 0
            .Iss = 0
        End With
        ped.GravarItem()
        ' The object TransfPedido returns is closed without being read.
        ped.TransfPedido(ped.NumPedido).Close()
        Dim conta As New SYREVEL.ClnContas
        With conta
            ' The payable is due 30 days from today, so prorrogating by 10 days must give today
            ' plus 40.
            .Data = Format(Date.Today.AddDays(30), "dd/MM/yyyy")
            .DataPg = .Data
            .Codigo = ped.cod_for
            .Valor = 50
            .Descricao = "Compra de Mercadoria"
            .Controle = "A"
            ' The "CPR:" + number documento ties the payable to the order. Limpa and the
            ' assertions find it by this value.
            .Documento = "CPR:" & ped.NumPedido
        End With
        conta.GravarPg()
        Return ped.NumPedido
    End Function

    Private Sub Limpa(ByVal num As Integer)
        ' @p0 is the run's name, @p1 the order number and @p2 the payable's documento. Items are
        ' deleted before their header.
        ApoioTelas.Executa("delete from Det_Compra where numpedido = @p1; delete from Compra where numpedido = @p1; delete from ContasP where documento = @p2; delete from Produtos where descricao = @p0; delete from Fornecedor where nome = @p0", marca, num, "CPR:" & num)
    End Sub

    Private Function AbreNoPedido() As SYREVEL.ConsPedCompra
        Dim f As New SYREVEL.ConsPedCompra
        ' The search is by supplier name. An empty list means no message was shown while it ran.
        Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub()
                                                                f.Show()
                                                                f.txtFornecedor.Text = marca
                                                                f.btnPesquisar.PerformClick()
                                                            End Sub))
        Return f
    End Function

    <Fact>
    Public Sub MudaEntregaProrrogaContasEConfirmaRecebimento()
        Ambiente.Prepara()
        Dim num = CriaPedido()
        Try
            Using f = AbreNoPedido()
                Assert.Equal(num.ToString, f.txtPedido.Text)
                Assert.Equal(marca, f.dgvItens.Rows(0).Cells("Descricao").Value)
                ' Picking the item's delivery date fills dgvEntrega with the items due that day.
                ' Column 3 holds the quantity, 10.
                f.dtpEntrega.Value = entrega
                Assert.Equal(10D, CDec(f.dgvEntrega.Rows(0).Cells(3).Value))

                ' Moving the date from today+3 to today+8 must empty the day's grid and update
                ' Det_Compra.
                f.dtpNovaEntrega.Value = entrega.AddDays(5)
                ApoioTelas.Responde(DialogResult.OK, Sub() f.btnAltEntrega.PerformClick())
                Assert.Equal(0, f.dgvEntrega.RowCount)
                Assert.Equal(entrega.AddDays(5), CDate(ApoioTelas.Escalar("select entrega from Det_Compra where numpedido = @p0", num)))

                ' The payable was due at today+30. Ten days later gives today+40.
                f.txtDias.Text = "10"
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnProrrogar.PerformClick())
                Assert.Equal(Date.Today.AddDays(40), CDate(ApoioTelas.Escalar("select data from ContasP where documento = @p0", "CPR:" & num)))

                ' Confirming removes the order from dgvPedidos and sets the header's controle to
                ' "*".
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnConfirmar.PerformClick())
                Assert.Equal(0, f.dgvPedidos.RowCount)
                Assert.Equal("*", ApoioTelas.Escalar("select controle from Compra where numpedido = @p0", num))
            End Using
        Finally
            ' The rows are removed even when an assertion fails.
            Limpa(num)
        End Try
    End Sub

    <Fact>
    Public Sub SemPedidoAvisaENaoConfirma()
        Ambiente.Prepara()
        Using f = AbreNoPedido()
            ' No order exists under this fresh name, so the search leaves txtPedido empty.
            Assert.Equal("", f.txtPedido.Text)
            Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnConfirmar.PerformClick())
            Assert.Equal({"Selecione um pedido"}, msgs)
        End Using
    End Sub

    <Fact>
    Public Sub DataSemItemAvisa()
        Ambiente.Prepara()
        Dim num = CriaPedido()
        Try
            Using f = AbreNoPedido()
                ' No item is due the day after entrega, so the warning names that date in
                ' dd/MM/yyyy and Det_Compra keeps its date.
                f.dtpEntrega.Value = entrega.AddDays(1)
                Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnAltEntrega.PerformClick())
                Assert.Equal({"Nenhum item do pedido programado para " & Format(entrega.AddDays(1), "dd/MM/yyyy")}, msgs)
                Assert.Equal(entrega, CDate(ApoioTelas.Escalar("select entrega from Det_Compra where numpedido = @p0", num)))
            End Using
        Finally
            Limpa(num)
        End Try
    End Sub

    <Fact>
    Public Sub DiasInvalidosAvisaENaoProrroga()
        Ambiente.Prepara()
        Dim num = CriaPedido()
        Try
            Using f = AbreNoPedido()
                ' "1,5" is not a whole number of days, so the warning comes up and the due date
                ' stays at today+30.
                f.txtDias.Text = "1,5"
                Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnProrrogar.PerformClick())
                Assert.Equal({"Informe a Qtd. de Dias p/ prorrogar os vencimentos"}, msgs)
                Assert.Equal(Date.Today.AddDays(30), CDate(ApoioTelas.Escalar("select data from ContasP where documento = @p0", "CPR:" & num)))
            End Using
        Finally
            Limpa(num)
        End Try
    End Sub
End Class
