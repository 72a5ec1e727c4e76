''' <summary>
''' Lets the user named on the login screen set a new password, typed twice. When the two trimmed
''' entries match and have at least three characters, the password is encrypted with Login.Crypt and
''' saved through ClnLogin.AltSen.
''' </summary>
Public Class Senha

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Close()
    End Sub

    Private Sub Senha_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Double
        ' Fades the form in by raising opacity in 0.1 steps, pausing 50 ms on each.
        For i = 0 To 1.1 Step 0.1
            Me.Opacity = i
            Me.Refresh()
            System.Threading.Thread.Sleep(50)
        Next
        lblUsuario.Text = Login.UsernameTextBox.Text
    End Sub

    Private Sub btnConfirma_Click(sender As System.Object, e As System.EventArgs) Handles btnConfirma.Click
        If Trim(txtSenha1.Text) = Trim(txtSenha2.Text) And Trim(txtSenha1.Text).Length >= 3 Then

            Dim oLogin As New ClnLogin
            With oLogin
                .Usuario = lblUsuario.Text
            End With
            Dim dr As SqlClient.SqlDataReader
            dr = oLogin.PesquisaUsuario(lblUsuario.Text)
            With oLogin
                .Senha = Login.Crypt(Trim(txtSenha1.Text))
            End With

            oLogin.AltSen()
            MessageBox.Show("SENHA ALTERADA", "Alteração de Senha")
        Else
            MessageBox.Show("Senhas não Conferem..")
        End If
        ' The form closes whether or not the change succeeded.
        Close()
    End Sub
End Class
