' Fills the order form's grids and totals from the data-access classes, and handles leaving the
' form. Each loader binds a DataGridView to the first table of a data set keyed by the order
' number in txtPedido, then sets widths, currency formats and alignments by column name or
' position. CarregaGrid2 works out the order total less discount and a status from item totals;
' CarregaGrid3 reads that total back from lblTotalNota to find what is still owed, which decides
' the follow-up buttons and the call to TransfPedido. CarregaGrid4 reuses one grid for either a
' product or a customer search, chosen by wControleGrid. Leaving the form unlocks the open order
' and, for printer model 5, closes the Epson port.
Imports System.Drawing.Printing

Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the deliveries of the current order, with the order number trimmed of spaces.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim erro As Exception
        Try
            Dim eg As New ClnEntregas
            ' A failure is kept in erro and shown. The grid then keeps whatever was bound or styled up
            ' to that point.
            dgvEntrega.DataSource = eg.ListaEntrega(Trim(txtPedido.Text)).Tables(0)
            dgvEntrega.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvEntrega.Columns("data").Width = 70
            dgvEntrega.Columns("Pedido").Width = 50
            dgvEntrega.Columns("Descricao").Width = 180
            dgvEntrega.Columns("obs").Width = 180
            dgvEntrega.Columns("qtd").Width = 60
            dgvEntrega.Columns("motorista").Width = 100
            dgvEntrega.Columns("ST").Width = 30

            ' These indexes follow the column order returned by ListaEntrega, so reordering that
            ' query moves the right-aligned and centred columns.
            dgvEntrega.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvEntrega.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvEntrega.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter


        Catch ex As Exception
            erro = ex
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is caught here (the Finally is empty), so a failing query goes to the caller and the
    ''' labels keep any values already set.
    ''' </summary>
    Private Sub CarregaGrid2()

        Dim leitor As SqlClient.SqlDataReader
        Dim v As New ClnVendas
        Try
            dgvItens.DataSource = v.ListaItens(txtPedido.Text).Tables(0)
            dgvItens.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro

            dgvItens.Columns("Seq").Width = 50
            dgvItens.Columns("Descricao").Width = 240
            dgvItens.Columns("Unid").Width = 40
            dgvItens.Columns("Qtd").Width = 70
            dgvItens.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvItens.Columns("Valor").Width = 80
            dgvItens.Columns("Desconto").DefaultCellStyle.Format = "C2"
            dgvItens.Columns("Desconto").Width = 60
            dgvItens.Columns("Total").DefaultCellStyle.Format = "C2"
            dgvItens.Columns("Total").Width = 90
            dgvItens.Columns("Entregue").Width = 70
            dgvItens.Columns("Observacao").Width = 210
            dgvItens.Columns("Codigo").Width = 70
            dgvItens.Columns("Sit").Width = 30

            dgvItens.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgvItens.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvItens.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvItens.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvItens.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvItens.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvItens.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            ' wdados is a form-level counter shared with other code; it is reset here before
            ' walking every bound row.
            wdados = 0
            Do While wdados <= dgvItens.RowCount - 1
                Dim str As String = dgvItens.Rows(wdados).Cells(8).Value
                ' Items whose column 8 holds "E" are shown in tomato red.
                If CStr(dgvItens.Rows(wdados).Cells(8).Value) = "E" Then
                    dgvItens.Rows(wdados).Cells(8).Style.ForeColor = Color.Tomato
                End If
                wdados = wdados + 1
            Loop

            'Calcula Total
            Dim c As New ClnVendas
            leitor = c.TotalPedido(txtPedido.Text)
            If leitor.Read = True Then
                Try
                    ' Adds the freight in lblFrete to the WTotp total; if either read or
                    ' conversion fails (for example, empty freight text), the total shows "0".
                    lblTotalNota.Text = leitor("WTotp") + Format(Convert.ToDouble(lblFrete.Text), "##,##0.00")
                Catch ex As Exception
                    lblTotalNota.Text = "0"
                End Try
            Else
                lblTotalNota.Text = "0"
            End If

            'Calcula Total de Pedidos Entregues
            leitor.Close()
            ' The count of delivered orders is keyed by the delivery date picked in dtpDatEntrega,
            ' as dd/MM/yyyy text, not by the order number.
            leitor = c.TotalPEntr(Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy")))
            If leitor.Read = True Then
                Try
                    lblPedEntre.Text = leitor("TTPed")
                Catch ex As Exception
                    lblPedEntre.Text = 0
                End Try
            Else
                lblPedEntre.Text = 0
            End If
            leitor.Close()

            Dim desco As String
            Dim conV As New ClnVendas
            Dim readerdesco As SqlClient.SqlDataReader
            ' The discount comes from the sale record; with no matching sale it is 0.
            readerdesco = conV.PesquisaVenda(txtPedido.Text)
            If readerdesco.Read = True Then
                desco = readerdesco("descontoval")
            Else
                desco = 0
            End If
            readerdesco.Close()
            ' Label16 keeps the total before discount and Label10 the discount, so lblTotalNota
            ' can then hold the net amount, e.g. total 150 and discount 10 leave 140.
            Label16.Text = Format(Convert.ToDouble(lblTotalNota.Text), "##,##0.00")
            Label10.Text = Format(Convert.ToDouble(desco), "##,##0.00")
            lblTotalNota.Text = lblTotalNota.Text - desco
            lblTotalNota.Text = Format(Convert.ToDouble(lblTotalNota.Text), "##,##0.00")

            'Buscar se existem itens não programados
            Dim wTot As Double = 0

            ' wTot starts as WTotpp and then has WTotip subtracted; a failed read leaves it
            ' unchanged, and Val turns non-numeric text into 0.
            leitor = c.TotalIProg(txtPedido.Text)
            If leitor.Read = True Then
                Try
                    wTot = Val(CStr(leitor("WTotpp")))
                Catch ex As Exception

                End Try
            End If

            leitor.Close()
            leitor = c.TotalIPedido(txtPedido.Text)
            If leitor.Read = True Then
                Try
                    wTot = wTot - Val(CStr(leitor("WTotip")))
                Catch ex As Exception

                End Try
            End If
            leitor.Close()
            ' The sign picks the status: e.g. WTotpp 3 and WTotip 5 give -2, so items are not yet
            ' programmed; 0 means the order matches; a positive result shows an error.
            If wTot < 0 Then
                lblStatPed.Text = "Existem itens não Prog."
            Else
                If wTot = 0 Then
                    lblStatPed.Text = "Pedido Ok."
                Else
                    lblStatPed.Text = "PEDIDO COM ERRO"
                End If
            End If

        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Depends on lblTotalNota as CarregaGrid2 leaves it, so it should run after CarregaGrid2 to
    ''' compare payments with the current net total.
    ''' </summary>
    Private Sub CarregaGrid3()

        If txtPedido.Text <= 0 Then
            Exit Sub
        End If

        Dim leitor As SqlClient.SqlDataReader
        Dim p As New ClnVendas
        dgvPgto.DataSource = p.ListaCaixa(txtPedido.Text).Tables(0)
        dgvPgto.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

        dgvPgto.Columns("sequencia").Width = 40
        dgvPgto.Columns("forma").Width = 120
        dgvPgto.Columns("Valor").DefaultCellStyle.Format = "C2"
        dgvPgto.Columns("Valor").Width = 80
        dgvPgto.Columns("usuario").Width = 80

        dgvPgto.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

        ' Both fields start at 0 so an order with no payment row is treated as nothing paid.
        lblPago.Text = 0
        txtValPago.Text = 0
        Dim v1 As New ClnVendas
        leitor = v1.TotalPago(txtPedido.Text)
        If leitor.Read = True Then
            Try
                txtValPago.Text = leitor("WTotpag")
                lblPago.Text = Format(Convert.ToDouble(lblTotalNota.Text) - Convert.ToDouble(txtValPago.Text), "##,##0.00")
            Catch ex As Exception
                lblPago.Text = 0
                txtValPago.Text = 0
            End Try
        End If

        leitor.Close()

        ' After this swap lblPago shows the amount paid and txtValPago shows what remains, total
        ' minus paid.
        lblPago.Text = txtValPago.Text
        txtValPago.Text = Format(Convert.ToDouble(lblTotalNota.Text) - Convert.ToDouble(lblPago.Text), "##,##0.00")

        Dim auxt As String
        ' The formatted balance uses dot thousands and comma decimals, which Val cannot read; e.g.
        ' "1.234,50" becomes "1234.50".
        auxt = Replace(txtValPago.Text, ".", "")
        auxt = Replace(auxt, ",", ".")

        ' When nothing is owed the printing, programming and adjustment buttons open, and Label4
        ' shows any overpayment as change, e.g. total 100 and paid 120 give -20, shown as 20.
        If Val(auxt) <= 0 Then
            btnImpPEnt.Enabled = True
            btnProgItem.Enabled = True
            btnAjuste.Enabled = True
            Label4.Text = Val(auxt) * -1
            Label4.Text = FormatCurrency(Label4.Text)
            txtValPago.Text = 0
            Dim c As New ClnVendas
            ' The order is transferred only once the balance reaches zero or below.
            c.TransfPedido(txtPedido.Text)

        Else
            ' While a balance remains, these three actions stay disabled.
            btnImpPEnt.Enabled = False
            btnProgItem.Enabled = False
            btnAjuste.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' wControleGrid = 1 means a product search; any other value lists customers by the name in
    ''' txtNome, in the same dgv grid.
    ''' </summary>
    Private Sub CarregaGrid4()
        Try
            'Inicia o dg para Pesquisa de Cliente
            If wControleGrid = 1 Then

                ' An empty product field leaves the grid as it is.
                If txtProduto.Text.Length > 0 Then

                    Dim p As New ClnProduto
                    ' The price table follows the customer's table: "V" for retail, anything else
                    ' for wholesale, which is also reflected in the label.
                    p.TabelaProduto = wTabelaCliente

                    If wTabelaCliente = "V" Then
                        Label27.Text = "Observação: (Varejo)"
                    Else
                        Label27.Text = "Observação: (Atacado)"
                    End If

                    dgv.DataSource = p.PesquisaItem(txtProduto.Text).Tables(0)
                    dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGreen

                    dgv.Columns("codigo").Width = 40
                    dgv.Columns("qtd").Width = 45
                    dgv.Columns("referencia").Width = 60
                    dgv.Columns("descricao").Width = 260
                    dgv.Columns("unidade").Width = 30
                    ' Column 4 is "venda", or "Venda" for wholesale (Mono looks names up by case).
                    dgv.Columns(4).DefaultCellStyle.Format = "C2"
                    dgv.Columns(4).Width = 70

                    dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                    dgv.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                    dgv.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                End If

            Else
                Dim v As New clnClientes
                dgv.DataSource = v.Lista(txtNome.Text).Tables(0)
                dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSalmon

                dgv.Columns("Nome").Width = 190
                dgv.Columns("Telefone").Width = 80
                dgv.Columns("Documento").Width = 100
                dgv.Columns("email").Width = 85
                dgv.Columns("cod_cli").Width = 40
                dgv.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Lists the payments of the current order, with the paid amount as currency.
    ''' </summary>
    Private Sub CarregaGrid5()

        Dim erro As Exception

        Try
            Dim c As New ClnContas
            dgvPagamentos.DataSource = c.ListaPgto(txtPedido.Text).Tables(0)
            dgvPagamentos.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro

            dgvPagamentos.Columns("Pgto").Width = 90
            dgvPagamentos.Columns("Pago").DefaultCellStyle.Format = "C2"
            dgvPagamentos.Columns("Pago").Width = 100
            dgvPagamentos.Columns("Forma").Width = 180

            dgvPagamentos.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgvPagamentos.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight


        Catch ex As Exception
            erro = ex
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        ' Clears the main window's status text and repaints it at once, before the form closes.
        Princi.ToolStripStatusLabel4.Text = "..."
        Princi.StatusStrip1.Refresh()

        Login.wPedOrcAbe = 0

        Dim v As New ClnVendas

        ' Val reads empty text as 0, so the port is still closed and the form closes.
        v.NumPedido = Val(txtPedido.Text)

        If Val(txtPedido.Text) > 0 Then

            ' Releases the lock on the order, only when there is an order number.
            v.DesbloqueiaPed()
        End If

        ' Only printer model 5 has an open port to close; a result other than 1 is reported, but
        ' the form still closes.
        If Val(Login.wModeloImpressora) = 5 Then
            ret = InterfaceEpsonNF.FechaPorta()
            If ret = 1 Then
            Else
                MessageBox.Show("Erro ao fechar a porta de comunicação.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class attach to these print documents' events.
    ''' </summary>
    Dim WithEvents m_PrintDocument1 As PrintDocument
    Dim WithEvents m_PrintDocument2 As PrintDocument
    Dim WithEvents m_PrintDocument3 As PrintDocument
    Dim WithEvents m_PrintDocument4 As PrintDocument
    Dim WithEvents m_PrintDocument5 As PrintDocument

End Class
