' AtivSoft: stores the typed key in Empresa.chave_key in the form Pessoal and Princi read back
' (Login.Crypt). The test stores a text of its own and puts the empty value back.
Public Class AtivSoftTests
    Private Shared Function ChaveComoPessoalLe() As String
        Dim dr = New SYREVEL.ClnVendas().ConsEmpre("")
        Try
            dr.Read()
            Return Ambiente.Login.Crypt(Trim(dr("chave_key")))
        Finally
            dr.Close()
        End Try
    End Function

    <Fact>
    Public Sub GravaAChaveDigitada()
        Ambiente.Prepara()
        Try
            Using f As New SYREVEL.AtivSoft
                f.Show()
                f.txtChave.Text = "texto de teste 1"
                Assert.Equal({"Chave gravada. Entre novamente no sistema."}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
                Assert.Equal("texto de teste 1", ChaveComoPessoalLe())
                Assert.Equal("texto de teste 1", f.lblChave.Text)
            End Using
        Finally
            Call New SYREVEL.ClnVendas().AtuaSoft("").Close()
        End Try
        Assert.Equal("", ChaveComoPessoalLe())
    End Sub

    <Fact>
    Public Sub ChaveVaziaAvisaENaoGrava()
        Ambiente.Prepara()
        Dim antes = ChaveComoPessoalLe()
        Using f As New SYREVEL.AtivSoft
            f.Show()
            f.txtChave.Text = "   "
            Assert.Equal({"Digite a Chave de Ativação"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick()))
        End Using
        Assert.Equal(antes, ChaveComoPessoalLe())
    End Sub
End Class
