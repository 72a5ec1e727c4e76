' FechaCupom, the cashier's screen (level 6): an order taken, paid and its payments cancelled; a paid order
' issued on the SAT and cancelled there.
Public Class FechaCupomTests
    Private Function Abre() As SYREVEL.FechaCupom
        PedidoFiscal.Configura()
        PedidoFiscal.Forma()
        ' FormaPgto's screen always writes TipoForma; rows other tests insert without it would stop the form list.
        ApoioTelas.Executa("update FormaPgto set tipoforma = '' where tipoforma is null")
        Ambiente.Login.wAcesso = "6"
        ' The fiscal module FechaCupom issues with is Empresa's (Conf): 2 is the SAT.
        ApoioTelas.Executa("update Empresa set modimpressora = '2'")
        Dim f As New SYREVEL.FechaCupom
        ApoioTelas.Responde(DialogResult.OK, Sub() f.Show())
        Return f
    End Function

    <Fact>
    Public Sub CaixaRecebeOPagamentoELiberaAEmissaoECancelaOsPagamentos()
        Dim num = PedidoFiscal.Novo(0)
        Using f = Abre()
            ' Enter on a cleared order field loads nothing.
            PedidoFiscal.Carrega(f, "")
            PedidoFiscal.Carrega(f, num)
            Assert.Equal("65,00", f.lblDesconto.Text)
            f.cmbForma.SelectedIndex = f.cmbForma.Items.Cast(Of String).ToList().FindIndex(Function(x) x.EndsWith("  DINHEIRO CAIXA"))
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cmbForma, {New KeyPressEventArgs(ControlChars.Cr)})
            f.txtValPago.Text = "70"
            Evento(f, "txtValPago_Validating", New ComponentModel.CancelEventArgs)
            Assert.Equal(70D, CDec(ApoioTelas.Escalar("select sum(valor) from Caixa where documento = @p0 and controle = 'P'", CInt(num))))
            Assert.Equal("P", CStr(ApoioTelas.Escalar("select estatus from Pedido where numpedido = @p0", CInt(num))).Trim())
            Assert.True(f.btnEmitir.Enabled)

            Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnPgto.PerformClick())
            Assert.Equal({"Deseja Cancelar os Pagamentos ? " & num, "Pagamentos Cancelados com Sucesso"}, msgs)
            Assert.Equal(0, CInt(ApoioTelas.Escalar("select count(*) from Caixa where documento = @p0 and controle = 'P' and valor <> 0", CInt(num))))
        End Using
    End Sub

    <Fact>
    Public Sub CaixaEmiteOCupomSatECancela()
        Dim num = PedidoFiscal.Novo(70, 5)
        PedidoFiscal.ItemSemNcm(num)
        Using f = Abre()
            Ambiente.Login.wLocalACBr = ""
            PedidoFiscal.Carrega(f, num)
            Assert.True(f.btnEmitir.Enabled)
            Dim antes = PedidoFiscal.Papel().Length
            ApoioTelas.Responde(DialogResult.OK, Sub() f.btnEmitir.PerformClick())
            Dim chave = CStr(ApoioTelas.Escalar("select CFe from Pedido where numpedido = @p0", CInt(num))).Trim()
            Assert.Matches("^CFe35\d{4}1122233300018159\d{22}$", chave)
            Assert.Contains("[CODE128 " & chave.Substring(3) & "]", PedidoFiscal.Papel().Substring(antes))
            Assert.Equal({"0.27", "0.00", "8.74"}, PedidoFiscal.TributoDosItens(chave))
            ' Reprint on the Bematech printer (model 3) of the CF-e file picked; the SAT module hides its button.
            Ambiente.Login.wModeloImpressora = "3"
            Dim reimpressao = PedidoFiscal.Papel().Length
            ' Mono's file dialog starts in the Desktop folder and refuses a name while that folder is missing.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
            ApoioTelas.Atende(Path.Combine(Application.StartupPath, "CFes", chave & ".xml"), DialogResult.OK, Sub() Evento(f, "btnBuscaSAT_Click"))
            Assert.Contains("[CODE128 " & chave.Substring(3) & "]", PedidoFiscal.Papel().Substring(reimpressao))

            PedidoFiscal.Carrega(f, num)
            Assert.Equal(chave, f.txtCupom.Text)
            ' Issued: its payments can't be cancelled nor a second receipt issued.
            Assert.Equal({"Não é possível Cancelar os Pgtos"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnPgto.PerformClick()))
            Assert.Equal({"Este cupom já foi Impresso"}, ApoioTelas.Responde(DialogResult.OK, Sub() Evento(f, "btnEmitir_Click")))
            ' The designer leaves btnCanCupom disabled and nothing enables it: its handler is run directly.
            Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() Evento(f, "btnCanCupom_Click"))
            Assert.Equal("Cupom cancelado com sucesso + conteúdo CF-eSAT cancelado.", msgs(1))
            Assert.Equal("", CStr(ApoioTelas.Escalar("select impresso from Pedido where numpedido = @p0", CInt(num))).Trim())
            Assert.Contains(Directory.GetFiles(Path.Combine(Application.StartupPath, "CFesCancelados"), "CFe*.xml"), Function(a) File.ReadAllText(a).Contains(chave))
            Assert.Contains("CANCELAMENTO", PedidoFiscal.Papel().Substring(antes))
        End Using
    End Sub
End Class
