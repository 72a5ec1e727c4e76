' ContasP: payables by supplier, in ContasR's shape (new bill, edit, pay with the remainder left
' open, delete), paying out of a bank (FolhaCaixa debit, bank balance down).
Public Class ContasPTests
    ''' <summary>
    ''' The remainder keeps at most eight digits of the ticks, still making the name differ between
    ''' runs.
    ''' </summary>
    Private razao As String = "FORN CP " & (Now.Ticks Mod 100000000)
    ''' <summary>
    ''' Abre sets these, and Limpa and Contas use them, so Abre must run first.
    ''' </summary>
    Private fornec, banco As Integer

    Private Function Abre() As SYREVEL.ContasP
        Ambiente.Prepara()
        ' The insert and select run in one batch, returning the new supplier's code.
        fornec = ApoioTelas.Escalar("insert into Fornecedor (razao, nomefantasia) values (@p0, @p0); select max(cod_for) from Fornecedor where razao = @p0", razao)
        ' The bank starts at 1000, which the payment test expects to fall to 940.
        banco = ApoioTelas.Escalar("insert into Bancos (banco, conta, saldo) values (@p0, '77', 1000); select max(codigo) from Bancos where banco = @p0", razao)
        Dim f As New SYREVEL.ContasP
        f.Show()
        ' The tests then rely on this supplier being dgvFornec's current row when they
        ' double-click it.
        f.txtNome.Text = razao
        Return f
    End Function

    Private Sub Limpa()
        ApoioTelas.Executa("delete from ContasP where codigo = @p0; delete from Fornecedor where cod_for = @p0; delete from FolhaCaixa where banco = @p1; delete from Bancos where codigo = @p1", fornec, banco)
    End Sub

    Private Shared Sub Duplo(ByVal g As DataGridView)
        ' OnDoubleClick is protected, so it is invoked through reflection to raise the grid's
        ' DoubleClick.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Creates a bill with document 321 for the current supplier. Saving must show no message.
    ''' </summary>
    Private Sub NovaConta(ByVal f As SYREVEL.ContasP, ByVal valor As String)
        Duplo(f.dgvFornec)
        f.txtDocumento.Text = "321"
        f.txtDescricao.Text = razao
        f.txtValor.Text = valor
        Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
    End Sub

    Private Function Contas() As DataTable
        Dim t As New DataTable
        Using cn As New SqlClient.SqlConnection(Ambiente.Login.wcxbanco)
            ' Sorting controle descending puts "P" before "A", so a paid row comes first and an
            ' open row second.
            Dim da As New SqlClient.SqlDataAdapter("select controle, valor, valorpgto from ContasP where codigo = @p0 order by controle desc", cn)
            da.SelectCommand.Parameters.AddWithValue("@p0", fornec)
            da.Fill(t)
        End Using
        Return t
    End Function

    <Fact>
    Public Sub PagamentoParcialDeixaORestoEmAberto()
        Dim f = Abre()
        Try
            NovaConta(f, "100,00")
            Assert.Equal(1, f.dgvCp.Rows.Count)
            Assert.Equal(100D, CDec(f.dgvCp.Rows(0).Cells("Valor").Value))
            Assert.Equal(razao, f.dgvCp.Rows(0).Cells("razao").Value)

            Duplo(f.dgvCp)
            f.btnPagar.PerformClick()
            ' Bank entries begin with the code followed by two spaces, which picks out this test's
            ' bank.
            f.cmbBanco.SelectedItem = f.cmbBanco.Items.Cast(Of String).First(Function(x) x.StartsWith(banco & "  "))
            f.txtValPago.Text = "60,00"
            ' Only 60 of the 100 is paid. Answering Yes to the question about the difference
            ' leaves it open.
            Assert.Equal({"A Diferença ficará em aberto? " & razao}, ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnGravar.PerformClick()))

            Dim t = Contas()
            Assert.Equal(2, t.Rows.Count)
            ' Text values are trimmed so padding in stored strings doesn't matter. The bill
            ' becomes paid: value 100, paid 60.
            Assert.Equal({"P", 100D, 60D}, t.Rows(0).ItemArray.Select(Function(x) If(TypeOf x Is String, Trim(x), x)).ToArray())
            ' A new open bill holds the remainder: 100 − 60 = 40, nothing paid.
            Assert.Equal({"A", 40D, 0D}, t.Rows(1).ItemArray.Select(Function(x) If(TypeOf x Is String, Trim(x), x)).ToArray())
            ' 1000 − 60 = 940, with the same 60 entered as a FolhaCaixa debit.
            Assert.Equal(940D, CDec(ApoioTelas.Escalar("select saldo from Bancos where codigo = @p0", banco)))
            Assert.Equal(60D, CDec(ApoioTelas.Escalar("select sum(debito) from FolhaCaixa where banco = @p0", banco)))
            ' The open list now holds only the remainder; the paid list holds the bill.
            Assert.Equal(40D, CDec(f.dgvCp.Rows.Cast(Of DataGridViewRow).Single().Cells("Valor").Value))
            ' Checking ChkBaixada switches the grid to paid bills, where Recebido shows the 60.
            f.ChkBaixada.Checked = True
            Assert.Equal(60D, CDec(f.dgvCp.Rows.Cast(Of DataGridViewRow).Single().Cells("Recebido").Value))
        Finally
            ' The form is disposed before its rows are deleted.
            f.Dispose()
            Limpa()
        End Try
    End Sub

    <Fact>
    Public Sub AlteraEExcluiConta()
        Dim f = Abre()
        Try
            NovaConta(f, "50,00")
            Duplo(f.dgvCp)
            ' Only value and document type change. With no payment made, the bank balance stays at
            ' 1000.
            f.btnAlterar.PerformClick()
            f.txtValor.Text = "75,50"
            f.cmbTipoDoc.Text = "Boleto"
            Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
            Assert.Equal(75.5D, CDec(f.dgvCp.Rows(0).Cells("Valor").Value))
            Assert.Equal("Boleto", Trim(f.dgvCp.Rows(0).Cells("Tipo").Value))
            Assert.Equal(1000D, CDec(ApoioTelas.Escalar("select saldo from Bancos where codigo = @p0", banco)))

            ' Deleting is confirmed with Yes. The last message reports success, and RegOcorrencia
            ' records document 321's deletion.
            Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
            Assert.Equal("Registro excluído com sucesso", msgs.Last())
            Assert.Equal(0, Contas().Rows.Count)
            Assert.Equal(0, f.dgvCp.Rows.Count)
            Assert.Equal(1, CInt(ApoioTelas.Escalar("select count(*) from RegOcorrencia where Ocorrencia = @p0", "Contas a Pagar Doc.: 321 foi Excluido")))
        Finally
            f.Dispose()
            Limpa()
            ' Limpa does not touch RegOcorrencia, so the log row is deleted here.
            ApoioTelas.Executa("delete from RegOcorrencia where Ocorrencia = @p0", "Contas a Pagar Doc.: 321 foi Excluido")
        End Try
    End Sub

    <Fact>
    Public Sub ContaSemDescricaoAvisaENaoGrava()
        Dim f = Abre()
        Try
            ' Without a description, saving warns and writes no bill.
            Duplo(f.dgvFornec)
            f.txtValor.Text = "10,00"
            Assert.Equal({"Digite uma Descricao"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
            Assert.Equal(0, Contas().Rows.Count)
        Finally
            f.Dispose()
            Limpa()
        End Try
    End Sub

    <Fact>
    Public Sub PagamentoSemBancoAvisaENaoPaga()
        Dim f = Abre()
        Try
            NovaConta(f, "30,00")
            Duplo(f.dgvCp)
            f.btnPagar.PerformClick()
            ' Clearing the bank choice makes saving warn, and the bill stays open ("A").
            f.cmbBanco.SelectedIndex = -1
            f.txtValPago.Text = "30,00"
            Assert.Equal({"Selecione o Banco do Pagamento"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
            Assert.Equal("A", Trim(Contas().Rows(0)("controle")))
        Finally
            f.Dispose()
            Limpa()
        End Try
    End Sub
End Class
