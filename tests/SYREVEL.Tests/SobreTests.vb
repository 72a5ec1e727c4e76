' Sobre: the about box opened from Princi's and Pessoal's menus.
Public Class SobreTests
    <Fact>
    Public Sub MostraProgramaVersaoEEmpresa()
        ' Login's company name and update text are set before the form is built. lblVersao must
        ' contain SYREVEL's own assembly version.
        Ambiente.Login.wEmpreNome = "Loja Teste Ltda"
        Ambiente.Login.wVerSistema = "01/10/2020"
        Using f As New SYREVEL.Sobre
            f.Show()
            Assert.Equal("SYREVEL", f.lblPrograma.Text)
            Assert.Contains(GetType(SYREVEL.Sobre).Assembly.GetName().Version.ToString(), f.lblVersao.Text)
            Assert.Contains("01/10/2020", f.lblAtualizacao.Text)
            Assert.Equal("Loja Teste Ltda", f.lblEmpresa.Text)
        End Using
    End Sub
End Class
