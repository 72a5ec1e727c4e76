''' <summary>
''' Shows credits for a year and month in three grids and prints each grid as a report. Each grid
''' loader builds a ClnContas filter from txtAno and txtMes. dgv is also filtered by the
''' two-character code at the start of the selected cmbForma item. dgv1 is also filtered by the
''' description that the combo's change handler writes into Label7, so that label must be set before
''' CarregaGrid3 runs. The load, combo and key handlers reload the grids and then sum dgv2 and dgv1
''' into lblTotMes and lblTotBan. Three buttons each create a new PrintDocument whose PrintPage
''' handler draws one grid, and only the dgv report spreads rows over several pages through wdados2.
''' </summary>
Public Class PrevFinanceira
    ''' <summary>
    ''' Page number drawn in each report footer; every print button resets it to 1 and every
    ''' PrintPage call adds one.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Row index shared by the total loops and all three PrintPage handlers; each loop sets it to 0
    ''' before use.
    ''' </summary>
    Dim wdados As Integer = 0
    ''' <summary>
    ''' First dgv row of the next page of the dgv report; 0 means start from the top.
    ''' </summary>
    Dim wdados2 As Integer = 0
    Dim wLinhas As Integer = 0
    Dim wValorExtenso As String
    ''' <summary>
    ''' Description last found for the selected payment form, the same text written to Label7.
    ''' </summary>
    Dim wDesc As String = ""
    ''' <summary>
    ''' Declared WithEvents so the Handles clause of m_PrintDocument_PrintPage follows each new
    ''' PrintDocument assigned to this field.
    ''' </summary>
    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' WithEvents field for the dgv2 report, rebound to a new document on each click of
    ''' btnImpAcumula.
    ''' </summary>
    Private WithEvents m_PrintDocument2 As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' WithEvents field for the dgv1 report, rebound to a new document on each click of btnImpBan.
    ''' </summary>
    Private WithEvents m_PrintDocument3 As System.Drawing.Printing.PrintDocument

#Region "funções proprias"
    ''' <summary>
    ''' Fills dgv from ListaCredF for the year, month and the first two characters of the combo
    ''' item. Any exception is caught and leaves dgv as it was. At form load this runs while the
    ''' combo is still empty, so Substring throws and dgv is filled only when selecting the first
    ''' item raises the combo handler.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim cod As New ClnContas
            With cod
                .Ano = txtAno.Text
                .Mes = txtMes.Text
                .Cod_forma = cmbForma.Text.Substring(0, 2)
            End With
            ' The grid is bound before the columns are touched, so if the result lacks a column
            ' named Data, Forma or Valor the data still shows and only the rest of the setup is
            ' skipped by the catch.
            dgv.DataSource = cod.ListaCredF("").Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgv.Columns("Data").Width = 80
            dgv.Columns("Forma").Width = 130
            'padroniza coluna
            dgv.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgv.Columns("Valor").Width = 100
            ' Columns are addressed by position from here on: 0 and 1 centred, 2 right-aligned as
            ' the value column, so the column order of the query result matters.
            With dgv.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills dgv2 from ListaCredA using only year and month, with no payment-form filter; its
    ''' second column holds the values summed into lblTotMes and printed by the dgv2 report.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            Dim cod As New ClnContas
            With cod
                .Ano = txtAno.Text
                .Mes = txtMes.Text
            End With
            dgv2.DataSource = cod.ListaCredA("").Tables(0)
            dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            dgv2.Columns("Data").Width = 80
            'padroniza coluna
            dgv2.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgv2.Columns("Valor").Width = 100
            With dgv2.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            ' Column 1 is the value column of this two-column result, which is why the totals read
            ' Cells(1).
            With dgv2.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills dgv1 from ListaCredDesc filtered by year, month and the trimmed Label7 text, so it
    ''' shows whatever description the combo handler wrote there last.
    ''' </summary>
    Private Sub CarregaGrid3()
        Try
            Dim cod As New ClnContas
            With cod
                .Ano = txtAno.Text
                .Mes = txtMes.Text
                .Descricao = Trim(Label7.Text)
            End With
            dgv1.DataSource = cod.ListaCredDesc("").Tables(0)
            dgv1.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            dgv1.Columns("Data").Width = 80
            dgv1.Columns("Descricao").Width = 110
            'padroniza coluna
            dgv1.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgv1.Columns("Valor").Width = 100
            With dgv1.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv1.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            ' Column 2 holds the value; the lblTotBan loops and the dgv1 report read Cells(2).
            With dgv1.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Botoes"
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Sets the period to the current year and two-digit month (March gives "03"), loads the grids,
    ''' fills the combo and then computes both totals.
    ''' </summary>
    Private Sub PrevFinanceira_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAno.Text = Format(Date.Now, "yyyy")
        txtMes.Text = Format(Date.Now, "MM")
        'popula grids
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()

        'popula forma
        Dim cod As New ClnFormaPgt
        Dim leitor As SqlClient.SqlDataReader
        leitor = cod.ListarForma("")
        ' Only rows with estatus "A" and tipoforma "V" are listed. Each item is the code, two
        ' spaces and the form name. The rest of the form takes the first two characters as the
        ' code, so codes are expected to be two characters long.
        While leitor.Read
            If leitor("estatus") = "A" And leitor("tipoforma") = "V" Then
                cmbForma.Items.Add(leitor("codigo") & "  " & leitor("forma"))
            End If
        End While
        leitor.Close()
        ' If no row is active with type "V", the combo stays empty and no item is selected.
        If cmbForma.Items.Count > 0 Then cmbForma.SelectedIndex = 0

        'somar o resultado e carregar labels
        wdados = 0
        ' Setting SelectedIndex to 0 above has already raised SelectedIndexChanged, which reloaded
        ' the grids and computed these totals; this pass sums the same rows again. The label is
        ' reset to 0 first because it holds formatted text from the last run, not a sum to
        ' continue from.
        lblTotMes.Text = 0
        Do While wdados <= dgv2.RowCount - 1
            Try
                ' The running sum lives in the label text. With late binding, text plus a numeric
                ' cell value is added as numbers and written back as text, e.g. "0" + 150.5 gives
                ' "150.5". A cell that cannot be added is skipped by the empty catch.
                lblTotMes.Text = lblTotMes.Text + dgv2.Rows(wdados).Cells(1).Value
            Catch ex As Exception

            End Try
            wdados += 1
        Loop
        ' Formats the sum with grouping and two decimals, e.g. 1234.5 becomes 1,234.50, with
        ' separators taken from the current culture.
        lblTotMes.Text = Format(Convert.ToDouble(lblTotMes.Text), "###,##0.00")

        wdados = 0
        lblTotBan.Text = 0
        Do While wdados <= dgv1.RowCount - 1
            Try
                ' Same label-text accumulation, over the value column 2 of dgv1.
                lblTotBan.Text = lblTotBan.Text + dgv1.Rows(wdados).Cells(2).Value
            Catch ex As Exception

            End Try
            wdados += 1
        Loop
        lblTotBan.Text = Format(Convert.ToDouble(lblTotBan.Text), "###,##0.00")


    End Sub

    ''' <summary>
    ''' Looks up the selected form's description by its two-character code and stores it in wDesc
    ''' and Label7. Only after that does it reload the grids, so CarregaGrid3 filters by the new
    ''' description. If the lookup returns no row, Label7 keeps the previous description.
    ''' </summary>
    Private Sub cmbForma_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbForma.SelectedIndexChanged
        'pesquisar forma
        Dim cod As New ClnFormaPgt
        Dim leitor As SqlClient.SqlDataReader
        leitor = cod.PesqForma(cmbForma.Text.Substring(0, 2))
        If leitor.Read Then
            wDesc = leitor("descricao")
            Label7.Text = leitor("descricao")
        End If
        leitor.Close()
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()

        'somar o resultado e carregar labels
        wdados = 0
        lblTotMes.Text = 0
        lblTotBan.Text = 0
        Do While wdados <= dgv2.RowCount - 1
            Try
                lblTotMes.Text = lblTotMes.Text + dgv2.Rows(wdados).Cells(1).Value
            Catch ex As Exception

            End Try
            wdados += 1
        Loop
        lblTotMes.Text = Format(Convert.ToDouble(lblTotMes.Text), "###,##0.00")

        wdados = 0
        lblTotBan.Text = 0
        Do While wdados <= dgv1.RowCount - 1
            Try
                lblTotBan.Text = lblTotBan.Text + dgv1.Rows(wdados).Cells(2).Value
            Catch ex As Exception

            End Try
            wdados += 1
        Loop
        lblTotBan.Text = Format(Convert.ToDouble(lblTotBan.Text), "###,##0.00")

    End Sub
    ''' <summary>
    ''' On Enter, Handled keeps the key from reaching the textbox. The grids are reloaded, a
    ''' simulated Tab moves focus to the next control, and lblTotMes is recomputed.
    ''' </summary>
    Private Sub txtAno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAno.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()
            SendKeys.Send("{TAB}")
            'somar o resultado e carregar labels
            wdados = 0
            lblTotMes.Text = 0
            lblTotBan.Text = 0
            Do While wdados <= dgv2.RowCount - 1
                Try
                    lblTotMes.Text = lblTotMes.Text + dgv2.Rows(wdados).Cells(1).Value
                Catch ex As Exception

                End Try
                wdados += 1
            Loop
            lblTotMes.Text = Format(Convert.ToDouble(lblTotMes.Text), "###,##0.00")
        End If

        ' This block sits outside the Enter check, so every key press in txtAno recomputes
        ' lblTotBan from the rows dgv1 already shows; only Enter reloads the grid first.
        wdados = 0
        lblTotBan.Text = 0
        Do While wdados <= dgv1.RowCount - 1
            Try
                lblTotBan.Text = lblTotBan.Text + dgv1.Rows(wdados).Cells(2).Value
            Catch ex As Exception

            End Try
            wdados += 1
        Loop
        lblTotBan.Text = Format(Convert.ToDouble(lblTotBan.Text), "###,##0.00")
    End Sub

    ''' <summary>
    ''' Same flow as txtAno_KeyPress, for the month box.
    ''' </summary>
    Private Sub txtMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()
            SendKeys.Send("{TAB}")
            'somar o resultado e carregar labels
            wdados = 0
            lblTotMes.Text = 0
            Do While wdados <= dgv2.RowCount - 1
                Try
                    lblTotMes.Text = lblTotMes.Text + dgv2.Rows(wdados).Cells(1).Value
                Catch ex As Exception

                End Try
                wdados += 1
            Loop
            lblTotMes.Text = Format(Convert.ToDouble(lblTotMes.Text), "###,##0.00")
        End If

        ' As in txtAno_KeyPress, the lblTotBan sum runs on every key press, not only on Enter.
        wdados = 0
        lblTotBan.Text = 0
        Do While wdados <= dgv1.RowCount - 1
            Try
                lblTotBan.Text = lblTotBan.Text + dgv1.Rows(wdados).Cells(2).Value
            Catch ex As Exception

            End Try
            wdados += 1
        Loop
        lblTotBan.Text = Format(Convert.ToDouble(lblTotBan.Text), "###,##0.00")
    End Sub

    ''' <summary>
    ''' Resets the paging state before a new run: wdados2 = 0 makes the first page start at dgv row
    ''' 0, and paginaAtual restarts the numbering.
    ''' </summary>
    Private Sub btnMapFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapFin.Click
        wdados = 0
        wdados2 = 0
        paginaAtual = 1

        ' Assigning the WithEvents field hooks m_PrintDocument_PrintPage to this new document.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"

        m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False

        PrintPreviewDialog1.Document = m_PrintDocument

        ' The page setup dialog edits this document's settings, so the margins chosen there become
        ' MarginBounds in PrintPage.
        PageSetupDialog1.Document = m_PrintDocument
        PageSetupDialog1.PageSettings.Landscape = False
        ' Cancelling the page setup cancels the printing or preview.
        If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Unchecked sends the document straight to the printer. Checked opens the preview, which
        ' renders the pages through the same PrintPage handler.
        If chkTelaImp.Checked = False Then
            m_PrintDocument.Print()
        Else
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Rows that do not fit go on the next page. HasMorePages is set at the end while rows remain.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim tot_movs As Single = 0.0F
        Dim y As Single = 0.0F
        Dim altura As Single
        Dim larguna As Single
        Dim contador As Integer = 0
        Dim contador2 As Integer = 0

        Dim x_start, x_fim As Single
        Dim y_start, y_fim As Single
        ' The body starts 100 units below the top margin, and the row loop stops near the bottom
        ' margin. The left edge is then fixed at 20 whatever the margin, while the right edge
        ' follows the margin.
        x_start = e.MarginBounds.Left
        y_start = e.MarginBounds.Top + 100
        x_fim = e.MarginBounds.Right
        y_fim = e.MarginBounds.Bottom

        Dim Caneta As New Pen(Color.Black, 1)

        x_start = 20

        Dim codigo, valor, valorLinha As String
        Dim wvalor As Double = 0
        Dim wvalorA As Double = 0

        Dim FontArial9b As New Font("Arial", 9, FontStyle.Bold)
        Dim fontempresa As New Font("Verdana", 15, FontStyle.Bold)
        Dim FontTitulo As New Font("Verdana", 12, FontStyle.Bold)
        Dim FontArial8 As New Font("Arial", 8)
        Dim Fontcab As New Font("Verdana", 9)

        contador = 0
        contador2 = 0

        ' cabecalho do relatório
        e.Graphics.DrawString(cmbForma.Text, fontempresa, Brushes.Black, x_start + 80, 35, New StringFormat)

        ' The header is drawn on every page: the selected combo item, the logged-in user in lower
        ' case, and the month and year typed on the form.
        e.Graphics.DrawString("Usuario.:", Fontcab, Brushes.Blue, x_start + 510, 25, New StringFormat)
        e.Graphics.DrawString(Login.UsernameTextBox.Text.ToLower(), Fontcab, Brushes.Blue, x_start + 590, 25, New StringFormat)

        e.Graphics.DrawString("Mes:", Fontcab, Brushes.Blue, x_start + 510, 45, New StringFormat)
        e.Graphics.DrawString(txtMes.Text, Fontcab, Brushes.Black, x_start + 550, 45, New StringFormat)
        e.Graphics.DrawString("Ano:", Fontcab, Brushes.Blue, x_start + 590, 45, New StringFormat)
        e.Graphics.DrawString(txtAno.Text, Fontcab, Brushes.Black, x_start + 630, 45, New StringFormat)

        ' nome do relatório

        e.Graphics.DrawLine(Caneta, x_start, 70, x_fim, 70)
        e.Graphics.DrawString("Relação de Creditos por Forma de Pagamento", FontTitulo, Brushes.Black, x_start + 180, 80, New StringFormat)
        ' y starts at the header rule, so the frame lines still have an end point when no row is
        ' drawn.
        y = 70
        ' trata grid 2
        wdados = 0
        ' The dgv2 total is recomputed in full on every page but printed only on the last one.
        Do While wdados <= dgv2.RowCount - 1
            wvalorA = wvalorA + dgv2.Rows(wdados).Cells(1).Value
            wdados += 1
        Loop

        ' wvalor is local, so on later pages it is rebuilt by summing every dgv row printed on
        ' earlier pages (0 to wdados2 - 1). This also leaves wdados at wdados2, the first row of
        ' this page. For page 2 with wdados2 = 26, rows 0 to 25 are summed and printing resumes at
        ' row 26.
        wdados = 0
        Do While wdados < wdados2
            wvalor = wvalor + dgv.Rows(wdados).Cells(2).Value
            wdados += 1
        Loop

        Do While wdados <= dgv.RowCount - 1
            ' Before each row after the first, checks that the row plus 40 units still fits above
            ' the bottom margin. contador rises by 2 per row, so rows sit two line heights apart.
            ' With y_start 200, y_fim 1000 and a line height of 15, row k is tested at 200 + 30k +
            ' 40, so rows 0 to 25 fit. The contador > 0 test puts at least one row on each page,
            ' so every page advances.
            If contador > 0 AndAlso y_start + contador * Fontcab.GetHeight(e.Graphics) + 40 > y_fim Then
                Exit Do
            End If
            contador2 += 1
            codigo = dgv.Rows(wdados).Cells(0).Value
            valor = dgv.Rows(wdados).Cells(1).Value
            valorLinha = dgv.Rows(wdados).Cells(2).Value
            ' Adds this row to the running dgv total, which the footer line prints once the last
            ' row is done.
            wvalor = wvalor + dgv.Rows(wdados).Cells(2).Value
            ' passa os campos para o limpo-titulo
            y = y_start + contador * Fontcab.GetHeight(e.Graphics)

            ' imprime o membros do corpo

            e.Graphics.DrawString(codigo, FontArial8, Brushes.Black, x_start + 10, y, New StringFormat)
            e.Graphics.DrawString(valor, FontArial8, Brushes.Black, x_start + 120, y, New StringFormat)
            e.Graphics.DrawString(Format(CDbl(valorLinha), "c2"), FontArial8, Brushes.Black, x_start + 400, y, New StringFormat)


            contador += 1

            ' Each row gets a separator 20 units below its text, drawn across the full width up to
            ' the right margin.
            y += 20
            e.Graphics.DrawLine(Caneta, x_start, y, x_fim, y)
            contador += 1
            wdados += 1
        Loop
        ' Vertical lines run from the header rule at 70 to the last separator, closing the sides
        ' of the table.
        e.Graphics.DrawLine(Caneta, x_start, 70, x_start, y)
        e.Graphics.DrawLine(Caneta, x_fim, 70, x_fim, y)
        contador += 1
        y += 20
        ' This is the total of dgv column 2, printed on the last page under the value column at x_start + 400.
        If wdados > dgv.RowCount - 1 Then
            e.Graphics.DrawString(Format(wvalor, "c2"), FontArial8, Brushes.Black, x_start + 400, y, New StringFormat)
            ' The dgv2 total goes beside it at x_start + 600, also only on the last page.
            e.Graphics.DrawString(Format(wvalorA, "c2"), FontArial8, Brushes.Black, x_start + 600, y, New StringFormat)
        End If

        '______________________________________________________________________________________
        ' Monta Rodapé

        If IO.File.Exists(Application.StartupPath & "\fotos\logo.jpg") Then
            ' The logo is drawn only if the file exists under the startup folder. Using disposes
            ' the image right after drawing, so the file is not held open between pages.
            Using logo As Image = Image.FromFile(Application.StartupPath & "\fotos\logo.jpg")
                e.Graphics.DrawImage(logo, 30, 20)
            End Using
        End If

        ' desenha o retangulo serve com um box
        e.Graphics.DrawLine(Caneta, x_start, y_fim, x_fim, y_fim)

        ' The footer rule is on the bottom margin, and the footer text is drawn from there
        ' downward into the margin area.
        e.Graphics.DrawString("Empresa Modelo Software - atendimento@modelo.example ", FontArial8, Brushes.Black, x_start, y_fim, New StringFormat)

        contador += CInt(Fontcab.GetHeight(e.Graphics))
        contador += 1
        e.Graphics.DrawString("Pg : " & paginaAtual, FontArial8, Brushes.Black, x_fim - 50, y_fim, New StringFormat)
        paginaAtual += 1
        ' More pages are requested while rows remain, and wdados2 then holds the first row of the
        ' next page. Otherwise wdados2 goes back to 0, so a new pass over the document, such as
        ' printing from the preview, starts at row 0.
        e.HasMorePages = wdados <= dgv.RowCount - 1
        If e.HasMorePages Then wdados2 = wdados Else wdados2 = 0
    End Sub

    ''' <summary>
    ''' Sets up the dgv2 report the same way as btnMapFin_Click; wdados2 is left alone because this
    ''' report does not use it.
    ''' </summary>
    Private Sub btnImpAcumula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpAcumula.Click

        wdados = 0
        paginaAtual = 1

        m_PrintDocument2 = New System.Drawing.Printing.PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"

        m_PrintDocument2.PrinterSettings.DefaultPageSettings.Landscape = False

        PrintPreviewDialog1.Document = m_PrintDocument2

        PageSetupDialog1.Document = m_PrintDocument2
        PageSetupDialog1.PageSettings.Landscape = False
        If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        If chkTelaImp.Checked = False Then
            m_PrintDocument2.Print()
        Else
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Draws every dgv2 row on one page: column 0 at x_start + 30 and the value as currency at
    ''' x_start + 200, inside a box 350 units wide, then the total. HasMorePages is always False, so
    ''' rows never continue on another page.
    ''' </summary>
    Private Sub m_PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument2.PrintPage
        Dim tot_movs As Single = 0.0F
        Dim y As Single = 0.0F
        Dim altura As Single
        Dim larguna As Single
        Dim contador As Integer = 0
        Dim contador2 As Integer = 0

        Dim x_start, x_fim As Single
        Dim y_start, y_fim As Single
        x_start = e.MarginBounds.Left
        y_start = e.MarginBounds.Top + 100
        x_fim = e.MarginBounds.Right
        y_fim = e.MarginBounds.Bottom

        Dim Caneta As New Pen(Color.Black, 1)

        x_start = 20

        Dim codigo, valor As String
        Dim wvalorA As Double = 0
        Dim wvalor As Double = 0

        Dim FontArial9b As New Font("Arial", 9, FontStyle.Bold)
        Dim fontempresa As New Font("Verdana", 15, FontStyle.Bold)
        Dim FontTitulo As New Font("Verdana", 12, FontStyle.Bold)
        Dim FontArial8 As New Font("Arial", 8)
        Dim Fontcab As New Font("Verdana", 8)

        contador = 0
        contador2 = 0

        ' cabecalho do relatório
        e.Graphics.DrawString(cmbForma.Text, fontempresa, Brushes.Black, x_start + 80, 35, New StringFormat)

        e.Graphics.DrawString("Usuario.:", Fontcab, Brushes.Blue, x_start + 510, 25, New StringFormat)
        e.Graphics.DrawString(Login.UsernameTextBox.Text.ToLower(), Fontcab, Brushes.Blue, x_start + 590, 25, New StringFormat)

        e.Graphics.DrawString("Mes:", Fontcab, Brushes.Blue, x_start + 510, 45, New StringFormat)
        e.Graphics.DrawString(txtMes.Text, Fontcab, Brushes.Black, x_start + 550, 45, New StringFormat)
        e.Graphics.DrawString("Ano:", Fontcab, Brushes.Blue, x_start + 590, 45, New StringFormat)
        e.Graphics.DrawString(txtAno.Text, Fontcab, Brushes.Black, x_start + 630, 45, New StringFormat)

        ' nome do relatório
        e.Graphics.DrawLine(Caneta, x_start, 70, x_fim, 70)
        e.Graphics.DrawString("RELAÇÃO DE CRÉDITOS POR FORMA DE PAGAMENTO", Fontcab, Brushes.Black, x_start + 10, 80, New StringFormat)
        y = 70
        ' trata grid 2
        wdados = 0

        Do While wdados <= dgv2.RowCount - 1
            contador2 += 1
            codigo = dgv2.Rows(wdados).Cells(0).Value
            valor = dgv2.Rows(wdados).Cells(1).Value
            ' CStr turns the cell value into text, and the addition converts that text back to
            ' Double under the current culture.
            wvalorA = wvalorA + CStr(dgv2.Rows(wdados).Cells(1).Value)
            ' Row position grows by two line heights per row through contador; there is no
            ' page-break test in this loop.
            y = y_start + contador * Fontcab.GetHeight(e.Graphics)
            e.Graphics.DrawString(codigo, FontArial8, Brushes.Black, x_start + 30, y, New StringFormat)
            e.Graphics.DrawString(Format(CDbl(valor), "c2"), FontArial8, Brushes.Black, x_start + 200, y, New StringFormat)


            contador += 1

            y += 20
            e.Graphics.DrawLine(Caneta, x_start, y, x_start + 350, y)
            contador += 1
            wdados += 1
        Loop
        ' Closes the sides of the 350-unit box, from the header rule down to the last separator.
        e.Graphics.DrawLine(Caneta, x_start, 70, x_start, y)
        e.Graphics.DrawLine(Caneta, x_start + 350, 70, x_start + 350, y)
        contador += 1
        y += 20
        ' The total is printed below the box, in the value column.
        e.Graphics.DrawString(Format(wvalorA, "c2"), FontArial8, Brushes.Black, x_start + 200, y, New StringFormat)

        '______________________________________________________________________________________
        ' Monta Rodapé

        If IO.File.Exists(Application.StartupPath & "\fotos\logo.jpg") Then
            Using logo As Image = Image.FromFile(Application.StartupPath & "\fotos\logo.jpg")
                e.Graphics.DrawImage(logo, 20, 10)
            End Using
        End If

        ' desenha o retangulo serve com um box
        e.Graphics.DrawLine(Caneta, x_start, y_fim, x_fim, y_fim)

        e.Graphics.DrawString("Empresa Modelo Software - atendimento@modelo.example ", FontArial8, Brushes.Black, x_start, y_fim, New StringFormat)

        contador += CInt(Fontcab.GetHeight(e.Graphics))
        contador += 1
        e.Graphics.DrawString("Pg : " & paginaAtual, FontArial8, Brushes.Black, x_fim - 50, y_fim, New StringFormat)
        paginaAtual += 1
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Prepares the dgv1 report; like the other buttons, it creates a new document and points the
    ''' shared preview and page setup dialogs at it.
    ''' </summary>
    Private Sub btnImpBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpBan.Click

        wdados = 0
        paginaAtual = 1

        m_PrintDocument3 = New System.Drawing.Printing.PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"

        m_PrintDocument3.PrinterSettings.DefaultPageSettings.Landscape = False

        PrintPreviewDialog1.Document = m_PrintDocument3

        PageSetupDialog1.Document = m_PrintDocument3
        PageSetupDialog1.PageSettings.Landscape = False
        If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        If chkTelaImp.Checked = False Then
            m_PrintDocument3.Print()
        Else
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same single-page layout as the dgv2 report, here for dgv1. The header shows Label7's
    ''' description instead of the combo text, and only column 0 and value column 2 are printed.
    ''' </summary>
    Private Sub m_PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument3.PrintPage
        Dim tot_movs As Single = 0.0F
        Dim y As Single = 0.0F
        Dim altura As Single
        Dim larguna As Single
        Dim contador As Integer = 0
        Dim contador2 As Integer = 0

        Dim x_start, x_fim As Single
        Dim y_start, y_fim As Single
        x_start = e.MarginBounds.Left
        y_start = e.MarginBounds.Top + 100
        x_fim = e.MarginBounds.Right
        y_fim = e.MarginBounds.Bottom

        Dim Caneta As New Pen(Color.Black, 1)

        x_start = 20

        Dim codigo, valor As String
        Dim wvalorA As Double = 0
        Dim wvalor As Double = 0

        Dim FontArial9b As New Font("Arial", 9, FontStyle.Bold)
        Dim fontempresa As New Font("Verdana", 15, FontStyle.Bold)
        Dim FontTitulo As New Font("Verdana", 12, FontStyle.Bold)
        Dim FontArial8 As New Font("Arial", 8)
        Dim Fontcab As New Font("Verdana", 9)

        contador = 0
        contador2 = 0

        ' cabecalho do relatório
        e.Graphics.DrawString(Label7.Text, fontempresa, Brushes.Black, x_start + 80, 35, New StringFormat)

        e.Graphics.DrawString("Usuario.:", Fontcab, Brushes.Blue, x_start + 510, 25, New StringFormat)
        e.Graphics.DrawString(Login.UsernameTextBox.Text.ToLower(), Fontcab, Brushes.Blue, x_start + 590, 25, New StringFormat)

        e.Graphics.DrawString("Mes:", Fontcab, Brushes.Blue, x_start + 510, 45, New StringFormat)
        e.Graphics.DrawString(txtMes.Text, Fontcab, Brushes.Black, x_start + 550, 45, New StringFormat)
        e.Graphics.DrawString("Ano:", Fontcab, Brushes.Blue, x_start + 590, 45, New StringFormat)
        e.Graphics.DrawString(txtAno.Text, Fontcab, Brushes.Black, x_start + 630, 45, New StringFormat)

        ' nome do relatório
        e.Graphics.DrawLine(Caneta, x_start, 70, x_fim, 70)
        e.Graphics.DrawString("RELAÇÃO DE CRÉDITOS POR BANDEIRA", Fontcab, Brushes.Black, x_start + 20, 80, New StringFormat)
        y = 70
        ' trata grid 1
        wdados = 0

        Do While wdados <= dgv1.RowCount - 1
            contador2 += 1
            codigo = dgv1.Rows(wdados).Cells(0).Value
            valor = dgv1.Rows(wdados).Cells(2).Value
            ' Same text round trip as in the dgv2 report, here over column 2.
            wvalorA = wvalorA + CStr(dgv1.Rows(wdados).Cells(2).Value)
            y = y_start + contador * Fontcab.GetHeight(e.Graphics)
            e.Graphics.DrawString(codigo, FontArial8, Brushes.Black, x_start + 30, y, New StringFormat)
            e.Graphics.DrawString(Format(CDbl(valor), "c2"), FontArial8, Brushes.Black, x_start + 200, y, New StringFormat)


            contador += 1

            y += 20
            e.Graphics.DrawLine(Caneta, x_start, y, x_start + 350, y)
            contador += 1
            wdados += 1
        Loop
        e.Graphics.DrawLine(Caneta, x_start, 70, x_start, y)
        e.Graphics.DrawLine(Caneta, x_start + 350, 70, x_start + 350, y)
        contador += 1
        y += 20
        e.Graphics.DrawString(Format(wvalorA, "c2"), FontArial8, Brushes.Black, x_start + 200, y, New StringFormat)

        '______________________________________________________________________________________
        ' Monta Rodapé

        If IO.File.Exists(Application.StartupPath & "\fotos\logo.jpg") Then
            Using logo As Image = Image.FromFile(Application.StartupPath & "\fotos\logo.jpg")
                e.Graphics.DrawImage(logo, 20, 10)
            End Using
        End If

        ' desenha o retangulo serve com um box
        e.Graphics.DrawLine(Caneta, x_start, y_fim, x_fim, y_fim)

        e.Graphics.DrawString("Empresa Modelo Software - atendimento@modelo.example ", FontArial8, Brushes.Black, x_start, y_fim, New StringFormat)

        contador += CInt(Fontcab.GetHeight(e.Graphics))
        contador += 1
        e.Graphics.DrawString("Pg : " & paginaAtual, FontArial8, Brushes.Black, x_fim - 50, y_fim, New StringFormat)
        paginaAtual += 1
        e.HasMorePages = False
    End Sub

End Class
