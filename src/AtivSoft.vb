''' <summary>
''' Displays and replaces the activation key held in the company record. On load, MostraChave reads
''' the first company row through ConsEmpre and shows its key after Login.Crypt. Saving passes the
''' typed key through Login.Crypt, stores it with AtuaSoft, then calls MostraChave again so the
''' label shows what was written.
''' </summary>
Public Class AtivSoft

    ''' <summary>
    ''' Shows the key stored in Empresa.chave_key as Pessoal and Princi read it (Login.Crypt).
    ''' </summary>
    Private Sub MostraChave()
        Try
            Dim cln As New ClnVendas
            Dim dr As SqlClient.SqlDataReader
            dr = cln.ConsEmpre("")
            ' Only the first row is used; with no row, the label keeps its previous text.
            If dr.Read Then
                lblChave.Text = Login.Crypt(Trim(dr("chave_key").ToString))
            End If
            dr.Close()
        Catch ex As Exception
            ' Any failure, including a missing column, shows only this message.
            MessageBox.Show("Acesso negado..")
        End Try
    End Sub

    Private Sub AtivSoft_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtChave.Clear()
        MostraChave()
    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        ' Trimming rejects input made only of spaces.
        If Trim(txtChave.Text) = "" Then
            MessageBox.Show("Digite a Chave de Ativação")
            txtChave.Focus()
            Exit Sub
        End If
        Try
            Dim cln As New ClnVendas
            ' Stored through Login.Crypt, the form Pessoal and Princi pass back through Login.Crypt.
            cln.AtuaSoft(Login.Crypt(Trim(txtChave.Text))).Close()
            MessageBox.Show("Chave gravada. Entre novamente no sistema.", "Ativação do Software")
            txtChave.Clear()
            MostraChave()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro ao gravar a chave: " & ex.Message)
        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
