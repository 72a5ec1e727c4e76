' Fills four grids for a purchase: suppliers filtered by txtNome, the items of the order in
' txtPedido, that order's payment outflows, and products filtered by txtProduto. Each grid gets
' its data from a data-access class and is then styled by column name and by column position.
' CarregaGrid2 also writes the order's totals into labels. CarregaGrid3 reads lblTotalNota to work
' out the outstanding balance, so it must run after CarregaGrid2. When that balance is zero or
' less, CarregaGrid3 enables btnImpPEnt and asks ClnVendas to transfer the order.
Partial Public Class Compra
    Inherits System.Windows.Forms.Form

    Private WithEvents m_PrintDocument4 As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Reloads the supplier grid for the text in txtNome. Every column name styled below must exist
    ''' in the returned table, or indexing it throws.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim dal As New clnFornecedor
        dgvFornecedor.DataSource = dal.Lista(txtNome.Text).Tables(0)

        dgvFornecedor.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
        dgvFornecedor.Columns("razao").Width = 240
        dgvFornecedor.Columns("Telefone").Width = 100
        dgvFornecedor.Columns("cnpj").Width = 120
        dgvFornecedor.Columns("email").Width = 170
        dgvFornecedor.Columns("codigo").Width = 60

        ' Column 4 is chosen by position, so it follows the column order that Lista returns.
        dgvFornecedor.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
    End Sub

    ''' <summary>
    ''' Loads the items of the order in txtPedido. It then recomputes the material, freight,
    ''' unloading, discount and net totals into labels, reading each total through its own
    ''' SqlDataReader.
    ''' </summary>
    Private Sub CarregaGrid2()
        Dim dal As New ClnCompra
        dgvItens.DataSource = dal.ListaItens(txtPedido.Text).Tables(0)

        dgvItens.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro
        dgvItens.Columns("Seq").Width = 40
        dgvItens.Columns("Descricao").Width = 240
        dgvItens.Columns("Unid").Width = 40
        dgvItens.Columns("Qtd").Width = 70
        dgvItens.Columns("Valor").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Valor").Width = 70
        dgvItens.Columns("Frete").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Frete").Width = 70
        dgvItens.Columns("Descarga").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Descarga").Width = 70
        dgvItens.Columns("Desconto").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Desconto").Width = 60
        dgvItens.Columns("Total").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Total").Width = 70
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
        dgvItens.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgvItens.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

        ' wdados is a field rather than a local, so it is reset here to start the scan at the
        ' first row. Rows whose column 8 holds "E" are drawn in tomato.
        wdados = 0
        Do While wdados <= dgvItens.RowCount - 1
            Dim W50sit As String = dgvItens.Rows(wdados).Cells(8).Value
            If CStr(dgvItens.Rows(wdados).Cells(8).Value) = "E" Then
                dgvItens.Rows(wdados).Cells(8).Style.ForeColor = Color.Tomato
            End If

            wdados = wdados + 1
        Loop

        '______somar total____________
        Dim rsTot As SqlClient.SqlDataReader
        Dim dalVer As New ClnCompra
        '______totaliza____________

        rsTot = dalVer.TotalPedido(txtPedido.Text)
        ' If the query returns no row, or its value cannot be converted (for example a DBNull),
        ' the total falls back to "0". lblTotalNota keeps the raw value so the discount can be
        ' subtracted from it below.
        If rsTot.Read = True Then
            Try
                lblTotalNota.Text = rsTot("WTotp")
                lblTotMaterial.Text = Format(CDbl(CStr(rsTot("WTotp"))), "c2")
            Catch ex As Exception
                lblTotalNota.Text = "0"
            End Try
        Else
            lblTotalNota.Text = "0"
        End If

        ' Each reader is closed before the same variable is reused for the next total query.
        rsTot.Close()
        rsTot = dalVer.TotalFrete(txtPedido.Text)
        If rsTot.Read = True Then
            Try
                lblTotFrete.Text = Format(CDbl(CStr(rsTot("WTotipi"))), "c2")
            Catch ex As Exception
                lblTotFrete.Text = "0"
            End Try
        Else
            lblTotFrete.Text = "0"
        End If

        rsTot.Close()
        rsTot = dalVer.TotalDescarga(txtPedido.Text)
        If rsTot.Read = True Then
            Try
                lblTotDesc.Text = Format(CDbl(CStr(rsTot("WTotiss"))), "c2")
            Catch ex As Exception
                lblTotDesc.Text = "0"
            End Try
        Else
            lblTotDesc.Text = "0"
        End If


        rsTot.Close()

        '_____________calcula_total_desconto___________
        Dim rs2 As SqlClient.SqlDataReader
        Dim da2 As New ClnCompra
        ' The order's discount value comes from PesquisaVenda. With no row it is 0.
        rs2 = da2.PesquisaVenda(txtPedido.Text)
        Dim wdesconto As String
        If rs2.Read = True Then
            wdesconto = rs2("descontoval")
        Else
            wdesconto = 0
        End If
        rs2.Close()

        ' Label16 gets the gross total and Label10 the discount before lblTotalNota is overwritten
        ' with the net. Example: gross 1500 and discount 100 leave 1400 in lblTotalNota, grouped
        ' with the current culture's separators.
        Label16.Text = Format(Convert.ToDouble(lblTotalNota.Text), "##,##0.00")
        Label10.Text = Format(Convert.ToDouble(wdesconto), "##,##0.00")
        ' Subtracting one string from another relies on VB's implicit conversion of both to
        ' numbers.
        lblTotalNota.Text = lblTotalNota.Text - wdesconto
        lblTotalNota.Text = Format(Convert.ToDouble(lblTotalNota.Text), "##,##0.00")
    End Sub
    ''' <summary>
    ''' Lists the payments made for the order and derives the remaining balance from lblTotalNota.
    ''' </summary>
    Private Sub CarregaGrid3()
        Dim rssaida As SqlClient.SqlDataReader
        Dim dalSaida As New ClnVendas
        dgvPgto.DataSource = dalSaida.ListaCaixaSaida(txtPedido.Text).Tables(0)

        dgvPgto.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
        dgvPgto.Columns("sequencia").Width = 40
        dgvPgto.Columns("forma").Width = 100
        dgvPgto.Columns("valorsaida").DefaultCellStyle.Format = "C2"
        dgvPgto.Columns("valorsaida").Width = 80
        dgvPgto.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

        '___________Calcular_Valor_Pago_______
        lblPago.Text = 0
        txtValPago.Text = 0
        Dim dalPago As New ClnVendas
        rssaida = dalPago.TotalPagoCompra(txtPedido.Text)
        ' WTotpag is the amount already paid. If the query returns no row, both fields stay at the
        ' 0 set just above.
        If rssaida.Read = True Then
            Try
                txtValPago.Text = rssaida("WTotpag")
                lblPago.Text = Format((lblTotalNota.Text - (txtValPago.Text)), "##,##0.00")
            Catch ex As Exception
                lblPago.Text = 0
                txtValPago.Text = 0
            End Try
        End If
        rssaida.Close()
        ' From here on, lblPago holds the amount paid and txtValPago the balance. Example: a net
        ' of 1400 with 1000 paid leaves a balance of 400.
        lblPago.Text = txtValPago.Text
        txtValPago.Text = Format((lblTotalNota.Text - lblPago.Text), "##,##0.00")

        ' Val needs a plain number, so the formatted balance has its "." group separators removed
        ' and its "," turned into ".". For example, "1.400,00" becomes "1400.00", which assumes
        ' comma-decimal formatting.
        Dim wtotvenda As String = txtValPago.Text
        wtotvenda = Replace(wtotvenda, ".", "")
        wtotvenda = Replace(wtotvenda, ",", ".")

        '_________BLOQUEAR_PAGAMENTO_SE_JA_EFETUADO_______
        If Val(wtotvenda) <= 0 Then
            btnImpPEnt.Enabled = True
            txtValPago.Text = 0
            'TRANSFERE_PEDIDO_PARA_VENDA
            Dim dal As New ClnVendas
            dal.TransfPedido(txtPedido.Text)
        Else
            btnImpPEnt.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Loads products matching txtProduto. Any exception while loading or styling is caught and
    ''' ignored, leaving the grid as it was.
    ''' </summary>
    Private Sub CarregaGrid4()
        Try
            Dim dal As New ClnProduto
            dgv.DataSource = dal.PesquisaItem2(txtProduto.Text).Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            dgv.Columns("codigo").Width = 40
            dgv.Columns("qtd").Width = 50
            dgv.Columns("descricao").Width = 270
            dgv.Columns("unidade").Width = 30
            dgv.Columns("custo").DefaultCellStyle.Format = "C2"
            dgv.Columns("custo").Width = 70
            dgv.Columns("Refer").Width = 50
            dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgv.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgv.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The totals and the order number start at 0, so the item and payment grids first load order
    ''' 0. The grid calls must stay in this order because CarregaGrid3 reads the total that
    ''' CarregaGrid2 writes.
    ''' </summary>
    Private Sub Compra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTotalNota.Text = 0
        lblPago.Text = 0
        txtValPago.Text = 0
        txtPedido.Text = 0
        txtPedido.Focus()
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()


        '_____________forma_de_pagto__________
        Dim rs As SqlClient.SqlDataReader
        Dim da As New ClnFormaPgt
        rs = da.ListarForma("")
        ' Only payment forms with estatus "A" and tipoforma "C" are added, each shown as its code,
        ' two spaces, then its name.
        Do While rs.Read = True
            If rs("estatus") = "A" And rs("tipoforma") = "C" Then
                cmbForma.Items.Add(rs("codigo") & "  " & rs("forma"))
            End If
        Loop
        rs.Close()

    End Sub
End Class
