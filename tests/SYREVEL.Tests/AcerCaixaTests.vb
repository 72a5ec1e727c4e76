' AcerCaixa: adds a cash amount under a payment form on FecCaixa's closing date.
Public Class AcerCaixaTests
    ''' <summary>
    ''' A payment form named per run, e.g. "ACX12345678", so the combo item and the summary row can
    ''' be matched to this test's own data.
    ''' </summary>
    Private marca As String = "ACX" & (Now.Ticks Mod 100000000)
    ' Day equal to month, so the date reads the same as dd/MM and MM/dd.
    Private dia As New Date(2036, 8, 8)

    ''' <summary>
    ''' Inserts the test's payment form, opens FecCaixa on dia (AcerCaixa's date comes from it) and
    ''' returns the new form's codigo, which the Caixa rows and Limpa key on.
    ''' </summary>
    Private Function Prepara() As Integer
        Ambiente.Prepara()
        ApoioTelas.Executa("insert into FormaPgto (forma, descricao, estatus, somafec, disporc, tipoforma, datadisp, gercred, opccupom, taxa, desconto, aluguel, banco, credito, prazo) values (@p0, @p0, 'A', 'S', 'S', 'V', 'N', 'N', '01', 0, 0, 0, 0, '', '')", marca)
        Apoio.AbreFecCaixa(dia)
        Return ApoioTelas.Escalar("select codigo from FormaPgto where forma = @p0", marca)
    End Function

    ''' <summary>
    ''' Deletes the Caixa rows before their payment form.
    ''' </summary>
    Private Sub Limpa(ByVal forma As Integer)
        SYREVEL.My.MyProject.Forms.FecCaixa.Close()
        ApoioTelas.Executa("delete from Caixa where formapgt = @p0; delete from FormaPgto where codigo = @p0", forma)
    End Sub

    <Fact>
    Public Sub ValorEntraNoFechamentoDaData()
        Dim forma = Prepara()
        Try
            Using f As New SYREVEL.AcerCaixa
                f.Show()
                Assert.Equal(dia, f.dtpData.Value.Date)
                ' The combo's item text is the codigo, two spaces and the name, e.g. "57
                ' ACX12345678".
                f.cmbForma.SelectedItem = forma & "  " & marca
                f.txtValor.Text = CStr(12.5)
                ' The OK answer closes the confirmation box, and its text comes back for the
                ' check.
                Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
                Assert.Equal({"Valor Incluído"}, msgs)
            End Using
            Assert.Equal(1, CInt(ApoioTelas.Escalar("select count(*) from Caixa where formapgt = @p0 and codigo = 0 and valor = 12.5 and dataoper = @p1", forma, dia)))
            ' The closing's summary by payment form lists it.
            Dim resumo = Apoio.AbreFecCaixa(dia).dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Descricao").Value) = marca)
            Assert.Equal(12.5D, CDec(resumo.Cells("Valor").Value))
        Finally
            Limpa(forma)
        End Try
    End Sub

    <Fact>
    Public Sub SemFormaDePagamentoNaoGrava()
        Dim forma = Prepara()
        Try
            Using f As New SYREVEL.AcerCaixa
                f.Show()
                f.txtValor.Text = "10"
                Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
                Assert.Equal({"Selecione a Forma de Pagamento"}, msgs)
            End Using
            ' Without a payment form nothing is written, so no adjustment row exists on dia.
            Assert.Equal(0, CInt(ApoioTelas.Escalar("select count(*) from Caixa where dataoper = @p0 and descricao = 'Acerto de Caixa'", dia)))
        Finally
            Limpa(forma)
        End Try
    End Sub
End Class
