' Stock screens: products below minimum, manual entries/exits.
Public Class TelaEstMinimoTests
    ' The group's products under their minimum are listed; the marked ones go to the text printer (impre.bat).
    <Fact>
    Public Sub ListaAbaixoDoMinimoEImprimeMarcados()
        Ambiente.Prepara()
        ' The tick suffix, kept under 100000000, makes the group and product names differ from
        ' other runs'.
        Dim nome = "MIN " & (Now.Ticks Mod 100000000)
        ' A fresh group limits the screen's list to this test's two products.
        Dim gru As Integer = ApoioTelas.Escalar("insert into GrupoPro (grupo, descricao) values (@p0, ''); select max(cod_gru) from GrupoPro where grupo = @p0", nome)
        ' The product named nome has qtd 1 against minimum 5; the "OK" one has 9 and must stay off
        ' the list.
        ApoioTelas.Executa("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, qtdminima, cod_gru, estatus, custo, venda, margem, atacado) values (@p0, 'R9', '', 'UN', 1, 1, 5, @p1, 'A', 0, 0, 0, 0), ('OK ' + @p0, 'R9', '', 'UN', 9, 0, 5, @p1, 'A', 0, 0, 0, 0)", nome, gru)
        Dim papel = Path.Combine(Application.StartupPath, "Papel.txt")
        Try
            Using f As New SYREVEL.TelaEstMinimo
                f.Show()
                ' Group entries end with three spaces and the group name; First throws if the
                ' group isn't offered.
                f.cmbGrupo.SelectedItem = f.cmbGrupo.Items.Cast(Of String).First(Function(x) x.EndsWith("   " & nome))
                ' Only the product under its minimum is listed.
                Assert.Equal(1, f.dgv.Rows.Count)
                Assert.Equal(2D, CDec(f.dgv.Rows(0).Cells("Qtd").Value))
                ' Clicking the row marks it for printing.
                Apoio.Clique(f.dgv)
                Dim antes = If(File.Exists(papel), File.ReadAllText(papel).Length, 0)
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.Button1.PerformClick())
                ' The printout may land after the click returns, so Papel.txt is polled every 100
                ' ms for up to 5 seconds.
                Dim fim = Now.AddSeconds(5)
                While Now < fim AndAlso Not (File.Exists(papel) AndAlso File.ReadAllText(papel).Length > antes)
                    Threading.Thread.Sleep(100)
                End While
                ' The printed line joins reference and name.
                Assert.Contains("R9 " & nome, File.ReadAllText(papel).Substring(antes))
            End Using
        Finally
            ' Products go before their group.
            ApoioTelas.Executa("delete from Produtos where cod_gru = @p0; delete from GrupoPro where cod_gru = @p0", gru)
        End Try
    End Sub
End Class

Public Class MovAvulsaTests
    ' An exit takes the quantity out of stock and is listed among the period's manual movements.
    <Fact>
    Public Sub RegistraSaidaEListaNoPeriodo()
        Ambiente.Prepara()
        ' A group is added only when the table is empty, so at least one exists.
        If ApoioTelas.Escalar("select count(*) from GrupoPro") = 0 Then ApoioTelas.Executa("insert into GrupoPro (grupo, descricao) values ('GERAL', 'GERAL')")
        Dim nome = "AVUL " & (Now.Ticks Mod 100000000)
        ' A supplier is added under "FORN " plus the name, removed by razao in the cleanup.
        ApoioTelas.Executa("insert into Fornecedor (razao, nomefantasia) values (@p0, @p0)", "FORN " & nome)
        Dim cod As Integer = ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, venda, densidade, cod_gru, estatus, custo, margem, atacado) values (@p0, 'RA', '', 'UN', 10, 0, 3, 1, 1, 'A', 0, 0, 0); select max(codigo) from Produtos where descricao = @p0", nome)
        Try
            Using f As New SYREVEL.MovAvulsa
                f.Show()
                ' Typing the name looks the product up and shows its code.
                f.txtProduto.Text = nome
                Assert.Equal(cod.ToString, f.lblCodigo.Text)
                f.cmbTipoRegistro.Text = "Saida"
                f.txtQtd.Text = "4"
                f.txtDescricao.Text = "QUEBRA"
                f.txtDocumento.Text = "77"
                f.btnConfirmar.PerformClick()
                ' The exit of 4 takes stock from 10 to 6.
                Assert.Equal(6D, CDec(ApoioTelas.Escalar("select qtd from Produtos where codigo = @p0", cod)))
                Dim linha = f.dgvMovimentacao.Rows.Cast(Of DataGridViewRow).Single(Function(r) Trim(r.Cells("Produto").Value) = nome)
                Assert.Equal(4D, CDec(linha.Cells("Saida").Value))

                ' The period's report goes by mail, listing the movements of the grid.
                Dim antes = Directory.GetFiles("/var/tmp/syrevel/mail", "*.eml")
                ' The replies are the recipient typed and an OK; the mail folder's files listed
                ' before sending go to PedidoFiscal.Nova, whose result must name the -RTr.html
                ' report.
                Assert.Equal({"Mensagem Enviada"}, ApoioTelas.Dialogos(Sub() f.btnEnvEmail.PerformClick(), "contabil@localhost", DialogResult.OK))
                ' The report file is named start month, end month and end year joined by
                ' underscores, plus -RTr.html.
                Assert.Contains(nome, File.ReadAllText(Path.Combine(Application.StartupPath, f.dtpInicio.Value.Month & "_" & f.dtpFinal.Value.Month & "_" & f.dtpFinal.Value.Year & "-RTr.html")))
                Assert.Contains("-RTr.html", PedidoFiscal.Nova(antes))

                ' Sixty-four movements in the period: the report goes on to a second page.
                For i = 1 To 6
                    ' Each pass copies every row of the product, so the one movement doubles six
                    ' times: 2, 4, 8, 16, 32, 64.
                    ApoioTelas.Executa("insert into MovimentaAvulsa select * from MovimentaAvulsa where Codigo = @p0", cod)
                Next
                ' The start date moves back one day before the report is run.
                f.dtpInicio.Value = f.dtpInicio.Value.AddDays(-1)
                ' The report's question is answered No.
                ApoioTelas.Dialogos(Sub() f.btnRelatorio.PerformClick(), DialogResult.No)
                ' More than one page means the 64 rows overflow the first.
                Assert.True(ComprasTests.Paginas(f.PrintPreviewDialog1.Document) > 1)
            End Using
        Finally
            ApoioTelas.Executa("delete from MovimentaAvulsa where Codigo = @p0; delete from Produtos where codigo = @p0; delete from Fornecedor where razao = @p1", cod, "FORN " & nome)
        End Try
    End Sub
End Class

Public Class EstoqueTests
    ' Browse by name, fill CEST from the NCM, edit the quantity in the grid and save it; then a quick
    ' entry by barcode adds to the stock.
    <Fact>
    Public Sub CestPelaNcmGravaGradeEEntradaPorBarras()
        Ambiente.Prepara()
        Dim nome = "EST " & (Now.Ticks Mod 100000000)
        ' Adding ticks mod 1000000 to 7890000000000 keeps a 13-digit code whose last six digits
        ' vary by run.
        Dim barras = CStr(7890000000000L + Now.Ticks Mod 1000000L)
        If ApoioTelas.Escalar("select count(*) from GrupoPro") = 0 Then ApoioTelas.Executa("insert into GrupoPro (grupo, descricao) values ('GERAL', 'GERAL')")
        ' The insert selects from GrupoPro, taking its smallest cod_gru, which is why a group must
        ' exist first; the NCM is set and CEST left empty for btnAtuCest to fill.
        Dim cod As Integer = ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, custo, margem, venda, atacado, cod_ncm, cfop, cod_cest, cod_gru, estatus) select @p0, 'RE', @p1, 'UN', 2, 0, 1, 100, 2, 2, '25232910', '5102', '', min(cod_gru), 'A' from GrupoPro; select max(codigo) from Produtos where descricao = @p0", nome, barras)
        Try
            Using f As New SYREVEL.Estoque
                f.Show()
                ' Typing the name filters the grid to this one product.
                f.txtNome.Text = nome
                Assert.Equal(1, f.dgv.Rows.Count)
                Assert.Equal({"Processo Concluído"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnAtuCest.PerformClick()))
                ' The quantity is edited in the grid and saved by Confirmar; one check then reads
                ' both qtd and cod_cest.
                f.dgv.Rows(0).Cells("qtd").Value = 7
                f.btnConfirmar.PerformClick()
                Assert.Equal({7D, "0500100"}, {CDec(ApoioTelas.Escalar("select qtd from Produtos where codigo = @p0", cod)), Trim(ApoioTelas.Escalar("select cod_cest from Produtos where codigo = @p0", cod))})

                ' Typing the barcode loads the product's code into lblCodigo.
                f.txtBarras.Text = barras
                Assert.Equal(cod.ToString, f.lblCodigo.Text)
                f.txtQtd.Text = "3"
                f.btnConfirma.PerformClick()
                ' The entry of 3 takes stock from 7 to 10.
                Assert.Equal(10D, CDec(ApoioTelas.Escalar("select qtd from Produtos where codigo = @p0", cod)))
            End Using
        Finally
            ApoioTelas.Executa("delete from Produtos where codigo = @p0", cod)
        End Try
    End Sub
End Class
