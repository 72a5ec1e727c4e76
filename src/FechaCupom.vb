' Loads a sales order's items and payments into two grids, works out gross total, discount, net
' total, amount paid and amount still due, and unlocks the order when the form is left.
' CarregaGrid2 fills the item grid and writes lblTotal, lblDesconto and lblTotalNota. CarregaGrid3
' reads lblTotal, so it relies on CarregaGrid2 having already run for the same order. Both key
' every query on the text in txtPedido. When payments cover the total, CarregaGrid3 shows the
' change, calls TransfPedido and enables btnEmitir.
Imports System.Data.SqlClient

Partial Public Class FechaCupom
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblImpresso As System.Windows.Forms.Label
    Friend WithEvents mskCPF As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDtRegPed As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPago As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtValPago As System.Windows.Forms.TextBox
    Friend WithEvents cmbForma As System.Windows.Forms.ComboBox
    Friend WithEvents dgvPgto As System.Windows.Forms.DataGridView
    Friend WithEvents btnPgto As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnConsultaSat As System.Windows.Forms.Button
    Friend WithEvents btnBuscaSAT As System.Windows.Forms.Button
    Friend WithEvents btnEmitir As System.Windows.Forms.Button
    Friend WithEvents btnTCup As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnCanCupom As System.Windows.Forms.Button
    Friend WithEvents dgvItens As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalNota As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDesconto As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnLPedido As System.Windows.Forms.Button
    Friend WithEvents cmbCPF_CNPJ As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtCupom As System.Windows.Forms.TextBox

    Private Sub CarregaGrid2()
        Dim oVenda3 As New ClnVendas
        Dim wst As String
        ' The grid is rebound from ListaItens on each call, so the width and format settings below
        ' are reapplied to fresh columns, and every column named below must exist in the returned
        ' table.
        dgvItens.DataSource = oVenda3.ListaItens(txtPedido.Text).Tables(0)
        dgvItens.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro

        dgvItens.Columns("Seq").Width = 50
        dgvItens.Columns("Descricao").Width = 240
        dgvItens.Columns("Unid").Width = 40
        dgvItens.Columns("Qtd").Width = 70
        dgvItens.Columns("Valor").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Valor").Width = 70
        dgvItens.Columns("Desconto").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Desconto").Width = 60
        dgvItens.Columns("Total").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Total").Width = 70
        dgvItens.Columns("Entregue").Width = 70
        dgvItens.Columns("Observacao").Width = 210
        dgvItens.Columns("Codigo").Width = 70
        dgvItens.Columns("Sit").Width = 30

        ' Alignments are set by column position, not by name, so they depend on the column order
        ' ListaItens returns: positions 3 to 7 are right-aligned and positions 2 and 8 are
        ' centred.
        With dgvItens.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With

        With dgvItens.Columns(3)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

        With dgvItens.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

        With dgvItens.Columns(5)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

        With dgvItens.Columns(6)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

        With dgvItens.Columns(7)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

        With dgvItens.Columns(8)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With

        ' Walks every row and paints the position-8 cell Tomato when its text is exactly "E". Any
        ' other value, including an empty cell, keeps the default colour.
        wdados = 0
        Do While wdados <= dgvItens.RowCount - 1
            wst = CStr(dgvItens.Rows(wdados).Cells(8).Value)
            If CStr(dgvItens.Rows(wdados).Cells(8).Value) = "E" Then
                dgvItens.Rows(wdados).Cells(8).Style.ForeColor = Color.Tomato
            End If
            wdados = wdados + 1
        Loop


        Dim oPedidoT As New ClnVendas
        ' lblTotalNota briefly holds the gross order total. If WTotp cannot be read or converted,
        ' both the label and ww_Total fall back to 0. When no row comes back, only the label is
        ' reset.
        Dim dr13 As SqlDataReader = oPedidoT.TotalPedido(txtPedido.Text)
        If dr13.Read Then
            Try
                lblTotalNota.Text = dr13("WTotp")
                ww_Total = dr13("WTotp")
            Catch ex As Exception
                lblTotalNota.Text = "0"
                ww_Total = 0
            End Try
        Else
            lblTotalNota.Text = "0"
        End If
        dr13.Close()

        Dim oPedidoD As New ClnVendas
        Dim dr1 As SqlDataReader = oPedidoD.PesquisaVenda(txtPedido.Text)
        ' The discount comes from the order's descontoval, and it is treated as 0 when the order
        ' row is not found.
        If dr1.Read Then
            wwdesco = dr1("descontoval")
        Else
            wwdesco = 0
        End If
        dr1.Close()

        ' lblTotal keeps the gross total and lblTotalNota becomes gross minus discount. For
        ' example, WTotp 150 and descontoval 10 give lblTotal 150.00 and lblTotalNota 140.00, with
        ' separators following the current culture.
        lblTotal.Text = Format(Convert.ToDouble(lblTotalNota.Text), "##,##0.00")
        lblDesconto.Text = wwdesco
        lblTotalNota.Text = lblTotalNota.Text - wwdesco
        lblTotalNota.Text = Format(Convert.ToDouble(lblTotalNota.Text), "##,##0.00")



        Dim wimpost As Double = 0
        Dim dr11 As SqlDataReader = oPedidoT.TotalIProg(txtPedido.Text)
        If dr11.Read Then
            Try
                wimpost = Val(CStr(dr11("WTotpp")))
            Catch ex As Exception

            End Try
        End If
        dr11.Close()
        Dim dr12 As SqlDataReader = oPedidoT.TotalIPedido(txtPedido.Text)
        If dr12.Read Then
            Try
                wimpost = wimpost - Val(CStr(dr12("WTotip")))
            Catch ex As Exception

            End Try
        End If
        dr12.Close()

    End Sub
    Private Sub CarregaGrid3()

        ' Nothing is loaded when txtPedido is empty or not a positive number, so the payment grid
        ' and labels keep whatever they showed before.
        If Val(txtPedido.Text) > 0 Then
            Dim oVenda7 As New ClnVendas

            dgvPgto.DataSource = oVenda7.ListaCaixa(txtPedido.Text).Tables(0)
            dgvPgto.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

            dgvPgto.Columns("sequencia").Width = 40
            dgvPgto.Columns("forma").Width = 120
            dgvPgto.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvPgto.Columns("Valor").Width = 80
            dgvPgto.Columns("usuario").Width = 80

            With dgvPgto.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            lblPago.Text = 0
            txtValPago.Text = 0

            Dim oVenda5 As New ClnVendas
            ' If the paid total cannot be read, both fields return to 0. The remaining amount
            ' written into lblPago here is replaced a few lines below.
            Dim dr15 As SqlDataReader = oVenda5.TotalPago(txtPedido.Text)
            If dr15.Read Then
                Try
                    txtValPago.Text = dr15("WTotpag")
                    lblPago.Text = Format(CDbl(lblTotal.Text) - CDbl(txtValPago.Text), "##,##0.00")

                Catch ex As Exception
                    lblPago.Text = 0
                    txtValPago.Text = 0
                End Try
            End If
            dr15.Close()

            ' From here on, lblPago holds the amount already paid and txtValPago the amount still
            ' due, measured against the gross lblTotal and not the discounted lblTotalNota.
            lblPago.Text = txtValPago.Text

            txtValPago.Text = Format(CDbl(lblTotal.Text) - CDbl(lblPago.Text), "##,##0.00")

            Dim wval As String
            ' Format produces culture-specific text, so the thousands dots are removed and the
            ' decimal comma becomes a point before Val, which reads only a point as the decimal
            ' mark. For example, "1.234,56" becomes "1234.56". This relies on comma-decimal
            ' formatting.
            wval = Replace(txtValPago.Text, ".", "")
            wval = Replace(wval, ",", ".")
            ' A zero or negative balance means payments cover the total, so the surplus is shown
            ' as change in Label4. For example, a total of 150 and 160 paid give -10 here, shown
            ' as 10 in currency. The order then goes to TransfPedido before emission is allowed.
            If Val(wval) <= 0 Then
                Label4.Text = Val(wval) * (-1)
                Label4.Text = FormatCurrency(Label4.Text)
                txtValPago.Text = 0
                Dim oVenda4 As New ClnVendas
                oVenda4.TransfPedido(txtPedido.Text)
                btnEmitir.Enabled = True
            End If
        End If
    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        ' The order is unlocked only when the item grid has rows. With an empty grid the form
        ' closes without calling DesbloqueiaPed and leaves Login.wPedOrcAbe unchanged.
        If dgvItens.RowCount > 0 Then
            Login.wPedOrcAbe = 0
            Dim oVenda2 As New ClnVendas
            With oVenda2
                .NumPedido = txtPedido.Text
            End With
            oVenda2.DesbloqueiaPed()
        End If

        ' txtPedido is re-enabled and the Login form is closed before this form closes itself.
        txtPedido.Enabled = True
        Login.Close()
        Me.Close()
    End Sub

End Class
