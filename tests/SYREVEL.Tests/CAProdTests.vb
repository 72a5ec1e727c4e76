' CAProd: the other store's open orders for a product reference, read from the server typed in the address box
' (here the other store's server on 127.0.0.2) and printed on the text printer (impre.bat).
Public Class CAProdTests
    Private Shared Function Filial(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Using cn As New SqlClient.SqlConnection("Data Source=127.0.0.2,1433;Initial Catalog=DB_Deposito;user id=sa;pwd=x")
            Dim cmd As New SqlClient.SqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cn.Open()
            ' ExecuteScalar returns the first column of the first row of the first result set. For
            ' "insert ...; select ..." the insert yields no result set, so the select's value is
            ' returned.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub ConsultaPedidosDaFilialEImprime()
        Ambiente.Prepara()
        Dim referencia = "CA" & (Now.Ticks Mod 100000000)
        ' The reference is stored in caprod, which the form searches by. The returned object is
        ' the new product's code.
        Dim cod = Filial("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, venda, cod_gru, estatus, caprod, custo, margem, atacado) values (@p0, 'TC', '', 'UN', 100, 0, 2, 1, 'A', @p1, 0, 0, 0); select max(codigo) from Produtos where caprod = @p1", "TELHA " & referencia, referencia)
        Dim ped = Filial("insert into Pedido (data, cod_cli, valor, estatus, nome) values (@p0, 0, 50, 'P', 'CLIENTE FILIAL'); select max(numpedido) from Pedido where nome = 'CLIENTE FILIAL'", Today)
        Filial("insert into Det_Pedido (numpedido, cod_pro, qtd, observacao, descpro) values (@p0, @p1, 25, 'ENTREGAR NA OBRA', @p2)", ped, cod, "TELHA " & referencia)
        Dim proprio = Ambiente.Login.wcxbanco
        Dim papel = Path.Combine(Application.StartupPath, "Papel.txt")
        Try
            Using f As New SYREVEL.CAProd
                f.Show()
                f.txtReferencia.Text = referencia
                f.txtIP.Text = "127.0.0.2"
                f.Button1.PerformClick()
                Assert.Equal(proprio, Ambiente.Login.wcxbanco)
                ' The product has one open order on the other server, so exactly one row, with its
                ' order number and quantity 25, is expected.
                Assert.Equal(1, f.dgvUn01.Rows.Count)
                Assert.Equal({CInt(ped), 25D}, {CInt(f.dgvUn01.Rows(0).Cells("Pedido").Value), CDec(f.dgvUn01.Rows(0).Cells("Qtd").Value)})
                Assert.Equal(60, f.dgvUn01.Columns("Qtd").Width)

                ' The printer output is appended to Papel.txt. Its length before printing lets
                ' only the new text be read, and 0 is used when the file does not exist yet.
                Dim antes = If(File.Exists(papel), File.ReadAllText(papel).Length, 0)
                ' Printing shows two message boxes, each answered Yes.
                Assert.Equal(2, ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnImprimir.PerformClick()).Count)
                Dim fim = Now.AddSeconds(5)
                ' The text reaches the file after the click returns, so the file is polled every
                ' 100 ms for up to 5 seconds.
                While Now < fim AndAlso Not (File.Exists(papel) AndAlso File.ReadAllText(papel).Length > antes)
                    Threading.Thread.Sleep(100)
                End While
                Dim folha = File.ReadAllText(papel).Substring(antes)
                Assert.Contains("--- 127.0.0.2 ---*", folha)
                Assert.Contains("25,000 - TELHA " & referencia, folha)
            End Using
        Finally
            Ambiente.Login.wcxbanco = proprio
            ' Order details are deleted before the order and the product they point to.
            Filial("delete from Det_Pedido where numpedido = @p0; delete from Pedido where numpedido = @p0; delete from Produtos where codigo = @p1", ped, cod)
        End Try
    End Sub
End Class
