' Municipios: the NF-e recipient's municipality, searched by name and written into Cupom's
' UF, code and name fields, which nothing else fills.
Public Class MunicipiosTests
    <Fact>
    Public Sub EscolhidoVaiParaOCupom()
        Ambiente.Prepara()
        ' The tick suffix gives a name no other row has, so the filter below finds exactly one row
        ' and the Finally can delete that row by name.
        Dim nome = "MUNTESTE" & (Now.Ticks Mod 100000000)
        ' UF, cUF and cMunicipio are stored in separate columns. The assertions below expect UF
        ' "PR" copied as is and the code joined as cUF then cMunicipio, so "41" and "06902" give
        ' "4106902".
        ApoioTelas.Executa("insert into CMunicipios (UF, cUF, cMunicipio, Municipio) values ('PR', '41', '06902', @p0)", nome)
        Try
            Using f As New SYREVEL.Municipios
                f.Show()
                f.txtMunicipio.Text = nome
                Assert.Equal(1, f.dgv.RowCount)
                f.btnOk.PerformClick()
            End Using
            Dim c = SYREVEL.My.MyProject.Forms.Cupom
            Assert.Equal("PR", c.txtNFeUF.Text)
            Assert.Equal("4106902", c.txtNFeCMu.Text)
            Assert.Equal(nome, c.txtNFeMun.Text)
        Finally
            ApoioTelas.Executa("delete from CMunicipios where Municipio = @p0", nome)
        End Try
    End Sub

    <Fact>
    Public Sub SemMunicipioNaListaAvisaENaoMudaOCupom()
        Ambiente.Prepara()
        Dim c = SYREVEL.My.MyProject.Forms.Cupom
        c.txtNFeUF.Text = "SP"
        c.txtNFeCMu.Text = "3550308"
        c.txtNFeMun.Text = "SAO PAULO"
        Using f As New SYREVEL.Municipios
            f.Show()
            f.txtMunicipio.Text = "XQZW" & (Now.Ticks Mod 1000000)
            Assert.Equal(0, f.dgv.RowCount)
            ' OK with an empty filtered list yields only the warning. The form stays open, and the
            ' SP values set beforehand on Cupom are left as they were.
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnOk.PerformClick())
            Assert.Equal({"Selecione o Município na Lista"}, msgs)
            Assert.True(f.Visible)
        End Using
        Assert.Equal("SP", c.txtNFeUF.Text)
        Assert.Equal("3550308", c.txtNFeCMu.Text)
    End Sub
End Class
