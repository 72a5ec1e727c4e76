' Clientes: the customer register with its bills, credits and prints.
Public Class ClientesTests
    ''' <summary>
    ''' A per-instance name keeps this class's customers apart from other rows. Every lookup and
    ''' cleanup is done by this name.
    ''' </summary>
    Private nome As String = "CLI TESTE " & (Now.Ticks Mod 100000000)

    Private Function Abre() As SYREVEL.Clientes
        Ambiente.Prepara()
        ' Makes sure at least one active sale form ('V') exists for the screens that need one.
        If ApoioTelas.Escalar("select count(*) from FormaPgto where estatus = 'A' and tipoforma = 'V'") = 0 Then
            ApoioTelas.Executa("insert into FormaPgto (forma, estatus, tipoforma, banco, datadisp, somafec, disporc, gercred, opccupom, taxa, desconto, aluguel, credito, prazo, descricao) values ('DINHEIRO', 'A', 'V', 0, 'N', 'S', 'S', 'N', '01', 0, 0, 0, '', '', '')")
        End If
        ' Codes 0 and 1 are never deleted (the consumer's): a new database gets that client first.
        If ApoioTelas.Escalar("select count(*) from Cliente") = 0 Then ApoioTelas.Executa("insert into Cliente (Data, Nome, cpf_cnpj, credito, desconto, tipo_pessoa, estado) values (getdate(), 'CONSUMIDOR', '1', 0, 0, 'F', 'SP')")
        Dim f As New SYREVEL.Clientes
        ' Shown so that its load and click handlers run. Callers own the form and dispose it with
        ' Using.
        f.Show()
        Return f
    End Function

    Private Function Codigo() As Integer
        ' max picks the latest row if the name was ever inserted more than once.
        Return ApoioTelas.Escalar("select max(cod_cli) from Cliente where Nome = @p0", nome)
    End Function

    <Fact>
    Public Sub CadastraPesquisaAlteraEExclui()
        Using f = Abre()
            f.btnNovo.PerformClick()
            f.txtNome.Text = nome
            f.mskCPF_CNPJ.Text = "12345678909"
            f.txtCidade.Text = "CAMPINAS"
            f.txtSite.Text = "www.loja.example"
            f.mskFax.Text = "1133334444"
            f.btnGravar.PerformClick()
            Try
                ' Typing in the search box filters dgv by name. The unique name must give exactly
                ' one row.
                f.txtNomes.Text = nome
                Assert.Equal(1, f.dgv.Rows.Count)
                ' Another customer shown first leaves nothing of its own in site and fax.
                f.txtSite.Text = "www.outro.example"
                ' Clicking the row loads that customer into the fields, replacing the site typed
                ' just before.
                Apoio.Clique(f.dgv)
                Assert.Equal(Codigo().ToString, f.TextBox3.Text)
                ' Trim is needed because the stored text may come back padded.
                Assert.Equal("CAMPINAS", Trim(f.txtCidade.Text))
                Assert.Equal("www.loja.example", f.txtSite.Text)

                f.btnAlterar.PerformClick()
                f.txtCidade.Text = "SOROCABA"
                f.btnGravar.PerformClick()
                ' The database is checked directly. The edit changed only the city, so site and
                ' fax must be unchanged.
                Assert.Equal("SOROCABA", Trim(ApoioTelas.Escalar("select cidade from Cliente where cod_cli = @p0", Codigo())))
                Assert.Equal("www.loja.example", Trim(ApoioTelas.Escalar("select site from Cliente where cod_cli = @p0", Codigo())))
                ' Contains is used because the fax is stored with its mask.
                Assert.Contains("3333", ApoioTelas.Escalar("select fax from Cliente where cod_cli = @p0", Codigo()))

                Apoio.Clique(f.dgv)
                ' Skip(1) drops the first message, the question answered Yes, so only the success
                ' message is compared.
                Assert.Equal({"Registro excluído com sucesso"}, ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick()).Skip(1).ToArray())
                Assert.Equal(0, ApoioTelas.Escalar("select count(*) from Cliente where Nome = @p0", nome))
            Finally
                ' Deletes by name in case a step failed before the form's own delete.
                ApoioTelas.Executa("delete from Cliente where Nome = @p0", nome)
            End Try
        End Using
    End Sub
    Private Function NovoCliente(ByVal credito As Decimal) As Integer
        ' The insert and the select run in one batch, so the new code is returned. cpf_cnpj comes
        ' from the tick count so that each customer gets a different number.
        Return ApoioTelas.Escalar("insert into Cliente (Data, Nome, cpf_cnpj, credito, desconto, tipo_pessoa, apelido, endereco, bairro, cidade, email, observacao, sexo, contato, estado, celular, cep, telefone, ins_estadual, ins_municipal, site, fax) values (getdate(), @p0, @p1, @p2, 0, 'F', '', '', '', '', '', '', 'M', '', 'SP', '', '', '', '', '', '', ''); select max(cod_cli) from Cliente where Nome = @p0", nome, CStr(Now.Ticks Mod 100000000000L), credito)
    End Function

    Private Sub Limpa(ByVal cod As Integer)
        ' Children go first (bills, credit occurrences), then the customer. The Caixa delete
        ' matches by date and description only, so it removes every 'Movimentacao de Vendas' row
        ' dated today or later.
        ApoioTelas.Executa("delete from ContasR where codigo = @p0; delete from OcorCredido where codigo = @p0; delete from Cliente where cod_cli = @p0; delete from Caixa where dataoper >= @p1 and descricao = 'Movimentacao de Vendas'; delete from FolhaCaixa where descricao = @p2", cod, Today, nome)
    End Sub

    <Fact>
    Public Sub RecebeContaMarcadaComCreditoEDeixaORestoEmAberto()
        Using f = Abre()
            Dim cod = NovoCliente(30)
            Try
                ' One open bill of 100. The customer was created with a credit of 30.
                ApoioTelas.Executa("insert into ContasR (data, codigo, valor, descricao, controle, valorpgto, documento) values (getdate(), @p0, 100, 'PEDIDO', 'A', 0, '555')", cod)
                f.txtNomes.Text = nome
                Apoio.Clique(f.dgv)
                Assert.Equal(1, f.dgvContasR.Rows.Count)
                Apoio.Clique(f.dgvContasR)
                f.btnPgtoPar.PerformClick()
                Assert.Equal(100D, CDec(f.txtValDoc.Text))
                f.txtValRec.Text = "50"
                f.txtVlCred.Text = "20"
                ' Worked case: 50 in cash plus 20 of credit pays 70 of the 100. Answering Yes
                ' leaves the other 30 open.
                Assert.Equal({"A Diferença ficará em aberto? "}, ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnConfirma.PerformClick()))

                ' The bill is split into a paid row 'P' with valorpgto 70 and a new open row 'A'
                ' of 30.
                Assert.Equal(70D, CDec(ApoioTelas.Escalar("select valorpgto from ContasR where codigo = @p0 and controle = 'P'", cod)))
                Assert.Equal(30D, CDec(ApoioTelas.Escalar("select valor from ContasR where codigo = @p0 and controle = 'A'", cod)))
                ' The credit drops from 30 to 10, because 20 was used.
                Assert.Equal(10D, CDec(ApoioTelas.Escalar("select credito from Cliente where cod_cli = @p0", cod)))
                ' Only the cash part, 50, reaches Caixa; the 20 of credit does not.
                Assert.Equal(50D, CDec(ApoioTelas.Escalar("select sum(valor) from Caixa where dataoper >= @p0 and descricao = 'Movimentacao de Vendas'", Today)))
                Assert.Equal(30D, CDec(f.dgvContasR.Rows(0).Cells("valor").Value))
                Assert.Equal(70D, CDec(f.dgvCtaPagas.Rows(0).Cells("VPgto").Value))

                ' Reopening the paid bill puts it back in the open list with nothing paid.
                Apoio.Clique(f.dgvCtaPagas)
                ' Double-clicking the paid bill and answering Yes reopens it.
                ApoioTelas.Responde(DialogResult.Yes, Sub() Apoio.Duplo(f.dgvCtaPagas))
                Assert.Equal(0D, CDec(ApoioTelas.Escalar("select sum(valorpgto) from ContasR where codigo = @p0 and controle = 'A'", cod)))
                ' Two open rows remain: the 30 remainder and the reopened bill with nothing paid.
                Assert.Equal(2, f.dgvContasR.Rows.Count)
            Finally
                Limpa(cod)
            End Try
        End Using
    End Sub

    ' A history of more paid bills than a page holds goes on to further pages.
    <Fact>
    Public Sub HistoricoDePagamentosSegueNasPaginasSeguintes()
        Using f = Abre()
            Dim cod = NovoCliente(0)
            Try
                ' Sixty paid bills of 10, enough to pass one page of the history report.
                For i = 1 To 60
                    ApoioTelas.Executa("insert into ContasR (data, codigo, valor, descricao, controle, valorpgto, documento, datapgto) values (getdate(), @p0, 10, 'PEDIDO', 'P', 10, @p1, getdate())", cod, CStr(i))
                Next
                f.txtNomes.Text = nome
                Apoio.Clique(f.dgv)
                Assert.Equal(60, f.dgvCtaPagas.Rows.Count)
                f.TabControl2.SelectedTab = f.TabPage4
                f.btnRelatorio.PerformClick()
                ' Paginas reprints the preview document through its own PrintPage handler and
                ' counts the pages.
                Assert.True(ComprasTests.Paginas(f.PrintPreviewDialog1.Document) > 1)
            Finally
                Limpa(cod)
            End Try
        End Using
    End Sub

    ' A credit is recorded (customer's balance, cash, occurrence), its receipt printed (PDF queue) and
    ' then cancelled by a double click, which takes it off the balance again.
    <Fact>
    Public Sub LancaImprimeECancelaCredito()
        Using f = Abre()
            Dim cod = NovoCliente(0)
            Try
                f.txtNomes.Text = nome
                Apoio.Clique(f.dgv)
                f.TabControl2.SelectedTab = f.TabPage9
                ' Typed with a comma as the decimal mark, which the stored 25.5 shows the form
                ' accepts.
                f.txtValOcor.Text = "25,50"
                Assert.Equal({"Deseja Realizar o Registro do Crédito? "}, ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnGravOcor.PerformClick()))
                Assert.Equal(25.5D, CDec(ApoioTelas.Escalar("select credito from Cliente where cod_cli = @p0", cod)))
                ' FolhaCaixa rows are found by the customer's name as their description.
                Assert.Equal(25.5D, CDec(ApoioTelas.Escalar("select credito from FolhaCaixa where descricao = @p0", nome)))
                Assert.Equal(1, f.dgvOcor.Rows.Count)
                Assert.Equal(25.5D, CDec(f.dgvOcor.Rows(0).Cells("Valor").Value))

                ' No assertion follows. The receipt is only required to print without error before
                ' the cancellation.
                f.btnRecCred.PerformClick()

                Apoio.Clique(f.dgvOcor)
                ' Both the question and the confirmation are answered Yes.
                Assert.Equal({"Deseja Cancelar Lançamento? ", "Registro Cancelado"}, ApoioTelas.Responde(DialogResult.Yes, Sub() Apoio.Duplo(f.dgvOcor)))
                Assert.Equal(0D, CDec(ApoioTelas.Escalar("select credito from Cliente where cod_cli = @p0", cod)))
                Assert.Equal(0, f.dgvOcor.Rows.Count)
            Finally
                Limpa(cod)
                ' The credit's cash row is deleted here by value and user, because Limpa removes
                ' only sales movement rows.
                ApoioTelas.Executa("delete from Caixa where dataoper >= @p0 and descricao = 'Movimentacao de Creditos' and valor = 25.5 and usuario = @p1", Today, Ambiente.Login.UsernameTextBox.Text)
            End Try
        End Using
    End Sub

    ' "Pedido em Aberto(Geral)" lists the items of all the customer's open orders: on the text printer each line
    ' is order --> quantity --> product of the same row; straight to the printer it prints the open-orders layout.
    <Fact>
    Public Sub ImprimeItensDosPedidosEmAberto()
        Using f = Abre()
            Dim cod = NovoCliente(0)
            ' Open order 'P' for the customer, with its number read back by max.
            Dim ped As Integer = ApoioTelas.Escalar("insert into Pedido (data, cod_cli, valor, estatus, nome) values (@p0, @p1, 30, 'P', @p2); select max(numpedido) from Pedido where cod_cli = @p1", Today, cod, nome)
            Dim papel = Path.Combine(Application.StartupPath, "Papel.txt")
            Try
                ' Two products, each added to the order twice through insert-select, and an open
                ' bill whose documento is the order number, which links the bill to the order.
                ApoioTelas.Executa("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, venda, cod_gru, estatus, custo, margem, atacado) values (@p0, 'RC', '', 'UN', 9, 0, 10, 1, 'A', 0, 0, 0), (@p1, 'RC', '', 'UN', 9, 0, 5, 1, 'A', 0, 0, 0); " &
                                   "insert into Det_Pedido (numpedido, cod_pro, qtd, valor, descpro) select @p2, codigo, 2, venda, descricao from Produtos where descricao in (@p0, @p1); " &
                                   "insert into ContasR (data, codigo, valor, descricao, controle, valorpgto, documento) values (getdate(), @p3, 30, 'PEDIDO', 'A', 0, @p4)", "TIJOLO " & nome, "AREIA " & nome, ped, cod, CStr(ped))
                ' Item mode is switched on before the customer is chosen, so clicking the bill
                ' fills dgvPedidoTod with the items.
                f.chkItem.Checked = True
                f.txtNomes.Text = nome
                Apoio.Clique(f.dgv)
                Apoio.Clique(f.dgvContasR)
                Assert.Equal(2, f.dgvPedidoTod.Rows.Count)

                Dim antes = If(File.Exists(papel), File.ReadAllText(papel).Length, 0)
                ' Answering Yes sends the list to the text printer.
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.Button1.PerformClick())
                Dim fim = Now.AddSeconds(5)
                While Now < fim AndAlso Not (File.Exists(papel) AndAlso File.ReadAllText(papel).Length > antes)
                    Threading.Thread.Sleep(100)
                End While
                Dim folha = File.ReadAllText(papel).Substring(antes)
                For Each r As DataGridViewRow In f.dgvPedidoTod.Rows
                    ' Each printed line is order, quantity and product of one row, cut to 40
                    ' characters.
                    Assert.Contains(Left(r.Cells(0).Value & " --> " & r.Cells(1).Value & " --> " & r.Cells(2).Value, 40), folha)
                Next

                ' Second print: the first box is answered Yes and the second No, which takes the
                ' straight-to-printer path.
                Dim respostas As New Queue(Of DialogResult)({DialogResult.Yes, DialogResult.No})
                Using relogio As New Timer With {.Interval = 100}
                    ' A WinForms Timer ticks on the UI thread while a modal box pumps messages.
                    ' Each tick answers every open message box, found by its type name, with the
                    ' next queued result.
                    AddHandler relogio.Tick, Sub()
                                                 For Each caixa In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList()
                                                     caixa.DialogResult = respostas.Dequeue()
                                                 Next
                                             End Sub
                    relogio.Start()
                    f.Button1.PerformClick()
                End Using
                ' An empty queue means exactly two boxes appeared. A third box would make Dequeue
                ' throw.
                Assert.Empty(respostas)
            Finally
                ' Order rows and products are deleted here. The customer and the bill are deleted
                ' by Limpa.
                ApoioTelas.Executa("delete from Det_Pedido where numpedido = @p0; delete from Pedido where numpedido = @p0; delete from Produtos where descricao in (@p1, @p2)", ped, "TIJOLO " & nome, "AREIA " & nome)
                Limpa(cod)
            End Try
        End Using
    End Sub
End Class
