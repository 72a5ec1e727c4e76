Public Class Cln_Pdf

    Public Sub pdf(ByVal Pedido As String)

        Dim objUser As ClnPedido
        objUser = New ClnPedido


        Dim objUser2 As ClnFiliais
        objUser2 = New ClnFiliais

        objUser.NumPedido = Pedido

        Dim strRetorno As System.Data.SqlClient.SqlDataReader
        strRetorno = objUser.ListarPedido(Pedido)

        strRetorno.Read()


        objUser2.cnpj = strRetorno("empresa")

        Dim strUsuarioRet As System.Data.SqlClient.SqlDataReader
        strUsuarioRet = objUser2.PesqFiliais(objUser2.cnpj)


        strUsuarioRet.Read()

    End Sub
End Class
