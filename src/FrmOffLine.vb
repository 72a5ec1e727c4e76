''' <summary>
''' Shows the off-line price table that Produtos writes (btnOffLine, ProdutosOffLine.html in the
''' program folder), so prices can be looked up before sign-in when the server can't be reached.
''' The file holds &lt;info&gt;&lt;Produto&gt; elements with Grupo, Descricao, Und, Valor and Atualizacao.
''' </summary>
Public Class FrmOffLine

    Private Sub FrmOffLine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgv.DataSource = Nothing
        txtPesquisa.Clear()
        If Not IO.File.Exists(Application.StartupPath & "\ProdutosOffLine.html") Then
            MessageBox.Show("Tabela OffLine não Encontrada." & vbCrLf & "Gere a Tabela em Produtos (OffLine).", "Tabela OffLine")
            Exit Sub
        End If
        Try
            Dim ds As New DataSet
            ' Read through a stream opened by the same name Produtos writes: ReadXml(path) takes
            ' the name as a URI and would turn the backslash into a folder separator under Mono.
            Using arq As New IO.StreamReader(Application.StartupPath & "\ProdutosOffLine.html")
                ds.ReadXml(arq)
            End Using
            If ds.Tables.Contains("Produto") Then
                dgv.DataSource = ds.Tables("Produto")
                dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                dgv.Columns("Grupo").Width = 120
                dgv.Columns("Descricao").Width = 280
                dgv.Columns("Und").Width = 40
                dgv.Columns("Valor").Width = 80
                dgv.Columns("Valor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                dgv.Columns("Atualizacao").Width = 120
            End If
        Catch ex As Exception
            MessageBox.Show("Erro ao ler a Tabela OffLine" & vbCrLf & ex.Message, "Tabela OffLine")
        End Try
        txtPesquisa.Focus()
    End Sub

    Private Sub txtPesquisa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPesquisa.TextChanged
        If dgv.DataSource Is Nothing Then Exit Sub
        ' A DataView filter, not SQL: quotes are doubled and the LIKE wildcards are bracketed.
        Dim wTexto As String = txtPesquisa.Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        CType(dgv.DataSource, DataTable).DefaultView.RowFilter = "Descricao LIKE '%" & wTexto & "%'"
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
