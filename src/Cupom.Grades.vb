' Fills the sales screen's grids from the ClnVendas data layer: the items of the order typed in
' txtPedido, that order's payment lines, and the orders in a date range. CarregaGrid also builds
' the header figures: it sums one item column into txtVlICMS, reads the order total, and subtracts
' the stored discount. CarregaGrid3 adds up two subsets of the order rows into Label9 and Label64.
' CarregaGrid and CarregaGrid3 both use the form field wdados as their row counter.
Imports System.Data.SqlClient

Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    ' para impresao nao fiscal
    Private WithEvents m_PrintDocument As Printing.PrintDocument
    Private WithEvents m_PrintDocument3 As Printing.PrintDocument

    Private Sub CarregaGrid()
        Dim ui As New ClnVendas
        Dim descval As String

        ' The item rows come from the first table of the DataSet that ListaItens returns, keyed by
        ' the order number text, so every column name set below must exist in that result.
        dgvItens.DataSource = ui.ListaItens(txtPedido.Text).Tables(0)

        dgvItens.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro

        dgvItens.Columns.Item("Seq").Width = 50
        dgvItens.Columns.Item("Descricao").Width = 240
        dgvItens.Columns.Item("Unid").Width = 40
        dgvItens.Columns.Item("Qtd").Width = 70
        dgvItens.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
        dgvItens.Columns.Item("Valor").Width = 70
        dgvItens.Columns.Item("Desconto").DefaultCellStyle.Format = "C2"
        dgvItens.Columns.Item("Desconto").Width = 60
        dgvItens.Columns.Item("Total").DefaultCellStyle.Format = "C2"
        dgvItens.Columns.Item("Total").Width = 70
        dgvItens.Columns.Item("Entregue").Width = 70
        dgvItens.Columns.Item("Observacao").Width = 210
        dgvItens.Columns.Item("Codigo").Width = 70
        dgvItens.Columns.Item("Sit").Width = 30
        dgvItens.Columns.Item("RatDesc").DefaultCellStyle.Format = "C2"
        dgvItens.Columns.Item("RatDesc").Width = 70
        dgvItens.Columns.Item("Dev").Width = 40
        dgvItens.Columns.Item("icm").Width = 50
        dgvItens.Columns.Item("PerICM").DefaultCellStyle.Format = "C2"
        dgvItens.Columns.Item("PerICM").Width = 70
        dgvItens.Columns.Item("IPI").Width = 50

        ' These alignments are set by column position, not by name, so they depend on the column
        ' order of the ListaItens result; adding or moving a column there shifts which column gets
        ' which alignment.
        dgvItens.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        dgvItens.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        dgvItens.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns.Item("IPI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

        ' wdados is shared with CarregaGrid3, so it has to be reset here before it is used as the
        ' row index.
        wdados = 0
        txtVlICMS.Text = 0
        While wdados <= dgvItens.RowCount - 1
            Dim cod As String = dgvItens.Rows(wdados).Cells(8).Value
            ' An item whose column 8 holds "E" has that cell drawn in Tomato, while column 19 of
            ' every row is added into the ICMS total.
            If CStr(dgvItens.Rows(wdados).Cells(8).Value) = "E" Then
                dgvItens.Rows(wdados).Cells(8).Style.ForeColor = Color.Tomato
            End If
            txtVlICMS.Text += dgvItens.Rows(wdados).Cells(19).Value
            wdados = wdados + 1
        End While
        txtVlICMS.Text = Format(Convert.ToDouble(txtVlICMS.Text), "##,##0.00")

        Dim ui2 As New ClnVendas
        Dim ldado2 As SqlDataReader
        ldado2 = ui2.TotalPedido(txtPedido.Text)
        ' If no row comes back, or WTotp cannot be assigned, the total falls back to "0" so the
        ' discount subtraction below still has a number to work on.
        If ldado2.Read Then
            Try
                txtTotal.Text = ldado2("WTotp")
            Catch Ex As Exception
                txtTotal.Text = "0"
            End Try
        Else
            txtTotal.Text = "0"
        End If
        ldado2.Close()

        Dim kl As New ClnVendas
        Dim ldado As SqlDataReader
        ldado = kl.PesquisaVenda(txtPedido.Text)
        If ldado.Read Then
            ' The discount comes from the sale record. It is 0 when no record is found, and a
            ' negative value is clamped to 0 below, so the total is never increased.
            descval = ldado.Item("descontoval")
        Else
            descval = 0
        End If
        ldado.Close()
        If descval < 0 Then
            descval = 0
        End If
        txtDesconto.Text = Format(Convert.ToDouble(descval), "####0.00")
        ' The total is reduced by the discount before it is formatted. For example, WTotp 150 and
        ' descontoval 12.5 give a discount of 12.50 and a total of 137.50.
        txtTotal.Text -= descval

        txtTotal.Text = Format(Convert.ToDouble(txtTotal.Text), "##,##0.00")

    End Sub

    Private Sub CarregaGrid2()

        Dim ui As New ClnVendas

        ' The payment lines for the same order come from ListaCaixa; only the sequence, form and
        ' value columns are sized here.
        dgvPgto.DataSource = ui.ListaCaixa(txtPedido.Text).Tables(0)
        dgvPgto.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

        dgvPgto.Columns.Item("sequencia").Width = 60
        dgvPgto.Columns.Item("forma").Width = 140
        dgvPgto.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
        dgvPgto.Columns.Item("Valor").Width = 90

        dgvPgto.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        dgvPgto.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
    End Sub

    Private Sub CarregaGrid3()

        Dim ui As New ClnVendas

        ' The end of the date range goes in through the Data property as the picker's text, while
        ' the start date is passed as a dd/MM/yyyy string argument.
        ui.Data = dtpDataImpF.Text

        dgvPedidos.DataSource = ui.LstStatusPedido(Trim(Format(dtpDataImpI.Value, "dd/MM/yyyy"))).Tables(0)

        dgvPedidos.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

        dgvPedidos.Columns.Item("Pedido").Width = 70
        dgvPedidos.Columns.Item("Tp").Width = 30
        dgvPedidos.Columns.Item("impresso").Width = 30
        dgvPedidos.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
        dgvPedidos.Columns.Item("Valor").Width = 80
        dgvPedidos.Columns.Item("Nome").Width = 70
        dgvPedidos.Columns.Item("Data").Width = 70
        dgvPedidos.Columns.Item("NFe").Width = 100

        dgvPedidos.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        dgvPedidos.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        dgvPedidos.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvPedidos.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        dgvPedidos.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

        wdados = 0
        Label9.Text = 0
        While wdados <= dgvPedidos.RowCount - 1
            ' Only rows whose column 3 is "I" add their column 2 value into Label9.
            If CStr(dgvPedidos.Rows(wdados).Cells(3).Value) = "I" Then
                Label9.Text += dgvPedidos.Rows(wdados).Cells(2).Value
            End If
            wdados = wdados + 1
        End While
        Label9.Text = FormatCurrency(Label9.Text, 2)

        wdados = 0
        Label64.Text = 0
        While wdados <= dgvPedidos.RowCount - 1
            ' A second pass over the same rows adds column 2 into Label64, this time for rows
            ' whose column 6 text is longer than three characters.
            If CStr(dgvPedidos.Rows(wdados).Cells(6).Value).Length > 3 Then
                Label64.Text += dgvPedidos.Rows(wdados).Cells(2).Value
            End If
            wdados = wdados + 1
        End While
        Label64.Text = FormatCurrency(Label64.Text, 2)

    End Sub

End Class
