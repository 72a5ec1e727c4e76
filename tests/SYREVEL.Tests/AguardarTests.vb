' Aguardar: the wait window Pessoal's local backup (and Princi's Load) put up while they work.
Public Class AguardarTests
    <Fact>
    Public Sub BackupLocalFechaAJanelaAntesDoAviso()
        Ambiente.Prepara()
        Dim abertas As New List(Of String)
        Dim msgs = ApoioTelas.Responde(DialogResult.OK,
            Sub()
                AddHandler SYREVEL.My.MyProject.Forms.Aguardar.Load, Sub() abertas.Add("Aguardar")
                SYREVEL.My.MyProject.Forms.Pessoal.BackUpLocalToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Equal({"Aguardar"}, abertas)
        Assert.Equal({"BackUp realizado."}, msgs)
        Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(x) x.Name = "Aguardar"))
    End Sub
End Class
