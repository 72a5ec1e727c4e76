' LerNFe: a supplier's NF-e XML read into the grid, its items checked by EAN against the register, the stock
' entered (known EAN adds to stock, unknown one becomes a new product) and the reading printed (impre.bat).
Public Class LerNFeTests
    <Fact>
    Public Sub LeValidaDaEntradaEImprime()
        Ambiente.Prepara()
        ' t is below 100000000, so 7890000000000 + t and 7891000000000 + t both stay 13 digits.
        ' The first is for the registered product, the second for a product the note creates.
        Dim t = Now.Ticks Mod 100000000
        Dim conhecido = CStr(7890000000000L + t), novo = CStr(7891000000000L + t)
        Dim arquivo = Path.Combine(Path.GetTempPath(), "nfe" & t & ".xml")
        ' Item 1 carries the known EAN with a leading zero and no CEST. Item 2 carries the new EAN
        ' and a CEST.
        Dim nfe = <nfeProc xmlns="http://www.portalfiscal.inf.br/nfe" versao="4.00"><NFe><infNFe versao="4.00">
                      <ide><mod>55</mod><serie>1</serie><nNF>4567</nNF></ide>
                      <emit><CNPJ>12345678000190</CNPJ><xNome>DISTRIBUIDORA CIMENTO FORTE LTDA</xNome><enderEmit><xLgr>RUA DAS INDUSTRIAS</xLgr></enderEmit></emit>
                      <det nItem="1"><prod><cProd>ARG20</cProd><cEAN><%= "0" & conhecido %></cEAN><xProd>ARGAMASSA <%= t %></xProd><NCM>32149000</NCM><CFOP>5102</CFOP><uCom>SC</uCom><qCom>5.0000</qCom><vUnCom>18.9000</vUnCom><vProd>94.50</vProd></prod></det>
                      <det nItem="2"><prod><cProd>CIM50</cProd><cEAN><%= novo %></cEAN><xProd>CIMENTO <%= t %></xProd><NCM>25232910</NCM><CEST>0500100</CEST><CFOP>5102</CFOP><uCom>SC</uCom><qCom>10.0000</qCom><vUnCom>32.5000</vUnCom><vProd>325.00</vProd></prod></det>
                  </infNFe></NFe></nfeProc>
        nfe.Save(arquivo)
        ' The registered product starts with qtd 3 and its barcode without the leading zero, so
        ' the match below must ignore that zero.
        Dim cod As Integer = ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, custo, margem, venda, cod_gru, estatus, atacado) values (@p0, 'RN', @p1, 'SC', 3, 0, 15, 40, 21, 1, 'A', 0); select max(codigo) from Produtos where codbarras = @p1", "ARGAMASSA " & t, conhecido)
        ' Papel.txt in the run folder is where the print is expected to land. Only the text added
        ' by this test is read from it.
        Dim papel = Path.Combine(Application.StartupPath, "Papel.txt")
        Try
            Using f As New SYREVEL.LerNFe
                f.Show()
                f.txtArquivo.Text = arquivo
                f.btnLer.PerformClick()
                Assert.Equal({"4567", "12345678000190"}, {f.txtNumNF.Text, f.txtCNPJ.Text})
                ' Item 1 has no CEST, and column 4 is expected to show it as seven zeros.
                Assert.Equal("0000000", f.dgvItens.Rows(0).Cells(4).Value)

                Assert.Equal({"Foram verificados 1 Produtos  Novos e 1 Produtos para Atualizar que poderão ser atualizados"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnValidar.PerformClick()))
                ' Column 10 marks the first item "A" (known EAN, to update) and the second "N"
                ' (new), matching the two counts in the message.
                Assert.Equal({"A", "N"}, {f.dgvItens.Rows(0).Cells(10).Value, f.dgvItens.Rows(1).Cells(10).Value})

                Assert.Equal({"Foram Incluídos 1 Produtos  Novos e 1 Produtos foram Atualizados"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnConfirmar.PerformClick()))
                ' Confirming adds the note's 5 units to the stock of 3: 3 + 5 = 8.
                Assert.Equal(8D, CDec(ApoioTelas.Escalar("select qtd from Produtos where codigo = @p0", cod)))
                ' The new product enters with the note's 10 units. The expected price 42.25 equals
                ' the unit cost 32.50 × 1.3.
                Assert.Equal({10D, 42.25D}, {CDec(ApoioTelas.Escalar("select qtd from Produtos where codbarras = @p0", novo)), CDec(ApoioTelas.Escalar("select venda from Produtos where codbarras = @p0", novo))})

                ' The file length before printing is kept, so only what this print adds is
                ' checked.
                Dim antes = If(File.Exists(papel), File.ReadAllText(papel).Length, 0)
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnImprimir.PerformClick())
                ' The sheet may be written after the click returns, so the loop polls every 100 ms
                ' for up to 5 seconds until the file grows.
                Dim fim = Now.AddSeconds(5)
                While Now < fim AndAlso Not (File.Exists(papel) AndAlso File.ReadAllText(papel).Length > antes)
                    Threading.Thread.Sleep(100)
                End While
                Dim folha = File.ReadAllText(papel).Substring(antes)
                Assert.Contains("Cod.: CIM50 - Cod. EAN: " & novo, folha)
                ' Only the new item is expected on the sheet, not the updated one.
                Assert.DoesNotContain("ARG20", folha)
            End Using
        Finally
            File.Delete(arquivo)
            ' Both products go by barcode: the registered one and the one Confirmar created.
            ApoioTelas.Executa("delete from Produtos where codbarras in (@p0, @p1)", conhecido, novo)
        End Try
    End Sub
    ' An item "SEM GTIN" becomes a new product: the products registered without a barcode keep their stock.
    <Fact>
    Public Sub ItemSemGtinEntraComoProdutoNovo()
        Ambiente.Prepara()
        Dim t = Now.Ticks Mod 100000000
        Dim arquivo = Path.Combine(Path.GetTempPath(), "nfe" & t & ".xml")
        Dim nfe = <nfeProc xmlns="http://www.portalfiscal.inf.br/nfe" versao="4.00"><NFe><infNFe versao="4.00">
                      <ide><mod>55</mod><serie>1</serie><nNF>4568</nNF></ide>
                      <emit><CNPJ>12345678000190</CNPJ><xNome>DISTRIBUIDORA CIMENTO FORTE LTDA</xNome><enderEmit><xLgr>RUA DAS INDUSTRIAS</xLgr></enderEmit></emit>
                      <det nItem="1"><prod><cProd>AREIA</cProd><cEAN>SEM GTIN</cEAN><xProd>AREIA <%= t %></xProd><NCM>25051000</NCM><CFOP>5102</CFOP><uCom>M3</uCom><qCom>4.0000</qCom><vUnCom>90.0000</vUnCom><vProd>360.00</vProd></prod></det>
                  </infNFe></NFe></nfeProc>
        nfe.Save(arquivo)
        ' A registered product with an empty barcode and qtd 1. If "SEM GTIN" were matched against
        ' empty barcodes, this stock would change.
        Dim cod As Integer = ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, custo, margem, venda, cod_gru, estatus, atacado) values (@p0, 'RN', '', 'UN', 1, 0, 15, 40, 21, 1, 'A', 0); select max(codigo) from Produtos where descricao = @p0", "SEM BARRAS " & t)
        Try
            Using f As New SYREVEL.LerNFe
                f.Show()
                f.txtArquivo.Text = arquivo
                f.btnLer.PerformClick()
                ApoioTelas.Responde(DialogResult.OK, Sub() f.btnValidar.PerformClick())
                ApoioTelas.Responde(DialogResult.OK, Sub() f.btnConfirmar.PerformClick())
            End Using
            ' The product without a barcode keeps its 1.
            Assert.Equal(1D, CDec(ApoioTelas.Escalar("select qtd from Produtos where codigo = @p0", cod)))
            ' The item is found as a new product by its description, holding the note's 4 units.
            Assert.Equal(4D, CDec(ApoioTelas.Escalar("select qtd from Produtos where descricao = @p0", "AREIA " & t)))
        Finally
            File.Delete(arquivo)
            ApoioTelas.Executa("delete from Produtos where descricao in (@p0, @p1)", "SEM BARRAS " & t, "AREIA " & t)
        End Try
    End Sub
End Class
