' Finance screens: cash entries, cash closing, cash sheet, receivables, banks, payment forms,
' future card credits and the audit log, each through the form's own handlers.
Public Class FinancasTests
    ''' <summary>
    ''' The tick suffix keeps this run's bank, forms, client and log text apart from other runs', so
    ''' cleanup matches only these rows.
    ''' </summary>
    Private marca As String = "FIN" & (Now.Ticks Mod 100000000)

    Private Shared Sub Duplo(ByVal g As DataGridView)
        ' OnDoubleClick is protected, so reflection calls it on the grid to raise DoubleClick as a
        ' user would, on whatever row is current.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {EventArgs.Empty})
    End Sub

    ' A bank and a card form on it paying 3% fee in two credits at 30 and 60 days.
    Private Function NovoBancoEForma(ByRef forma As Integer) As Integer
        Ambiente.Prepara()
        ' The bank opens with saldo 1000, the base the credit test's balance grows from.
        Dim banco As Integer = ApoioTelas.Escalar("insert into Bancos (banco, conta, saldo) values (@p0, '1', 1000); select max(codigo) from Bancos where banco = @p0", marca)
        ' taxa 3 and a credito schedule of ten three-character slots of which only 030 and 060 are
        ' filled; the new code goes out through the ByRef forma while the bank's code is returned.
        forma = ApoioTelas.Escalar("insert into FormaPgto (forma, descricao, taxa, credito, banco, estatus, disporc, somafec, tipoforma, datadisp, gercred, opccupom, desconto, aluguel, prazo) values (@p0, @p0, 3, '030/060/   /   /   /   /   /   /   /   ', @p1, 'A', 'S', 'S', 'V', 'N', 'N', '01', 0, 0, ''); select max(codigo) from FormaPgto where forma = @p0", marca, banco)
        Return banco
    End Function

    Private Sub Limpa(ByVal banco As Integer, ByVal forma As Integer)
        ' Credits and cash rows of the form go before the form, and sheet rows before the bank
        ' they name.
        ApoioTelas.Executa("delete from Creditos where formapgt = @p1; delete from Caixa where formapgt = @p1; delete from FormaPgto where codigo = @p1; delete from FolhaCaixa where banco = @p0; delete from Bancos where codigo = @p0", banco, forma)
    End Sub

    Private Sub Venda(ByVal forma As Integer, ByVal dia As Date, ByVal valor As Decimal, ByVal saida As Decimal)
        ' Each sale is a cash row of document 77 carrying marca as descricao, with the money in
        ' and out given by valor and saida.
        ApoioTelas.Executa("insert into Caixa (formapgt, dataoper, valor, valorsaida, documento, controle, usuario, descricao, tiplan, lanc, codigo, troco, horaslanc) values (@p0, @p1, @p2, @p3, 77, 'P', 'teste', @p4, 'P', 'O', 0, 0, '10:00')", forma, dia, valor, saida, marca)
    End Sub

    <Fact>
    Public Sub CaixaCorrigeLancamentoDoDia()
        ' Single below needs the chosen day to hold this one cash row and no other.
        Dim forma As Integer, banco = NovoBancoEForma(forma), dia As New Date(2036, 9, 9)
        Venda(forma, dia, 0, 20)
        ' Written with lanc 'R', the row is shown under the Fornecedores launch once loaded.
        ApoioTelas.Executa("update Caixa set lanc = 'R' where formapgt = @p0", forma)
        Try
            Using f As New SYREVEL.Caixa
                f.Show()
                f.dtpCaixa.Value = dia
                Dim linha = f.dgvCaixa.Rows.Cast(Of DataGridViewRow).Single()
                Assert.Equal(marca, linha.Cells("descricao").Value)
                Duplo(f.dgvCaixa)
                ' A supplier payment shows its launch by name.
                Assert.Equal("Fornecedores", f.cmbLanc.Text)
                f.btnAlterar.PerformClick()
                ' Typed with a decimal comma, 25,50 comes back as 25.5 in the grid's Debito and in
                ' valorsaida.
                f.txtValor.Text = "25,50"
                f.btnGravar.PerformClick()
                Assert.Equal(25.5D, CDec(f.dgvCaixa.Rows(0).Cells("Debito").Value))
            End Using
            Assert.Equal(25.5D, CDec(ApoioTelas.Escalar("select valorsaida from Caixa where formapgt = @p0", forma)))
        Finally
            Limpa(banco, forma)
        End Try
    End Sub

    <Fact>
    Public Sub FolhaCaixaCriaOMes()
        Dim forma As Integer, banco = NovoBancoEForma(forma)
        Try
            Using f As New SYREVEL.FolhaCaixa
                f.Show()
                ' Bank entries begin with their code and a space, which is how the new bank is
                ' found.
                f.cmbBanco.SelectedItem = f.cmbBanco.Items.Cast(Of String).First(Function(x) x.StartsWith(banco & " "))
                ' The sheet covers the current month: a 30-day month gives 31 rows.
                f.btnAtualizar.PerformClick()
                ' The month's sheet: an opening balance plus one row per day of the month.
                Assert.Equal(1 + Date.DaysInMonth(Now.Year, Now.Month), f.dgv.Rows.Count)
                Assert.Equal("SALDO INICIAL", UCase(Trim(f.dgv.Rows(0).Cells("Descricao").Value)))
            End Using
        Finally
            Limpa(banco, forma)
        End Try
    End Sub

    <Fact>
    Public Sub ContasRExclusaoFicaRegistrada()
        Ambiente.Prepara()
        ' The client's cod_cli becomes the bill's codigo, the key the later checks and the cleanup
        ' use.
        Dim cliente As Integer = ApoioTelas.Escalar("insert into Cliente (nome) values (@p0); select max(cod_cli) from Cliente where nome = @p0", marca)
        ' An open bill of 10 on document 4321, the number the deletion log text quotes.
        ApoioTelas.Executa("insert into ContasR (codigo, data, datapgto, valor, valorpgto, controle, descricao, documento, tipodoc, obspgto) values (@p0, @p1, @p1, 10, 0, 'A', @p2, 4321, 'Recibo', '')", cliente, Now.Date, marca)
        Dim ocorrencia = "Contas a Receber Doc.: 4321 foi Excluido"
        Try
            Using f As New SYREVEL.ContasR
                f.Show()
                f.txtNome.Text = marca
                Duplo(f.dgvCr)
                ' An open bill edited and saved twice keeps the amount typed.
                For Each valor In {"12,50", Nothing}
                    f.btnAlterar.PerformClick()
                    If valor IsNot Nothing Then f.txtValor.Text = valor
                    ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
                Next
                Assert.Equal(12.5D, CDec(ApoioTelas.Escalar("select valor from ContasR where codigo = @p0", cliente)))
                ' Double-clicking again reloads the saved bill before Excluir, which must log one
                ' RegOcorrencia row with the document number.
                Duplo(f.dgvCr)
                Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal("Registro excluído com sucesso", msgs.Last())
            End Using
            Assert.Equal(0, CInt(ApoioTelas.Escalar("select count(*) from ContasR where codigo = @p0", cliente)))
            Assert.Equal(1, CInt(ApoioTelas.Escalar("select count(*) from RegOcorrencia where Ocorrencia = @p0", ocorrencia)))
        Finally
            ApoioTelas.Executa("delete from ContasR where codigo = @p0; delete from Cliente where cod_cli = @p0; delete from RegOcorrencia where Ocorrencia = @p1", cliente, ocorrencia)
        End Try
    End Sub

    <Fact>
    Public Sub BancosNovoEExtrato()
        Ambiente.Prepara()
        Try
            Using f As New SYREVEL.Bancos
                f.Show()
                f.btnNovo.PerformClick()
                f.txtBanco.Text = marca
                f.txtConta.Text = "999"
                f.txtSaldo.Text = "150,25"
                f.btnGravar.PerformClick()
                Assert.Equal(150.25D, CDec(ApoioTelas.Escalar("select saldo from Bancos where banco = @p0", marca)))
                f.btnExtrato.PerformClick()
            End Using
            ' Extrato writes its text to Texto.txt in the Login's wLocalImp folder, read after the
            ' form is closed.
            Dim texto = File.ReadAllText(Path.Combine(Ambiente.Login.wLocalImp, "Texto.txt"))
            Assert.Contains("Banco: " & marca, texto)
            Assert.Contains("Saldo: 150,25", texto)
        Finally
            ApoioTelas.Executa("delete from Bancos where banco = @p0", marca)
        End Try
    End Sub

    <Fact>
    Public Sub FormaPgtoNovaEExcluida()
        Dim forma As Integer, banco = NovoBancoEForma(forma)
        Try
            Using f As New SYREVEL.FormaPgto
                f.Show()
                f.btnNovo.PerformClick()
                f.txtForma.Text = marca & "X"
                f.txtTaxa.Text = "2,5"
                f.btnGravar.PerformClick()
                ' 2,5 typed with a comma is stored as 2.5.
                Assert.Equal(2.5D, CDec(ApoioTelas.Escalar("select taxa from FormaPgto where forma = @p0", marca & "X")))
                ' The new form's code is on screen, so Excluir deletes it and no form 0.
                Assert.Equal(CStr(ApoioTelas.Escalar("select codigo from FormaPgto where forma = @p0", marca & "X")), f.txtCodigo.Text)
                f.txtCodigo.Text = ApoioTelas.Escalar("select codigo from FormaPgto where forma = @p0", marca & "X")
                Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal("Registro excluído com sucesso", msgs.Last())
            End Using
            Assert.Equal(0, CInt(ApoioTelas.Escalar("select count(*) from FormaPgto where forma = @p0", marca & "X")))
        Finally
            ' Deleted again by name in case a failure left the new form behind.
            ApoioTelas.Executa("delete from FormaPgto where forma = @p0", marca & "X")
            Limpa(banco, forma)
        End Try
    End Sub

    ' A Tuesday sale of 300 on a 3% card at 030/060 days: two credits of 145.50, on the Thursday 30 days on
    ' and 60 days on, a Saturday moved to the Monday; the bank's balance rises by both.
    <Fact>
    Public Sub LancCreditosGeraNasDatasFuturasEExclui()
        ' Worked numbers: 3% of 300 is 9, leaving 291, split into two credits of 145.50; the
        ' bank's 1000 becomes 1291.
        Dim forma As Integer, banco = NovoBancoEForma(forma), dia As New Date(2036, 11, 11)
        Venda(forma, dia, 300, 0)
        Try
            Using f As New SYREVEL.LancCreditos
                f.Show()
                f.dtpInicio.Value = dia
                f.dtpFinal.Value = dia
                Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnGerar.PerformClick())
                Assert.Equal("Processo Finalizado", msgs.Last())
                ' Both credits appear in dgv2.
                Assert.Equal(2, f.dgv2.Rows.Count)
                Dim t As New DataTable
                ' Credits are read straight from the table, ordered by datacred, to check their
                ' dates and values apart from the grid.
                Using cn As New SqlClient.SqlConnection(Ambiente.Login.wcxbanco)
                    Dim da As New SqlClient.SqlDataAdapter("select datacred, valor from Creditos where formapgt = @p0 order by datacred", cn)
                    da.SelectCommand.Parameters.AddWithValue("@p0", forma)
                    da.Fill(t)
                End Using
                Assert.Equal({New Date(2036, 12, 11), New Date(2037, 1, 12)}, t.Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0))).ToArray())
                Assert.All(t.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(145.5D, CDec(r(1))))
                Assert.Equal(1291D, CDec(ApoioTelas.Escalar("select saldo from Bancos where codigo = @p0", banco)))

                ' A second Gerar over the same period is refused while credits exist for it.
                msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnGerar.PerformClick())
                Assert.Equal({"Ja existem Créditos para este período"}, msgs)
                msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal("Creditos excluídos com sucesso", msgs.Last())
                ' Excluir removes both credits, leaving dgv2 empty.
                Assert.Equal(0, f.dgv2.Rows.Count)
                ' A schedule stored as typed, without the mask's empty slots, gives the same two credits.
                ApoioTelas.Executa("update FormaPgto set credito = '030/060' where codigo = @p0", forma)
                ' Generating again after the exclusion is allowed and yields two rows again.
                Assert.Equal("Processo Finalizado", ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnGerar.PerformClick()).Last())
                Assert.Equal(2, f.dgv2.Rows.Count)
            End Using
        Finally
            Limpa(banco, forma)
        End Try
    End Sub

    ' Picking a payment form shows its brand's credits of the month and their total.
    <Fact>
    Public Sub PrevFinanceiraMostraOsCreditosDaFormaEscolhida()
        Dim forma As Integer, banco = NovoBancoEForma(forma)
        ' A second form on the same bank, whose credits must not mix into the first form's total.
        Dim outra As Integer = ApoioTelas.Escalar("insert into FormaPgto (forma, descricao, estatus, tipoforma, banco) values (@p0, @p0, 'A', 'V', @p1); select max(codigo) from FormaPgto where forma = @p0", marca & "B", banco)
        ' Two credits of the first form, 145.5 and 100, total 245.50; the other form has one of 7;
        ' all are dated today.
        ApoioTelas.Executa("insert into Creditos (formapgt, datacred, valor) values (@p0, @p2, 145.5), (@p0, @p2, 100), (@p1, @p2, 7)", forma, outra, Today)
        Try
            Using f As New SYREVEL.PrevFinanceira
                f.Show()
                ' Each pick, the other form's first, sets Label7 to the form's name and lblTotBan
                ' to its total written with a comma.
                For Each escolha In {(marca & "B", "7,00"), (marca, "245,50")}
                    f.cmbForma.SelectedIndex = f.cmbForma.Items.Cast(Of String).ToList().FindIndex(Function(x) x.EndsWith("  " & escolha.Item1))
                    Assert.Equal(escolha.Item1, Trim(f.Label7.Text))
                    Assert.Equal(escolha.Item2, f.lblTotBan.Text)
                Next
                ' After the last pick, dgv1's first row holds 245.5, both same-day credits of that
                ' form together.
                Assert.Equal(245.5D, CDec(f.dgv1.Rows(0).Cells("Valor").Value))
            End Using
        Finally
            ApoioTelas.Executa("delete from Creditos where formapgt = @p0; delete from FormaPgto where codigo = @p0", outra)
            Limpa(banco, forma)
        End Try
    End Sub

    <Fact>
    Public Sub RegAtivExcMostraOcorrenciasDoPeriodo()
        Ambiente.Prepara()
        ' The log entry's text is marca, so its grid row can be found by it.
        Dim l As New SYREVEL.ClnLogin With {.Usuario = "teste", .Ocorrencia = marca}
        l.GravOcorrencia()
        Try
            Using f As New SYREVEL.RegAtivExc
                f.Show()
                ' The screen's opening period includes the entry just logged.
                Assert.Contains(f.dgv.Rows.Cast(Of DataGridViewRow), Function(r) Trim(r.Cells("Registro").Value) = marca)
                f.dtpDataIni.Value = Now.Date.AddDays(-10)
                ' A period ending five days ago leaves today's entry out.
                f.dtpDataFin.Value = Now.Date.AddDays(-5)
                Assert.DoesNotContain(f.dgv.Rows.Cast(Of DataGridViewRow), Function(r) Trim(r.Cells("Registro").Value) = marca)
            End Using
        Finally
            ApoioTelas.Executa("delete from RegOcorrencia where Ocorrencia = @p0", marca)
        End Try
    End Sub
End Class
