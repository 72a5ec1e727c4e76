' ApresentaOco: the occurrences of the customer loaded in Pedido (Pedido.wOcorCliente).
Public Class ApresentaOcoTests
    <Fact>
    Public Sub MostraAsOcorrenciasDoClienteDoPedido()
        Dim p = SYREVEL.My.MyProject.Forms.Pedido
        p.wOcorCliente = "Cheque devolvido em 03/2024" & vbCrLf & "Vender só à vista"
        Using f As New SYREVEL.ApresentaOco
            f.Show()
            Assert.Equal(p.wOcorCliente, f.txtOcorrencia.Text)
        End Using
    End Sub
End Class
