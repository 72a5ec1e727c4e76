' Entregas, GerArqEntrega, LerArqEntrega and RelEntregas, through the forms' own handlers.
Public Class EntregasTests
    ''' <summary>
    ''' The tick suffix keeps this run's client, driver, product and order names apart from other
    ''' runs', so Limpa deletes only them.
    ''' </summary>
    Private marca As String = "ENTREGA TESTE " & Now.Ticks
    ''' <summary>
    ''' Keys of the order, its item and the product, set by Programa and used by Entrega and Limpa.
    ''' </summary>
    Private ped, seq, cod As Integer

    ' A paid order to deliver, with one item of 5 scheduled for today (as Pedido schedules it), two drivers.
    Private Sub Programa()
        ' The client and the two active drivers all carry marca as Nome, which is how Limpa
        ' removes them.
        ApoioTelas.Executa("insert into Cliente (Nome) values (@p0); insert into Funcionario (Nome, cargo, apelido, estatus) values (@p0, 'MOTORISTA', 'ZECA', 'A'), (@p0, 'MOTORISTA', 'TIAO', 'A')", marca)
        ' Each insert ends with select max(...) filtered by marca, so Escalar returns the new
        ' row's key.
        cod = ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, qtd, locacao, custo, venda, cod_gru, estatus, unidade, margem, atacado) values (@p0, 'REFE', '', 20, 0, 3, 9, 1, 'A', 'UN', 0, 0); select max(codigo) from Produtos where descricao = @p0", marca)
        ' valor 45 equals the item below, 5 units at 9; the order is dated today, the day its
        ' delivery is scheduled for.
        ped = ApoioTelas.Escalar("insert into Pedido (data, nome, cpf_cnpj, telefone, enderecoent, bairroent, cepent, observacao, objetivo, estatus, controle, cond_ped, disponivel, tipopedido, valor) " &
                                 "values (@p1, @p0, '123', '1155556666', 'RUA DAS FLORES 10', 'CENTRO', '01000-000', 'PORTAO AZUL', '', 'P', ' ', 'E', 'D', 'N', 45); select max(numpedido) from Pedido where nome = @p0", marca, Date.Today)
        seq = ApoioTelas.Escalar("insert into Det_Pedido (numpedido, cod_pro, qtd, qtdent, valor, descontov, observacao, DescPro) values (@p0, @p1, 5, 0, 9, 0, 'SUBIR ESCADA', @p2); select max(sequencia) from Det_Pedido where numpedido = @p0", ped, cod, marca)
        ' The delivery mirrors the item, with the same product, 5 units and sequence seq, waiting
        ' under Motorista "Programado" with order 0.
        Dim e As New SYREVEL.ClnEntregas With {.Data = Format(Date.Today, "dd/MM/yyyy"), .NumPedido = ped, .cod_pro = cod, .Qtd = 5, .Estatus = " ", .Obs = "", .ObsStatus = "", .Motorista = "Programado", .SeqPed = seq, .Ordem = "0", .Descricao = marca}
        e.Gravar()
    End Sub

    Private Sub Limpa()
        ' Deletions run children first: deliveries and items before the order, then the product,
        ' drivers and client by name.
        ApoioTelas.Executa("delete from Entregas where numpedido = @p1; delete from Det_Pedido where numpedido = @p1; delete from Pedido where numpedido = @p1; " &
                           "delete from Produtos where descricao = @p0; delete from Funcionario where Nome = @p0; delete from Cliente where Nome = @p0", marca, ped)
    End Sub

    ''' <summary>
    ''' Papel runs acao with the scripted replies, then polls Papel.txt every 100 ms, at most 50
    ''' times (about 5 seconds), until it grows, and returns only the appended text; if the file
    ''' never appears, the last read throws.
    ''' </summary>
    Private Function Papel(ByVal acao As Action, ByVal ParamArray respostas() As Object) As String
        Dim arq = Path.Combine(Application.StartupPath, "Papel.txt")
        Dim antes = If(File.Exists(arq), File.ReadAllText(arq).Length, 0)
        ApoioTelas.Dialogos(acao, respostas)
        For i = 1 To 50
            If File.Exists(arq) AndAlso File.ReadAllText(arq).Length > antes Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return File.ReadAllText(arq).Substring(antes)
    End Function

    Private Function Entrega(ByVal campo As String) As Object
        ' campo is pasted into the SQL text, so only the column names these tests pass belong
        ' there.
        Return ApoioTelas.Escalar("select " & campo & " from Entregas where numpedido = @p0", ped)
    End Function

    <Fact>
    Public Sub ProgramaMotoristaRotaImpressoesTrocaEVolta()
        Ambiente.Prepara()
        Programa()
        Try
            Using f As New SYREVEL.Entregas
                f.Show()
                ' First throws unless the grid lists this order.
                Dim linha = f.Dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("Pedido").Value) = ped)
                ' Printing the order list takes two Yes answers.
                Assert.Contains("RELACAO DE PEDIDOS", Papel(Sub() f.btnPedido.PerformClick(), DialogResult.Yes, DialogResult.Yes).ToUpper)
                ' Clicking the order shows its items and the order's observacao.
                Apoio.Clique(f.Dgv, linha.Index)
                Assert.True(f.DgvItemPed.Visible)
                Assert.Equal("PORTAO AZUL", f.lblObservacao.Text)
                ' Double-clicking the item, then choosing the first driver with route order 1,
                ' assigns the delivery on confirm.
                Apoio.Duplo(f.DgvItemPed)
                f.cmbPgmMotorista.SelectedItem = "ZECA"
                f.txtOrdem.Text = "1"
                f.btnConfirma.PerformClick()
                Assert.Equal("ZECA", Entrega("motorista"))

                ' Filtering by route order 1 and the same driver must list this order first.
                f.txtOrdem2.Text = "1"
                f.cmbMotorista.SelectedItem = "ZECA"
                Assert.Equal(ped, CInt(f.dgvEntrega.Rows(0).Cells("Pedido").Value))
                Dim rota = Papel(Sub() f.btnImpOrdem.PerformClick(), DialogResult.Yes, DialogResult.Yes)
                Assert.Contains("ENTREGAS ORDEM: 1", rota)
                Assert.Contains("RUA DAS FLORES 10", rota)
                Assert.Contains("VALE MERCADORIA", Papel(Sub() f.btnVale.PerformClick()))

                f.cmbMudMot.SelectedItem = "TIAO"
                ' Troca asks for confirmation and then for the new route order, answered with Yes
                ' and "2".
                ApoioTelas.Dialogos(Sub() f.btnTroca.PerformClick(), DialogResult.Yes, "2")
                Assert.Equal("TIAO", Entrega("motorista"))
                Assert.Equal("2", Entrega("ordem"))

                f.txtOrdem2.Text = "2"
                f.cmbMotorista.SelectedItem = "TIAO"
                ' The first row of dgvEntrega is made current so Cancelar acts on this order; it
                ' goes back to Programado, read upper-case.
                f.dgvEntrega.CurrentCell = f.dgvEntrega.Rows(0).Cells(0)
                f.btnCancelar.PerformClick()
                Assert.Equal("PROGRAMADO", Entrega("motorista"))
            End Using
        Finally
            Limpa()
        End Try
    End Sub

    <Fact>
    Public Sub GeraArquivoLeEAplicaABaixa()
        Ambiente.Prepara()
        Programa()
        ' The driver and route order 3 are set straight in the table instead of through the
        ' screen.
        ApoioTelas.Executa("update Entregas set motorista = 'ZECA', ordem = '3' where numpedido = @p0", ped)
        Try
            ' Under Mono the drive D: the user types is the folder "D:" of the current (run) folder: the drive is in.
            Directory.CreateDirectory("D:")
            ' wLinha4 "01" selects SuEntFig.txt, any other value SuEntCia.txt.
            Dim arq = If(Ambiente.Login.wLinha4 = "01", "D:\SuEntFig.txt", "D:\SuEntCia.txt")
            Using g As New SYREVEL.GerArqEntrega
                g.Show()
                Assert.Equal({"Arquivo Gerado com Sucesso."}, ApoioTelas.Dialogos(Sub() g.btnGerar.PerformClick()))
            End Using
            Dim texto = File.ReadAllText(arq)
            ' The generated text must carry RCSP followed by this order's number and a space.
            Assert.Contains("RCSP" & ped & " ", texto)
            ' The driver marks the item delivered ("/") on his return.
            File.WriteAllText(arq, texto.Replace("RCS/" & " ", "RCS//"))

            ' Listed from D:, then processed from a drive letter that holds no file: the error is shown.
            Using l As New SYREVEL.LerArqEntrega
                l.Show()
                l.btnLer.PerformClick()
                l.txtLocal.Text = "Q"
                Assert.StartsWith("Erro ao ler o arquivo: ", ApoioTelas.Dialogos(Sub() l.btnProcessar.PerformClick()).Single)
            End Using
            Using l As New SYREVEL.LerArqEntrega
                l.Show()
                l.btnLer.PerformClick()
                ' A fresh reader listing from D: shows the order and enables Processar.
                Assert.Contains("Pedido: " & ped, l.TextBox1.Text)
                Assert.True(l.btnProcessar.Enabled)
                ApoioTelas.Dialogos(Sub() l.btnProcessar.PerformClick())
            End Using
            ' After processing, the delivery is marked "/" and the item's qtdent is the full 5
            ' scheduled.
            Assert.Equal("/", Entrega("estatus"))
            Assert.Equal(5D, CDec(ApoioTelas.Escalar("select qtdent from Det_Pedido where sequencia = @p0", seq)))
        Finally
            Limpa()
        End Try
    End Sub

    <Fact>
    Public Sub RelatorioDeEntregasMarcaEImprime()
        Ambiente.Prepara()
        Programa()
        Try
            Using f As New SYREVEL.RelEntregas
                f.Show()
                f.btnBuscar.PerformClick()
                Dim linha = f.dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("Pedido").Value) = ped)
                ' Nothing is marked before the double-click; afterwards one order is counted.
                Assert.Equal("0", f.Label4.Text)
                Apoio.Duplo(f.dgv, linha.Index)
                Assert.Equal("1", f.Label4.Text)
                ' Label6 is compared with 15 formatted by the same ###,###.00 pattern, so the
                ' decimal mark follows the current culture.
                Assert.Equal(Format(15, "###,###.00"), f.Label6.Text)
                ' Printing the report takes one OK.
                Dim via = Papel(Sub() f.btnImp.PerformClick(), DialogResult.OK)
                Assert.Contains("Relacao de Pedidos Entregues", via)
                Assert.Contains(ped & " - ", via)
            End Using
        Finally
            Limpa()
        End Try
    End Sub
End Class
