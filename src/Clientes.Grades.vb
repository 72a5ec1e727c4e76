' Fills the customer screen's three grids in a chain. CarregaGrid lists the customers that match
' the text in txtNomes, searching the field chosen in cmbPesquisa. CarregaGrid3 lists the open
' receivables of the customer selected in dgv and shows their total in TabPage3's caption.
' CarregaGrid2 lists the items of the order selected in dgvContasR. Each later grid reads the
' current row of the grid before it, so they must be refreshed in that order.
Imports Bematech
Imports BemaFiscal.ChequeException
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    Private Sub CarregaGrid()

        Dim dados As New clnClientes
        With dados
            ' Lista2 receives only the typed text, so the field to search is set on the object
            ' before the call.
            .wPesquisa = cmbPesquisa.Text
        End With
        dgv.DataSource = dados.Lista2(txtNomes.Text).Tables(0)
        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
        ' A column name missing from Lista2's table throws here, because this method has no Try.
        dgv.Columns("Nome").Width = 220
        dgv.Columns("Telefone").Width = 100
        dgv.Columns("Documento").Width = 120
        dgv.Columns("email").Width = 180
        dgv.Columns("cod_cli").Width = 40

    End Sub

    Private Sub CarregaGrid2()

        Dim dados As clnClientes
        ' When chkItem is unchecked, the order grid is neither filled nor hidden.
        If chkItem.Checked = True Then
            dgvPedido.Visible = True
            Try

                dados = New clnClientes
                ' If there is no current receivable, the exception is caught and the grid is
                ' hidden.
                dgvPedido.DataSource = dados.ListaPedido(CStr(dgvContasR.CurrentRow.Cells(1).Value)).Tables(0)

                dgvPedido.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                dgvPedido.Columns("qtd").Width = 80
                dgvPedido.Columns("descricao").Width = 310

                With dgvPedido.Columns(0)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With

            Catch ex As Exception
                dgvPedido.Visible = False

            End Try

        End If

        Exit Sub


    End Sub

    Private Sub CarregaGrid3()

        Dim dadosR As ClnContas
        Dim total As Double

        Try
            dadosR = New ClnContas
            ' Cell 4 of the selected customer row is the key for the receivables query.
            dgvContasR.DataSource = dadosR.ListaR(CStr(dgv.CurrentRow.Cells(4).Value)).Tables(0)
            dgvContasR.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            dgvContasR.Columns("chkColuna").Width = 50
            dgvContasR.Columns("Pedido").Width = 50
            dgvContasR.Columns("descricao").Width = 130
            dgvContasR.Columns("Data").Width = 70
            dgvContasR.Columns("valor").DefaultCellStyle.Format = "C2"
            dgvContasR.Columns("valor").Width = 75
            dgvContasR.Columns("sequencia").Width = 45

            With dgvContasR.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            End With
            With dgvContasR.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            End With
            With dgvContasR.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            End With
            With dgvContasR.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            End With
        Catch ex As Exception
            ' Clearing the source leaves zero rows, so the loop below is skipped and the caption
            ' shows a zero total.
            dgvContasR.DataSource = Nothing
        End Try

        wdados = 0
        total = 0
        Do While wdados <= dgvContasR.RowCount - 1

            ' Column 4 holds each row's amount, so rows of 10.50 and 20 give a total of 30.5.
            total += CStr(dgvContasR.Rows(wdados).Cells(4).Value)
            wdados += 1
        Loop

        TabPage3.Text = "Ctas em Aberto --> " & Format(Val(total), "c2")
        Exit Sub

    End Sub


    Private WithEvents m_PrintDocument As PrintDocument
    Private WithEvents m_PrintDocument2 As PrintDocument
    Private WithEvents m_PrintDocument5 As PrintDocument
    Private WithEvents m_PrintDocument6 As PrintDocument
    Private WithEvents m_PrintDocument7 As PrintDocument
    ' The paid-bills history's running total, kept across its pages.
    Private Total As Double

End Class
