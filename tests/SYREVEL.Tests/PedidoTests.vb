' Pedido: the sales order. Each test works on the default Pedido instance, as the program and
' ImpOrcamento/ApresentaOco/Rota use it, and closes it at the end.
Public Class PedidoTests
    ''' <summary>
    ''' Passes a KeyPressEventArgs carrying c to the handler named nome, so Enter and typed
    ''' characters reach the form without focus or a real keyboard.
    ''' </summary>
    Private Shared Sub Tecla(ByVal f As Form, ByVal nome As String, ByVal c As Char)
        Evento(f, nome, New KeyPressEventArgs(c))
    End Sub

    ''' <summary>
    ''' The scalar comes back untyped, so checks such as Campo(...) = 0 or Campo(...) &lt; 26 are
    ''' late-bound comparisons against whatever type the column has.
    ''' </summary>
    Private Shared Function Campo(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Return ApoioTelas.Escalar(sql, valores)
    End Function

    ''' <summary>
    ''' CDec fails on a DBNull, so every query passed here must return a value, e.g. a sum over at
    ''' least one row.
    ''' </summary>
    Private Shared Function Valor(ByVal sql As String, ByVal ParamArray valores() As Object) As Decimal
        Return CDec(ApoioTelas.Escalar(sql, valores))
    End Function

    ' Payment forms as FormaPgto writes them: cash, a receivable form (gercred S) and form 26, the
    ' employee account.
    Private Shared Function Forma(ByVal nome As String) As String
        ' The count by name means each form is created only on first use and reused by later tests
        ' against the same database.
        If Campo("select count(*) from FormaPgto where forma = @p0", nome) = 0 Then
            Select Case nome
                Case "DINHEIRO PED"
                    ' Cash and the receivable form below differ only in datadisp, opccupom,
                    ' gercred and somafec.
                    ApoioTelas.Executa("insert into FormaPgto (forma, taxa, banco, estatus, datadisp, desconto, tipoforma, opccupom, gercred, disporc, somafec, aluguel, credito, prazo, descricao) values (@p0, 0, 1, 'A', 'N', 0, 'V', '01', 'N', 'S', 'S', 0, '', '', '')", nome)
                Case "A PRAZO PED"
                    ApoioTelas.Executa("insert into FormaPgto (forma, taxa, banco, estatus, datadisp, desconto, tipoforma, opccupom, gercred, disporc, somafec, aluguel, credito, prazo, descricao) values (@p0, 0, 1, 'A', 'S', 0, 'V', '05', 'S', 'S', 'N', 0, '', '', '')", nome)
                Case Else
                    ' Any other name becomes code 26. Inactive RESERVA rows are appended while the
                    ' highest codigo is below 26, so that a row 26 exists.
                    Do While Campo("select max(codigo) from FormaPgto") < 26
                        ApoioTelas.Executa("insert into FormaPgto (forma, taxa, banco, estatus, datadisp, desconto, tipoforma, gercred, somafec, disporc, opccupom, aluguel, credito, prazo, descricao) values ('RESERVA', 0, 1, 'I', 'N', 0, 'V', 'N', 'S', 'S', '01', 0, '', '', '')")
                    Loop
                    ' Whatever row 26 held is overwritten with this name and set active.
                    ApoioTelas.Executa("update FormaPgto set forma = @p0, taxa = 0, banco = 1, estatus = 'A', datadisp = 'N', desconto = 0, tipoforma = 'V', opccupom = '05', gercred = 'N', somafec = 'S' where codigo = 26", nome)
            End Select
        End If
        ' Gives "code, two spaces, name", e.g. "26  CONTA FUNC PED". Paga assigns this exact
        ' string to cmbForma.SelectedItem.
        Return Campo("select codigo from FormaPgto where forma = @p0", nome) & "  " & nome
    End Function

    ' A product as Produto writes it (stock 100, minimum 10, quantity discounts 5/10/15%, box 2,5).
    Private Shared Function Produto(ByVal descricao As String, ByVal venda As Decimal, Optional ByVal formacalculo As String = "0", Optional ByVal barras As String = "") As Integer
        ' The first existing group is taken. When GrupoPro is empty, min gives DBNull, and a
        ' PEDIDO group is inserted in the same batch with its code read back by max.
        Dim gru = Campo("select min(cod_gru) from GrupoPro")
        If IsDBNull(gru) Then gru = Campo("insert into GrupoPro (Grupo, Descricao) values ('PEDIDO', 'Grupo dos testes'); select max(cod_gru) from GrupoPro")
        ' venda fills both venda and atacado, so both prices are equal unless a test changes
        ' atacado afterwards. The new code is read back with max(codigo).
        Return Campo("insert into Produtos (descricao, referencia, codbarras, qtd, locacao, qtdminima, custo, venda, atacado, icm, iss, ipi, margemvenda, cod_gru, estatus, unidade, campo1, campo2, campo3, formacalculo, cod_aux, valorfixo, margem) values (@p0, 'REF', @p1, 100, 0, 10, 1, @p2, @p2, 18, 0, 0, 5, @p3, 'A', 'UN', 10, 15, 2.5, @p4, '', 'N', 0); select max(codigo) from Produtos", descricao, barras, venda, gru, formacalculo)
    End Function

    ' A customer as Clientes writes it.
    Private Shared Function Cliente(ByVal nome As String, ByVal cpf As String, Optional ByVal credito As Decimal = 0, Optional ByVal ocorrencia As String = "") As Integer
        ' ocorrencia is stored in cabecalho, which ApresentaOcoMostraAsOcorrenciasDoCliente reads
        ' back; credito starts at the given amount, 0 by default.
        Return Campo("insert into Cliente (Data, Nome, cpf_cnpj, endereco, bairro, cidade, estado, cep, email, telefone, tipo_pessoa, credito, desconto, cabecalho, ApresentaOco, TipoCli) values (getdate(), @p0, @p1, 'Rua das Flores 10', 'Centro', 'Sao Paulo', 'SP', '01001-000', 'cli@localhost', '1133334444', 'F', @p2, 0, @p3, 'S', 'V'); select max(cod_cli) from Cliente", nome, cpf, credito, ocorrencia)
    End Function

    Private Shared Function NovoCpf() As String
        ' 10000000000 plus the ticks mod 89999999999 lies between 10000000000 and 99999999998, so
        ' the result always has 11 digits, like an unmasked CPF.
        Return (10000000000L + (Now.Ticks Mod 89999999999L)).ToString
    End Function

    ' By CPF: a registered customer for the order.
    Private Shared Sub DoCliente(ByVal f As SYREVEL.Pedido)
        ' A fresh customer with a new CPF is created and then loaded by Enter on mskCPF; the
        ' payment tests call this before Fecha.
        Dim cpf = NovoCpf()
        Cliente("CLIENTE PED " & cpf, cpf)
        f.mskCPF.Text = cpf
        Tecla(f, "mskCPF_KeyPress", ControlChars.Cr)
    End Sub

    ' Enter on txtPedido holding 0 creates the order (a quote until it is paid).
    Private Shared Function NovoPedido() As SYREVEL.Pedido
        ' All three payment forms are made sure of in FormaPgto before Pedido is shown; Paga later
        ' selects them by their code-and-name text.
        Forma("DINHEIRO PED") : Forma("A PRAZO PED") : Forma("CONTA FUNC PED")
        ' This is the default instance from My.Forms, the same object the program reaches. Once
        ' Sai has disposed it, reading My.Forms.Pedido again gives a new instance.
        Dim f = SYREVEL.My.MyProject.Forms.Pedido
        f.Show()
        f.txtPedido.Text = "0"
        ' Num reads the new order's number back from this same text box.
        Tecla(f, "txtPedido_KeyPress", ControlChars.Cr)
        Return f
    End Function

    ' As typed: product text (description or barcode), quantity, Enter on the note.
    Private Shared Sub Item(ByVal f As SYREVEL.Pedido, ByVal texto As String, ByVal qtd As String)
        ' Only the first character goes through the key handler, before Text holds the whole
        ' string. texto must not be empty, or texto(0) throws.
        Tecla(f, "txtProduto_KeyPress", texto(0))
        f.txtProduto.Text = texto
        f.txtQtd.Text = qtd
        Evento(f, "txtQtd_Validating", New ComponentModel.CancelEventArgs)
        Tecla(f, "txtObservacao_KeyPress", ControlChars.Cr)
    End Sub

    Private Shared Function Num(ByVal f As SYREVEL.Pedido) As Integer
        ' CInt fails if txtPedido is empty or not numeric, so this is only valid after an order
        ' has been created or opened.
        Return CInt(f.txtPedido.Text)
    End Function

    ' As typed: pick the form, Enter, type the amount, Enter (which leaves the field).
    Private Shared Function Paga(ByVal f As SYREVEL.Pedido, ByVal forma As String, ByVal valor As String, ByVal ParamArray respostas() As Object) As List(Of String)
        ' The answers in respostas serve any prompt raised by validation or by Enter on the
        ' amount. The A PRAZO payment below passes "30", and its receivable is then dated 30 days
        ' ahead.
        f.cmbForma.SelectedItem = forma
        Tecla(f, "cmbForma_KeyPress", ControlChars.Cr)
        f.txtValPago.Text = valor
        Return Dialogos(Sub()
                            Evento(f, "txtValPago_Validating", New ComponentModel.CancelEventArgs)
                            Tecla(f, "txtValPago_KeyPress", ControlChars.Cr)
                        End Sub, respostas)
    End Function

    Private Shared Sub Fecha(ByVal f As SYREVEL.Pedido)
        ' Yes is the only answer given to the prompts raised while closing.
        Dialogos(Sub() f.btnFechar.PerformClick(), DialogResult.Yes)
    End Sub

    Private Shared Sub Sai(ByVal f As SYREVEL.Pedido)
        ' Skipped when the form is already disposed, as after a cancelled order; otherwise Exit is
        ' clicked with no answers supplied.
        If Not f.IsDisposed Then Dialogos(Sub() f.btnSair.PerformClick())
    End Sub

    <Fact>
    Public Sub NovoPedidoGravaOrcamentoDoConsumidor()
        Ambiente.Prepara()
        Dim f = NovoPedido()
        Try
            ' With no customer chosen, the saved row is named CONSUMIDOR with estatus 'O', the
            ' same status the order returns to once its payments are cancelled.
            Assert.True(Num(f) > 0)
            Assert.Equal("CONSUMIDOR", Campo("select nome from Pedido where numpedido = @p0", Num(f)))
            Assert.Equal("O", Campo("select estatus from Pedido where numpedido = @p0", Num(f)))
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub AbrePedidoERecusaOPedidoAbertoPorOutro()
        Ambiente.Prepara()
        Dim f = NovoPedido()
        Dim n = Num(f)
        ' The order is left first, so the reopen below goes through txtPedido like any existing
        ' order.
        Sai(f)
        ' With Empresa.BloqPed "S" (copied into Login at sign-in) an opened order is locked.
        Dim bloqueio = Ambiente.Login.wBloqPe
        Ambiente.Login.wBloqPe = "S"
        f = SYREVEL.My.MyProject.Forms.Pedido
        f.Show()
        f.txtPedido.Text = n
        Tecla(f, "txtPedido_KeyPress", ControlChars.Cr)
        ' The reopened order shows "Pedido em Aberto", and Label18 holds its number.
        Assert.Equal("Pedido em Aberto", f.lblEstatus.Text)
        Assert.Equal(n.ToString, f.Label18.Text)
        ' Another terminal opening the same order while this one holds it is refused.
        Using outro As New SYREVEL.Pedido
            outro.Show()
            outro.txtPedido.Text = n
            ' A separate New Pedido, not the default instance, stands in for the other terminal.
            ' It disposes itself after the refusal, which the next line checks.
            Dim msgs = Dialogos(Sub() Tecla(outro, "txtPedido_KeyPress", ControlChars.Cr))
            Assert.Equal({"Pedido já esta Aberto"}, msgs)
            Assert.True(outro.IsDisposed)
        End Using
        ' The lock setting read before the test is put back.
        Ambiente.Login.wBloqPe = bloqueio
        Sai(f)
    End Sub

    <Fact>
    Public Sub ClientePorCpfPorNomeEEnderecoPeloCep()
        Ambiente.Prepara()
        Dim cpf = NovoCpf(), nome = "CLIENTE PED " & Now.Ticks
        Cliente(nome, cpf)
        Dim f = NovoPedido()
        Try
            f.mskCPF.Text = cpf
            Tecla(f, "mskCPF_KeyPress", ControlChars.Cr)
            Assert.Equal(nome, f.txtNome.Text)
            Assert.Equal("Rua das Flores 10", f.txtEndereco.Text)

            ' Clearing the address and setting CPF to "1" before retyping the name shows that the
            ' name search alone fills dgv. Its third cell holds the CPF, and a double click copies
            ' the customer back.
            f.txtEndereco.Clear()
            f.mskCPF.Text = "1"
            f.txtNome.Clear()
            f.txtNome.Text = nome
            Assert.Equal(cpf, f.dgv.Rows(0).Cells(2).Value)
            Evento(f, "dgv_DoubleClick")
            Assert.Equal(cpf, f.mskCPF.Text)
            Assert.Equal("Rua das Flores 10", f.txtEndereco.Text)

            ' The neighbourhood and the street come from the postal-code lookup behind btnCEP; Yes
            ' answers its prompt.
            f.mskCEP.Text = "01310100"
            Dialogos(Sub() f.btnCEP.PerformClick(), DialogResult.Yes)
            Assert.Equal("Bela Vista", f.txtBairro.Text)
            Assert.Contains("Paulista", f.txtEndereco.Text)
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub ItemPorCodigoComDescontoDeQuantidadeEPorBarrasComCalculadora()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Dim tijolo = Produto("TIJOLO PED " & t, 12.5D)
        ' "78" plus the last 11 tick digits, zero-padded, gives a 13-digit barcode, e.g. ticks
        ' ending in 12345678901 give 7812345678901.
        Dim barras = "78" & (t Mod 100000000000L).ToString("00000000000")
        Dim piso = Produto("PISO PED " & t, 20D, "6", barras)
        Dim f = NovoPedido()
        Try
            ' 20 units: above the minimum (10) and up to 3x it, so margemvenda (5%) off each unit.
            Item(f, "TIJOLO PED " & t, "20")
            Assert.Equal(20D, Valor("select qtd from Det_Pedido where numpedido = @p0 and cod_pro = @p1", Num(f), tijolo))
            ' 12,50 at margemvenda 5% is 0,625 off each unit, stored per unit in descontov.
            Assert.Equal(0.625D, Valor("select descontov from Det_Pedido where numpedido = @p0 and cod_pro = @p1", Num(f), tijolo))

            ' Barcode, then the box calculator (rule 6): 10 m2 in boxes of 2,5 m2.
            Tecla(f, "txtProduto_KeyPress", barras(0))
            f.txtProduto.Text = barras
            ' The barcode alone, before any Enter, resolves to the product code in txtCodigo.
            Assert.Equal(piso.ToString, f.txtCodigo.Text)
            ' Rule 6 takes the area in txtFator2: 10 / 2,5 = 4 boxes written into the note, while
            ' the item quantity stays 10, as checked below.
            f.txtFator2.Text = "10"
            Evento(f, "txtFator2_Validating", New ComponentModel.CancelEventArgs)
            Assert.Equal("4 Caixa de 2,5000 M2", f.txtObservacao.Text)
            Evento(f, "txtQtd_Validating", New ComponentModel.CancelEventArgs)
            Tecla(f, "txtObservacao_KeyPress", ControlChars.Cr)
            Assert.Equal(10D, Valor("select qtd from Det_Pedido where numpedido = @p0 and cod_pro = @p1", Num(f), piso))
            ' Tijolo 20 × (12,50 − 0,625) = 237,50. Piso 10 × 20 = 200, with no quantity discount
            ' because 10 is not above the minimum. Together they make 437,50.
            Assert.Equal("437,50", f.lblTotalNota.Text)
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub AlteraQuantidadeDescontoObservacaoEExcluiItem()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Dim cod = Produto("AREIA PED " & t, 10D)
        Dim f = NovoPedido()
        Try
            Item(f, "AREIA PED " & t, "5")
            Dim sql = "select {0} from Det_Pedido where numpedido = @p0"
            ' The double click on the item row takes its new quantity from the answer "8".
            Dialogos(Sub() Evento(f, "dgvItens_DoubleClick"), "8")
            Assert.Equal(8D, Valor(String.Format(sql, "qtd"), Num(f)))
            ' btnAlterar asks for a per-unit discount; "1,5" uses the comma decimal and is stored
            ' as 1.5.
            Dialogos(Sub() f.btnAlterar.PerformClick(), "1,5")
            Assert.Equal(1.5D, Valor(String.Format(sql, "descontov"), Num(f)))
            ' Cancelling the box keeps the discount and records no change.
            Dim ocorrencias = "select count(*) from RegOcorrencia where Ocorrencia like @p0"
            ' The like pattern counts only entries naming this order's number, so other orders'
            ' entries do not affect the comparison.
            Dim antes = Campo(ocorrencias, "Desconto no item%Pedido: " & Num(f) & " %")
            Dialogos(Sub() f.btnAlterar.PerformClick())
            Assert.Equal(1.5D, Valor(String.Format(sql, "descontov"), Num(f)))
            Assert.Equal(antes, Campo(ocorrencias, "Desconto no item%Pedido: " & Num(f) & " %"))
            Dialogos(Sub() f.btnObs.PerformClick(), "Entregar no fundo")
            Assert.Equal("Entregar no fundo", Campo(String.Format(sql, "observacao"), Num(f)))
            ' 8 × (10 − 1,5) = 68,00. The quantity 8 is under the minimum 10, so only the typed
            ' discount applies.
            Assert.Equal("68,00", f.lblTotalNota.Text)
            ' Yes confirms the deletion; only the last message is checked.
            Dim msgs = Dialogos(Sub() f.btnExcluir.PerformClick(), DialogResult.Yes)
            Assert.Equal("Registro excluído com sucesso", msgs.Last)
            Assert.Equal(0, Campo("select count(*) from Det_Pedido where numpedido = @p0", Num(f)))
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub DescontoDoPedidoNoLimiteDoNivel()
        ' Signs in as "teste" with level "3", the level whose limit the test relies on.
        Ambiente.Prepara("teste", "3")
        Dim t = Now.Ticks
        Produto("CIMENTO PED " & t, 50D)
        Dim f = NovoPedido()
        Try
            Item(f, "CIMENTO PED " & t, "2")
            ' Level 3 may give up to 10%: 15 and -10 (which would raise the total) are refused and not
            ' logged, 10 is saved.
            Assert.Equal({"Desconto permitido: de 0 a 10%"}, Dialogos(Sub() f.btnDesconto.PerformClick(), "15"))
            Assert.Equal({"Desconto permitido: de 0 a 10%"}, Dialogos(Sub() f.btnDesconto.PerformClick(), "-10"))
            Assert.Equal(0D, Valor("select descontoval from Pedido where numpedido = @p0", Num(f)))
            ' Neither refusal leaves an entry in RegOcorrencia.
            Assert.Equal(0, Campo("select count(*) from RegOcorrencia where Ocorrencia = @p0", "Desconto no Pedido.: " & Num(f) & " de: 15"))
            Dialogos(Sub() f.btnDesconto.PerformClick(), "10")
            Assert.Equal(10D, Valor("select descontoval from Pedido where numpedido = @p0", Num(f)))
            ' 2 × 50 = 100; 10% of it is 10, kept in descontoval, so the total is 90,00.
            Assert.Equal("90,00", f.lblTotalNota.Text)
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub UsaCreditoDoCliente()
        Ambiente.Prepara()
        Dim t = Now.Ticks, cpf = NovoCpf()
        Produto("CAL PED " & t, 50D)
        Dim cli = Cliente("CLIENTE CRED " & t, cpf, 30D)
        Dim f = NovoPedido()
        Try
            f.mskCPF.Text = cpf
            Tecla(f, "mskCPF_KeyPress", ControlChars.Cr)
            Item(f, "CAL PED " & t, "2")
            ' Yes spends the whole credit of 30 against the 100 order. The customer's credito
            ' falls to 0, OcorCredido records −30 and the total becomes 70,00.
            Dialogos(Sub() f.btnCred.PerformClick(), DialogResult.Yes)
            Assert.Equal(30D, Valor("select descontoval from Pedido where numpedido = @p0", Num(f)))
            Assert.Equal(0D, Valor("select credito from Cliente where cod_cli = @p0", cli))
            Assert.Equal(-30D, Valor("select valor from OcorCredido where codigo = @p0", cli))
            Assert.Equal("70,00", f.lblTotalNota.Text)
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub AtualizaDadosDoPedidoECadastraOCliente()
        Ambiente.Prepara()
        Dim cpf = NovoCpf(), nome = "NOVO CLIENTE " & Now.Ticks
        Dim f = NovoPedido()
        Try
            f.mskCPF.Text = cpf
            ' Typed with double spaces, saved with single ones.
            f.txtNome.Text = nome.Replace(" ", "  ")
            f.txtEndereco.Text = "Rua Nova 5"
            f.txtBairro.Text = "Lapa"
            ' The "Entrega" condition is stored as 'E'.
            f.cmbCond_ped.Text = "Entrega"
            Dim msgs = Dialogos(Sub() f.btnAtualiza.PerformClick())
            Assert.Equal({"Dados do Pedido Atualizado"}, msgs)
            ' The address is saved in upper case, and btnAtualiza also registers a customer under
            ' the typed CPF.
            Assert.Equal("RUA NOVA 5", Campo("select endereco from Pedido where numpedido = @p0", Num(f)))
            Assert.Equal("E", Campo("select cond_ped from Pedido where numpedido = @p0", Num(f)))
            Assert.Equal(nome, Campo("select Nome from Cliente where cpf_cnpj = @p0", cpf))
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub FechaERecebeEmDinheiroAPrazoEContaDeFuncionario()
        Ambiente.Prepara()
        Dim t = Now.Ticks, cpf = NovoCpf()
        Dim cod = Produto("TELHA PED " & t, 10D)
        ' An employee whose CPF is then typed into mskCPF without Enter; the CONTA FUNC PED
        ' payment charges this employee.
        Dim fun = Campo("insert into Funcionario (Nome, cpf) values (@p0, @p1); select max(cod_fun) from Funcionario", "FUNC PED " & t, cpf)
        Dim f = NovoPedido()
        Try
            Item(f, "TELHA PED " & t, "6")
            f.mskCPF.Text = cpf
            Fecha(f)
            Assert.Equal("Pedido Fechado", f.lblEstatus.Text)
            ' 6 × 10 = 60 is split into 10 cash, 20 on term due in 30 days and 30 on the employee
            ' account.
            Paga(f, Forma("DINHEIRO PED"), "10")
            Paga(f, Forma("A PRAZO PED"), "20", "30")
            ' With 30 still unpaid the stock is untouched; once payments reach 60 it drops to 94
            ' (100 − 6) and estatus becomes 'P'.
            Assert.Equal(100D, Valor("select qtd from Produtos where codigo = @p0", cod))
            Paga(f, Forma("CONTA FUNC PED"), "30")
            Dim n = Num(f)
            ' All three payments land in Caixa for the order, 60 in total. Only the term part is
            ' in ContasR, and the employee account gets a debit of −30.
            Assert.Equal(60D, Valor("select sum(valor) from Caixa where documento = @p0", n))
            Assert.Equal(20D, Valor("select valor from ContasR where documento = @p0 and controle = 'A'", n.ToString))
            Assert.Equal(Today.AddDays(30), Campo("select data from ContasR where documento = @p0 and controle = 'A'", n.ToString))
            Assert.Equal(-30D, Valor("select valor from ContasFun where documento = @p0 and codigo = @p1", n.ToString, fun))
            Assert.Equal("P", Campo("select estatus from Pedido where numpedido = @p0", n))
            Assert.Equal(94D, Valor("select qtd from Produtos where codigo = @p0", cod))
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub CancelaPagamentosEPedidoSoSemPagamentos()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Dim cod = Produto("BLOCO PED " & t, 5D)
        Dim f = NovoPedido()
        ' The number is read now, because the form is disposed after the cancellation at the end.
        Dim n = Num(f)
        Item(f, "BLOCO PED " & t, "4")
        DoCliente(f)
        Fecha(f)
        Paga(f, Forma("DINHEIRO PED"), "20")
        ' 4 × 5 = 20 is paid in full, so stock falls from 100 to 96.
        Assert.Equal(96D, Valor("select qtd from Produtos where codigo = @p0", cod))

        Dim msgs = Dialogos(Sub() f.btnCancelar.PerformClick())
        Assert.Equal({"Existem Pagamentos Registrados Neste Pedido. Favor Cancelar os Pagamentos"}, msgs)
        ' Cancelling the payments removes the Caixa and ContasR rows, returns the order to 'O' and
        ' restores the stock to 100; only then can the order itself be cancelled.
        Dialogos(Sub() f.btnPgto.PerformClick(), DialogResult.Yes)
        Assert.Equal(0, Campo("select count(*) from Caixa where documento = @p0", n))
        Assert.Equal(0, Campo("select count(*) from ContasR where documento = @p0", n.ToString))
        Assert.Equal("O", Campo("select estatus from Pedido where numpedido = @p0", n))
        Assert.Equal(100D, Valor("select qtd from Produtos where codigo = @p0", cod))

        ' No Finally here: the successful cancellation disposes the form.
        msgs = Dialogos(Sub() f.btnCancelar.PerformClick(), DialogResult.Yes)
        Assert.Equal("Pedido Cancelado com sucesso", msgs.Last)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub AguardaRetiraDesfazEProgramaEntregas()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Produto("PORTA PED " & t, 100D)
        Produto("JANELA PED " & t, 50D)
        Dim f = NovoPedido()
        Dim n = Num(f)
        Try
            Item(f, "PORTA PED " & t, "10")
            Item(f, "JANELA PED " & t, "4")
            DoCliente(f)
            Fecha(f)
            ' 10 × 100 + 4 × 50 = 1200, the whole order.
            Paga(f, Forma("DINHEIRO PED"), "1200")
            ' The grid lists the newest item first.
            Dim janela = CInt(f.dgvItens.Rows(0).Cells(0).Value), porta = CInt(f.dgvItens.Rows(1).Cells(0).Value)
            Dim sit = "select estatus from Det_Pedido where sequencia = @p0"

            ' With janela in the first row, the same button sets its status to 'E' and the second
            ' click sets it back to a space.
            Dialogos(Sub() f.btnAguardaItem.PerformClick(), DialogResult.Yes)
            Assert.Equal("E", Campo(sit, janela))
            Dialogos(Sub() f.btnAguardaItem.PerformClick(), DialogResult.Yes)
            Assert.Equal(" ", Campo(sit, janela))

            ' Taking 2 of the 4 windows sets qtdent to 2 and writes an Entregas row with motorista
            ' RETIRADO.
            Dialogos(Sub() f.btnRetira.PerformClick(), "2")
            Assert.Equal(2D, Valor("select qtdent from Det_Pedido where sequencia = @p0", janela))
            Assert.Equal("RETIRADO", Campo("select motorista from Entregas where seqped = @p0", janela))

            ' The second tab is selected and its click handler raised before btnCanRetira. Its Yes
            ' undoes the pickup: qtdent returns to 0 and the order has no Entregas rows.
            f.TabControl1.SelectedIndex = 1
            Evento(f, "TabControl1_Click")
            Dialogos(Sub() f.btnCanRetira.PerformClick(), DialogResult.Yes)
            Assert.Equal(0D, Valor("select qtdent from Det_Pedido where sequencia = @p0", janela))
            Assert.Equal(0, Campo("select count(*) from Entregas where numpedido = @p0", n))

            ' Selecting porta's row, then btnProgItem, a date two days ahead and quantity 3 with
            ' Enter schedules part of it.
            f.dgvItens.CurrentCell = f.dgvItens.Rows(1).Cells(1)
            f.btnProgItem.PerformClick()
            f.dtpDatProg.Value = Today.AddDays(2)
            f.txtQtdItem.Text = "3"
            Tecla(f, "txtQtdItem_KeyPress", ControlChars.Cr)
            Assert.Equal(Today.AddDays(2), Campo("select data from Entregas where seqped = @p0", porta))

            f.dtpDatEntrega.Value = Today.AddDays(3)
            ' With the delivery date three days ahead, the Programado sums reach the whole ordered
            ' quantities, 10 for porta and 4 for janela.
            Dialogos(Sub() f.btnAjuste.PerformClick(), DialogResult.Yes)
            Dim prog = "select sum(qtd) from Entregas where seqped = @p0 and motorista = 'Programado'"
            Assert.Equal(10D, Valor(prog, porta))
            Assert.Equal(4D, Valor(prog, janela))
            Assert.Equal("Pedido Ok.", f.lblStatPed.Text)
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub ImprimeReduzidoEpsonFolhaValeEEnviaPorEmail()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Produto("VIGA PED " & t, 30D)
        Dim papel = Path.Combine(Application.StartupPath, "Papel.txt")
        ' The receipt text file sits in the printer folder from Login, with backslashes turned to
        ' slashes; Papel.txt sits next to the program.
        Dim texto = Path.Combine(Ambiente.Login.wLocalImp.Replace("\", "/"), "Texto.txt")
        ' Model 5 is the Epson printer: Pedido_Load opens its port.
        Dim modelo = Ambiente.Login.wModeloImpressora
        Ambiente.Login.wModeloImpressora = "5"
        Dim f As SYREVEL.Pedido = Nothing
        ' f is assigned inside the lambda, so the message shown while the form loads is captured.
        Dim msgs = Dialogos(Sub() f = NovoPedido())
        Assert.Equal({"Porta de comunicação aberta com sucesso."}, msgs)
        Dim n = Num(f)
        Try
            ' An order discount of fifty cents, as Pedido keeps it.
            Campo("update Pedido set descontoval = 0.5 where numpedido = @p0", n)
            Item(f, "VIGA PED " & t, "2")
            DoCliente(f)
            Fecha(f)
            ' 2 × 30 = 60, less the 0,50 order discount set above.
            Paga(f, Forma("DINHEIRO PED"), "60")

            ' Two Yes answers choose the reduced receipt. Under model 5 it carries <b> tags, and
            ' the item also reaches Papel.txt.
            Dialogos(Sub() f.btnImpPEnt.PerformClick(), DialogResult.Yes, DialogResult.Yes)
            Assert.Contains("<b>CUPOM NAO FISCAL</b>", File.ReadAllText(texto))
            Assert.Contains("VIGA PED " & t, File.ReadAllText(papel))

            ' Under model 0 the same receipt is plain text with the order number and the 0,50
            ' discount line.
            Ambiente.Login.wModeloImpressora = "0"
            Dialogos(Sub() f.btnImpPEnt.PerformClick(), DialogResult.Yes, DialogResult.Yes)
            Assert.Contains(" PEDIDO: " & n, File.ReadAllText(texto))
            Assert.DoesNotContain("<b>", File.ReadAllText(texto))
            Assert.Contains("Desc. S/Pedido.R$ 0,50", File.ReadAllText(texto))

            ' The full page goes to the default printer (the PDF queue).
            Dialogos(Sub() f.btnImpPEnt.PerformClick(), DialogResult.Yes, DialogResult.No)

            ' The goods voucher of a scheduled delivery.
            Dialogos(Sub() f.btnAjuste.PerformClick(), DialogResult.Yes)
            ' The voucher handler is raised directly once btnAjuste has scheduled the delivery.
            Evento(f, "btnImpVale_Click")
            Assert.Contains("* VALE MERCADORIA *", File.ReadAllText(texto))
            Assert.Contains("VIGA PED " & t, File.ReadAllText(texto).ToUpper)

            ' The answer is the recipient address; the quote is also written as
            ' "<number>-Orc.html" in the program folder.
            msgs = Dialogos(Sub() f.btnEnviaPed.PerformClick(), "cliente@localhost")
            Assert.Equal({"Mensagem Enviada"}, msgs)
            Assert.Contains("VIGA PED " & t, File.ReadAllText(Path.Combine(Application.StartupPath, n & "-Orc.html")))
        Finally
            ' The printer model is restored even when an assertion fails.
            Ambiente.Login.wModeloImpressora = modelo
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub FolhaDoPedidoSegueNasPaginasSeguintes()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Produto("PREGO PED " & t, 1D)
        Dim f = NovoPedido()
        Try
            ' Sixty one-unit lines of 1,00 make 60, enough lines to push the full-page form past
            ' one page.
            For i = 1 To 60
                Item(f, "PREGO PED " & t, "1")
            Next
            DoCliente(f)
            Fecha(f)
            Paga(f, Forma("DINHEIRO PED"), "60")
            ' Yes, then No to the reduced form: the full page form.
            Dialogos(Sub() f.btnImpPEnt.PerformClick(), DialogResult.Yes, DialogResult.No)
            ' The non-public instance field wdados is set to 0 through reflection before
            ' ComprasTests.Paginas counts the pages of the preview document.
            GetType(SYREVEL.Pedido).GetField("wdados", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, 0)
            Assert.True(ComprasTests.Paginas(f.PrintPreviewDialog1.Document) > 1)
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub ImpOrcamentoMostraAVistaECartaoEImprime()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Produto("TUBO PED " & t, 40D)
        Dim f = NovoPedido()
        Try
            Item(f, "TUBO PED " & t, "5")
            ' coalesce gives 0 when there is no form code 1, and then the cash total equals the
            ' card total.
            Dim desc = Valor("select coalesce(max(desconto), 0) from FormaPgto where codigo = 1")
            Dim vista = "", cartao = ""
            ' The Action receives the ImpOrcamento opened by Button1, reads both totals and prints
            ' with Yes while that window is open.
            Dialogos(Sub() f.Button1.PerformClick(),
                                New Action(Of Form)(Sub(o)
                                                        Dim imp = CType(o, SYREVEL.ImpOrcamento)
                                                        vista = imp.lblVal1.Text.Trim
                                                        cartao = imp.lblVal2.Text.Trim
                                                        Dialogos(Sub() imp.btnImprimir.PerformClick(), DialogResult.Yes)
                                                    End Sub))
            ' 5 × 40 = 200; with a desconto of 5 on form 1, the cash total is 200 − 10 = 190.
            Assert.Equal(FormatCurrency(200 - 200 * desc / 100, 2), vista)
            Assert.Equal(FormatCurrency(200, 2), cartao)
            Dim texto = File.ReadAllText(Path.Combine(Ambiente.Login.wLocalImp.Replace("\", "/"), "Texto.txt"))
            Assert.Contains("Total CARTAO....." & cartao, texto)
            Assert.Contains("Total a Vista........" & vista, texto)
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub ApresentaOcoMostraAsOcorrenciasDoCliente()
        Ambiente.Prepara()
        Dim cpf = NovoCpf()
        ' The occurrence text is stored in cabecalho and must come back in ApresentaOco's text
        ' box.
        Cliente("CLIENTE OCO " & Now.Ticks, cpf, 0, "Cheque devolvido em 03/2024")
        Dim f = NovoPedido()
        Try
            f.mskCPF.Text = cpf
            Tecla(f, "mskCPF_KeyPress", ControlChars.Cr)
            ' Loading a customer with an occurrence makes the picture both visible and enabled.
            Assert.True(f.PicSTCLi.Visible And f.PicSTCLi.Enabled)
            Dim visto = ""
            Dialogos(Sub() Evento(f, "PicSTCLi_Click"), New Action(Of Form)(Sub(o) visto = CType(o, SYREVEL.ApresentaOco).txtOcorrencia.Text))
            Assert.Equal("Cheque devolvido em 03/2024", visto)
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub RotaAbreComOrigemEDestinoEConfereOsCampos()
        Ambiente.Prepara()
        Dim endereco = Ambiente.Login.wEmpEnder
        ' The company address stands in as the route origin and is restored in Finally.
        Ambiente.Login.wEmpEnder = "Praca da Se 1"
        Dim f = NovoPedido()
        Try
            f.txtEndereco.Text = "Avenida Paulista 1000"
            f.txtCidade.Text = "Sao Paulo"
            Dim origem = "", destino = ""
            Dim msgs As List(Of String) = Nothing
            Dialogos(Sub() f.btnRota.PerformClick(),
                     New Action(Of Form)(Sub(o)
                                             Dim r = CType(o, SYREVEL.Rota)
                                             origem = r.txtOrigem.Text
                                             destino = r.txtDestino.Text
                                             ' Clearing the origin before btnCriarRota leaves only
                                             ' the start-point warning.
                                             r.txtOrigem.Clear()
                                             msgs = Dialogos(Sub() r.btnCriarRota.PerformClick())
                                         End Sub))
            Assert.Equal("Praca da Se 1", origem)
            ' The destination joins address and city with " - ".
            Assert.Equal("Avenida Paulista 1000 - Sao Paulo", destino)
            Assert.Equal({"Por favor informe o ponto de início"}, msgs)
        Finally
            Ambiente.Login.wEmpEnder = endereco
            Sai(f)
        End Try
    End Sub

    ' Reopening a wholesale customer's order must keep his price table (atacado) for new items.
    <Fact>
    Public Sub PedidoReabertoDeClienteAtacadoUsaPrecoDeAtacado()
        Ambiente.Prepara()
        Dim t = Now.Ticks, cpf = NovoCpf()
        Dim cod = Produto("CAIXA PED " & t, 10D)
        ' Wholesale price 8 against the retail 10; the customer is marked TipoCli 'A'.
        ApoioTelas.Executa("update Produtos set atacado = 8 where codigo = @p0", cod)
        Dim cli = Cliente("CLIENTE ATACADO " & t, cpf)
        ApoioTelas.Executa("update Cliente set TipoCli = 'A' where cod_cli = @p0", cli)
        Dim f = NovoPedido()
        Dim n = Num(f)
        f.mskCPF.Text = cpf
        Tecla(f, "mskCPF_KeyPress", ControlChars.Cr)
        ' btnAtualiza saves the customer on the order before it is left.
        Dialogos(Sub() f.btnAtualiza.PerformClick())
        Sai(f)
        ' Sai disposed the old form, so My.Forms hands out a new instance for the reopen.
        f = SYREVEL.My.MyProject.Forms.Pedido
        Try
            f.Show()
            f.txtPedido.Text = n
            Tecla(f, "txtPedido_KeyPress", ControlChars.Cr)
            Item(f, "CAIXA PED " & t, "1")
            ' 8 rather than 10 shows the wholesale table still applies after reopening.
            Assert.Equal(8D, Valor("select valor from Det_Pedido where numpedido = @p0", n))
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub ProdutoSemEstoqueAvisaNoItem()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        ' Produto's returned code goes straight into the update that zeroes its stock.
        Campo("update Produtos set qtd = 0 where codigo = @p0", Produto("AREIA PED " & t, 5D))
        Dim f = NovoPedido()
        Try
            Tecla(f, "txtProduto_KeyPress", "A"c)
            f.txtProduto.Text = "AREIA PED " & t
            f.txtQtd.Text = "1"
            Evento(f, "txtQtd_Validating", New ComponentModel.CancelEventArgs)
            ' The warning comes from Enter on the note, not from the quantity validation above.
            Assert.Contains("Produto com Estoque Zerado..", Dialogos(Sub() Tecla(f, "txtObservacao_KeyPress", ControlChars.Cr)))
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub DocumentoCurtoRecusaOItem()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Produto("PREGO PED " & t, 1D)
        Dim f = NovoPedido()
        Try
            ' A four-digit document is refused when Enter is pressed on the quantity.
            f.mskCPF.Text = "1234"
            Tecla(f, "txtProduto_KeyPress", "P"c)
            f.txtProduto.Text = "PREGO PED " & t
            f.txtQtd.Text = "3"
            Dim msgs = Dialogos(Sub() Tecla(f, "txtQtd_KeyPress", ControlChars.Cr))
            Assert.Equal({"Documento do Cliente não é aceito"}, msgs)
            ' Enter on the note afterwards still records no item.
            Tecla(f, "txtObservacao_KeyPress", ControlChars.Cr)
            Assert.Equal(0, Campo("select count(*) from Det_Pedido where numpedido = @p0", Num(f)))
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub DescontoDoItemIgualAoPrecoERecusado()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Produto("LIXA PED " & t, 4D)
        Dim f = NovoPedido()
        Try
            Item(f, "LIXA PED " & t, "1")
            ' A discount of 4 on a price of 4 is refused and descontov stays 0.
            Dim msgs = Dialogos(Sub() f.btnAlterar.PerformClick(), "4")
            Assert.Equal({"Desconto Igual ou Superior ao Valor do Produto"}, msgs)
            Assert.Equal(0D, Valor("select descontov from Det_Pedido where numpedido = @p0", Num(f)))
        Finally
            Sai(f)
        End Try
    End Sub

    <Fact>
    Public Sub RetiradaAlemDoPendenteEProgramacaoRetroativaSaoRecusadas()
        Ambiente.Prepara()
        Dim t = Now.Ticks
        Produto("MANTA PED " & t, 5D)
        Dim f = NovoPedido()
        Try
            Item(f, "MANTA PED " & t, "2")
            DoCliente(f)
            Fecha(f)
            Paga(f, Forma("DINHEIRO PED"), "10")
            ' 3 exceeds the 2 still pending and is refused.
            Dim msgs = Dialogos(Sub() f.btnRetira.PerformClick(), "3")
            Assert.Equal({"A Quantidade Requerida é Superior a Disponivel.."}, msgs)
            ' A quantity that is not a number records nothing.
            Dialogos(Sub() f.btnRetira.PerformClick(), "dois")
            ' A delivery date of yesterday is refused. With no Entregas rows at the end, neither
            ' the "dois" pickup nor the programming wrote anything.
            f.dtpDatEntrega.Value = Today.AddDays(-1)
            msgs = Dialogos(Sub() f.btnAjuste.PerformClick())
            Assert.Equal({"Não é possível realizar a programação"}, msgs)
            Assert.Equal(0, Campo("select count(*) from Entregas where numpedido = @p0", Num(f)))
        Finally
            Sai(f)
        End Try
    End Sub
End Class
