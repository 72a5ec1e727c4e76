' Grupos, CadNCM and Reajuste: product groups, the NCM tax table and the general margin raise.
Public Class GruposTests
    <Fact>
    Public Sub IncluiMostraProdutosAlteraEExclui()
        Ambiente.Prepara()
        ' The tick remainder keeps the name short ("GRU " plus at most 8 digits). It also makes a
        ' clash with groups left by earlier runs unlikely.
        Dim nome = "GRU " & (Now.Ticks Mod 100000000)
        Using f As New SYREVEL.Grupos
            f.Show()
            f.btnNovo.PerformClick()
            f.txtNome.Text = nome
            f.txtDescricao.Text = "TESTE"
            f.btnGravar.PerformClick()
            ' Gravar stores the group, and its code is read back by the unique name. Every later
            ' query and the cleanup key on that code.
            Dim cod As Integer = ApoioTelas.Escalar("select max(cod_gru) from GrupoPro where grupo = @p0", nome)
            ' A product is placed in the group directly in the table, so the form's product grid
            ' has a row. Its qtd 3 and locacao 1 are traced below.
            ApoioTelas.Executa("insert into Produtos (descricao, referencia, qtd, locacao, custo, venda, atacado, cod_gru, estatus, unidade, margem) values (@p0, 'R1', 3, 1, 2, 5, 4, @p1, 'A', 'UN', 0)", "ITEM " & nome, cod)
            Try
                f.btnSair.Focus()
                ' The row is found by its Codigo cell rather than by position, because the grid
                ' also lists groups already in the table.
                Dim idx = f.dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Codigo").Value = cod).Index
                Apoio.Clique(f.dgv, idx)
                Assert.Equal(nome, Trim(f.txtNome.Text))
                Assert.Equal("ITEM " & nome, Trim(f.dgv2.Rows(0).Cells("Descricao").Value))
                ' The product stored with qtd 3 and locacao 1 is expected to show 4 here, which is
                ' their sum.
                Assert.Equal(4D, CDec(f.dgv2.Rows(0).Cells("Qtd").Value))

                f.btnAlterar.PerformClick()
                f.txtDescricao.Text = "ALTERADO"
                f.btnGravar.PerformClick()
                ' The change is checked in the table, not on screen, so it proves Gravar wrote the
                ' row.
                Assert.Equal("ALTERADO", Trim(ApoioTelas.Escalar("select descricao from GrupoPro where cod_gru = @p0", cod)))

                ' The group's products are deleted first, so the exclusion runs on a group that
                ' has none.
                ApoioTelas.Executa("delete from Produtos where cod_gru = @p0", cod)
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal(0, ApoioTelas.Escalar("select count(*) from GrupoPro where cod_gru = @p0", cod))
            Finally
                ' Runs even after a failed assertion, removing the product and the group by the
                ' same code.
                ApoioTelas.Executa("delete from Produtos where cod_gru = @p0; delete from GrupoPro where cod_gru = @p0", cod)
            End Try
        End Using
    End Sub
End Class

Public Class CadNCMTests
    ' A double click asks for the new Impost1 of the NCM row and stores it.
    <Fact>
    Public Sub AlteraImpost1DoNCM()
        Ambiente.Prepara()
        ' Insert and lookup run in one batch, so the new row's sequence comes back in one call.
        ' The code 99999999 also marks the row for the cleanup.
        Dim seq As Integer = ApoioTelas.Escalar("insert into TabNCM (codigo, descricao, impost1, impost2, atualizacao) values ('99999999', 'NCM TESTE', 10, 5, getdate()); select max(sequencia) from TabNCM where codigo = '99999999'")
        Try
            Using f As New SYREVEL.CadNCM
                f.Show()
                f.cmbPesquisa.Text = "Codigo"
                f.txtDescricao.Text = "99999999"
                Assert.Equal(1, f.dgv.Rows.Count)
                Apoio.Clique(f.dgv)
                ' The value is typed with a decimal comma. The checks below expect it stored and
                ' shown as 12.75.
                ApoioTelas.Informa("12,75", Sub() Apoio.Duplo(f.dgv))
                Assert.Equal(12.75D, CDec(ApoioTelas.Escalar("select impost1 from TabNCM where sequencia = @p0", seq)))
                ' The grid row is checked too, so the form must refresh after the update.
                Assert.Equal(12.75D, CDec(f.dgv.Rows(0).Cells("Impost1").Value))
            End Using
        Finally
            ApoioTelas.Executa("delete from TabNCM where sequencia = @p0", seq)
        End Try
    End Sub
End Class

Public Class ReajusteTests
    ' Enter on the percentage multiplies every margin by (1 + p/100) and recomputes the retail price.
    <Fact>
    Public Sub ReajustaMargensPeloPercentual()
        Ambiente.Prepara()
        ' Every product's margem and venda are saved first, because the raise changes all rows.
        ' The Finally writes them back.
        Dim antes As New DataTable
        Using cn As New SqlClient.SqlConnection(Ambiente.Login.wcxbanco)
            Call New SqlClient.SqlDataAdapter("select codigo, margem, venda from Produtos", cn).Fill(antes)
        End Using
        Dim cod As Integer = ApoioTelas.Escalar("insert into Produtos (descricao, custo, margem, venda, qtd, locacao, atacado) values ('REAJ TESTE', 10, 50, 15, 0, 0, 0); select max(codigo) from Produtos where descricao = 'REAJ TESTE'")
        Try
            Using f As New SYREVEL.Reajuste
                f.Show()
                f.txtQtd.Text = "10"
                ' The KeyPress handler is called directly with a carriage return, as if Enter were
                ' pressed in the field.
                Evento(f, "txtQtd_KeyPress", New KeyPressEventArgs(ControlChars.Cr))
            End Using
            ' With p = 10 the margin goes from 50 to 50 × 1.10 = 55.
            Assert.Equal(55D, CDec(ApoioTelas.Escalar("select margem from Produtos where codigo = @p0", cod)))
            ' The retail price is custo × (1 + margem/100) = 10 × 1.55 = 15.5.
            Assert.Equal(15.5D, CDec(ApoioTelas.Escalar("select venda from Produtos where codigo = @p0", cod)))
        Finally
            ApoioTelas.Executa("delete from Produtos where codigo = @p0", cod)
            ' The test product was deleted just above, since it is not in the snapshot. Each saved
            ' row is then written back by codigo.
            For Each r As DataRow In antes.Rows
                ApoioTelas.Executa("update Produtos set margem = @p1, venda = @p2 where codigo = @p0", r("codigo"), r("margem"), r("venda"))
            Next
        End Try
    End Sub
End Class
