''' <summary>
''' Looks up an order through ClnPedido, takes its empresa column as a CNPJ and reads the matching
''' filiais row through ClnFiliais, closing each reader after use.
''' </summary>
Public Class Cln_Pdf

    Public Sub pdf(ByVal Pedido As String)

        Dim objUser As ClnPedido
        objUser = New ClnPedido


        Dim objUser2 As ClnFiliais
        objUser2 = New ClnFiliais

        objUser.NumPedido = Pedido

        Dim strRetorno As System.Data.SqlClient.SqlDataReader
        strRetorno = objUser.ListarPedido(Pedido)

        ' An unknown order ends the method once its reader is closed.
        If Not strRetorno.Read() Then
            strRetorno.Close()
            Exit Sub
        End If


        objUser2.cnpj = strRetorno("empresa")
        strRetorno.Close()

        Dim strUsuarioRet As System.Data.SqlClient.SqlDataReader
        strUsuarioRet = objUser2.PesqFiliais(objUser2.cnpj)


        strUsuarioRet.Read()
        strUsuarioRet.Close()

    End Sub
End Class
