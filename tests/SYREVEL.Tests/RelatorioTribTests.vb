' The accountant's tax report by CFOP (RelatorioTrib) and the shop floor's price checker (PesqProd).
Public Class RelatorioTribTests
    <Fact>
    Public Sub RelatorioDoDiaVaiParaOContador()
        ' Creates an order worth 65. The update stamps it with today's date and a CFe key built
        ' from its number padded to 44 characters, so number 12 gives "CFe" followed by 42 zeros
        ' and "12".
        PedidoFiscal.Configura()
        Dim num = PedidoFiscal.Novo(65)
        ApoioTelas.Executa("update Pedido set CFe = @p1, DtCFe = @p2 where numpedido = @p0", CInt(num), "CFe" & num.PadLeft(44, "0"c), Now)
        Dim contador = "contador" & num & "@localhost"
        Using f As New SYREVEL.RelatorioTrib
            f.Show()
            f.btnBuscar.PerformClick()
            Dim linha = f.dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("NumPedido").Value) = num)
            Assert.Equal("5102", linha.Cells("CFOP").Value)
            Assert.Equal(65D, CDec(linha.Cells("Total").Value))
            ' Valor must be shown with the C2 currency format.
            Assert.Equal("C2", f.dgv.Columns("Valor").DefaultCellStyle.Format)
            Dim msgs As List(Of String) = Nothing
            ' Responde answers with OK, and the only box must be the sent confirmation.
            ApoioTelas.Informa(contador, Sub() msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnEnviar.PerformClick()))
            Assert.Equal({"Mensagem Enviada"}, msgs)
        End Using
        Dim m = PedidoFiscal.Mensagem(contador)
        Assert.Contains("To: ""Contabilidade"" <" & contador & ">", m)
        ' The attachment name repeats the month and adds the year: in month 3 it starts with 3_3_.
        Assert.Contains("name=" & Now.Month & "_" & Now.Month & "_" & Now.Year & "-RTr.html", m)
    End Sub

    <Fact>
    Public Sub PesqProdMostraPrecoEDescricaoPeloCodigoDeBarras()
        PedidoFiscal.Configura()
        PedidoFiscal.Novo(0)
        Using f As New SYREVEL.PesqProd
            f.Show()
            f.txtBarras.Text = "7891234567895"
            ' OnKeyPress is protected, so reflection feeds an Enter key to txtBarras. Afterwards
            ' the box must be cleared.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtBarras, {New KeyPressEventArgs(ControlChars.Cr)})
            Assert.Equal("CIMENTO CP II 50KG", f.lblDescricao.Text.Trim())
            Assert.Equal(FormatCurrency(32.5, 2), f.lblValor.Text)
            Assert.Equal("", f.txtBarras.Text)
        End Using
    End Sub
End Class
