' FrmOffLine: before sign-in, the price table that Produtos saves as ProdutosOffLine.html in the
' program folder.
Public Class FrmOffLineTests
    ' The same name Produtos writes and the screen reads.
    Private arquivo As String = Application.StartupPath & "\ProdutosOffLine.html"

    <Fact>
    Public Sub MostraATabelaGeradaEFiltraPelaDescricao()
        ' The layout Produtos' btnOffLine writes.
        File.WriteAllText(arquivo, "<info>" & vbCrLf &
            "   <Produto>" & vbCrLf & "      <Grupo>FERRAGENS</Grupo>" & vbCrLf & "      <Descricao>PARAFUSO SEXTAVADO 1/4</Descricao>" & vbCrLf &
            "      <Und>UN</Und>" & vbCrLf & "      <Valor>0,35</Valor>" & vbCrLf & "      <Atualizacao>10/03/2025 09:00:00</Atualizacao>" & vbCrLf & "   </Produto>" & vbCrLf &
            "   <Produto>" & vbCrLf & "      <Grupo>TINTAS</Grupo>" & vbCrLf & "      <Descricao>TINTA ACRILICA 18L</Descricao>" & vbCrLf &
            "      <Und>LT</Und>" & vbCrLf & "      <Valor>389,90</Valor>" & vbCrLf & "      <Atualizacao>10/03/2025 09:00:00</Atualizacao>" & vbCrLf & "   </Produto>" & vbCrLf &
            "</info>" & vbCrLf)
        ' The Finally removes the file, so the test without a table finds none.
        Try
            Using f As New SYREVEL.FrmOffLine
                f.Show()
                ' Both products in the file are listed.
                Assert.Equal(2, f.dgv.RowCount)
                ' Lower-case "acril" finds TINTA ACRILICA, so the filter ignores case, and
                ' PARAFUSO drops out.
                f.txtPesquisa.Text = "acril"
                Assert.Equal(1, f.dgv.RowCount)
                ' Valor keeps the file's decimal comma as text.
                Assert.Equal("389,90", f.dgv.Rows(0).Cells("Valor").Value)
                Assert.Equal("LT", f.dgv.Rows(0).Cells("Und").Value)
            End Using
        Finally
            File.Delete(arquivo)
        End Try
    End Sub

    <Fact>
    Public Sub SemTabelaGeradaAvisa()
        ' File.Delete doesn't throw when the file is missing, so this works whether or not a table
        ' was left.
        File.Delete(arquivo)
        Using f As New SYREVEL.FrmOffLine
            ' The warning is raised while the form is shown. Responde answers it with OK and
            ' returns its text.
            Dim msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.Show())
            Assert.Equal({"Tabela OffLine não Encontrada." & vbCrLf & "Gere a Tabela em Produtos (OffLine)."}, msgs)
            Assert.Equal(0, f.dgv.RowCount)
        End Using
    End Sub
End Class
