' Usuarios: the users that sign-in (Login.btnOk) reads, with passwords kept through Login.Crypt.
Public Class UsuariosTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own login, usu followed by
    ''' at most eight digits.
    ''' </summary>
    Private nome As String = "usu" & (Now.Ticks Mod 100000000)

    ''' <summary>
    ''' Setting CurrentCell does not raise CellClick, so the protected OnCellClick is invoked by
    ''' reflection to run the form's handler that loads the selected user; First throws when no row
    ''' has that login.
    ''' </summary>
    Private Shared Sub Seleciona(ByVal f As SYREVEL.Usuarios, ByVal login As String)
        Dim linha = f.dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) Trim(r.Cells("login").Value) = login)
        f.dgv.CurrentCell = linha.Cells(0)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.dgv, {New DataGridViewCellEventArgs(0, linha.Index)})
    End Sub

    ' Reads the user as Login's btnOk does: the row by login, the password through Login.Crypt.
    Private Shared Function LeComoLogin(ByVal login As String) As Object()
        Dim dr = New SYREVEL.ClnLogin().PesquisaUsuario(login)
        Try
            ' Nothing when the login has no row, which lets tests assert that a user is absent;
            ' Finally still closes the reader on that early return.
            If Not dr.Read Then Return Nothing
            ' Typed as String, Integer and String so Assert.Equal can compare the result with an
            ' array literal such as {"abc12", 6, "A"}.
            Return {Ambiente.Login.Crypt(dr("senha")), CInt(dr("acesso")), CStr(dr("estatus"))}
        Finally
            dr.Close()
        End Try
    End Function

    <Fact>
    Public Sub IncluiAlteraTrocaSenhaEExclui()
        Ambiente.Prepara()
        Using f As New SYREVEL.Usuarios
            f.Show()
            f.btnNovo.PerformClick()
            f.txtUsuario.Text = nome
            f.txtSenha.Text = "abc12"
            f.txtSenha2.Text = "abc12"
            f.cmbAcesso.Text = "6"
            ' An empty result means the save showed no message box.
            Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
            Try
                Assert.Equal({"abc12", 6, "A"}, LeComoLogin(nome))

                Seleciona(f, nome)
                f.btnAlterar.PerformClick()
                f.cmbAcesso.Text = "4"
                ' The status text Inativo is stored as I, as the next check shows.
                f.cmbEstatus.Text = "Inativo"
                Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
                Assert.Equal({"abc12", 4, "I"}, LeComoLogin(nome))

                Seleciona(f, nome)
                ' The first click puts the form into password mode; the second click, below, saves
                ' the new password.
                f.btnSenha.PerformClick()
                f.txtSenha.Text = "nova9"
                f.txtSenha2.Text = "nova9"
                Assert.Equal({"SENHA ALTERADA"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnSenha.PerformClick()))
                Assert.Equal("nova9", LeComoLogin(nome)(0))

                Seleciona(f, nome)
                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Null(LeComoLogin(nome))
            Finally
                ' Runs even when an assertion fails first, so a failed check does not leave the
                ' test user behind.
                ApoioTelas.Executa("delete from Usuarios where login = @p0", nome)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub IncluirSemNomeAvisaENaoGrava()
        Ambiente.Prepara()
        Dim antes = ApoioTelas.Escalar("select count(*) from Usuarios")
        Using f As New SYREVEL.Usuarios
            f.Show()
            f.btnNovo.PerformClick()
            f.txtSenha.Text = "abc12"
            f.txtSenha2.Text = "abc12"
            Assert.Equal({"Digite o Usuário"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
            ' Gravar stays enabled, so the form is still in edit mode after the warning.
            Assert.True(f.btnGravar.Enabled)
        End Using
        Assert.Equal(antes, ApoioTelas.Escalar("select count(*) from Usuarios"))
    End Sub

    <Fact>
    Public Sub SenhasDiferentesAvisamENaoGravam()
        Ambiente.Prepara()
        Using f As New SYREVEL.Usuarios
            f.Show()
            f.btnNovo.PerformClick()
            f.txtUsuario.Text = nome
            f.txtSenha.Text = "abc12"
            f.txtSenha2.Text = "abc13"
            Assert.Equal({"Senhas não Conferem.."}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
        End Using
        ' The form is closed by now; Nothing means no row was saved under that login.
        Assert.Null(LeComoLogin(nome))
    End Sub

End Class
