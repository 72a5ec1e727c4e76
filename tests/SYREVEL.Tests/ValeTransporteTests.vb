' ValeTransporte: the transport-voucher table that Funcionarios reads (cmbTipVT, tipovt).
Public Class ValeTransporteTests
    <Fact>
    Public Sub IncluiAlteraMostraQuemUsaEExclui()
        Ambiente.Prepara()
        Dim nome = "VT TESTE " & Now.Ticks
        Using f As New SYREVEL.ValeTransporte
            f.Show()
            f.btnNovo.PerformClick()
            f.txtNome.Text = nome
            f.txtValor.Text = "4,50"
            f.btnGravar.PerformClick()

            Dim cod As Integer = New SYREVEL.clnFuncionarios().ListaVt(nome).Tables(0).Rows(0)("codigo")
            Dim fil = ApoioTelas.Escalar("insert into Filiais (nomefantasia) values (@p0); select max(cod_fil) from Filiais where nomefantasia = @p0", "LOJA " & nome)
            ApoioTelas.Executa("insert into Funcionario (Nome, cargo, tipovt, empresa) values (@p0, 'MOTORISTA', @p1, @p2)", "FUNC " & nome, cod, fil)
            Try
                f.txtPesquisa.Text = nome
                Assert.Equal(cod.ToString, f.txtCodigo.Text)
                Assert.Equal(4.5D, CDec(f.txtValor.Text))
                Assert.Equal("FUNC " & nome, f.dgvFun.Rows(0).Cells("Nome").Value)

                f.btnAlterar.PerformClick()
                f.txtValor.Text = "5,25"
                f.btnGravar.PerformClick()
                Assert.Equal(5.25D, CDec(f.txtValor.Text))

                ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnExcluir.PerformClick())
                Assert.Equal(0, New SYREVEL.clnFuncionarios().ListaVt(nome).Tables(0).Rows.Count)
            Finally
                ApoioTelas.Executa("delete from Funcionario where Nome = @p0; delete from Filiais where cod_fil = @p1", "FUNC " & nome, fil)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GravarSemNomeAvisaENaoGrava()
        Ambiente.Prepara()
        Dim antes = ApoioTelas.Escalar("select count(*) from ValeTransp")
        Using f As New SYREVEL.ValeTransporte
            f.Show()
            f.btnNovo.PerformClick()
            f.txtValor.Text = "4,50"
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
            Assert.Equal({"Digite o nome do vale transporte"}, msgs)
            Assert.True(f.btnGravar.Enabled)
        End Using
        Assert.Equal(antes, ApoioTelas.Escalar("select count(*) from ValeTransp"))
    End Sub

    <Fact>
    Public Sub GravarComValorZeroAvisaENaoGrava()
        Ambiente.Prepara()
        Dim nome = "VT ZERO " & Now.Ticks
        Using f As New SYREVEL.ValeTransporte
            f.Show()
            f.btnNovo.PerformClick()
            f.txtNome.Text = nome
            f.txtValor.Text = "0"
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
            Assert.Equal({"Digite o valor do vale transporte"}, msgs)
        End Using
        Assert.Equal(0, New SYREVEL.clnFuncionarios().ListaVt(nome).Tables(0).Rows.Count)
    End Sub
End Class

' Shared by the ValeTransporte, MapaFinance and ConsPedCompra tests: parameterised SQL for setting up
' rows, and an answer to the message boxes a handler opens (Mono's MessageBox is a modal form, so a
' WinForms timer ticking inside its loop can read its text and close it).
Public Module ApoioTelas
    Private Function Comando(ByVal cn As SqlClient.SqlConnection, ByVal sql As String, ByVal valores() As Object) As SqlClient.SqlCommand
        Dim cmd As New SqlClient.SqlCommand(sql, cn)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        cn.Open()
        Return cmd
    End Function

    Public Sub Executa(ByVal sql As String, ByVal ParamArray valores() As Object)
        Using cn As New SqlClient.SqlConnection(Ambiente.Login.wcxbanco)
            Comando(cn, sql, valores).ExecuteNonQuery()
        End Using
    End Sub

    Public Function Escalar(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Using cn As New SqlClient.SqlConnection(Ambiente.Login.wcxbanco)
            Return Comando(cn, sql, valores).ExecuteScalar()
        End Using
    End Function

    Public Function Responde(ByVal resposta As DialogResult, ByVal acao As Action) As List(Of String)
        Dim textos As New List(Of String)
        Dim campo = GetType(MessageBox).GetNestedType("MessageBoxForm", Reflection.BindingFlags.NonPublic).GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick, Sub()
                                         For Each caixa In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList()
                                             textos.Add(campo.GetValue(caixa))
                                             caixa.DialogResult = resposta
                                         Next
                                     End Sub
            relogio.Start()
            acao()
        End Using
        Return textos
    End Function

    ' Answers the InputBox a handler opens (Mono's is a plain Form with one TextBox) with texto, as if typed
    ' and confirmed with Enter; gives back the box's titles.
    Public Function Informa(ByVal texto As String, ByVal acao As Action) As List(Of String)
        Dim titulos As New List(Of String)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick, Sub()
                                         For Each caixa In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType Is GetType(Form) AndAlso x.Modal).ToList()
                                             titulos.Add(caixa.Text)
                                             caixa.Controls.OfType(Of TextBox).First().Text = texto
                                             caixa.DialogResult = DialogResult.OK
                                         Next
                                     End Sub
            relogio.Start()
            acao()
        End Using
        Return titulos
    End Function
End Module
