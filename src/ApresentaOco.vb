''' <summary>
''' Shows the occurrences (the cliente.cabecalho text) of the customer loaded in Pedido, which
''' Pedido keeps in wOcorCliente.
''' </summary>
Public Class ApresentaOco

    Private Sub ApresentaOco_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Ocorrências do Cliente: " & Trim(Pedido.txtNome.Text)
        txtOcorrencia.Text = Pedido.wOcorCliente
        txtOcorrencia.Select(0, 0)
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
