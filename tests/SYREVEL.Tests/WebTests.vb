' The address by CEP (LocCEP reads the CEP service, here stubs/Web's table) and the deliveries page that
' ConsultaPed publishes by FTP (here stubs/Web's FTP server, which keeps its files in /var/tmp/syrevel/ftp).
Public Class WebTests
    <Fact>
    Public Sub LocCEPPreencheOEnderecoDoFuncionario()
        Ambiente.Prepara()
        ' LocCEP reads the CEP from this default Funcionarios instance and writes the address back
        ' into it, which is why the fields are read from the same instance.
        Dim fun = SYREVEL.My.MyProject.Forms.Funcionarios
        fun.mskCEP.Text = "01310-100"
        Using f As New SYREVEL.LocCEP
            f.Show()
            f.btnOk.PerformClick()
        End Using
        Assert.Equal("Paulista", fun.txtEndereco.Text)
        Assert.Equal("Bela Vista", fun.txtBairro.Text)
        Assert.Equal("São Paulo", fun.txtCidade.Text)
        Assert.Equal("SP", fun.cmbEstado.Text)
    End Sub

    <Fact>
    Public Sub CepQueOServicoNaoConheceMostraOErro()
        Ambiente.Prepara()
        SYREVEL.My.MyProject.Forms.Funcionarios.mskCEP.Text = "99999-999"
        Using f As New SYREVEL.LocCEP
            ' The error appears while the form loads, so Show itself is wrapped to answer the box
            ' and collect its text.
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.Show())
            Assert.Single(msgs)
            Assert.Contains("logradouro", msgs(0))
            Assert.Equal("", f.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConsultaPedPublicaAsEntregasNoServidorWeb()
        Ambiente.Prepara()
        Dim noServidor = "/var/tmp/syrevel/ftp/wwwroot/Entregas" & Ambiente.Login.wChaveCli & ".html"
        ' Removing any earlier copy keeps the comparison from passing on a stale file.
        File.Delete(noServidor)
        Using f As New SYREVEL.ConsultaPed
            f.Show()
            Assert.Equal({"Foi liberada a Programação para Web"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnProgWeb.PerformClick()))
        End Using
        ' The uploaded page must equal the one ConsultaPed wrote in the startup folder.
        Assert.Equal(File.ReadAllText(Application.StartupPath & "/Entregas" & Ambiente.Login.wChaveCli & ".html"), File.ReadAllText(noServidor))
    End Sub
End Class
