''' <summary>
''' Pedido lido pelo Cln_Pdf: o número e a consulta do pedido, a mesma do ClnVendas.
''' </summary>
Public Class ClnPedido
    Private _NumPedido As String

    Public Property NumPedido() As String
        Get
            Return _NumPedido
        End Get
        Set(ByVal value As String)
            _NumPedido = value
        End Set
    End Property

    Public Function ListarPedido(ByVal Pedido As String) As SqlClient.SqlDataReader
        Return New ClnVendas().PesquisaVenda(Pedido)
    End Function
End Class
