' AtuFPgto: changes the payment form and value of the cash entry double-clicked in FecCaixa.
Public Class AtuFPgtoTests
    Private marca As String = "FPT" & (Now.Ticks Mod 100000000)
    ' Day equal to month, so the date reads the same as dd/MM and MM/dd.
    Private dia As New Date(2036, 7, 7)

    ' Two active payment forms and one cash entry of 50 under the first, shown in FecCaixa's dgv6.
    Private Function Prepara(ByRef f1 As Integer, ByRef f2 As Integer) As Integer
        ' Each test calls this first, because it resets the environment and leaves FecCaixa open
        ' on the day with the new entry's row current. AtuFPgto reads that state when it is shown.
        Ambiente.Prepara()
        ApoioTelas.Executa("insert into FormaPgto (forma, descricao, estatus, somafec, disporc, tipoforma, datadisp, gercred, opccupom, taxa, desconto, aluguel, banco, credito, prazo) values (@p0, @p0, 'A', 'S', 'S', 'V', 'N', 'N', '01', 0, 0, 0, 0, '', ''), (@p1, @p1, 'A', 'S', 'S', 'V', 'N', 'N', '01', 0, 0, 0, 0, '', '')", marca & "1", marca & "2")
        ' The codes are assigned by the database, so they are read back by their unique forma
        ' text. They go out ByRef so the test can build the combo item text "code  name", which
        ' uses two spaces.
        f1 = ApoioTelas.Escalar("select codigo from FormaPgto where forma = @p0", marca & "1")
        f2 = ApoioTelas.Escalar("select codigo from FormaPgto where forma = @p0", marca & "2")
        ' Entry of 50 under the first form on dia. Both tests expect this value and form to
        ' survive a rejected save.
        ApoioTelas.Executa("insert into Caixa (dataoper, codigo, descricao, controle, valor, valorsaida, formapgt, documento, usuario, troco) values (@p0, 0, @p1, 'P', 50, 0, @p2, 0, 'teste', 0)", dia, marca, f1)
        ' max(sequencia) takes the row just inserted, since marca makes the description unique to
        ' this test instance.
        Dim seq As Integer = ApoioTelas.Escalar("select max(sequencia) from Caixa where descricao = @p0", marca)
        Dim fc = Apoio.AbreFecCaixa(dia)
        ' Setting CurrentCell on this row is what selects the entry. The assertions on txtSeq,
        ' cmbForma and txtValor check that AtuFPgto shows that row.
        fc.dgv6.CurrentCell = Linha(fc, seq).Cells(0)
        Return seq
    End Function

    Private Function Linha(ByVal fc As SYREVEL.FecCaixa, ByVal seq As Integer) As DataGridViewRow
        ' First throws if no grid row has this Seq. That happens when the entry is missing from
        ' the closing for dia.
        Return fc.dgv6.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("Seq").Value) = seq)
    End Function

    Private Sub Limpa()
        ' FecCaixa is closed before the rows it lists are deleted. The Caixa entry is deleted
        ' before the FormaPgto rows its formapgt column refers to.
        SYREVEL.My.MyProject.Forms.FecCaixa.Close()
        ApoioTelas.Executa("delete from Caixa where descricao = @p0; delete from FormaPgto where forma in (@p1, @p2)", marca, marca & "1", marca & "2")
    End Sub

    <Fact>
    Public Sub TrocaFormaEValorDoLancamento()
        Dim f1, f2 As Integer
        Dim seq = Prepara(f1, f2)
        Try
            Using f As New SYREVEL.AtuFPgto
                f.Show()
                Assert.Equal(CStr(seq), f.txtSeq.Text)
                Assert.Equal(f1 & "  " & marca & "1", f.cmbForma.SelectedItem)
                ' Format uses the current culture, so the expected text matches the form's display
                ' whatever the decimal mark.
                Assert.Equal(Format(50D, "##,##0.00"), f.txtValor.Text)
                f.cmbForma.SelectedItem = f2 & "  " & marca & "2"
                ' CStr uses the current culture as well, so 45.5 is typed with the separator the
                ' form will parse.
                f.txtValor.Text = CStr(45.5)
                ' Responde answers each message box with OK and returns the texts shown. Exactly
                ' one confirmation is expected.
                Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
                Assert.Equal({"Lançamento Alterado"}, msgs)
            End Using
            ' These checks run after the Using block, so the form is disposed and only the
            ' database is read.
            Assert.Equal(f2, CInt(ApoioTelas.Escalar("select formapgt from Caixa where sequencia = @p0", seq)))
            Assert.Equal(45.5D, CDec(ApoioTelas.Escalar("select valor from Caixa where sequencia = @p0", seq)))
            ' The closing lists the entry under its new form and value.
            Dim l = Linha(Apoio.AbreFecCaixa(dia), seq)
            ' Opening the closing again rebuilds dgv6 from the database. This proves the change
            ' reached the listing, not just the edit form.
            Assert.Equal(f2, CInt(l.Cells("Cod").Value))
            Assert.Equal(45.5D, CDec(l.Cells("Valor").Value))
        Finally
            Limpa()
        End Try
    End Sub

    <Fact>
    Public Sub ValorZeroNaoGrava()
        Dim f1, f2 As Integer
        Dim seq = Prepara(f1, f2)
        Try
            Using f As New SYREVEL.AtuFPgto
                f.Show()
                f.cmbForma.SelectedItem = f2 & "  " & marca & "2"
                f.txtValor.Text = "0"
                Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
                Assert.Equal({"Não é possivel realizar a Gravação com Valor Zero"}, msgs)
            End Using
            Assert.Equal(f1, CInt(ApoioTelas.Escalar("select formapgt from Caixa where sequencia = @p0", seq)))
            Assert.Equal(50D, CDec(ApoioTelas.Escalar("select valor from Caixa where sequencia = @p0", seq)))
        Finally
            Limpa()
        End Try
    End Sub
End Class
