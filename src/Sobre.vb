''' <summary>
''' About box: program name, the build's version, the last update the company's record
''' announces (Login.wVerSistema) and the company using the program.
''' </summary>
Public Class Sobre

    Private Sub Sobre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersao.Text = "Versão: " & My.Application.Info.Version.ToString
        lblAtualizacao.Text = "Ult. Atualização Disponibilizada: " & Login.wVerSistema
        lblEmpresa.Text = Login.wEmpreNome
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
