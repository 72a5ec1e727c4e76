''' <summary>
''' A form for maintaining program users through ClnLogin. CarregaGrid fills the grid from
''' Lista(""), and MostraUsuario copies the record for the grid's current row into the fields, so
''' the two run together after load and after each save. btnNovo or btnAlterar sets V_TipoGravacao,
''' which tells btnGravar whether to insert a user (Gravar) or update the access level and status
''' (AlterarAce, then AlterarEst). Both places that set a password pass it through Login.Crypt
''' first. btnSenha works in two clicks: the first opens the password boxes and the second saves.
''' </summary>
Public Class Usuarios

    ''' <summary>
    ''' btnGravar treats any value other than 1 as an update, including 0, the value before either
    ''' button is pressed.
    ''' </summary>
    Private V_TipoGravacao As Integer     '1=Gravacao Nova ; 2=Alterar

    Private Sub CarregaGrid()
        Try
            Dim cln As New ClnLogin
            ' Lista receives an empty string as its argument; the grid shows whatever its first
            ' table holds.
            dgv.DataSource = cln.Lista("").Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            ' These column names must exist in the returned table. A missing one throws, the empty
            ' Catch hides it, and the widths set after it are skipped.
            dgv.Columns("login").Width = 140
            dgv.Columns("data").Width = 120
            dgv.Columns("Codigo").Width = 50
            dgv.Columns("estatus").Width = 50
            dgv.Columns("acesso").Width = 50
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the user whose cod_usu is in cell 2 of the current row. The password is never shown.
    ''' </summary>
    Private Sub MostraUsuario()
        Try
            Dim cln As New ClnLogin
            Dim dr As SqlClient.SqlDataReader
            ' Cell 2 is taken by position, so a change in Lista's column order sends a different
            ' value here. With an empty grid CurrentRow is Nothing, the exception is swallowed and
            ' the fields keep their previous contents.
            dr = cln.ListarUsuario(dgv.CurrentRow.Cells(2).Value)
            If dr.Read Then
                txtCodigo.Text = dr("cod_usu")
                txtUsuario.Text = Trim(dr("login"))
                cmbAcesso.Text = Trim(dr("acesso"))
                ' Status is stored as one letter. "I" shows Inativo and any other value shows
                ' Ativo, which matches btnGravar storing the first letter of the combo text
                ' ("Inativo" becomes "I", "Ativo" becomes "A").
                If Trim(dr("estatus")) = "I" Then
                    cmbEstatus.Text = "Inativo"
                Else
                    cmbEstatus.Text = "Ativo"
                End If
                ' These buttons are only enabled when a record is found; a failed lookup does not
                ' disable them.
                btnAlterar.Enabled = True
                btnSenha.Enabled = True
                btnExcluir.Enabled = True
            End If
            dr.Close()
            ' The password boxes are emptied on every display, so a password is never carried over
            ' from the user shown before.
            txtSenha.Clear()
            txtSenha2.Clear()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Usuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaGrid()
        MostraUsuario()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        MostraUsuario()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        V_TipoGravacao = 1
        ' The grid is locked so that a click cannot call MostraUsuario and overwrite the fields in
        ' the middle of an edit.
        dgv.Enabled = False
        txtCodigo.Clear()
        txtUsuario.Clear()
        txtSenha.Clear()
        txtSenha2.Clear()
        cmbAcesso.SelectedIndex = 0
        cmbEstatus.SelectedIndex = 0
        txtUsuario.Enabled = True
        txtSenha.Enabled = True
        txtSenha2.Enabled = True
        cmbAcesso.Enabled = True
        cmbEstatus.Enabled = True
        btnGravar.Enabled = True
        btnNovo.Enabled = False
        btnAlterar.Enabled = False
        btnSenha.Enabled = False
        btnExcluir.Enabled = False
        txtUsuario.Focus()
    End Sub

    ''' <summary>
    ''' Edit mode: only the access level and the status change (AlterarAce, AlterarEst).
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        ' The user name and password boxes stay disabled, and txtCodigo keeps the shown user's
        ' code, which btnGravar sends as the key.
        V_TipoGravacao = 2
        dgv.Enabled = False
        cmbAcesso.Enabled = True
        cmbEstatus.Enabled = True
        btnGravar.Enabled = True
        btnNovo.Enabled = False
        btnAlterar.Enabled = False
        btnSenha.Enabled = False
        btnExcluir.Enabled = False
        cmbAcesso.Focus()
    End Sub

    ''' <summary>
    ''' Same rule as Senha: both entries equal after trimming, at least 3 characters.
    ''' </summary>
    Private Function SenhaConfere() As Boolean
        ' The boxes are compared after trimming: "abc " and "abc" pass with length 3, while "ab"
        ' and "ab" fail. A password that is too short gets the same mismatch message.
        If Trim(txtSenha.Text) = Trim(txtSenha2.Text) And Trim(txtSenha.Text).Length >= 3 Then
            Return True
        End If
        MessageBox.Show("Senhas não Conferem..")
        txtSenha.Focus()
        Return False
    End Function

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Dim cln As New ClnLogin
        Try
            If V_TipoGravacao = 1 Then
                If Trim(txtUsuario.Text) = "" Then
                    MessageBox.Show("Digite o Usuário")
                    txtUsuario.Focus()
                    Exit Sub
                End If
                If Not SenhaConfere() Then
                    Exit Sub
                End If
                With cln
                    .Usuario = Trim(txtUsuario.Text)
                    ' Stored the way Login and Senha read it.
                    .Senha = Login.Crypt(Trim(txtSenha.Text))
                    .Acesso = cmbAcesso.Text
                    ' This takes the first letter of the combo text; an empty combo text throws,
                    ' and the Catch below reports it.
                    .Estatus = cmbEstatus.Text.Substring(0, 1)
                End With
                cln.Gravar()
            Else
                With cln
                    .Codigo = txtCodigo.Text
                    .Acesso = cmbAcesso.Text
                    .Estatus = cmbEstatus.Text.Substring(0, 1)
                End With
                ' These are two separate calls. If AlterarAce succeeds and AlterarEst throws, the
                ' access level is saved but the status is not.
                cln.AlterarAce()
                cln.AlterarEst()
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro ao gravar o usuário: " & ex.Message)
        End Try
        ' This reset also runs after a caught error, so a failed save still leaves edit mode and
        ' reloads the grid, and the typed values are lost.
        txtUsuario.Enabled = False
        txtSenha.Enabled = False
        txtSenha2.Enabled = False
        cmbAcesso.Enabled = False
        cmbEstatus.Enabled = False
        btnGravar.Enabled = False
        btnNovo.Enabled = True
        dgv.Enabled = True
        CarregaGrid()
        ' This shows whichever row is current in the reloaded grid, which need not be the user
        ' just saved.
        MostraUsuario()
    End Sub

    ''' <summary>
    ''' Resets the selected user's password (AtuSen) to the one typed twice.
    ''' </summary>
    Private Sub btnSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSenha.Click
        ' First click: opens and clears the password boxes, then returns without saving.
        If Not txtSenha.Enabled Then
            txtSenha.Enabled = True
            txtSenha2.Enabled = True
            txtSenha.Clear()
            txtSenha2.Clear()
            txtSenha.Focus()
            Exit Sub
        End If
        ' Second click: the boxes are already enabled, so the entries are validated and saved.
        If Not SenhaConfere() Then
            Exit Sub
        End If
        Try
            Dim cln As New ClnLogin
            With cln
                .Codigo = txtCodigo.Text
                .Senha = Login.Crypt(Trim(txtSenha.Text))
            End With
            cln.AtuSen()
            MessageBox.Show("SENHA ALTERADA", txtUsuario.Text)
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro ao alterar a senha: " & ex.Message)
        End Try
        txtSenha.Clear()
        txtSenha2.Clear()
        txtSenha.Enabled = False
        txtSenha2.Enabled = False
        ' Only the grid is reloaded; the fields keep showing the same user.
        CarregaGrid()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try
            ' MessageBox.Show returns a DialogResult, held here as its Integer value for the
            ' comparison below.
            Dim wconf As Integer = MessageBox.Show("Deseja excluir o usuário? " & txtUsuario.Text, txtCodigo.Text, MessageBoxButtons.YesNo)
            If wconf = DialogResult.Yes Then
                Dim cln As New ClnLogin
                cln.Excluir(txtCodigo.Text)
                MessageBox.Show("Registro excluído com sucesso", txtUsuario.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCodigo.Clear()
                txtUsuario.Clear()
                btnAlterar.Enabled = False
                btnSenha.Enabled = False
                btnExcluir.Enabled = False
            End If
            ' The grid is reloaded even when the user answers No.
            CarregaGrid()
        Catch ex As Exception
            ' Any exception gets this message, for example when txtCodigo holds no valid code.
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub
End Class
