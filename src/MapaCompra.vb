' Shows purchase data for a date range in three grids, all filled from ClnCompra queries: the
' summary grid dgv, the detail grid dgv2 for dgv's current row, and the search grid dgvPesRef.
' Date pickers and the CBGeral button reload dgv and then recompute three label totals by walking
' its rows with the shared cursor wDados. dtpIni and dtpFin also refresh dgv2. Printing creates a
' fresh PrintDocument and previews it; its PrintPage handler draws every dgv row, the label
' totals, an optional logo and a footer on one portrait page.
Imports System.Drawing.Printing
Imports System.IO
Imports BemaFiscal

Public Class MapaCompra
    ''' <summary>
    ''' Row cursor shared by the totals loops and by the print handler; each user resets it to 0
    ''' before walking dgv.
    ''' </summary>
    Dim wDados As Integer = 0
    Dim wEstoque As Integer = 0
    Dim wEstData As Integer = 0
    ''' <summary>
    ''' Page number printed in the footer; only btnImprimir_Click resets it to 1.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Declared WithEvents so that assigning a new PrintDocument in btnImprimir_Click wires up
    ''' m_PrintDocument_PrintPage automatically.
    ''' </summary>
    Private WithEvents m_PrintDocument As PrintDocument
    Dim wLinhas As Integer = 0

    ''' <summary>
    ''' Fills the summary grid with the period taken from dtpIni and dtpFin, then sizes the named
    ''' columns and aligns the columns at positions 0, 2, 3 and 4. Any exception, including a column
    ''' name the query did not return, is swallowed, so the grid keeps whatever layout was applied
    ''' before the failure.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim Mov As New ClnCompra
            With Mov
                .DataIni = dtpIni.Text
                .DataFin = dtpFin.Text
            End With
            ' Only the first table of the returned DataSet is bound, and the empty string is the
            ' argument passed on every call.
            Me.dgv.DataSource = Mov.LstCompra("").Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            dgv.Columns("Cod").Width = 50
            dgv.Columns("Descricao").Width = 300
            dgv.Columns("Est_Atual").Width = 100
            dgv.Columns("Vendas").Width = 100
            dgv.Columns("Compra").Width = 100
            With dgv.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the detail grid for the summary row that is current in dgv, using the same two dates
    ''' but through the Data and Data2 properties. When dgv has no current row, the access to
    ''' CurrentRow fails inside the Try, and dgv2 keeps its previous contents.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            Dim Mov As New ClnCompra
            With Mov
                .Data = dtpIni.Text
                .Data2 = dtpFin.Text
            End With
            ' Cell 0 of the current row is converted with CStr and used as the key for the detail
            ' query.
            Me.dgv2.DataSource = Mov.LstCompraDet(CStr(dgv.CurrentRow.Cells(0).Value)).Tables(0)
            dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray

            dgv2.Columns("Pedido").Width = 50
            dgv2.Columns("Codigo").Width = 50
            dgv2.Columns("referencia").Width = 80
            dgv2.Columns("descricao").Width = 150
            dgv2.Columns("qtd").Width = 60
            ' "C2" shows the value as currency with two decimals in the current culture; for
            ' example, 12.5 becomes 12.50 with the local currency symbol.
            dgv2.Columns("valor").DefaultCellStyle.Format = "C2"
            dgv2.Columns("valor").Width = 70
            dgv2.Columns("Fornecedor").Width = 150
            dgv2.Columns("Programada").Width = 90
            With dgv2.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv2.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv2.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv2.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv2.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs the search grid query with the single date from dtpData and the trimmed text of
    ''' txtReferencia. It is called on every keystroke and date change, so each character typed
    ''' triggers a new query. Errors are swallowed like in the other loaders.
    ''' </summary>
    Private Sub CarregaGrid4()
        Try
            Dim Mov As New ClnCompra
            With Mov
                .Data = dtpData.Text
            End With
            ' An exact match on "Referencia" picks PRefCompra; any other combo text, including an
            ' empty one, falls through to PCinCompra.
            If cmbTipoPesquisa.Text = "Referencia" Then
                Me.dgvPesRef.DataSource = Mov.PRefCompra(Trim(txtReferencia.Text)).Tables(0)
            Else
                Me.dgvPesRef.DataSource = Mov.PCinCompra(Trim(txtReferencia.Text)).Tables(0)

            End If
            dgvPesRef.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray

            dgvPesRef.Columns("Pedido").Width = 50
            dgvPesRef.Columns("Data").Width = 70
            dgvPesRef.Columns("estatus").Width = 50
            dgvPesRef.Columns("Referencia").Width = 70
            dgvPesRef.Columns("cor").Width = 90
            dgvPesRef.Columns("qtd").Width = 60
            dgvPesRef.Columns("Custo").DefaultCellStyle.Format = "C2"
            dgvPesRef.Columns("Custo").Width = 60
            dgvPesRef.Columns("Fornecedor").Width = 110
            dgvPesRef.Columns("Produto").Width = 130
            With dgvPesRef.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvPesRef.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvPesRef.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgvPesRef.Columns(7)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub MapaCompra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting the first entry before any query runs makes sure CarregaGrid4 later sees a
        ' defined search type.
        cmbTipoPesquisa.SelectedIndex = 0
        ' CarregaGrid must run before CarregaGrid2, because the detail query reads dgv's current
        ' row.
        CarregaGrid()
        CarregaGrid2()
        wDados = 0
        ' The labels are reset to "0" so that the loop's first addition starts from zero.
        lblEst.Text = 0
        lblVend.Text = 0
        lblComp.Text = 0
        ' With Option Strict off, label text + Double is numeric addition: the text "0" plus 12
        ' gives 12, stored back as "12", and then "12" plus 5 gives "17". Cell 2 feeds lblEst,
        ' cell 3 feeds lblComp and cell 4 feeds lblVend. No Try surrounds this loop, so a cell
        ' that CDbl cannot convert raises out of the handler.
        Do While wDados <= dgv.RowCount - 1
            lblEst.Text = lblEst.Text + CDbl(CStr(dgv.Rows(wDados).Cells(2).Value))
            lblComp.Text = lblComp.Text + CDbl(CStr(dgv.Rows(wDados).Cells(3).Value))
            lblVend.Text = lblVend.Text + CDbl(CStr(dgv.Rows(wDados).Cells(4).Value))

            wDados = wDados + 1
        Loop


    End Sub

    ''' <summary>
    ''' Changing the start date reloads both grids and recomputes the totals in the same order as
    ''' the Load handler.
    ''' </summary>
    Private Sub dtpIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpIni.ValueChanged
        CarregaGrid()
        CarregaGrid2()
        wDados = 0
        lblEst.Text = 0
        lblVend.Text = 0
        lblComp.Text = 0
        Do While wDados <= dgv.RowCount - 1
            lblEst.Text = lblEst.Text + CDbl(CStr(dgv.Rows(wDados).Cells(2).Value))
            lblComp.Text = lblComp.Text + CDbl(CStr(dgv.Rows(wDados).Cells(3).Value))
            lblVend.Text = lblVend.Text + CDbl(CStr(dgv.Rows(wDados).Cells(4).Value))

            wDados = wDados + 1
        Loop
    End Sub

    Private Sub dtpFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFin.ValueChanged
        CarregaGrid()
        CarregaGrid2()
        wDados = 0
        lblEst.Text = 0
        lblVend.Text = 0
        lblComp.Text = 0
        Do While wDados <= dgv.RowCount - 1
            lblEst.Text = lblEst.Text + CDbl(CStr(dgv.Rows(wDados).Cells(2).Value))
            lblComp.Text = lblComp.Text + CDbl(CStr(dgv.Rows(wDados).Cells(3).Value))
            lblVend.Text = lblVend.Text + CDbl(CStr(dgv.Rows(wDados).Cells(4).Value))

            wDados = wDados + 1
        Loop
    End Sub

    ''' <summary>
    ''' Clicking anywhere on dgv reloads the detail grid for whatever row is then current.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        CarregaGrid2()
    End Sub

    ''' <summary>
    ''' Reloads only dgv and the totals, not dgv2. CarregaGrid reads dtpIni and dtpFin, so the query
    ''' period does not change with this picker; its value appears only in the printed heading.
    ''' </summary>
    Private Sub dtpData1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpData1.ValueChanged
        CarregaGrid()
        wDados = 0
        lblEst.Text = 0
        lblVend.Text = 0
        lblComp.Text = 0
        Do While wDados <= dgv.RowCount - 1
            lblEst.Text = lblEst.Text + CDbl(CStr(dgv.Rows(wDados).Cells(2).Value))
            lblComp.Text = lblComp.Text + CDbl(CStr(dgv.Rows(wDados).Cells(3).Value))
            lblVend.Text = lblVend.Text + CDbl(CStr(dgv.Rows(wDados).Cells(4).Value))

            wDados = wDados + 1
        Loop
    End Sub

    Private Sub dtpData2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpData2.ValueChanged
        CarregaGrid()
        wDados = 0
        lblEst.Text = 0
        lblVend.Text = 0
        lblComp.Text = 0
        Do While wDados <= dgv.RowCount - 1
            lblEst.Text = lblEst.Text + CDbl(CStr(dgv.Rows(wDados).Cells(2).Value))
            lblComp.Text = lblComp.Text + CDbl(CStr(dgv.Rows(wDados).Cells(3).Value))
            lblVend.Text = lblVend.Text + CDbl(CStr(dgv.Rows(wDados).Cells(4).Value))

            wDados = wDados + 1
        Loop
    End Sub

    ''' <summary>
    ''' Each click creates a new document, so the preview always starts from row 0 and page 1.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        wDados = 0
        paginaAtual = 1
        m_PrintDocument = New PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        'se for landscape é com o true
        m_PrintDocument.DefaultPageSettings.Landscape = False

        PrintPreviewDialog1.Document = m_PrintDocument
        ' The preview raises PrintPage to render; printing from the preview raises it again on the
        ' same document.
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Draws the whole report on one page: title, user name, both periods, column headings, one
    ''' block per dgv row, the totals, grid lines, logo and footer. HasMorePages is always False, so
    ''' rows past the bottom margin are drawn off the page rather than moved to a new page.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim fonte As Font
        Dim fonte1 As Font
        Dim fonte2 As Font
        Dim fonte5 As Font
        Dim fonte6 As Font
        Dim xcoord As Single = 0.0
        Dim xLeft As Single
        Dim xRight As Single
        Dim yTop As Single
        Dim yBottom As Single

        Dim ycoord As Single = 0.0
        Dim i As Integer = 0
        Dim X As Integer = 0

        Dim canetaAzul As Pen

        'Determine os limites da página usuais de caneta 1 
        xLeft = e.MarginBounds.Left
        yTop = e.MarginBounds.Top + 100
        xRight = e.MarginBounds.Right
        yBottom = e.MarginBounds.Bottom

        canetaAzul = New Pen(System.Drawing.Color.Black, 1.0F)

        ' Overrides the margin-based left edge with a fixed 20, while xRight and yBottom still
        ' follow the page margins.
        xLeft = 20
        'define as fontes
        fonte = New Font("Verdana", 8, FontStyle.Bold)
        fonte6 = New Font("Verdana", 15, FontStyle.Bold)
        fonte1 = New Font("Verdana", 9, FontStyle.Bold)
        fonte2 = New Font("Verdana", 6)
        fonte5 = New Font("Verdana", 8)



        i = 0
        X = 0

        e.Graphics.DrawString("Mapa de Compras", fonte6, Brushes.Black, xLeft + 90, 25, New StringFormat)
        e.Graphics.DrawString("Usuario.:", fonte5, Brushes.Blue, xLeft + 530, 25, New StringFormat)
        ' Prints the lower-cased user name read from the Login form's text box.
        e.Graphics.DrawString(Login.UsernameTextBox.Text.ToLower, fonte5, Brushes.Blue, xLeft + 590, 25, New StringFormat)
        e.Graphics.DrawString("Compra: " & dtpIni.Text & " a " & dtpFin.Text & " Período Previsão de Vendas: " & dtpData1.Text & " a " & dtpData2.Text, fonte1, Brushes.Brown, xLeft + 70, 65, New StringFormat)
        e.Graphics.DrawLine(canetaAzul, xLeft, 110, xRight, 110)
        ' Reset here, so every render of the same document, such as preview and then print,
        ' redraws from the first row.
        wDados = 0

        e.Graphics.DrawString("Familias", fonte5, Brushes.Black, xLeft + 10, 95, New StringFormat)
        e.Graphics.DrawString("Est. Atual", fonte5, Brushes.Black, xLeft + 150, 95, New StringFormat)
        e.Graphics.DrawString("Receb", fonte5, Brushes.Black, xLeft + 230, 95, New StringFormat)
        e.Graphics.DrawString("Vendas", fonte5, Brushes.Black, xLeft + 300, 95, New StringFormat)
        e.Graphics.DrawString("Compra", fonte5, Brushes.Black, xLeft + 360, 95, New StringFormat)
        e.Graphics.DrawString("Valor", fonte5, Brushes.Black, xLeft + 440, 95, New StringFormat)
        e.Graphics.DrawString("Prev Vend", fonte5, Brushes.Brown, xLeft + 500, 95, New StringFormat)
        e.Graphics.DrawString("Perc.", fonte5, Brushes.Black, xLeft + 580, 95, New StringFormat)
        e.Graphics.DrawString("S Compra", fonte5, Brushes.DarkSlateGray, xLeft + 640, 95, New StringFormat)


        ' Rows start at y 120, just under the heading rule at 110.
        ycoord = 120

        While wDados <= dgv.RowCount - 1
            X = 0
            ' Prints the row's first two cells joined by " - ", in the 6-point font.
            e.Graphics.DrawString(dgv.Rows(wDados).Cells(0).Value & " - " & dgv.Rows(wDados).Cells(1).Value, fonte2, Brushes.Black, xLeft + 10, ycoord, New StringFormat)
            ' "###,##0" prints a number with group separators and no decimals; for example,
            ' 12345.6 prints as 12,346 under an en-US culture.
            e.Graphics.DrawString(Format(dgv.Rows(wDados).Cells(2).Value, "###,##0"), fonte2, Brushes.Black, xLeft + 170, ycoord, New StringFormat)
            e.Graphics.DrawString(Format(dgv.Rows(wDados).Cells(3).Value, "###,##0"), fonte2, Brushes.Black, xLeft + 240, ycoord, New StringFormat)
            e.Graphics.DrawString(Format(dgv.Rows(wDados).Cells(4).Value, "###,##0"), fonte2, Brushes.Black, xLeft + 310, ycoord, New StringFormat)
            ' LstCompra returns five columns (Cod to Vendas): the last five print columns stay empty without them
            If dgv.ColumnCount > 9 Then
                e.Graphics.DrawString(Format(dgv.Rows(wDados).Cells(5).Value, "###,##0"), fonte2, Brushes.Black, xLeft + 380, ycoord, New StringFormat)
                e.Graphics.DrawString(Format(dgv.Rows(wDados).Cells(6).Value, "###,##0"), fonte2, Brushes.Black, xLeft + 450, ycoord, New StringFormat)
                e.Graphics.DrawString(Format(dgv.Rows(wDados).Cells(7).Value, "###,##0"), fonte2, Brushes.Brown, xLeft + 520, ycoord, New StringFormat)
                e.Graphics.DrawString(Format(dgv.Rows(wDados).Cells(8).Value, "###,##0"), fonte2, Brushes.Black, xLeft + 585, ycoord, New StringFormat)
                e.Graphics.DrawString(Format(dgv.Rows(wDados).Cells(9).Value, "###,##0"), fonte2, Brushes.Black, xLeft + 655, ycoord, New StringFormat)
            End If
            ' Each row uses 30 units: text at y, a rule 20 below, and the next row 10 under that.
            ' Row 0 sits at 120 with its rule at 140, and row 1 sits at 150. With n rows the
            ' totals line lands at 120 + 30n.
            ycoord = ycoord + 20
            e.Graphics.DrawLine(canetaAzul, xLeft, ycoord, xRight, ycoord)
            ycoord = ycoord + 10
            wDados = wDados + 1
        End While


        ' The totals are the label texts as they stand, so they reflect the last recompute, not a
        ' fresh sum.
        e.Graphics.DrawString("Totais --> ", fonte, Brushes.Black, xLeft + 20, ycoord, New StringFormat)
        e.Graphics.DrawString(lblEst.Text, fonte, Brushes.Black, xLeft + 165, ycoord, New StringFormat)
        e.Graphics.DrawString(lblVend.Text, fonte, Brushes.Black, xLeft + 305, ycoord, New StringFormat)
        e.Graphics.DrawString(lblComp.Text, fonte, Brushes.Black, xLeft + 375, ycoord, New StringFormat)
        ycoord = ycoord + 20
        e.Graphics.DrawLine(canetaAzul, xLeft, ycoord, xRight, ycoord)
        e.Graphics.DrawLine(canetaAzul, xLeft, 110, xLeft, ycoord)
        e.Graphics.DrawLine(canetaAzul, xRight, 110, xRight, ycoord)
        ' This divider stops 30 units above the bottom rule, so it does not cut through the totals
        ' row where "Totais -->" is written.
        e.Graphics.DrawLine(canetaAzul, 165, 110, 165, ycoord - 30)

        e.Graphics.DrawLine(canetaAzul, 235, 110, 235, ycoord)


        e.Graphics.DrawLine(canetaAzul, 305, 110, 305, ycoord)
        e.Graphics.DrawLine(canetaAzul, 375, 110, 375, ycoord)

        e.Graphics.DrawLine(canetaAzul, 445, 110, 445, ycoord)
        e.Graphics.DrawLine(canetaAzul, 515, 110, 515, ycoord)
        e.Graphics.DrawLine(canetaAzul, 585, 110, 585, ycoord)
        e.Graphics.DrawLine(canetaAzul, 655, 110, 655, ycoord)


        ' The logo is optional and is drawn last, at a fixed spot near the top left. Using
        ' disposes the loaded image, so the file is not held open after the page is drawn.
        If System.IO.File.Exists(Application.StartupPath & "\fotos\logo.jpg") = True Then
            Using logo As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "\fotos\logo.jpg")
                e.Graphics.DrawImage(logo, 20, 10)
            End Using
        End If

        ' The footer rule and texts sit on the bottom margin, regardless of how far the rows
        ' reached.
        e.Graphics.DrawLine(canetaAzul, xLeft, yBottom, xRight, yBottom)
        e.Graphics.DrawString("Exemplo Sistemas Ltda. - suporte@exemplo.example", fonte2, Brushes.Black, xLeft, yBottom, New StringFormat)
        i = i + CInt(fonte5.GetHeight(e.Graphics))
        i = i + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, fonte2, Brushes.Black, xRight - 50, yBottom, New StringFormat)
        ' Because the counter is only reset on a new print click, a second render of the same
        ' document shows "Pg : 2".
        paginaAtual = paginaAtual + 1

        e.HasMorePages = False
        ' The pen and fonts are created on every page render, so they are disposed here, at the
        ' end of each render.
        canetaAzul.Dispose()
        fonte.Dispose()
        fonte1.Dispose()
        fonte2.Dispose()
        fonte5.Dispose()
        fonte6.Dispose()

    End Sub

    ''' <summary>
    ''' Reloads dgv and recomputes the totals; dgv2 is left as it was.
    ''' </summary>
    Private Sub CBGeral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBGeral.Click
        CarregaGrid()
        wDados = 0
        lblEst.Text = 0
        lblVend.Text = 0
        lblComp.Text = 0
        Do While wDados <= dgv.RowCount - 1
            lblEst.Text = lblEst.Text + CDbl(CStr(dgv.Rows(wDados).Cells(2).Value))
            lblComp.Text = lblComp.Text + CDbl(CStr(dgv.Rows(wDados).Cells(3).Value))
            lblVend.Text = lblVend.Text + CDbl(CStr(dgv.Rows(wDados).Cells(4).Value))

            wDados = wDados + 1
        Loop
    End Sub

    ''' <summary>
    ''' Searches again on every change of the text, including when the box is emptied.
    ''' </summary>
    Private Sub txtReferencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReferencia.TextChanged
        CarregaGrid4()
    End Sub

    Private Sub dtpData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpData.ValueChanged
        CarregaGrid4()
    End Sub
End Class
