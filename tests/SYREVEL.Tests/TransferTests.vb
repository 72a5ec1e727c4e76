' Transfer: a transfer is an order of status "T" whose items leave stock; closing it confirms it.
Public Class TransferTests
    <Fact>
    Public Sub NovaTransferenciaComItemEConfirma()
        Ambiente.Prepara()
        ' The products below are inserted with cod_gru 1, so one group is seeded whenever GrupoPro
        ' is empty; a table that already has rows is left as it is.
        If ApoioTelas.Escalar("select count(*) from GrupoPro") = 0 Then ApoioTelas.Executa("insert into GrupoPro (grupo, descricao) values ('GERAL', 'GERAL')")
        ' Ticks Mod 100000000 keeps at most eight digits, e.g. TRF 12345678, so each run gets its
        ' own description to find the product by.
        Dim nome = "TRF " & (Now.Ticks Mod 100000000)
        Dim cod As Integer = ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, venda, cod_gru, estatus, custo, margem, atacado) values (@p0, 'RT', '', 'UN', 10, 0, 3, 1, 'A', 0, 0, 0); select max(codigo) from Produtos where descricao = @p0", nome)
        Dim ped As String = ""
        Try
            Using f As New SYREVEL.Transfer
                f.Show()
                f.btnNovo.PerformClick()
                ' btnNovo has already written the Pedido row under this number, which is why its
                ' status can be queried straight away.
                ped = f.txtPedido.Text
                Assert.Equal("T", Trim(ApoioTelas.Escalar("select estatus from Pedido where numpedido = @p0", ped)))
                ' Setting the text runs the form's lookup by description, which fills txtCodigo
                ' with the product's code.
                f.txtProduto.Text = nome
                Assert.Equal(cod.ToString, f.txtCodigo.Text)
                f.txtQtd.Text = "4"
                ' Evento calls the form's handler by name; the carriage return is the Enter key
                ' that commits the typed quantity as an item, written to Det_Pedido before any
                ' save.
                Evento(f, "txtQtd_KeyPress", New KeyPressEventArgs(ControlChars.Cr))
                Assert.Equal(4D, CDec(ApoioTelas.Escalar("select qtd from Det_Pedido where numpedido = @p0 and cod_pro = @p1", ped, cod)))
                Assert.Equal(nome, Trim(f.dgvItens.Rows(0).Cells("Descricao").Value))
                ' Responde answers every message box with OK and returns their texts, so exactly
                ' one success message is expected.
                Assert.Equal({"Procedimento Realizado Com Sucesso"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
                Assert.Equal("Confirmada", f.lblSit.Text)
            End Using
        Finally
            ' Details go before the order header and the product goes last; Val turns the order
            ' number text into the numeric parameter.
            ApoioTelas.Executa("delete from Det_Pedido where numpedido = @p0; delete from Pedido where numpedido = @p0; delete from Produtos where codigo = @p1", Val(ped), cod)
        End Try
    End Sub

    ' A confirmed transfer, opened again, is pending synchronisation: Sincronizar takes the items out of this
    ' store's stock and into the other store's (Banco2.txt) product of the same cod_aux, and marks it synchronised.
    <Fact>
    Public Sub AbreTransferenciaConfirmadaESincronizaComAOutraLoja()
        Ambiente.Prepara()
        If ApoioTelas.Escalar("select count(*) from GrupoPro") = 0 Then ApoioTelas.Executa("insert into GrupoPro (grupo, descricao) values ('GERAL', 'GERAL')")
        Dim nome = "SINC " & (Now.Ticks Mod 100000000)
        ' cod_aux is what ties this store's product to the other store's, so both products are
        ' inserted with the same value.
        Dim aux = "S" & (Now.Ticks Mod 100000000)
        ' Escalar and Executa follow Ambiente.Login.wcxbanco in this test, so assigning this
        ' string to it sends the next statements to the other store.
        Dim outra = "Data Source=" & Ambiente.Login.wLinha2 & "user id=sa;pwd=x"
        Dim proprio = Ambiente.Login.wcxbanco
        Dim cod As Integer = ApoioTelas.Escalar("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, venda, cod_gru, estatus, cod_aux, custo, margem, atacado) values (@p0, 'RT', '', 'UN', 10, 0, 3, 1, 'A', @p1, 0, 0, 0); select max(codigo) from Produtos where descricao = @p0", nome, aux)
        Ambiente.Login.wcxbanco = outra
        ' The other store starts with quantity 1, so after receiving 4 units it must hold 5.
        ApoioTelas.Executa("insert into Produtos (descricao, referencia, codbarras, unidade, qtd, locacao, venda, cod_gru, estatus, cod_aux, custo, margem, atacado) values (@p0, 'RT', '', 'UN', 1, 0, 3, 1, 'A', @p1, 0, 0, 0)", nome, aux)
        Ambiente.Login.wcxbanco = proprio
        Dim ped As String = ""
        Try
            Using f As New SYREVEL.Transfer
                f.Show()
                f.btnNovo.PerformClick()
                ped = f.txtPedido.Text
                f.txtProduto.Text = nome
                f.txtQtd.Text = "4"
                Evento(f, "txtQtd_KeyPress", New KeyPressEventArgs(ControlChars.Cr))
                ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
                ' Read after confirming, so the later check isolates what synchronisation itself
                ' takes out: antes minus 4.
                Dim antes As Decimal = ApoioTelas.Escalar("select qtd from Produtos where codigo = @p0", cod)

                ' Informa supplies the order number to the prompt that btnAbrir shows.
                ApoioTelas.Informa(ped, Sub() f.btnAbrir.PerformClick())
                Assert.Equal("Pendente", f.Label13.Text)
                Assert.Equal({"Sincronismo Realizado"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnConfirma.PerformClick()))
                ' Synchronisation points wcxbanco at the other store while it works; this checks
                ' that it was left on the same database as before.
                Assert.Equal(New SqlClient.SqlConnection(proprio).Database, New SqlClient.SqlConnection(Ambiente.Login.wcxbanco).Database)
                Ambiente.Login.wcxbanco = proprio
                Assert.Equal(antes - 4, CDec(ApoioTelas.Escalar("select qtd from Produtos where codigo = @p0", cod)))
                Assert.Equal("S", Trim(ApoioTelas.Escalar("select tipopedido from Pedido where numpedido = @p0", ped)))
                Ambiente.Login.wcxbanco = outra
                Assert.Equal(5D, CDec(ApoioTelas.Escalar("select qtd from Produtos where cod_aux = @p0", aux)))
            End Using
        Finally
            ' The remote product is deleted through the other store's connection, then wcxbanco is
            ' put back so later tests start from this store.
            Ambiente.Login.wcxbanco = outra
            ApoioTelas.Executa("delete from Produtos where cod_aux = @p0", aux)
            Ambiente.Login.wcxbanco = proprio
            ApoioTelas.Executa("delete from Det_Pedido where numpedido = @p0; delete from Pedido where numpedido = @p0; delete from Produtos where codigo = @p1", Val(ped), cod)
        End Try
    End Sub
End Class
