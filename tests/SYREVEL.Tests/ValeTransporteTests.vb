' ValeTransporte: the transport-voucher table that Funcionarios reads (cmbTipVT, tipovt).
Public Class ValeTransporteTests
    ''' <summary>
    ''' Creates a voucher through the form, then a branch and an employee that use it, and checks
    ''' that searching the voucher shows its code, value and that employee in dgvFun.
    ''' </summary>
    <Fact>
    Public Sub IncluiAlteraMostraQuemUsaEExclui()
        Ambiente.Prepara()
        Dim nome = "VT TESTE " & Now.Ticks
        Using f As New SYREVEL.ValeTransporte
            f.Show()
            f.btnNovo.PerformClick()
            f.txtNome.Text = nome
            ' Values use a comma as decimal separator and the CDec checks read them back as 4.5
            ' and 5.25, so the tests expect a culture that writes decimals with a comma.
            f.txtValor.Text = "4,50"
            f.btnGravar.PerformClick()

            ' The new code is read through clnFuncionarios.ListaVt; Rows(0) throws if the save
            ' wrote nothing.
            Dim cod As Integer = New SYREVEL.clnFuncionarios().ListaVt(nome).Tables(0).Rows(0)("codigo")
            ' Funcionario.empresa takes a branch code, so one is created and found again by its
            ' unique name.
            Dim fil = ApoioTelas.Escalar("insert into Filiais (nomefantasia) values (@p0); select max(cod_fil) from Filiais where nomefantasia = @p0", "LOJA " & nome)
            ApoioTelas.Executa("insert into Funcionario (Nome, cargo, tipovt, empresa) values (@p0, 'MOTORISTA', @p1, @p2)", "FUNC " & nome, cod, fil)
            Try
                f.txtPesquisa.Text = nome
                Assert.Equal(cod.ToString, f.txtCodigo.Text)
                Assert.Equal(4.5D, CDec(f.txtValor.Text))
                Assert.Equal("FUNC " & nome, f.dgvFun.Rows(0).Cells("Nome").Value)

                f.btnAlterar.PerformClick()
                f.txtValor.Text = "5,25"
                f.btnGravar.PerformClick()
                Assert.Equal(5.25D, CDec(f.txtValor.Text))

                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                ' No row left under the name confirms that the Yes answer let the deletion go
                ' through.
                Assert.Equal(0, New SYREVEL.clnFuncionarios().ListaVt(nome).Tables(0).Rows.Count)
            Finally
                ApoioTelas.Executa("delete from Funcionario where Nome = @p0; delete from Filiais where cod_fil = @p1", "FUNC " & nome, fil)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GravarSemNomeAvisaENaoGrava()
        Ambiente.Prepara()
        Dim antes = ApoioTelas.Escalar("select count(*) from ValeTransp")
        Using f As New SYREVEL.ValeTransporte
            f.Show()
            f.btnNovo.PerformClick()
            f.txtValor.Text = "4,50"
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
            Assert.Equal({"Digite o nome do vale transporte"}, msgs)
            ' Gravar stays enabled, so the form is still editing, and the count check confirms
            ' nothing was written.
            Assert.True(f.btnGravar.Enabled)
        End Using
        Assert.Equal(antes, ApoioTelas.Escalar("select count(*) from ValeTransp"))
    End Sub

    <Fact>
    Public Sub GravarComValorZeroAvisaENaoGrava()
        Ambiente.Prepara()
        Dim nome = "VT ZERO " & Now.Ticks
        Using f As New SYREVEL.ValeTransporte
            f.Show()
            f.btnNovo.PerformClick()
            f.txtNome.Text = nome
            f.txtValor.Text = "0"
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
            Assert.Equal({"Digite o valor do vale transporte"}, msgs)
        End Using
        ' Zero rows under the unique name confirm that the warning stopped the insert.
        Assert.Equal(0, New SYREVEL.clnFuncionarios().ListaVt(nome).Tables(0).Rows.Count)
    End Sub
End Class
