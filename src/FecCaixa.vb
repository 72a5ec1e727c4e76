' Shows a cash-closing view for the date range set by two date pickers, binding nine grids from
' data-class queries and deriving three totals from them. Form load and every date change run all
' the loaders first and then sum the totals from the bound grid cells, so the totals follow
' whatever the loaders just bound. The credit button walks the detailed grid dgv6 to post split
' credits and bank balance changes per payment method, then posts one ledger entry per row of the
' summary grid dgv7. The report button either writes a plain-text receipt for a text printer or
' prints a drawn page through m_PrintDocument1, whose PrintPage handler reads the same grids. The
' field wdados is the one loop index shared by all these routines, so each loop sets it back to 0
' before use.
Imports System.Drawing.Printing

Public Class FecCaixa

    ''' <summary>
    ''' Shared row index for every grid loop in the form, the PrintPage handler included; it carries
    ''' no meaning from one routine to the next.
    ''' </summary>
    Dim wdados As Integer = 0
    ''' <summary>
    ''' Binds dgv to the summary query, with dtpIni's text as the argument and dtpData2's text
    ''' passed through Data. Later loops read this grid by position: cell 0 as the label, cell 1 as
    ''' the amount and cell 2 as a flag, and only rows flagged exactly "S" count toward lblTotCx and
    ''' the printed total. Columns are found by name, so a result set that lacks a named column
    ''' raises inside the Try, which discards the error and leaves the grid bound with its remaining
    ''' widths and alignments unset.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim cln As New ClnVendas
            With cln
                .Data = dtpData2.Text
            End With
            ' Tables(0) of the returned DataSet becomes the DataSource, so each call replaces the
            ' rows shown with the new result.
            dgv.DataSource = cln.ListaFCxRes(Me.dtpIni.Text).Tables(0)
            Me.dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            Me.dgv.Columns.Item("Descricao").Width = 250
            Me.dgv.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
            Me.dgv.Columns.Item("Valor").Width = 110
            Me.dgv.Columns.Item("T").Width = 20
            Dim linha As DataGridViewColumn
            ' Alignment goes by position rather than by name, so index 1 must be the amount and
            ' index 2 the flag for the right-aligned amount and centered flag to land correctly.
            linha = dgv.Columns(1)
            With linha.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With

            Dim col3 As DataGridViewColumn
            col3 = dgv.Columns(2)
            With col3.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Binds dgv8 to the cost-versus-sale query with the same two date inputs. The totals loops
    ''' read it by position: cell 1 is a multiplier, and cell 2 is subtracted from cell 3 and from
    ''' cell 4.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            Dim cln As New ClnVendas
            With cln
                .Data = dtpData2.Text
            End With
            dgv8.DataSource = cln.LstResCustoXVenda(Me.dtpIni.Text).Tables(0)
            Me.dgv8.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            Me.dgv8.Columns.Item("descricao").Width = 130
            Me.dgv8.Columns.Item("qtd").Width = 50
            Me.dgv8.Columns.Item("custo").DefaultCellStyle.Format = "C2"
            Me.dgv8.Columns.Item("custo").Width = 80
            Me.dgv8.Columns.Item("venda").DefaultCellStyle.Format = "C2"
            Me.dgv8.Columns.Item("venda").Width = 80
            Me.dgv8.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
            Me.dgv8.Columns.Item("Valor").Width = 80


            ' By position, column 1 is centered and columns 2 to 4 are right-aligned, which are
            ' the cells the totals subtract and multiply.
            Dim linha As DataGridViewColumn
            linha = dgv8.Columns(1)
            With linha.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            Dim col2 As DataGridViewColumn
            col2 = dgv8.Columns(2)
            With col2.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With

            Dim col3 As DataGridViewColumn
            col3 = dgv8.Columns(3)
            With col3.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With

            Dim col4 As DataGridViewColumn
            col4 = dgv8.Columns(4)
            With col4.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Binds dgv4 to the per-employee sales query; cell 2 of each row is the amount summed into
    ''' lblTotVendedor.
    ''' </summary>
    Private Sub CarregaGrid4()
        Try
            Dim cln As New ClnVendas
            With cln
                .Data = dtpData2.Text
            End With
            dgv4.DataSource = cln.ListaVendaFun(Me.dtpIni.Text).Tables(0)
            Me.dgv4.AlternatingRowsDefaultCellStyle.BackColor = Color.SeaShell
            Me.dgv4.Columns.Item("codigo").Width = 50
            Me.dgv4.Columns.Item("Nome").Width = 180
            Me.dgv4.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
            Me.dgv4.Columns.Item("Valor").Width = 90
            Dim col3 As DataGridViewColumn
            col3 = dgv4.Columns(2)
            With col3.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Binds dgv6, the detailed list that both the credit routine and the detail sections of both
    ''' reports walk. Those readers take cell 0 as the row number sent as NumPedido, cell 1 as the
    ''' payment-method code looked up in ClnFormaPgt, cell 3 as the amount, and cells 2, 4, 5 and 6
    ''' as the texts printed with each entry.
    ''' </summary>
    Private Sub CarregaGrid6()
        Try
            Dim cln As New ClnVendas
            With cln
                .Data = dtpData2.Text
            End With
            dgv6.DataSource = cln.ListaFCaixa(Me.dtpIni.Text).Tables(0)
            Me.dgv6.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            Me.dgv6.Columns.Item("seq").Width = 50
            Me.dgv6.Columns.Item("Cod").Width = 40
            Me.dgv6.Columns.Item("forma").Width = 90
            Me.dgv6.Columns.Item("usuario").Width = 70
            Me.dgv6.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
            Me.dgv6.Columns.Item("Valor").Width = 80
            Me.dgv6.Columns.Item("Doc").Width = 60
            Me.dgv6.Columns.Item("Horas").Width = 40

            ' Alignments go by indices 0, 1, 3, 5 and 6; index 3 is the amount and is the only one
            ' right-aligned.
            Dim linha As DataGridViewColumn
            linha = dgv6.Columns(0)
            With linha.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            Dim col2 As DataGridViewColumn
            col2 = dgv6.Columns(1)
            With col2.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            Dim col3 As DataGridViewColumn
            col3 = dgv6.Columns(3)
            With col3.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With

            Dim col4 As DataGridViewColumn
            col4 = dgv6.Columns(5)
            With col4.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            Dim col5 As DataGridViewColumn
            col5 = dgv6.Columns(6)
            With col5.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Binds dgv7, the per-payment-method summary; the credit routine reads cell 1 as the name
    ''' placed in each ledger description and cell 2 as the amount credited.
    ''' </summary>
    Private Sub CarregaGrid7()
        Try
            Dim cln As New ClnVendas
            With cln
                .Data = dtpData2.Text
            End With
            dgv7.DataSource = cln.ListaFCaixa2(Me.dtpIni.Text).Tables(0)
            Me.dgv7.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            Me.dgv7.Columns.Item("Cod").Width = 60
            Me.dgv7.Columns.Item("forma").Width = 120
            Me.dgv7.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
            Me.dgv7.Columns.Item("Valor").Width = 100


            Dim linha As DataGridViewColumn
            linha = dgv7.Columns(0)
            With linha.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            Dim col2 As DataGridViewColumn
            col2 = dgv7.Columns(2)
            With col2.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With


        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Binds dgvECFSAT with the same two date inputs; column 1 holds the currency amount and is
    ''' right-aligned.
    ''' </summary>
    Private Sub CarregaGrid8()
        Try
            Dim cln As New ClnVendas
            With cln
                .Data = dtpData2.Text
            End With
            dgvECFSAT.DataSource = cln.ListaECFSAT(Me.dtpIni.Text).Tables(0)
            Me.dgvECFSAT.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGreen
            Me.dgvECFSAT.Columns.Item("Forma").Width = 160
            Me.dgvECFSAT.Columns.Item("Valor").DefaultCellStyle.Format = "C2"
            Me.dgvECFSAT.Columns.Item("Valor").Width = 100

            Dim col2 As DataGridViewColumn
            col2 = Me.dgvECFSAT.Columns(1)
            With col2.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With


        Catch ex As Exception
        End Try

    End Sub
#Region "Carrega LB"

    ''' <summary>
    ''' Unlike the other loaders, this one uses ClnContas and only dtpData2, formatted as dd/MM/yyyy
    ''' from its Value rather than its Text, so the grid does not change with dtpIni. The text
    ''' receipt prints it in its second section, reading cell 3 as a heading line, cell 1 beside the
    ''' amount and cell 2 as the amount.
    ''' </summary>
    Private Sub CarregaGrid5()
        Try
            Dim cln As New ClnContas
            dgv2.DataSource = cln.ListaCx(Trim(Format(dtpData2.Value, "dd/MM/yyyy"))).Tables(0)
            Me.dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            Me.dgv2.Columns.Item("tipo").Width = 30
            Me.dgv2.Columns.Item("seq").Width = 40
            Me.dgv2.Columns.Item("descricao").Width = 150
            Me.dgv2.Columns.Item("nome").Width = 150
            Me.dgv2.Columns.Item("valor").DefaultCellStyle.Format = "C2"

            Me.dgv2.Columns.Item("valor").Width = 75
            Dim col1 As DataGridViewColumn
            col1 = dgv2.Columns(0)
            With col1.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            Dim col2 As DataGridViewColumn
            col2 = dgv2.Columns(2)
            With col2.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With
            Dim col3 As DataGridViewColumn
            col3 = dgv2.Columns(4)
            With col3.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Binds dgv5 to the store-expense query; it is the only loader that trims dtpIni's text before
    ''' passing it on. The text receipt reads cells 2 and 3 of each row as a pair of amounts.
    ''' </summary>
    Private Sub CarregaGrid1()
        Try
            Dim cln As New ClnVendas
            With cln
                .Data = dtpData2.Text
            End With
            dgv5.DataSource = cln.ListaDespLoja(Trim(Me.dtpIni.Text)).Tables(0)
            Me.dgv5.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            Me.dgv5.Columns.Item("Seq").Width = 50
            Me.dgv5.Columns.Item("descricao").Width = 250
            Me.dgv5.Columns.Item("Saida").DefaultCellStyle.Format = "C2"
            Me.dgv5.Columns.Item("Saida").Width = 90
            Me.dgv5.Columns.Item("Entrada").DefaultCellStyle.Format = "C2"
            Me.dgv5.Columns.Item("Entrada").Width = 90
            Me.dgv5.Columns.Item("usuario").Width = 80
            Me.dgv5.Columns.Item("Documento").Width = 90

            Dim col1 As DataGridViewColumn
            col1 = dgv5.Columns(0)
            With col1.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            Dim col2 As DataGridViewColumn
            col2 = dgv5.Columns(2)
            With col2.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With
            Dim col3 As DataGridViewColumn
            col3 = dgv5.Columns(3)
            With col3.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Binds dgv10; the Total column is formatted as currency and, at index 2, right-aligned.
    ''' </summary>
    Private Sub CarregaGrid10()
        Try
            Dim cln As New ClnVendas
            With cln
                .Data = dtpData2.Text
            End With
            dgv10.DataSource = cln.LtValeFun(Me.dtpIni.Text).Tables(0)
            Me.dgv10.AlternatingRowsDefaultCellStyle.BackColor = Color.SeaShell
            Me.dgv10.Columns.Item("Descricao").Width = 90
            Me.dgv10.Columns.Item("nome").Width = 150
            Me.dgv10.Columns.Item("Total").DefaultCellStyle.Format = "C2"
            Me.dgv10.Columns.Item("Total").Width = 90

            Dim col3 As DataGridViewColumn
            col3 = dgv10.Columns(2)
            With col3.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters here: all nine grids are bound first, and only then are the three totals
    ''' summed from dgv, dgv8 and dgv4, because the totals are read back out of the bound cells
    ''' rather than from the queries.
    ''' </summary>
    Private Sub FecCaixa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid1()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
        CarregaGrid10()
        wdados = 0
        ' The label itself is the running accumulator: it starts as "0", and each step reads its
        ' text back with CDbl, adds the cell and stores the sum as text, with the two-decimal
        ' format applied only after the loop.
        Me.lblTotCx.Text = 0
        ' Example: rows (100, "S"), (30, "N") and (50, "S") sum to 150. A row whose flag is
        ' anything but exactly "S", including lowercase or blank, is left out.
        Do While wdados <= dgv.RowCount - 1
            If CStr(dgv.Rows(wdados).Cells(2).Value) = "S" Then
                ' In Load only, a flagged amount that CDbl cannot read adds zero instead of
                ' stopping the load.
                Try
                    Me.lblTotCx.Text = CDbl(Me.lblTotCx.Text) + CDbl(CStr(dgv.Rows(wdados).Cells(1).Value))
                Catch ex As Exception
                    Me.lblTotCx.Text = CDbl(Me.lblTotCx.Text) + 0.0
                End Try
            End If
            wdados = wdados + 1
        Loop
        ' "##,##0.00" groups thousands and keeps two decimals, so 1234.5 shows as 1,234.50 with
        ' the current culture's separators.
        Me.lblTotCx.Text = Format(Convert.ToDouble(Me.lblTotCx.Text), "##,##0.00")
        wdados = 0
        Me.Label4.Text = 0
        Me.Label6.Text = 0

        ' Per row, Label4 grows by cell1 × (cell4 − cell2) and Label6 by cell1 × (cell3 − cell2).
        ' Example: cell1 2, cell2 3.00, cell3 5.00 and cell4 4.50 add 3.00 to Label4 and 4.00 to
        ' Label6. No per-row guard exists here, so a cell CDbl cannot read raises out of Load.
        Do While wdados <= dgv8.RowCount - 1
            Me.Label4.Text = CDbl(Me.Label4.Text) + ((CDbl(CStr(dgv8.Rows(wdados).Cells(1).Value)) * (CDbl(CStr(dgv8.Rows(wdados).Cells(4).Value)) - CDbl(CStr(dgv8.Rows(wdados).Cells(2).Value)))))
            Me.Label6.Text = CDbl(Me.Label6.Text) + ((CDbl(CStr(dgv8.Rows(wdados).Cells(1).Value)) * (CDbl(CStr(dgv8.Rows(wdados).Cells(3).Value)) - CDbl(CStr(dgv8.Rows(wdados).Cells(2).Value)))))
            wdados = wdados + 1
        Loop

        Me.Label4.Text = Format(Convert.ToDouble(Me.Label4.Text), "##,##0.00")
        Me.Label6.Text = Format(Convert.ToDouble(Me.Label6.Text), "##,##0.00")

        wdados = 0
        Me.lblTotVendedor.Text = 0
        ' A plain sum of cell 2 over every row, with no flag test: amounts 80 and 45.5 give
        ' 125.50.
        Do While wdados <= dgv4.RowCount - 1
            Me.lblTotVendedor.Text = CDbl(Me.lblTotVendedor.Text) + CDbl(CStr(dgv4.Rows(wdados).Cells(2).Value))
            wdados = wdados + 1

        Loop
        Me.lblTotVendedor.Text = Format(Convert.ToDouble(Me.lblTotVendedor.Text), "##,##0.00")

    End Sub

    ''' <summary>
    ''' Runs the same reload-and-total sequence as Load each time the start date changes; the grids
    ''' bind in a different order, which has no effect because the totals are computed only after
    ''' all of them are bound.
    ''' </summary>
    Private Sub dtpIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpIni.ValueChanged
        CarregaGrid()
        CarregaGrid1()
        CarregaGrid2()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
        CarregaGrid10()
        wdados = 0
        Me.lblTotCx.Text = 0

        Do While wdados <= dgv.RowCount - 1

            If CStr(dgv.Rows(wdados).Cells(2).Value) = "S" Then
                ' No Try here: a flagged amount that CDbl cannot read raises out of the handler,
                ' leaving lblTotCx at its partial sum.
                Me.lblTotCx.Text = CDbl(Me.lblTotCx.Text) + CDbl(CStr(dgv.Rows(wdados).Cells(1).Value))
            End If
            wdados = wdados + 1
        Loop
        Me.lblTotCx.Text = Format(Convert.ToDouble(Me.lblTotCx.Text), "##,##0.00")

        wdados = 0
        Me.Label4.Text = 0
        Me.Label6.Text = 0
        Do While wdados <= dgv8.RowCount - 1
            Me.Label4.Text = CDbl(Me.Label4.Text) + ((CDbl(CStr(dgv8.Rows(wdados).Cells(1).Value)) * (CDbl(CStr(dgv8.Rows(wdados).Cells(4).Value)) - CDbl(CStr(dgv8.Rows(wdados).Cells(2).Value)))))
            Me.Label6.Text = CDbl(Me.Label6.Text) + ((CDbl(CStr(dgv8.Rows(wdados).Cells(1).Value)) * (CDbl(CStr(dgv8.Rows(wdados).Cells(3).Value)) - CDbl(CStr(dgv8.Rows(wdados).Cells(2).Value)))))
            wdados = wdados + 1
        Loop

        Me.Label4.Text = Format(Convert.ToDouble(Me.Label4.Text), "##,##0.00")
        Me.Label6.Text = Format(Convert.ToDouble(Me.Label6.Text), "##,##0.00")

        wdados = 0
        Me.lblTotVendedor.Text = 0
        Do While wdados <= dgv4.RowCount - 1
            Me.lblTotVendedor.Text = CDbl(Me.lblTotVendedor.Text) + CDbl(CStr(dgv4.Rows(wdados).Cells(2).Value))
            wdados = wdados + 1
        Loop
        Me.lblTotVendedor.Text = Format(Convert.ToDouble(Me.lblTotVendedor.Text), "##,##0.00")

    End Sub

    ''' <summary>
    ''' Runs the same reload and the same three totals as the date handlers.
    ''' </summary>
    Private Sub cmbEmpresa_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CarregaGrid()
        CarregaGrid1()
        CarregaGrid2()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
        CarregaGrid10()
        wdados = 0
        Me.lblTotCx.Text = 0
        Do While wdados <= dgv.RowCount - 1
            If CStr(dgv.Rows(wdados).Cells(2).Value) = "S" Then
                Me.lblTotCx.Text = CDbl(Me.lblTotCx.Text) + CDbl(CStr(dgv.Rows(wdados).Cells(1).Value))
            End If
            wdados = wdados + 1
        Loop
        Me.lblTotCx.Text = Format(Convert.ToDouble(Me.lblTotCx.Text), "##,##0.00")
        wdados = 0
        Me.Label4.Text = 0
        Me.Label4.Text = 0
        Do While wdados <= dgv8.RowCount - 1
            Me.Label4.Text = CDbl(Me.Label4.Text) + ((CDbl(CStr(dgv8.Rows(wdados).Cells(1).Value)) * (CDbl(CStr(dgv8.Rows(wdados).Cells(4).Value)) - CDbl(CStr(dgv8.Rows(wdados).Cells(2).Value)))))
            Me.Label6.Text = CDbl(Me.Label6.Text) + ((CDbl(CStr(dgv8.Rows(wdados).Cells(1).Value)) * (CDbl(CStr(dgv8.Rows(wdados).Cells(3).Value)) - CDbl(CStr(dgv8.Rows(wdados).Cells(2).Value)))))
            wdados = wdados + 1
        Loop
        Me.Label4.Text = Format(Convert.ToDouble(Me.Label4.Text), "##,##0.00")
        Me.Label6.Text = Format(Convert.ToDouble(Me.Label6.Text), "##,##0.00")
        wdados = 0
        Me.lblTotVendedor.Text = 0
        Do While wdados <= dgv4.RowCount - 1
            Me.lblTotVendedor.Text = CDbl(Me.lblTotVendedor.Text) + CDbl(CStr(dgv4.Rows(wdados).Cells(2).Value))
            wdados = wdados + 1
        Loop
        Me.lblTotVendedor.Text = Format(Convert.ToDouble(Me.lblTotVendedor.Text), "##,##0.00")
    End Sub

    ''' <summary>
    ''' Opens AtuFPgto modally only when dgv6 has at least one row; this handler does not reload any
    ''' grid after the dialog closes.
    ''' </summary>
    Private Sub dgv6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv6.DoubleClick
        If dgv6.RowCount - 1 >= 0 Then
            AtuFPgto.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Changing the end date rebinds every grid and recomputes the three totals. This handler also
    ''' runs when the credit routine copies dtpIni into dtpData2.
    ''' </summary>
    Private Sub dtpData2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpData2.ValueChanged
        CarregaGrid()
        CarregaGrid1()
        CarregaGrid2()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
        CarregaGrid10()
        wdados = 0
        Me.lblTotCx.Text = 0

        Do While wdados <= dgv.RowCount - 1

            If CStr(dgv.Rows(wdados).Cells(2).Value) = "S" Then
                Me.lblTotCx.Text = CDbl(Me.lblTotCx.Text) + CDbl(CStr(dgv.Rows(wdados).Cells(1).Value))
            End If
            wdados = wdados + 1
        Loop
        Me.lblTotCx.Text = Format(Convert.ToDouble(Me.lblTotCx.Text), "##,##0.00")

        wdados = 0
        Me.Label4.Text = 0
        Me.Label6.Text = 0
        Do While wdados <= dgv8.RowCount - 1
            Me.Label4.Text = CDbl(Me.Label4.Text) + ((CDbl(CStr(dgv8.Rows(wdados).Cells(1).Value)) * (CDbl(CStr(dgv8.Rows(wdados).Cells(4).Value)) - CDbl(CStr(dgv8.Rows(wdados).Cells(2).Value)))))
            Me.Label6.Text = CDbl(Me.Label6.Text) + ((CDbl(CStr(dgv8.Rows(wdados).Cells(1).Value)) * (CDbl(CStr(dgv8.Rows(wdados).Cells(3).Value)) - CDbl(CStr(dgv8.Rows(wdados).Cells(2).Value)))))
            wdados = wdados + 1
        Loop

        Me.Label4.Text = Format(Convert.ToDouble(Me.Label4.Text), "##,##0.00")
        Me.Label6.Text = Format(Convert.ToDouble(Me.Label6.Text), "##,##0.00")

        wdados = 0
        Me.lblTotVendedor.Text = 0
        Do While wdados <= dgv4.RowCount - 1
            Me.lblTotVendedor.Text = CDbl(Me.lblTotVendedor.Text) + CDbl(CStr(dgv4.Rows(wdados).Cells(2).Value))
            wdados = wdados + 1
        Loop
        Me.lblTotVendedor.Text = Format(Convert.ToDouble(Me.lblTotVendedor.Text), "##,##0.00")
    End Sub

    ''' <summary>
    ''' Posts credits for the start date in phases. It stops if PesqLCredito already finds a record
    ''' for the date, then aligns dtpData2 with dtpIni and reloads. Next it walks dgv6 for per-row
    ''' credits and dgv7 for ledger entries, and finally calls AjustaDataCrDom and AjustaDataCrSab.
    ''' Each write is a separate call, so a failure in a later row or phase leaves the earlier
    ''' writes in place.
    ''' </summary>
    Private Sub btnCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCredito.Click

        ' MessageBox.Show returns a DialogResult; CStr gives its numeric text and CInt turns that
        ' back into a number, so r equals DialogResult.Yes only when Yes was clicked.
        Dim r As Integer = CInt(CStr(MessageBox.Show("Deseja Gerar os Creditos? ", "Créditos do Caixa de :" + Me.dtpIni.Text, MessageBoxButtons.YesNo)))
        If r = DialogResult.Yes Then
            Dim clnr As New ClnVendas
            Dim drr As SqlClient.SqlDataReader
            ' This guard limits the routine to one run per date: any row found for dtpIni's text
            ' stops it before anything is written. The reader is closed on both paths before the
            ' next query opens.
            drr = clnr.PesqLCredito(Me.dtpIni.Text)
            If drr.Read = True Then
                drr.Close()
                MessageBox.Show("Não é possivel Realizar o Procedimento, pois ja existem Registros desta Data", "* * ATENÇÃO * *", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            drr.Close()

            'Sincroniza Datas
            If Me.dtpIni.Text <> dtpData2.Text Then
                MessageBox.Show("Adequando Datas", "* * ATENÇÃO * *", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Setting Text changes the picker's value, which raises dtpData2_ValueChanged and
                ' its reload; the nine explicit calls then rebind again, so dgv6 and dgv7 have
                ' both dates equal before they are walked.
                dtpData2.Text = dtpIni.Text
                Me.CarregaGrid()
                Me.CarregaGrid1()
                Me.CarregaGrid2()
                Me.CarregaGrid4()
                Me.CarregaGrid5()
                Me.CarregaGrid6()
                Me.CarregaGrid7()
                Me.CarregaGrid8()
                Me.CarregaGrid10()
            End If


            wdados = 0
            ' One pass per row of dgv6. Every wCred slot starts as "0", and wValor1 keeps the
            ' cell's text as shown for the arithmetic, while wValor2 has its separators swapped
            ' for the stored value field.
            Do While wdados <= dgv6.RowCount - 1
                Dim wFPgto As String = ""
                Dim wDispOrc As String = ""
                Dim wBancoForma As String = ""
                Dim wTxCredito As String = CStr(0)
                Dim wCred1 As String = CStr(0)
                Dim wCred2 As String = CStr(0)
                Dim wCred3 As String = CStr(0)
                Dim wCred4 As String = CStr(0)
                Dim wCred5 As String = CStr(0)
                Dim wCred6 As String = CStr(0)
                Dim wCred7 As String = CStr(0)
                Dim wCred8 As String = CStr(0)
                Dim wCred9 As String = CStr(0)
                Dim wCred10 As String = CStr(0)
                Dim wValor1 As String = CStr(dgv6.Rows(wdados).Cells(3).Value)
                Dim wValor2 As String = CStr(dgv6.Rows(wdados).Cells(3).Value)
                ' Separator swap: 1.234,50 loses its point and then turns its comma into a point,
                ' giving 1234.50.
                wValor2 = Replace(wValor2, ".", "")
                wValor2 = Replace(wValor2, ",", ".")
                Dim clnForma As New ClnFormaPgt
                Dim drc As SqlClient.SqlDataReader
                ' Cell 1 is the payment-method code. A match supplies the slot text, the rate
                ' (taxa), the bank code and the disporc value.
                drc = clnForma.PesqForma(CStr(dgv6.Rows(wdados).Cells(1).Value))
                ' With no match for the payment code, wFPgto stays empty, Substring(0, 3) raises,
                ' and the row posts nothing; the error is shown.
                If drc.Read = True Then
                    ' The seven trailing spaces pad the field, and parsing below reads ten
                    ' 3-character slots at offsets 0, 4, 8 … 36, so the padded text is widened to
                    ' 39 characters and slots past the stored text read as blank.
                    wFPgto = (CStr(drc("credito")) + "       ").PadRight(39)
                    wTxCredito = CStr(drc("taxa"))
                    wBancoForma = CStr(drc("banco"))
                    wDispOrc = CStr(drc("disporc"))
                End If
                ' The reader is closed before any credit is written, whether or not a match was
                ' found.
                drc.Close()
                Try
                    Dim i As Integer = 0
                    ' Each check reads a 3-character slot; a slot that is not blank after trimming
                    ' is kept and counted in i, so i ends as the number of filled slots, from 0 to
                    ' 10. Example: slot text "030 060" fills wCred1 with "030" and wCred2 with
                    ' "060", giving i = 2.
                    If Trim(wFPgto.Substring(0, 3)).Length > 0 Then
                        wCred1 = wFPgto.Substring(0, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(4, 3)).Length > 0 Then
                        wCred2 = wFPgto.Substring(4, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(8, 3)).Length > 0 Then
                        wCred3 = wFPgto.Substring(8, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(12, 3)).Length > 0 Then
                        wCred4 = wFPgto.Substring(12, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(16, 3)).Length > 0 Then
                        wCred5 = wFPgto.Substring(16, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(20, 3)).Length > 0 Then
                        wCred6 = wFPgto.Substring(20, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(24, 3)).Length > 0 Then
                        wCred7 = wFPgto.Substring(24, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(28, 3)).Length > 0 Then
                        wCred8 = wFPgto.Substring(28, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(32, 3)).Length > 0 Then
                        wCred9 = wFPgto.Substring(32, 3)
                        i = i + 1
                    End If
                    If Trim(wFPgto.Substring(36, 3)).Length > 0 Then
                        wCred10 = wFPgto.Substring(36, 3)
                        i = i + 1
                    End If
                    ' For each wx from 1 to i, wRef is the day offset taken from the slot in that
                    ' position. With i = 0 the body never runs, and the row posts nothing.
                    Dim wRef As Integer = 0
                    Dim wx As Integer
                    For wx = 1 To i
                        Dim wCalculo As String = wValor1
                        Select Case wx
                            Case 1
                                wRef = CInt(wCred1)
                            Case 2
                                wRef = CInt(wCred2)
                            Case 3
                                wRef = CInt(wCred3)
                            Case 4
                                wRef = CInt(wCred4)
                            Case 5
                                wRef = CInt(wCred5)
                            Case 6
                                wRef = CInt(wCred6)
                            Case 7
                                wRef = CInt(wCred7)
                            Case 8
                                wRef = CInt(wCred8)
                            Case 9
                                wRef = CInt(wCred9)
                            Case 10
                                wRef = CInt(wCred10)
                        End Select
                        ' Each installment is the row amount less the rate percentage, split
                        ' evenly over i. Example: 300 at rate 2 gives 300 − 6 = 294, and with i =
                        ' 3 each credit is 98.
                        wCalculo = CStr((CDbl(wValor1) - (CDbl(wValor1) * (CDbl(wTxCredito) / 100))) / i)
                        ' Same separator swap as wValor2, so a comma decimal such as 97,5 is sent
                        ' as 97.5.
                        wCalculo = Replace(wCalculo, ".", "")
                        wCalculo = Replace(wCalculo, ",", ".")


                        ' A new ClnVendas is created per installment, so no field set for an
                        ' earlier slot carries over.
                        Dim cln As New ClnVendas
                        With cln
                            .Data = Me.dtpIni.Text
                            ' The credit date is dtpIni's Value moved forward by the slot's day
                            ' count, so a slot of 030 dates the installment 30 days after the
                            ' start date.
                            .DataCred = Trim(Format(Me.dtpIni.Value.AddDays(wRef), "dd/MM/yyyy"))
                            .ValorCred = wCalculo
                            ' Column 0 is Seq, and CInt raises on a non-numeric value, which skips
                            ' the row's remaining slots and shows the error.
                            .NumPedido = CInt(CStr(dgv6.Rows(wdados).Cells(0).Value))
                            ' NumPedido, formapgto and valor are the same for every installment of
                            ' a row; only DataCred and ValorCred change from slot to slot.
                            .formapgto = CStr(dgv6.Rows(wdados).Cells(1).Value)
                            .valor = wValor2
                        End With
                        ' When the method's disporc value is "N", the loop still runs but writes
                        ' neither the credit nor the bank change.
                        If wDispOrc <> "N" Then
                            ' The credit is written first, and then the same installment amount
                            ' goes to AlterarSaldo for the method's bank code. If AlterarSaldo
                            ' raises, the credit already written stays, and the row's remaining
                            ' slots are skipped.
                            cln.GravarCredito()

                            Dim clnBaco As New ClnBancos
                            With clnBaco
                                .Saldo = wCalculo
                                .Codigo = wBancoForma
                            End With
                            clnBaco.AlterarSaldo()
                        End If
                    Next

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Créditos do Caixa de :" + Me.dtpIni.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                wdados = wdados + 1
            Loop
            wdados = 0
            ' One ClnBancos instance is reused for every ledger row; each pass overwrites all the
            ' fields it sets before writing.
            Dim clnB As New ClnBancos

            ' One ledger entry is written per row of the payment-method summary, always to bank 1.
            ' A failed write is reported, and the loop continues.
            Do While wdados <= dgv7.RowCount - 1
                ' Cell 2 is read as a number first, so CStr yields ungrouped digits with the
                ' culture's decimal mark, which the swap then turns into a point.
                Dim wValor2 As String = CStr(CDbl(dgv7.Rows(wdados).Cells(2).Value))
                wValor2 = Replace(wValor2, ".", "")
                wValor2 = Replace(wValor2, ",", ".")

                With clnB
                    .Registro = Trim(Format(Me.dtpIni.Value, "dd/MM/yyyy"))
                    .Credito = wValor2
                    .Debito = CStr(0)
                    .Descricao = "Fec Cx: " + CStr(dgv7.Rows(wdados).Cells(1).Value)
                    .Nome = "Fechamento do Caixa"
                    .Fator = "x>"
                    .Usuario = Login.UsernameTextBox.Text
                    ' Month and Year come from dtpIni's date, formatted as dd/MM/yyyy and parsed
                    ' back with CDate, so they depend on CDate reading that pattern in the current
                    ' culture.
                    .Mes = CStr(CDate(Trim(Format(Me.dtpIni.Value, "dd/MM/yyyy"))).Month)
                    .Ano = CStr(CDate(Trim(Format(Me.dtpIni.Value, "dd/MM/yyyy"))).Year)
                    .Banco = CStr(1)
                    .Tipo = "$"
                End With
                Try
                    clnB.GraLancFolhaCaixa()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Créditos do Caixa de :" + Me.dtpIni.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                wdados = wdados + 1
            Loop

            ' Called once, after both posting loops, each with an empty string argument.
            Dim clnAx As New ClnVendas
            clnAx.AjustaDataCrDom("")
            clnAx.AjustaDataCrSab("")

            MessageBox.Show("Processo Finalizado", "Créditos do Caixa de :" + Me.dtpIni.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens AcerCaixa modally; this form does not reload or re-total after the dialog closes.
    ''' </summary>
    Private Sub btnIncVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncVal.Click
        AcerCaixa.ShowDialog()
    End Sub

    ''' <summary>
    ''' Two output paths, chosen by Login.wTipoPedido. Any value but "P" builds a text receipt
    ''' between 42-character rule lines from dgv, dgv2, dgv5 and optionally dgv6, writes it to a
    ''' file and sends it to a text printer. "P" prints a drawn page through m_PrintDocument1.
    ''' </summary>
    Private Sub btnRelatorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatorio.Click
        wdados = 0
        ' The same DialogResult round trip through its numeric text as in the credit routine.
        Dim r As Integer = CInt(CStr(MessageBox.Show("Deseja Imprimir? ", "Fechamento de Caixa", MessageBoxButtons.YesNo)))
        If r = DialogResult.Yes Then
            If Login.wTipoPedido <> "P" Then
                Dim dlg As New SaveFileDialog
                Dim s As String = ""
                Dim wJst As String = " "
                Dim wCont As Integer = 0
                s = s + "------------------------------------------" + vbCrLf
                s = s + Login.wEmpreNome + vbCrLf
                s = s + Login.wEmpEnder + vbCrLf
                s = s + "   " + Login.wEmpTel + vbCrLf
                s = s + "------------------------------------------" + vbCrLf
                s = s + "----------  Fechamento de Caixa  ---------" + vbCrLf
                s = s + "  Ref. a: " + (Me.dtpIni.Text) + " a " + (Me.dtpData2.Text) + vbCrLf

                s = s + "------------------------------------------" + vbCrLf
                s = s + " Resumo" + vbCrLf
                s = s + "-------" + vbCrLf

                ' Each summary line is the cell 0 text cut to at most 15 characters, the amount as
                ' currency, then the raw flag; a 20-character label keeps only its first 15.
                Do While wdados <= dgv.RowCount - 1
                    Dim wCod As String = CStr(dgv.Rows(wdados).Cells(0).Value)
                    Dim wValor As String = CStr(dgv.Rows(wdados).Cells(1).Value)
                    Dim wTotal As String = CStr(dgv.Rows(wdados).Cells(2).Value)
                    Dim wCodigo As String = wCod
                    If wCodigo.Length > 15 Then
                        wCodigo = wCodigo.Substring(0, 15)
                    End If
                    s = s + wCodigo + " " + FormatCurrency(CDbl(wValor), 2) + " " + wTotal + vbCrLf
                    wdados = wdados + 1
                Loop

                s = s + "------------------------------------------" + vbCrLf
                ' The printed total is taken from lblTotCx, so it is the "S"-only sum from the
                ' last load or date change and is not recomputed here.
                s = s + "TOTAL.." + FormatCurrency(CDbl(Me.lblTotCx.Text), 2) + vbCrLf
                s = s + "------------------------------------------" + vbCrLf
                wdados = 0
                s = s + " " + vbCrLf
                s = s + "------------------------------------------" + vbCrLf
                s = s + "Despesas com Funcionários:" + vbCrLf
                s = s + "--------------------------" + vbCrLf
                s = s + " " + vbCrLf
                ' Each dgv2 row prints as two lines: cell 3 alone, then cell 1 followed by cell 2
                ' as currency.
                Do While wdados <= dgv2.RowCount - 1
                    Dim wCod As String = CStr(dgv2.Rows(wdados).Cells(3).Value)
                    Dim wValor As String = CStr(dgv2.Rows(wdados).Cells(2).Value)
                    Dim wTotal As String = CStr(dgv2.Rows(wdados).Cells(1).Value)
                    s = s + wCod + vbCrLf
                    s = s + wTotal + "  " + FormatCurrency(CDbl(wValor), 2) + vbCrLf


                    wdados = wdados + 1
                Loop
                s = s + "------------------------------------------" + vbCrLf
                wdados = 0
                s = s + " " + vbCrLf
                s = s + "------------------------------------------" + vbCrLf
                s = s + "Outros Lançamentos:" + vbCrLf
                s = s + "-------------------" + vbCrLf
                s = s + " " + vbCrLf
                Do While wdados <= dgv5.RowCount - 1
                    Dim wCod As String = CStr(dgv5.Rows(wdados).Cells(1).Value)
                    s = s + "-> " + wCod + vbCrLf
                    ' A cell 2 greater than zero prints as received; otherwise cell 3 prints as
                    ' paid, so a row never shows both amounts.
                    If dgv5.Rows(wdados).Cells(2).Value > 0 Then
                        Dim wvValor As String = CStr(dgv5.Rows(wdados).Cells(2).Value)
                        s = s + "Valor Recebido..  " + FormatCurrency(CDbl(wvValor), 2) + vbCrLf
                    Else
                        Dim wValorPago As String = CStr(dgv5.Rows(wdados).Cells(3).Value)
                        s = s + "Valor Pago..  " + FormatCurrency(CDbl(wValorPago), 2) + vbCrLf
                    End If

                    wdados = wdados + 1
                Loop
                s = s + "------------------------------------------" + vbCrLf
                s = s + " " + vbCrLf
                ' The detailed dgv6 block appears only when chkRel is unchecked, and then only for
                ' rows whose cell 3 is not zero.
                If chkRel.Checked = False Then
                    s = s + "------------------------------------------" + vbCrLf
                    s = s + "* * *  Registro detalhado do Caixa   * * *" + vbCrLf
                    s = s + "------------------------------------------" + vbCrLf

                    wdados = 0
                    s = s + " " + vbCrLf
                    Do While wdados <= dgv6.RowCount - 1
                        If dgv6.Rows(wdados).Cells(3).Value <> 0 Then
                            Dim wDoc As String = CStr(dgv6.Rows(wdados).Cells(2).Value)
                            Dim wValor As String = CStr(dgv6.Rows(wdados).Cells(3).Value)
                            Dim wUsua As String = CStr(dgv6.Rows(wdados).Cells(4).Value)
                            Dim wNotaF As String = CStr(dgv6.Rows(wdados).Cells(5).Value)
                            Dim wHrs As String = CStr(dgv6.Rows(wdados).Cells(6).Value)

                            s = s + "- Doc.: " + wNotaF + " Usuário: " + wUsua + " Hr: " + wHrs + vbCrLf
                            s = s + wDoc + "  " + FormatCurrency(CDbl(wValor), 2) + vbCrLf
                        End If
                        wdados = wdados + 1
                    Loop
                    s = s + "------------------------------------------" + vbCrLf
                End If
                s = s + " " + vbCrLf
                s = s + " " + vbCrLf

                ' The footer adds the current time, the user, eight blank lines and a closing
                ' rule.
                s = s + "        " + DateTime.Now.ToString + vbCrLf
                s = s + "Impresso por: " + Trim(Login.UsernameTextBox.Text) + vbCrLf
                s = s + "Exemplo Sistemas Ltda." + vbCrLf
                s = s + " " + vbCrLf
                s = s + " " + vbCrLf
                s = s + " " + vbCrLf
                s = s + " " + vbCrLf
                s = s + " " + vbCrLf
                s = s + " " + vbCrLf
                s = s + " " + vbCrLf
                s = s + " " + vbCrLf
                s = s + "------------------------------------------" + vbCrLf
                ' The whole text is upper-cased, and six accented capitals are replaced by plain
                ' letters; other accented letters, such as Ê or Ú, pass through unchanged.
                s = Replace(s.ToUpper, "Ç", "C")
                s = Replace(s.ToUpper, "Ã", "A")
                s = Replace(s.ToUpper, "Õ", "O")
                s = Replace(s.ToUpper, "Ó", "O")
                s = Replace(s.ToUpper, "É", "E")
                s = Replace(s.ToUpper, "Í", "I")
                ' A model-specific trailing sequence is appended: model 7 gets ESC followed by
                ' "i", and any other model gets Chr(119). Val turns a non-numeric model into 0,
                ' which takes the second branch.
                If Val(Login.wModeloImpressora) = 7 Then
                    s = s + Chr(27) + "i" + vbCrLf
                Else
                    s = s + Chr(119) + vbCrLf
                End If

                ' The receipt is written to Texto.txt in Login.wLocalImp, replacing any earlier
                ' file. Model "5" then sends the same text through SI300_iImprimirTexto, and every
                ' other model runs impre.bat.
                Dim objWriter As New System.IO.StreamWriter(Login.wLocalImp + "\" + "Texto.txt")
                objWriter.Write(s)
                objWriter.Close()

                If Login.wModeloImpressora = "5" Then
                    Dim I As Integer = Declaracao_Func_SAT.SI300_iImprimirTexto(s, 0)
                Else
                    Shell("impre.bat", AppWinStyle.MinimizedFocus)
                End If
            Else
                ' The drawn path creates a fresh PrintDocument on each run, and because the field
                ' is WithEvents, its PrintPage is wired to m_PrintDocument1_PrintPage on
                ' assignment. Print sends the page straight to the printer; the preview dialog
                ' receives the document but is not shown here.
                m_PrintDocument1 = New PrintDocument
                Me.PrintPreviewDialog1.Text = "Vizualizando Impressão"

                m_PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = True
                Me.PrintPreviewDialog1.Document = m_PrintDocument1
                PageSetupDialog1.Document = m_PrintDocument1
                PageSetupDialog1.PageSettings.Landscape = False
                Me.m_PrintDocument1.Print()
            End If
        End If
    End Sub
#Region " Printing "

    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on m_PrintDocument1_PrintPage follows
    ''' whichever instance btnRelatorio_Click assigns.
    ''' </summary>
    Private WithEvents m_PrintDocument1 As PrintDocument

#End Region

    ''' <summary>
    ''' Posts one manually typed credit to the cash ledger for dtpIni's date, and only when dgv has
    ''' at least one row. Cancel or a blank entry returns empty text, and nothing is posted.
    ''' </summary>
    Private Sub btnLFCaixa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLFCaixa.Click
        If dgv.RowCount > 0 Then
            Dim wValorLanc As String = CStr(0)
            Dim qMens As String = "Lançamento de Caixa do dia: " + Me.dtpIni.Text
            Dim mMens As String = "Informe o Valor a Registrar na Folha Caixa: "
            ' The prompt starts with "0" as its default and opens at screen position 200, 200.
            Dim W_Resp As Object = InputBox(mMens, qMens, wValorLanc, 200, 200)
            wValorLanc = CStr(W_Resp)
            If Trim(wValorLanc) = "" Then Return
            Dim clnB As New ClnBancos
            ' Typed text such as 1.500,75 becomes 1500.75; the text is not checked as a number
            ' here.
            wValorLanc = Replace(wValorLanc, ".", "")
            wValorLanc = Replace(wValorLanc, ",", ".")
            With clnB
                .Registro = Trim(Format(Me.dtpIni.Value, "dd/MM/yyyy"))
                .Credito = wValorLanc
                .Debito = CStr(0)
                ' The description stamp joins the current day, month, hour and minute without
                ' padding, so day 5, month 3, hour 14 and minute 7 give Cx53147 - Fechamento.
                .Descricao = "Cx" + CStr(Date.Now.Day) + CStr(Date.Now.Month) + CStr(Date.Now.Hour) + CStr(Date.Now.Minute) + " - Fechamento"
                .Nome = "Fechamento do Caixa"
                .Fator = "x>"
                .Usuario = Login.UsernameTextBox.Text
                .Mes = CStr(CDate(Trim(Format(Me.dtpIni.Value, "dd/MM/yyyy"))).Month)
                .Ano = CStr(CDate(Trim(Format(Me.dtpIni.Value, "dd/MM/yyyy"))).Year)
                .Banco = CStr(1)
                .Tipo = "$"
            End With
            Try
                ' On failure the error is shown, and the success message is skipped.
                clnB.GraLancFolhaCaixa()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Folha Caixa", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            MessageBox.Show("Lançamento Efetuado", "Folha Caixa")
        End If
    End Sub

    ''' <summary>
    ''' Draws the whole closing on one page: a centered company header, the dgv summary with a
    ''' running total of rows flagged "S", the dgv6 detail when chkRel is unchecked, then the total,
    ''' the timestamp, a notice, the user and the logo. HasMorePages is set False, so the job is a
    ''' single page.
    ''' </summary>
    Private Sub m_PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument1.PrintPage
        Dim leftMargin As Single
        ' Text starts 100 units left of the margin, and all fonts use the family in
        ' Login.wFonteTipoPedido.
        leftMargin = e.MarginBounds.Left - 100
        Dim pen As New Pen(Color.Black, 1)
        Dim fontNota As New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
        Dim Cab As New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
        Dim fontItal As New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
        Dim font As New Font(Login.wFonteTipoPedido, 8)
        Dim incX As Integer = 140
        Dim tamanho As Single
        Dim wtotVenda As Double = 0.0
        'Cabeçalho
        tamanho = Convert.ToSingle((e.PageBounds.Width / (2)) - (e.Graphics.MeasureString(Login.wEmpreRazao, Cab).Width / 2))
        e.Graphics.DrawString(Login.wEmpreRazao, Cab, Brushes.Black, tamanho, 60, New StringFormat)
        tamanho = Convert.ToSingle((e.PageBounds.Width / (2)) - (e.Graphics.MeasureString(Login.wEmpEnder, font).Width / 2))
        e.Graphics.DrawString(Login.wEmpEnder, font, Brushes.Black, tamanho, 80, New StringFormat)
        tamanho = Convert.ToSingle((e.PageBounds.Width / (2)) - (e.Graphics.MeasureString("CNPJ: " + Login.wEmpreCnpj + " / IE: " + Login.wEmpreIE, font).Width / 2))
        e.Graphics.DrawString("CNPJ: " + Login.wEmpreCnpj + " / IE: " + Login.wEmpreIE, font, Brushes.Black, tamanho, 100, New StringFormat)
        tamanho = Convert.ToSingle((e.PageBounds.Width / (2)) - (e.Graphics.MeasureString(Login.wEmpTel, font).Width / 2))
        e.Graphics.DrawString(Login.wEmpTel, font, Brushes.Black, tamanho, 120, New StringFormat)
        e.Graphics.DrawString("Fechamento: " + Me.dtpIni.Text + " a " + Me.dtpData2.Text, fontNota, Brushes.Black, leftMargin + 10, 140, New StringFormat)
        Dim formato As New StringFormat()
        ' Far alignment inside the 90-wide rectangle at leftMargin + 190 right-aligns the amounts
        ' so their last digits line up.
        formato.Alignment = StringAlignment.Far
        incX = incX + 20


        ' Rule lines run from x 0 to 400, whatever the page width.
        e.Graphics.DrawLine(pen, 0, incX, 400, incX)
        incX = incX + 10
        e.Graphics.DrawString("Forma Pgto", font, Brushes.Black, leftMargin + 10, incX, New StringFormat)
        e.Graphics.DrawString("Total", font, Brushes.Black, New RectangleF(leftMargin + 190, incX, 90, font.Height), formato)

        incX = incX + 20
        e.Graphics.DrawLine(pen, 0, incX, 400, incX)

        incX = incX + 10
        wdados = 0
        ' Each summary row takes 20 units of height. The total is recomputed here from the grid
        ' with the same "S" rule as lblTotCx rather than read from the label.
        Do While wdados <= dgv.RowCount - 1
            e.Graphics.DrawString(CStr(dgv.Rows(wdados).Cells(0).Value), font, Brushes.Black, leftMargin, incX, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(CDbl(CStr(dgv.Rows(wdados).Cells(1).Value)), 2), font, Brushes.Black, New RectangleF(leftMargin + 190, incX, 90, font.Height), formato)
            incX = incX + 20
            If CStr(dgv.Rows(wdados).Cells(2).Value) = "S" Then
                wtotVenda = wtotVenda + dgv.Rows(wdados).Cells(1).Value
            End If
            wdados = wdados + 1
        Loop


        If chkRel.Checked = False Then
            incX = incX + 10
            e.Graphics.DrawLine(pen, 0, incX, 400, incX)
            incX = incX + 10
            wdados = 0
            ' Each detail row uses two 20-unit lines: cells 6, 5 and 4 (the last in italic) on the
            ' first, then cell 2 and the bold amount from cell 3 on the second. Unlike the text
            ' receipt, rows with a zero amount are drawn too.
            Do While wdados <= dgv6.RowCount - 1
                e.Graphics.DrawString(CStr(dgv6.Rows(wdados).Cells(6).Value), font, Brushes.Black, leftMargin, incX, New StringFormat)
                e.Graphics.DrawString(CStr(dgv6.Rows(wdados).Cells(5).Value), font, Brushes.Black, leftMargin + 60, incX, New StringFormat)
                e.Graphics.DrawString(CStr(dgv6.Rows(wdados).Cells(4).Value), fontItal, Brushes.Black, leftMargin + 110, incX, New StringFormat)
                incX = incX + 20
                e.Graphics.DrawString(CStr(dgv6.Rows(wdados).Cells(2).Value), font, Brushes.Black, leftMargin, incX, New StringFormat)
                e.Graphics.DrawString(FormatCurrency(CDbl(CStr(dgv6.Rows(wdados).Cells(3).Value)), 2), Cab, Brushes.Black, New RectangleF(leftMargin + 190, incX, 90, font.Height), formato)
                incX = incX + 20
                wdados = wdados + 1
            Loop

        End If
        e.Graphics.DrawLine(pen, 0, incX, 400, incX)
        incX = incX + 10
        ' "###,###.00" drops the leading zero, so a total of 0.5 prints as .50 and zero prints as
        ' .00.
        e.Graphics.DrawString("TOTAL.. " + Format(wtotVenda, "###,###.00"), fontNota, Brushes.Black, New RectangleF(leftMargin + 20, incX, 260, font.Height), formato)

        incX = incX + 20
        e.Graphics.DrawLine(pen, 0, incX, 400, incX)

        incX = incX + 30
        tamanho = Convert.ToSingle((e.PageBounds.Width / (2)) - (e.Graphics.MeasureString(Date.Now.ToString(), font).Width / 2))
        e.Graphics.DrawString(Date.Now.ToString(), font, Brushes.Black, tamanho, incX, New StringFormat)

        incX = incX + 20
        e.Graphics.DrawLine(pen, 0, incX, 400, incX)
        incX = incX + 10
        tamanho = Convert.ToSingle((e.PageBounds.Width / (2)) - (e.Graphics.MeasureString("Verifique se não existe SAT pendente de Transmissão", font).Width / 2))
        e.Graphics.DrawString("Verifique se não existe SAT pendente de Transmissão", font, Brushes.Black, tamanho, incX, New StringFormat)

        incX = incX + 20
        e.Graphics.DrawLine(pen, 0, incX, 400, incX)

        incX = incX + 20
        tamanho = Convert.ToSingle((e.PageBounds.Width / (2)) - (e.Graphics.MeasureString("Emitido por..: " + Trim(Login.UsernameTextBox.Text), font).Width / 2))
        e.Graphics.DrawString("Emitido por..: " + Trim(Login.UsernameTextBox.Text), font, Brushes.Black, tamanho, incX, New StringFormat)
        incX = incX + 20

        e.Graphics.DrawString("*", font, Brushes.Black, leftMargin + 10, incX, New StringFormat)
        incX = incX + 20
        e.Graphics.DrawString("*", font, Brushes.Black, leftMargin + 10, incX, New StringFormat)

        Try
            ' The logo is drawn last, at 100, 10 and scaled to 80 by 50, above the header. A
            ' missing or unreadable logo.jpg is ignored, and the page prints without it.
            Using img As Image = Image.FromFile(Application.StartupPath + "\logo.jpg")
                e.Graphics.DrawImage(img, 100, 10, 80, 50)
            End Using
        Catch ex As Exception
        End Try

        ' The pen and fonts created for this page are disposed before the handler returns.
        pen.Dispose()
        fontNota.Dispose()
        Cab.Dispose()
        fontItal.Dispose()
        font.Dispose()

        e.HasMorePages = False
    End Sub
End Class
