''' <summary>
''' Query form for purchase orders: a top grid lists orders, and the order selected there drives an
''' item grid and a grid of deliveries due on a chosen date. CarregaPedidos fills dgvPedidos and
''' then calls SelecionaPedido, which copies the current row's order number into txtPedido.
''' CarregaItens and CarregaEntrega both read that number from txtPedido, so txtPedido is the state
''' shared by every method. Changing a delivery date, confirming receipt and extending payable due
''' dates first check that txtPedido is not empty, then act on that order and reload what they
''' changed.
''' </summary>
Public Class ConsPedCompra

    ' PENDENTES: pedidos fechados (estatus P) ainda não recebidos, pelo nome do fornecedor (Lista2)
    ' TODOS: todos os pedidos a partir da data, recebidos (controle *) ou não (ListaCompra)
    Private Sub CarregaPedidos()
        ' Columns are set by position, so these settings depend on the column order each query
        ' returns. The two lists return different columns, so each branch formats its own.
        Try
            Dim cln As New ClnCompra
            If cmbSituacao.SelectedIndex = 0 Then
                ' Lista2 receives only the supplier text. The start date reaches it through the
                ' Data property, which must be set before the call.
                cln.Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                dgvPedidos.DataSource = cln.Lista2(txtFornecedor.Text).Tables(0)
                dgvPedidos.Columns(2).HeaderText = "Fornecedor"
                dgvPedidos.Columns(2).Width = 220
                dgvPedidos.Columns(4).Width = 220
                dgvPedidos.Columns(5).DefaultCellStyle.Format = "C2"
                dgvPedidos.Columns(6).HeaderText = "Desc.%"
                dgvPedidos.Columns(6).Width = 60
                dgvPedidos.Columns(7).HeaderText = "Liquido"
                dgvPedidos.Columns(7).DefaultCellStyle.Format = "C2"
                dgvPedidos.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                dgvPedidos.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            Else
                ' ListaCompra takes the start date as an argument instead of through Data.
                dgvPedidos.DataSource = cln.ListaCompra(Trim(Format(dtpData.Value, "dd/MM/yyyy"))).Tables(0)
                dgvPedidos.Columns(2).HeaderText = "Fornecedor"
                dgvPedidos.Columns(2).Width = 200
                dgvPedidos.Columns(3).Width = 150
                dgvPedidos.Columns(5).HeaderText = "Recebido"
                dgvPedidos.Columns(5).Width = 60
                dgvPedidos.Columns(6).HeaderText = "Entrega"
            End If
            ' These settings apply to both lists, whose columns 0 and 1 are the order number and
            ' the date.
            dgvPedidos.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            dgvPedidos.Columns(0).HeaderText = "Pedido"
            dgvPedidos.Columns(0).Width = 60
            dgvPedidos.Columns(1).HeaderText = "Data"
            dgvPedidos.Columns(1).Width = 80
        Catch ex As Exception
            MessageBox.Show("Erro ao pesquisar os pedidos: " & ex.Message)
        End Try
        ' This call sits outside the Try, so the detail grids are refreshed even when the order
        ' query fails.
        SelecionaPedido()
    End Sub

    Private Sub SelecionaPedido()
        If dgvPedidos.CurrentRow Is Nothing Then
            txtPedido.Clear()
        Else
            ' Cell 0 holds the order number. Writing it here is what the item and delivery grids
            ' later read.
            txtPedido.Text = dgvPedidos.CurrentRow.Cells(0).Value
        End If
        CarregaItens()
        CarregaEntrega()
    End Sub

    Private Sub CarregaItens()
        Try
            Dim cln As New ClnCompra
            ' Most item columns are set by name, so this part does not depend on column order.
            dgvItens.DataSource = cln.ListaItens(txtPedido.Text).Tables(0)
            dgvItens.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro
            dgvItens.Columns("Seq").Width = 40
            dgvItens.Columns("Descricao").Width = 240
            dgvItens.Columns("Unid").Width = 40
            dgvItens.Columns("Qtd").Width = 60
            dgvItens.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvItens.Columns("Frete").DefaultCellStyle.Format = "C2"
            dgvItens.Columns("Descarga").DefaultCellStyle.Format = "C2"
            dgvItens.Columns("Desconto").DefaultCellStyle.Format = "C2"
            dgvItens.Columns("Total").DefaultCellStyle.Format = "C2"
            dgvItens.Columns("Entregue").Width = 60
            dgvItens.Columns("Sit").Width = 30
            dgvItens.Columns("Observacao").Width = 200
            ' Positions 3 through 9 of the returned item table are right-aligned by index, unlike
            ' the named settings above.
            For wcol As Integer = 3 To 9
                dgvItens.Columns(wcol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            Next
        Catch ex As Exception

        End Try
    End Sub

    ' Itens do pedido programados para a data de entrega escolhida; # é o que falta receber
    Private Sub CarregaEntrega()
        Try
            Dim cln As New ClnCompra
            ' The delivery date goes in through DataEnt, and ListaItemEntrega receives only the
            ' order number.
            cln.DataEnt = Trim(Format(dtpEntrega.Value, "dd/MM/yyyy"))
            dgvEntrega.DataSource = cln.ListaItemEntrega(txtPedido.Text).Tables(0)
            ' Column 0 is the item sequence that btnAltEntrega_Click sends as Sequencia.
            dgvEntrega.Columns(0).Width = 40
            dgvEntrega.Columns(1).HeaderText = "Descricao"
            dgvEntrega.Columns(1).Width = 220
            dgvEntrega.Columns(2).HeaderText = "Qtd"
            dgvEntrega.Columns(2).Width = 55
            dgvEntrega.Columns(3).HeaderText = "A Receber"
            dgvEntrega.Columns(3).Width = 65
            dgvEntrega.Columns(4).HeaderText = "Codigo"
            dgvEntrega.Columns(4).Width = 55
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ConsPedCompra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The search starts one month back by default. For example, opening the form on the 15th
        ' lists orders from the 15th of the previous month.
        dtpData.Value = Date.Today.AddMonths(-1)
        dtpEntrega.Value = Date.Today
        dtpNovaEntrega.Value = Date.Today
        ' Index 0 selects the pending-orders list, and the first load uses that list.
        cmbSituacao.SelectedIndex = 0
        CarregaPedidos()
    End Sub

    ''' <summary>
    ''' Runs on every change of the list type.
    ''' </summary>
    Private Sub cmbSituacao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSituacao.SelectedIndexChanged
        ' Só a lista de pendentes filtra pelo fornecedor
        txtFornecedor.Enabled = (cmbSituacao.SelectedIndex = 0)
    End Sub

    Private Sub btnPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisar.Click
        CarregaPedidos()
    End Sub

    ''' <summary>
    ''' The detail grids follow a mouse click on the order grid.
    ''' </summary>
    Private Sub dgvPedidos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPedidos.Click
        SelecionaPedido()
    End Sub

    ''' <summary>
    ''' Only the delivery grid reloads, for the same order and the new date.
    ''' </summary>
    Private Sub dtpEntrega_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEntrega.ValueChanged
        CarregaEntrega()
    End Sub

    Private Sub btnAltEntrega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltEntrega.Click
        ' The checks run in order: an order must be selected first, then a delivery row.
        If txtPedido.Text = "" Then
            MessageBox.Show("Selecione um pedido")
        ElseIf dgvEntrega.CurrentRow Is Nothing Then
            MessageBox.Show("Nenhum item do pedido programado para " & Format(dtpEntrega.Value, "dd/MM/yyyy"))
        Else
            Try
                Dim cln As New ClnCompra
                With cln
                    .NumPedido = Trim(txtPedido.Text)
                    ' The item comes from the selected delivery row. The new date comes from
                    ' dtpNovaEntrega, not from dtpEntrega.
                    .Sequencia = dgvEntrega.CurrentRow.Cells(0).Value
                    .DataEnt = Trim(Format(dtpNovaEntrega.Value, "dd/MM/yyyy"))
                End With
                cln.AltDataEntrega()
                MessageBox.Show("Entrega alterada para " & Format(dtpNovaEntrega.Value, "dd/MM/yyyy"), "Pedido " & txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The reload still uses the date in dtpEntrega. Unless the new date equals it, the
                ' moved item leaves this list.
                CarregaEntrega()
            Catch ex As Exception
                MessageBox.Show("Erro ao alterar a entrega: " & ex.Message)
            End Try
        End If
    End Sub

    ' O pedido recebido sai da lista de pendentes (controle passa a *)
    Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click
        If txtPedido.Text = "" Then
            MessageBox.Show("Selecione um pedido")
        ElseIf MessageBox.Show("Confirma o recebimento do pedido " & txtPedido.Text & "?", "Recebimento", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                Dim cln As New ClnCompra
                cln.NumPedido = Trim(txtPedido.Text)
                cln.ConfCompra()
                ' The reload also reselects a row, so txtPedido changes to whichever order becomes
                ' current.
                CarregaPedidos()
            Catch ex As Exception
                MessageBox.Show("Erro ao confirmar o recebimento: " & ex.Message)
            End Try
        End If
    End Sub

    ' As contas a pagar do pedido foram gravadas pela Compra com documento "CPR:" + número do pedido
    Private Sub btnProrrogar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProrrogar.Click
        Dim wdias As Integer
        If txtPedido.Text = "" Then
            MessageBox.Show("Selecione um pedido")
        ElseIf Not Integer.TryParse(Trim(txtDias.Text), wdias) OrElse wdias = 0 Then
            MessageBox.Show("Informe a Qtd. de Dias p/ prorrogar os vencimentos")
            txtDias.Focus()
        ElseIf MessageBox.Show("Prorrogar em " & wdias & " dias os vencimentos do pedido " & txtPedido.Text & "?", "Contas a Pagar", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                Dim cln As New ClnCompra
                With cln
                    ' Here Sequencia carries the payable document key, not an item sequence. For
                    ' example, order 123 becomes "CPR:123".
                    .Sequencia = "CPR:" & Trim(txtPedido.Text)
                    .Dias = wdias
                End With
                cln.AtuDtCompra()
                MessageBox.Show("Vencimentos alterados", "Pedido " & txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Erro ao alterar os vencimentos: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
