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
                Apoio.Duplo(f.dgv)
                Assert.Equal(cod.ToString, f.TextBox3.Text)
                Assert.Equal("VENDEDOR", Trim(f.txtCargo.Text))
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal(0, ApoioTelas.Escalar("select count(*) from Funcionario where cod_fun = @p0", cod))
            Finally
                ApoioTelas.Executa("delete from ContasFun where codigo = @p0; delete from Funcionario where cod_fun = @p0", cod)
            End Try
        End Using
    End Sub
End Class

