' Produto: the product register (new, search, view, duplicate, delete, CEST from NCM, branch copy).
Public Class ProdutoTests
    Private nome As String = "PROD TESTE " & (Now.Ticks Mod 100000000)

    ''' <summary>
    ''' Makes sure GrupoPro has at least one row, because the direct inserts below take min(cod_gru)
    ''' from it, which is null on an empty table. It then shows the form so PerformClick and the
    ''' grid events work.
    ''' </summary>
    Private Function Abre() As SYREVEL.Produto
        Ambiente.Prepara()
        If ApoioTelas.Escalar("select count(*) from GrupoPro") = 0 Then ApoioTelas.Executa("insert into GrupoPro (grupo, descricao) values ('GERAL', 'GERAL')")
        Dim f As New SYREVEL.Produto
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub CadastraPesquisaDuplicaEExclui()
        Using f = Abre()
            f.btnNovo.PerformClick()
            f.txtDescricao.Text = nome
            f.txtNcm.Text = "25232910"
            ' The CEST button fills txtCest from the NCM already typed, so the NCM has to be set
            ' before the click.
            f.btnCEST.PerformClick()
            Assert.Equal("0500100", f.txtCest.Text)
            f.txtCFOP.Text = "5102"
            ' The price is typed with a decimal comma. After saving, the venda column must read
            ' 12.5.
            f.txtVenda.Text = "12,50"
            f.btnGravar.PerformClick()
            Try
                Assert.Equal(12.5D, CDec(ApoioTelas.Escalar("select venda from Produtos where descricao = @p0", nome)))
                ' Picking the Descricao search mode and then typing the name filters dgv down to
                ' exactly this product.
                f.cmbPesquisa.Text = "Descricao"
                f.txtNome.Text = nome
                Assert.Equal(1, f.dgv.Rows.Count)
                ' Clicking the row loads the product back into the edit fields. The values are
                ' compared after Trim, so padding in the stored text does not matter.
                Apoio.Clique(f.dgv)
                Assert.Equal(nome, Trim(f.txtDescricao.Text))
                Assert.Equal("25232910", Trim(f.txtNcm.Text))

                ' Duplicar followed by Gravar saves a second row with the same description, so the
                ' count goes from 1 to 2.
                f.btnDuplicar.PerformClick()
                f.btnGravar.PerformClick()
                Assert.Equal(2, ApoioTelas.Escalar("select count(*) from Produtos where descricao = @p0", nome))

                ' Typing the name again refreshes the grid with both copies before one of them is
                ' clicked.
                f.txtNome.Text = nome
                Apoio.Clique(f.dgv)
                ' Responde answers the delete confirmation with Yes. Only the selected copy goes,
                ' so 1 of the 2 is left.
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal(1, ApoioTelas.Escalar("select count(*) from Produtos where descricao = @p0", nome))
            Finally
                ' Deleting by description removes every copy left above, even after a failed
                ' assertion.
                ApoioTelas.Executa("delete from Produtos where descricao = @p0", nome)
            End Try
        End Using
    End Sub
    ' The selected product's barcode label goes to the label printer (Etiqueta.bat), its shelf label to the
    ' receipt printer's queue, and the off-line price table (ProdutosOffLine.html) lists it for FrmOffLine.
    <Fact>
    Public Sub EtiquetasETabelaOffLine()
        Using f = Abre()
            ' Builds a fixed prefix plus the tick count mod 1,000,000. For example, a remainder of
            ' 123456 gives 7892000123456.
            Dim barras = CStr(7892000000000L + Now.Ticks Mod 1000000L)
            ' The product goes in through SQL with cost 10, margin 50 and price 15, so the form
            ' only has to find and load it.
            ApoioTelas.Executa("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, custo, margem, venda, atacado, cod_gru, estatus) select @p0, 'RE', @p1, 'UN', 5, 0, 10, 50, 15, 15, min(cod_gru), 'A' from GrupoPro", nome, barras)
            Dim papel = Path.Combine(Application.StartupPath, "Papel.txt")
            Dim tabela = Path.Combine(Application.StartupPath, "ProdutosOffLine.html")
            Try
                f.cmbPesquisa.Text = "Descricao"
                f.txtNome.Text = nome
                Apoio.Clique(f.dgv)
                ' Its empty columns (minimum, margins, taxes) do not stop the load halfway.
                Assert.Equal(15D, CDec(f.txtVenda.Text))
                ' Papel.txt may already hold earlier prints, so its length is saved and only text
                ' after it is checked.
                Dim antes = If(File.Exists(papel), File.ReadAllText(papel).Length, 0)
                f.btnCodBarras.PerformClick()
                ' Printing may finish after the click returns, so the test polls every 100 ms for
                ' up to 5 seconds until the file grows.
                Dim fim = Now.AddSeconds(5)
                While Now < fim AndAlso Not (File.Exists(papel) AndAlso File.ReadAllText(papel).Length > antes)
                    Threading.Thread.Sleep(100)
                End While
                Dim etiqueta = File.ReadAllText(papel).Substring(antes)
                ' The three label lines must carry the barcode, the description and the price as
                ' currency with two decimals.
                Assert.Contains(Chr(2) & "1d4203000100010" & barras, etiqueta)
                Assert.Contains(Chr(2) & "191000200700020" & nome, etiqueta)
                Assert.Contains(Chr(2) & "191200500000140" & FormatCurrency(15, 2), etiqueta)

                f.TabControl1.SelectedTab = f.TabPage4
                ' Responde returns the text of each box it answered. The only one here must be the
                ' confirmation, spelled exactly as shown.
                Assert.Equal({"Deseja Imprimir a Etiueta? "}, ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnEtiqueta.PerformClick()))

                Assert.Equal("Tabela Gerada", ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnOffLine.PerformClick()).Last())
                ' The HTML must hold the description and, on the next line, the unit, indented
                ' exactly as written here.
                Assert.Contains("      <Descricao>" & nome & "</Descricao>" & vbCrLf & "      <Und>UN</Und>", File.ReadAllText(tabela))
            Finally
                File.Delete(tabela)
                ApoioTelas.Executa("delete from Produtos where descricao = @p0", nome)
            End Try
        End Using
    End Sub

    ' Replicar copies the product into the branch's DB_Deposito at Empresa.EndRepli (here the other store's server on this machine)
    ' and then puts the program's connection back on its own database.
    <Fact>
    Public Sub ReplicaNaFilialEVoltaAoBancoProprio()
        Ambiente.Prepara()
        ' The branch endpoint is put in Login before the form opens, and the Finally clears it
        ' again.
        Ambiente.Login.wEmpEndRepli = "127.0.0.2,1433"
        Using f = Abre()
            ' A per-run cod_aux identifies the copied row in the branch catalog, both for the
            ' check and for the cleanup.
            Dim aux = "R" & (Now.Ticks Mod 100000000)
            ApoioTelas.Executa("insert into Produtos (descricao, referencia, codbarras, qtd, locacao, qtdminima, qtdmaxima, custo, venda, atacado, icm, ipi, margem, margemvenda, observacao, cod_gru, estatus, unidade, campo1, campo2, campo3, formacalculo, cod_aux, tproduto, cod_ncm, caprod, indncm, estoqueneg, cfop, cod_cest, contvalidade, valorfixo, densidade) " &
                               "select @p0, 'REF', '', 0, 0, 0, 0, 1, 2, 2, 0, 0, 0, 0, '', min(cod_gru), 'A', 'UN', 0, 0, 0, 'N', @p1, 'P', '25232910', '', 0, 'S', '5102', '0500100', 'N', 'N', 0 from GrupoPro", nome, aux)
            ' The program's own connection string is kept so it can be compared after replication
            ' and restored afterwards.
            Dim proprio = Ambiente.Login.wcxbanco
            Dim filial = "Data Source=" & "127.0.0.2,1433" & ";Initial Catalog=DB_Deposito;user id=sa;pwd=x"
            Try
                f.cmbPesquisa.Text = "Descricao"
                f.txtNome.Text = nome
                Apoio.Clique(f.dgv)
                Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnReplicar.PerformClick())
                Assert.Equal("Deseja replicar o Produto: " & f.txtCodigo.Text, msgs(0))
                ' Only the Database part of the two strings is compared, so after replication
                ' Login must point at the same catalog as before.
                Assert.Equal(New SqlClient.SqlConnection(proprio).Database, New SqlClient.SqlConnection(Ambiente.Login.wcxbanco).Database)
                Using cn As New SqlClient.SqlConnection(filial)
                    Dim cmd As New SqlClient.SqlCommand("select descricao from Produtos where cod_aux = @p0", cn)
                    cmd.Parameters.AddWithValue("@p0", aux)
                    cn.Open()
                    Assert.Equal(nome, Trim(cmd.ExecuteScalar()))
                End Using
            Finally
                ' Login's connection string and endpoint are put back whatever the replication
                ' left in them, and then both copies are deleted.
                Ambiente.Login.wcxbanco = proprio
                Ambiente.Login.wEmpEndRepli = ""
                ApoioTelas.Executa("delete from Produtos where descricao = @p0", nome)
                Using cn As New SqlClient.SqlConnection(filial)
                    Dim cmd As New SqlClient.SqlCommand("delete from Produtos where cod_aux = @p0", cn)
                    cmd.Parameters.AddWithValue("@p0", aux)
                    cn.Open()
                    cmd.ExecuteNonQuery()
                End Using
            End Try
        End Using
    End Sub
End Class
