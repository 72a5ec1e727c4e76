' Funcionarios: the employee register, with account entries and the address by CEP (LocCEP).
Public Class FuncionariosTests
    <Fact>
    Public Sub CadastraMostraContaEExclui()
        Ambiente.Prepara("teste", "9")
        ' Code 1 is never deleted: a new database gets the store's first employee.
        If ApoioTelas.Escalar("select count(*) from Funcionario") = 0 Then ApoioTelas.Executa("insert into Funcionario (Nome) values ('LOJA')")
        Dim nome = "FUNC " & (Now.Ticks Mod 100000000)
        If ApoioTelas.Escalar("select count(*) from ValeTransp") = 0 Then ApoioTelas.Executa("insert into ValeTransp (Nome, valor) values ('PADRAO', 4)")
        Using f As New SYREVEL.Funcionarios
            f.Show()
            f.btnNovo.PerformClick()
            f.txtNome.Text = nome
            f.txtCargo.Text = "VENDEDOR"
            f.txtSalario.Text = "1.500,00"
            f.btnGravar.PerformClick()
            Dim cod As Integer = ApoioTelas.Escalar("select max(cod_fun) from Funcionario where Nome = @p0", nome)
            Try
                Assert.Equal(1500D, CDec(ApoioTelas.Escalar("select salario from Funcionario where cod_fun = @p0", cod)))
                ApoioTelas.Executa("insert into ContasFun (data, codigo, valor, descricao, controle, documento, tipodoc, tipo) values (@p1, @p0, 35, 'VALE', 'A', '9', 'D', 'D'), (@p1, @p0, 100, 'COMISSAO', 'A', '10', 'C', 'C')", cod, Today)
                f.txtNomes.Text = nome
                Assert.Equal(1, f.dgv.Rows.Count)
                Apoio.Clique(f.dgv)
                Assert.Contains(35D, f.dgvContasFunc.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDec(r.Cells("Valor").Value)))
                ' Open accounts: credits added, debits subtracted.
                Assert.Equal("Contas em Aberto --> 65", f.GroupBox2.Text)
                ' A name that matches no one lists no accounts.
                f.txtNomes.Text = nome & " SEM"
                Assert.Equal(0, f.dgvContasFunc.Rows.Count)
                Assert.Equal("Contas em Aberto --> 0", f.GroupBox2.Text)
                f.txtNomes.Text = nome
                Apoio.Duplo(f.dgv)
                Assert.Equal(cod.ToString, f.TextBox3.Text)
                Assert.Equal("VENDEDOR", Trim(f.txtCargo.Text))
                ' Viewed, changed and saved again.
                f.btnAlterar.PerformClick()
                f.txtCargo.Text = "GERENTE"
                ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
                Assert.Equal("GERENTE", Trim(ApoioTelas.Escalar("select cargo from Funcionario where cod_fun = @p0", cod)))
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal(0, ApoioTelas.Escalar("select count(*) from Funcionario where cod_fun = @p0", cod))
            Finally
                ApoioTelas.Executa("delete from ContasFun where codigo = @p0; delete from Funcionario where cod_fun = @p0", cod)
            End Try
        End Using
    End Sub
End Class

' Filiais: the employer branches that employees' contracts read.
Public Class FiliaisTests
    ' A branch whose names hold an apostrophe is saved, listed, changed, given its quota and deleted.
    <Fact>
    Public Sub FilialComApostrofoGravaListaAlteraEExclui()
        Ambiente.Prepara()
        Dim nome = "D'AVILA " & (Now.Ticks Mod 100000000)
        Dim fil As New SYREVEL.ClnFiliais With {.data = Format(Today, "dd/MM/yyyy"), .razao = nome, .nomefantasia = nome, .socio = "JOAO D'AVILA", .estado = "SP",
            .Percente = "0", .Estatus = "A", .DiasCont = "30", .IniCont = Format(Today, "dd/MM/yyyy"), .TerCont = Format(Today.AddYears(1), "dd/MM/yyyy")}
        Try
            fil.Gravar()
            Dim linhas = fil.Lista(nome).Tables(0)
            Assert.Equal(1, linhas.Rows.Count)
            fil.codigo = CStr(linhas.Rows(0)("codigo"))
            fil.cidade = "SANTA BARBARA D'OESTE"
            fil.Alterar()
            fil.ValCota = "1500.50"
            fil.AtuCota()
            Assert.Equal(1500.5D, CDec(ApoioTelas.Escalar("select vendas from Filiais where cod_fil = @p0 and cidade like '%D''OESTE'", CInt(fil.codigo))))
            fil.Excluir(fil.codigo)
            Assert.Equal(0, ApoioTelas.Escalar("select count(*) from Filiais where razao = @p0", nome))
        Finally
            ApoioTelas.Executa("delete from Filiais where razao = @p0", nome)
        End Try
    End Sub
End Class

' FolhaPgto: the month's entries of an employee give the payslip's net; the sheet of all employees sums
' their credits as TOTAL BRUTO and their nets as TOTAL LIQUIDO.
Public Class FolhaPgtoTests
    <Fact>
    Public Sub LancamentosDaoOLiquidoDoHoleriteEOsTotaisDaFolha()
        Ambiente.Prepara()
        Dim nome = "FOLHA " & (Now.Ticks Mod 100000000)
        ApoioTelas.Executa("insert into Funcionario (Nome, cargo, salario, estatus, empresa, registro) values (@p0, 'VENDEDOR', 1800, 'A', 1, '2020-01-10'), (@p1, 'VENDEDOR', 1000, 'A', 1, '2020-01-10')", nome, nome & " B")
        Try
            Using f As New SYREVEL.FolhaPgto
                f.Show()
                f.dtpInicio.Value = Today.AddDays(-1)
                f.dtpFinal.Value = Today.AddDays(1)
                Dim lanca = Sub(quem As String, linhas As String()())
                                Apoio.Clique(f.dgv, f.dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) Trim(r.Cells("Nome").Value) = quem).Index)
                                For Each l In linhas
                                    f.btnIncluir.PerformClick()
                                    f.cmbTipoLan.Text = l(0)
                                    f.cmbDescricao.Text = l(1)
                                    f.txtValor.Text = l(2)
                                    f.txtComissao.Text = l(3)
                                    f.btnGravar.PerformClick()
                                Next
                            End Sub
                ' Salary, 10% commission on 3.600 of sales, a cash voucher.
                lanca(nome, {({"Crédito", "Salário", "1800", "0"}), ({"Crédito", "Comissão", "3600", "10"}), ({"Débito", "Vale Dinheiro", "350", "0"})})
                Assert.Equal(FormatCurrency(1810, 2), f.lblReceber.Text)
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnRela.PerformClick())
                Assert.Contains("TOTAL..R$ 1.810,00", File.ReadAllText(Path.Combine(Ambiente.Login.wLocalImp.Replace("\", "/"), "Texto.txt")))
                ' The second employee has no debit: his salary still counts in the gross.
                lanca(nome & " B", {({"Crédito", "Salário", "1000", "0"})})
                Dim inicio = Now.AddSeconds(-1)
                ApoioTelas.Dialogos(Sub() f.btnFolha.PerformClick(), DialogResult.Yes, New Action(Of Form)(Sub(c) c.DialogResult = DialogResult.OK))
                Assert.Matches("TOTAL BRUTO -> +R\$ 3\.160,00 +/ +TOTAL LIQUIDO: +R\$ 2\.810,00", CupomTests.Impresso(inicio, "TOTAL BRUTO"))
            End Using
        Finally
            ApoioTelas.Executa("delete from ContasFun where codigo in (select cod_fun from Funcionario where Nome in (@p0, @p1)); delete from Funcionario where Nome in (@p0, @p1)", nome, nome & " B")
        End Try
    End Sub

    ' Amounts in words on contracts and receipts: cents that round up carry to the reais, and an exact
    ' number of millions reads as such, in Funcionarios (contracts) and ContasR (receipts).
    <Fact>
    Public Sub ValorPorExtenso()
        Using f As New SYREVEL.Funcionarios, r As New SYREVEL.ContasR
            Assert.Equal("Onze Reais", f.NumeroToExtenso(10.999D).Trim())
            Assert.Equal("Vinte e Um centavos", f.NumeroToExtenso(0.21D).Trim())
            Assert.Equal("Dois Milhões Reais", f.NumeroToExtenso(2000000D).Trim())
            Assert.Equal("Dois Milhões Reais", r.NumeroToExtenso(2000000D).Trim())
        End Using
    End Sub
End Class

' Ferias: the vacation of the employee viewed in Funcionarios, from the last months' salary entries.
Public Class FeriasTests
    <Fact>
    Public Sub CalculaAsFeriasDeUmSalarioAcimaDeMil()
        Ambiente.Prepara()
        Dim nome = "FERIAS " & (Now.Ticks Mod 100000000)
        If ApoioTelas.Escalar("select count(*) from ValeTransp") = 0 Then ApoioTelas.Executa("insert into ValeTransp (Nome, valor) values ('PADRAO', 4)")
        Dim fu = SYREVEL.My.MyProject.Forms.Funcionarios
        fu.Show()
        fu.btnNovo.PerformClick()
        fu.txtNome.Text = nome
        fu.txtSalario.Text = "2.500,00"
        fu.btnGravar.PerformClick()
        Dim cod As Integer = ApoioTelas.Escalar("select max(cod_fun) from Funcionario where Nome = @p0", nome)
        ApoioTelas.Executa("insert into ContasFun (data, codigo, valor, descricao, controle, tipo) values (@p1, @p0, 2500, 'SALÁRIO', 'P', 'C')", cod, New Date(Today.Year, Today.Month, 1).AddDays(-5))
        Try
            fu.txtNomes.Text = nome
            Apoio.Duplo(fu.dgv)
            fu.btnFerias.PerformClick()
            Dim fe = SYREVEL.My.MyProject.Forms.Ferias
            Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub() fe.btnCalcular.PerformClick()))
            ' 2.500/12 plus a third of it, with no sales nor discounts.
            Assert.Equal(FormatCurrency(277.77, 2), fe.lblValor.Text)
            fe.Close()
        Finally
            fu.Close()
            ApoioTelas.Executa("delete from ContasFun where codigo = @p0; delete from Funcionario where cod_fun = @p0", cod)
        End Try
    End Sub
End Class
