' MapaFinance: the year's monthly totals of purchases, open payables, sales, paid payables and credits.
Public Class MapaFinanceTests
    ''' <summary>
    ''' Reads columns 1 to 5 of a grid row as decimals: purchases, open payables, sales, paid
    ''' payables and credits. Row 1 is February, row 2 March and row 12 the year total.
    ''' </summary>
    Private Function Linha(ByVal f As SYREVEL.MapaFinance, ByVal indice As Integer) As Decimal()
        Return Enumerable.Range(1, 5).Select(Function(c) CDec(f.dgv.Rows(indice).Cells(c).Value)).ToArray()
    End Function

    <Fact>
    Public Sub SomaOsLancamentosNoMesCerto()
        Ambiente.Prepara()
        Dim marca = "MAPA " & Now.Ticks
        Using f As New SYREVEL.MapaFinance
            ' Showing the form and the first search must raise no message box.
            Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub()
                                                                 f.Show()
                                                                 f.txtAno.Text = "2037"
                                                                 f.btnPesquisar.PerformClick()
                                                             End Sub))
            ' The baseline rows are taken before inserting, so the checks compare differences and
            ' hold whatever data 2037 already has.
            Dim fev = Linha(f, 1), mar = Linha(f, 2), tot = Linha(f, 12)

            ' marca tags each Compra, ContasP and Caixa row, so the Finally removes exactly these.
            ApoioTelas.Executa("insert into Compra (data, valor, observacao) values (@p1, 100, @p0)", marca, New Date(2037, 3, 10))
            ApoioTelas.Executa("insert into ContasP (data, valor, controle, datapgto, valorpgto, descricao) values (@p1, 40, 'A', @p1, 0, @p0)", marca, New Date(2037, 3, 15))
            ' paid in March a bill that fell due in February: it counts where it was paid
            ApoioTelas.Executa("insert into ContasP (data, valor, controle, datapgto, valorpgto, descricao) values (@p1, 25, 'P', @p2, 25, @p0)", marca, New Date(2037, 2, 28), New Date(2037, 3, 20))
            ' a sale enters the month; a cash withdrawal does not
            ApoioTelas.Executa("insert into Caixa (dataoper, valor, valorsaida, controle, descricao) values (@p1, 70, 0, 'P', @p0), (@p1, 9, 9, 'P', @p0)", marca, New Date(2037, 3, 5))
            ' documento -2037 tags the credit row for the cleanup.
            ApoioTelas.Executa("insert into Creditos (datacred, valor, documento) values (@p0, 30, -2037)", New Date(2037, 3, 12))
            Try
                Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub() f.btnPesquisar.PerformClick()))
                ' March gains 100 in purchases, 40 open, 70 in sales, 25 paid and 30 in credits.
                ' The 9 with valorsaida 9 adds nothing.
                Assert.Equal({100D, 40D, 70D, 25D, 30D}, Linha(f, 2).Zip(mar, Function(a, b) a - b).ToArray())
                ' February stays as it was, though the paid bill fell due then.
                Assert.Equal(fev, Linha(f, 1))
                Assert.Equal({100D, 40D, 70D, 25D, 30D}, Linha(f, 12).Zip(tot, Function(a, b) a - b).ToArray())
                Assert.Equal("TOTAL 2037", f.dgv.Rows(12).Cells(0).Value)
            Finally
                ApoioTelas.Executa("delete from Compra where observacao = @p0; delete from ContasP where descricao = @p0; delete from Caixa where descricao = @p0; delete from Creditos where documento = -2037", marca)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AnoInvalidoAvisaEMantemOMapa()
        Ambiente.Prepara()
        Using f As New SYREVEL.MapaFinance
            Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub() f.Show()))
            ' "37" has two digits, so the search is refused.
            f.txtAno.Text = "37"
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnPesquisar.PerformClick())
            Assert.Equal({"Informe o ano com 4 dígitos"}, msgs)
            ' The grid still holds the current year's map loaded when the form was shown.
            Assert.Equal("TOTAL " & Now.Year, f.dgv.Rows(12).Cells(0).Value)
        End Using
    End Sub
End Class
