Imports System.Data.SqlClient
''' <summary>
''' Form that passes text typed into TextBox1 to ClnVendas through ComaSql, calls ExecSql when
''' Execute is clicked, and reports success or the exception message in a message box.
''' </summary>
Public Class ComandoSql
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnExecuta_Click(sender As Object, e As EventArgs) Handles btnExecuta.Click
        ' Text of 10 characters or fewer is ignored without any message.
        If TextBox1.Text.Length > 10 Then
            'executa comando
            Try
                Dim cln As New ClnVendas
                With cln
                    .ComaSql = TextBox1.Text
                End With
                cln.ExecSql()
                MessageBox.Show("Comando Executado com Sucesso", "Ok")
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Erro")
            End Try

        End If
    End Sub

    Private Sub ComandoSql_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Puts the cursor in the command box so typing can start at once.
        TextBox1.Focus()
    End Sub
End Class
