' Fornecedor: suppliers, with their open payables paid from a bank (a partial payment leaves the rest open).
Public Class FornecedorTests
    <Fact>
    Public Sub CadastraPagaParcialEExclui()
        Ambiente.Prepara()
        ' Ticks make the name new on each run. The bank below takes the same name.
        Dim razao = "FORN " & (Now.Ticks Mod 100000000)
        ' The bank is named after the supplier so the select finds its code. It starts with a
        ' balance of 1000.
        Dim banco As Integer = ApoioTelas.Escalar("insert into Bancos (banco, conta, saldo) values (@p0, '77', 1000); select max(codigo) from Bancos where banco = @p0", razao)
        Using f As New SYREVEL.Fornecedor
            f.Show()
            f.btnNovo.PerformClick()
            f.txtNome.Text = razao
            f.txtNomeFant.Text = razao
            f.btnGravar.PerformClick()
            Dim cod As Integer = ApoioTelas.Escalar("select max(cod_for) from Fornecedor where razao = @p0", razao)
            Try
                ' This adds an open payable (controle A) of 100 for the new supplier.
                ApoioTelas.Executa("insert into ContasP (data, codigo, valor, descricao, controle, valorpgto, documento) values (getdate(), @p0, 100, 'NF 1', 'A', 0, '321')", cod)
                f.txtNomes.Text = razao
                Apoio.Clique(f.dgv)
                Assert.Equal(cod, CInt(f.dgv.CurrentRow.Cells("codigo").Value))
                Apoio.Clique(f.dgvContasP)
                f.btnPgtoCta.PerformClick()
                ' The combo's items start with the bank's code followed by two spaces.
                f.cmbBanco.SelectedItem = f.cmbBanco.Items.Cast(Of String).First(Function(x) x.StartsWith(banco & "  "))
                f.txtValPgto.Text = "60"
                ' Paying 60 of the 100 asks whether the difference stays open, and answering Yes
                ' leaves 40 open.
                Assert.Equal({"A Diferença ficará em aberto? " & f.dgvContasP.CurrentRow.Cells(2).Value}, ApoioTelas.Responde(DialogResult.Yes, Sub() f.Button1.PerformClick()))
                ' The 100 splits into a paid row of 60 (controle P) and an open row of 40. The
                ' bank's cash sheet gets a debit of 60, and the grid shows the 40.
                Assert.Equal(60D, CDec(ApoioTelas.Escalar("select valorpgto from ContasP where codigo = @p0 and controle = 'P'", cod)))
                Assert.Equal(40D, CDec(ApoioTelas.Escalar("select valor from ContasP where codigo = @p0 and controle = 'A'", cod)))
                Assert.Equal(60D, CDec(ApoioTelas.Escalar("select sum(debito) from FolhaCaixa where banco = @p0", banco)))
                Assert.Equal(40D, CDec(f.dgvContasP.Rows(0).Cells("valor").Value))

                Apoio.Duplo(f.dgv)
                Assert.Equal(cod.ToString, f.TextBox3.Text)
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal(0, ApoioTelas.Escalar("select count(*) from Fornecedor where cod_for = @p0", cod))
            Finally
                ' This runs even if an assertion fails, removing every row the test made in the
                ' four tables.
                ApoioTelas.Executa("delete from ContasP where codigo = @p0; delete from Fornecedor where cod_for = @p0; delete from FolhaCaixa where banco = @p1; delete from Bancos where codigo = @p1", cod, banco)
            End Try
        End Using
    End Sub
End Class
