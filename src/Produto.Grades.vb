' Fills the product search grid, two grids for the selected product, and the dgvTabNCM grid, and
' handles closing and deleting. CarregaGrid picks a query by access level and search field, then
' sizes and formats columns by name and by position. CarregaGrid2 and CarregaGrid3 read the
' product code from the current row of dgv and the dates from dtpInicio and dtpFinal, so dgv must
' be filled first. Deleting reloads all three product grids in that order. Errors in those three
' loaders are caught and shown, but CarregaGrid4 has no handler and its exceptions reach the
' caller.
Partial Public Class Produto
    Inherits System.Windows.Forms.Form

    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument
    Private Sub CarregaGrid()
        Try
            Dim objCl As New ClnProduto
            ' Val returns 0 for empty or non-numeric text, so such a level counts as below 3.
            ' Below 3, ListaRestrita is used and cmbPesquisa is ignored. Otherwise any combo text
            ' other than the two exact strings, including empty, falls through to ListaRef.
            If Val(Login.wAcesso) < 3 Then
                dgv.DataSource = objCl.ListaRestrita(txtNome.Text).Tables(0)
            Else
                If cmbPesquisa.Text = "Descricao" Then
                    dgv.DataSource = objCl.Lista(txtNome.Text).Tables(0)
                ElseIf cmbPesquisa.Text = "CodBarras" Then
                    dgv.DataSource = objCl.ListaBarras(txtNome.Text).Tables(0)
                Else
                    dgv.DataSource = objCl.ListaRef(txtNome.Text).Tables(0)
                End If
            End If
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            ' The column names must match the returned DataTable. A missing name throws, the
            ' Catch reports it, and the remaining widths and formats are skipped.
            dgv.Columns("codigo").Width = 40
            dgv.Columns("Grupo").Width = 100
            dgv.Columns("referencia").Width = 70
            dgv.Columns("descricao").Width = 240
            dgv.Columns("Und").Width = 30
            dgv.Columns("qtd").Width = 65
            dgv.Columns("Custo").DefaultCellStyle.Format = "C2"
            dgv.Columns("Custo").Width = 70
            dgv.Columns("Venda").DefaultCellStyle.Format = "C2"
            dgv.Columns("Venda").Width = 70
            dgv.Columns("Margem").DefaultCellStyle.Format = "F2"
            dgv.Columns("Margem").Width = 50
            dgv.Columns("estatus").Width = 20
            ' These indexes follow the column order of the returned table, not the names above.
            ' With fewer than nine columns, the lookup throws and the Catch reports it.
            With dgv.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(7)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(8)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
            ' The DataSource assigned before the failure stays bound, so the grid can show data
            ' with only part of its formatting.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub CarregaGrid2()
        Try
            Dim objCl As New ClnProduto
            With objCl
                ' Cell 0 of the selected row is taken as the product code. With no current row
                ' this throws, and the Catch clears dgv2.
                .Codigo = dgv.CurrentRow.Cells(0).Value
                ' The pickers' displayed text is passed rather than their Date values, so the
                ' string follows each picker's Format setting.
                .DataInic = dtpInicio.Text
                .Datafinal = dtpFinal.Text
            End With
            ' The argument is empty; the query gets its filter from the Codigo and date properties
            ' set just above.
            dgv2.DataSource = objCl.ListaComProd("").Tables(0)
            dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            dgv2.Columns("Pedido").Width = 50
            dgv2.Columns("data").Width = 70
            dgv2.Columns("qtd").Width = 60
            dgv2.Columns("observacao").Width = 180
            With dgv2.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv2.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
            dgv2.DataSource = Nothing
            ' An empty dgv clears dgv2 without a message, while any other failure is reported.
            If dgv.CurrentRow IsNot Nothing Then MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub CarregaGrid3()
        Try
            Dim objCl As New ClnProduto
            With objCl
                .Codigo = dgv.CurrentRow.Cells(0).Value
                .DataInic = dtpInicio.Text
                .Datafinal = dtpFinal.Text
            End With
            ' Value and Now both include the time of day. A start date 30 days back uses
            ' ListaVenProdvw, and one 90 days back uses ListaVenProd.
            If dtpInicio.Value >= Date.Now.AddDays(-60) Then
                dgv3.DataSource = objCl.ListaVenProdvw("").Tables(0)
            Else
                dgv3.DataSource = objCl.ListaVenProd("").Tables(0)
            End If
            dgv3.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSteelBlue
            dgv3.Columns("Pedido").Width = 50
            dgv3.Columns("data").Width = 70
            dgv3.Columns("qtd").Width = 60
            dgv3.Columns("observacao").Width = 180
            With dgv3.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv3.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
            ' Same handling as CarregaGrid2: the grid is cleared, and the error is shown only when
            ' dgv has a current row.
            dgv3.DataSource = Nothing
            If dgv.CurrentRow IsNot Nothing Then MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub CarregaGrid4()
        Dim objCl As New ClnProduto
        With objCl
            .PesqCampo = "descricao"
        End With
        ' The search text is trimmed before it is passed, and PesqCampo names the field to search.
        ' Nothing here catches a failed query or a missing column name.
        dgvTabNCM.DataSource = objCl.ListaNCM(Trim(txtDescricao.Text)).Tables(0)
        dgvTabNCM.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
        dgvTabNCM.Columns("codigo").Width = 70
        dgvTabNCM.Columns("Descricao").Width = 290
        dgvTabNCM.Columns("Impost1").DefaultCellStyle.Format = "C2"
        dgvTabNCM.Columns("Impost1").Width = 80
        dgvTabNCM.Columns("Impost2").DefaultCellStyle.Format = "C2"
        dgvTabNCM.Columns("Impost2").Width = 80
        dgvTabNCM.Columns("Atualizacao").Width = 100
        dgvTabNCM.Columns("Seq").Width = 60
        ' Positions 0, 2, 3 and 5 assume the returned column order: codigo, then the two Impost
        ' columns, then Atualizacao.
        With dgvTabNCM.Columns(0)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgvTabNCM.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvTabNCM.Columns(3)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvTabNCM.Columns(5)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        ' At level 3 or below, or with non-numeric text, the click does nothing and shows no
        ' message.
        If Val(Login.wAcesso) > 3 Then
            Dim resp As Integer
            Dim erro As Integer = 0
            Try
                ' The code is saved before the prompt and passed to Excluir, but the log text
                ' reads txtCodigo.Text again later.
                Dim cod As String = txtCodigo.Text
                resp = MessageBox.Show("Deseja excluir o registro? " & txtCodigo.Text, txtReferencia.Text, MessageBoxButtons.YesNo)
                If resp = vbYes Then
                    Dim objcls As New ClnProduto
                    ' If Excluir throws, the success message, the log entry and the grid reloads
                    ' are all skipped, erro is set and the error is shown.
                    objcls.Excluir(cod)
                    MessageBox.Show("Registro excluído com sucesso", cod, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim objlog As New ClnLogin
                    With objlog
                        .Usuario = Login.UsernameTextBox.Text
                        .Ocorrencia = "Produto Código.: " & txtCodigo.Text & " foi Excluido"
                    End With
                    objlog.GravOcorrencia()
                    ' The button is disabled after a successful delete and re-enabled when the
                    ' user answers No.
                    btnExcluir.Enabled = False
                Else
                    btnExcluir.Enabled = True
                End If
                ' The grids reload for both answers. A failure inside CarregaGrid2 or CarregaGrid3
                ' is handled in that method and does not reach the Catch below.
                CarregaGrid()
                CarregaGrid2()
                CarregaGrid3()
            Catch ex As Exception
                erro = 1
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

End Class
