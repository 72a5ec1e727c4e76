' Prints three reports with System.Drawing.Printing: a one-page payment receipt for the selected
' row of dgvCtaPagas, a list of open accounts from dgvContasR, and a payment history of every
' dgvCtaPagas row with a summed total. The two buttons each assign a new PrintDocument to a
' WithEvents field, which attaches the PrintPage and BeginPrint handlers declared with Handles,
' and then print it at once. The list reports span pages through form-level fields: the row index
' wdados (and, for the history, Total) survives between PrintPage calls. A full page sets
' HasMorePages and returns, and the next call carries on from the same row. Every page repeats the
' company header from Login and the customer from dgv's current row.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a single page from dgvCtaPagas.CurrentRow, so a row must be selected. Below the
    ''' company header come the customer from dgv.CurrentRow, then one table line (original value,
    ''' payment date, paid value), then a footer with the print time and the logged-in user. It
    ''' never checks Yfim and ends the job after this page.
    ''' </summary>
    Private Sub m_PrintDocument5_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument5.PrintPage
        'RECIBO PAGAMENTO
        Dim cn1, cn2, cnL, cn4, fonte As Font
        Dim myPen As System.Drawing.Pen
        Dim Ypos As Integer = Nothing
        Dim col1 As Single = 0.0
        Dim Yfim As Single = Nothing
        Dim ypos2 As Single = Nothing
        Dim TotIttens As Integer = Nothing
        Dim mdb As DataTable

        Dim margins As Single = 0
        Dim textWidth As Single
        Dim Linha, Linha2 As String

        Ypos = 0
        ' All x positions are offsets from col1. With the default left margin of 100, col1 is 0,
        ' so the three columns start at x = 10, 80 and 120.
        col1 = e.MarginBounds.Left - 100
        ypos2 = e.MarginBounds.Top + 100
        margins = e.MarginBounds.Right
        ' Yfim is the lowest Ypos at which the paged reports below still start a row. With a
        ' margin bottom of 1000 it is 990.
        Yfim = e.MarginBounds.Bottom - 10

        myPen = New Pen(Drawing.Color.Black, 1)

        ' When Login.wLinha4 is "04", every font except cn4 is one point smaller (for example 8
        ' bold becomes 7 bold). All sizes are in points and share the face named by
        ' Login.wFonteTipoPedido.
        If Login.wLinha4 <> "04" Then
            cn1 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            cn4 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            cnL = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            cn2 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            fonte = New Font(Login.wFonteTipoPedido, 8)
        Else
            cn1 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            cn4 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            cnL = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            cn2 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            fonte = New Font(Login.wFonteTipoPedido, 7)
        End If

        Ypos = 180

        Dim criaFormat As StringFormat = New StringFormat
        Dim fmCan As Single
        Linha = " "
        Linha2 = " "
        Dim Texto1, Texto2, wTextoPed As String

        Texto1 = ""
        ' Centres each header line on the whole page, not the margin box: x = half page width
        ' minus half text width. On an 850-wide page, a 200-wide name starts at 425 - 100 = 325.
        ' The header lines use fixed y values 60 to 160 instead of Ypos.
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpreNome, cnL).Width / 2
        e.Graphics.DrawString(Login.wEmpreNome, cnL, Brushes.Black, fmCan, 60, New StringFormat)
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpEnder, fonte).Width / 2
        e.Graphics.DrawString(Login.wEmpEnder, fonte, Brushes.Black, fmCan, 80, New StringFormat)
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, fonte).Width / 2
        e.Graphics.DrawString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, fonte, Brushes.Black, fmCan, 100, New StringFormat)
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpTel & " / " & Login.wEmpCel, fonte).Width / 2
        e.Graphics.DrawString(Login.wEmpTel & " / " & Login.wEmpCel, fonte, Brushes.Black, fmCan, 120, New StringFormat)
        ' Cell 2 of the selected paid account goes under "Venc." at the left and cell 0 goes under
        ' "Nº" in red at col1 + 190, on the same line.
        e.Graphics.DrawString("Venc.: " & dgvCtaPagas.CurrentRow.Cells(2).Value, fonte, Brushes.Black, col1 + 10, 140, New StringFormat)
        e.Graphics.DrawString("Nº: " & dgvCtaPagas.CurrentRow.Cells(0).Value, cn1, Brushes.Red, col1 + 190, 140, New StringFormat)

        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString("Comprovante de Pagamento", cn2).Width / 2
        e.Graphics.DrawString("Comprovante de Pagamento", cn2, Brushes.Black, fmCan, 160, New StringFormat)

        ' Far alignment inside a RectangleF right-aligns the amount columns. A box starting at
        ' col1 + 120 that is 120 wide puts every amount's last character at col1 + 240, so values
        ' of different lengths line up.
        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Far

        Ypos = Ypos + 20
        ' The customer block comes from the other grid, dgv: cell 2 on one line, then cell 0 in
        ' bold 20 units lower.
        e.Graphics.DrawString(dgv.CurrentRow.Cells(2).Value, fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString(dgv.CurrentRow.Cells(0).Value, cn1, Brushes.Black, col1 + 10, Ypos, New StringFormat)

        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 10
        e.Graphics.DrawString("Vl Orig.", cn2, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        e.Graphics.DrawString("Data Pgto", fonte, Brushes.Black, col1 + 80, Ypos, New StringFormat)
        e.Graphics.DrawString("Valor Pago", fonte, Brushes.Black, New RectangleF(col1 + 120, Ypos, 120, fonte.Height), oStringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 20

        ' FormatCurrency with -1 digits and UseDefault for the three flags takes decimals, leading
        ' zero, negative style and grouping from the current regional settings. Cell 3 is the
        ' original value, cell 4 the payment date as stored, and cell 5 the paid amount in bold.
        e.Graphics.DrawString(FormatCurrency(dgvCtaPagas.CurrentRow.Cells(3).Value, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        e.Graphics.DrawString(dgvCtaPagas.CurrentRow.Cells(4).Value, fonte, Brushes.Black, col1 + 80, Ypos, New StringFormat)
        e.Graphics.DrawString(FormatCurrency(dgvCtaPagas.CurrentRow.Cells(5).Value, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), cn1, Brushes.Black, New RectangleF(col1 + 120, Ypos, 120, fonte.Height), oStringFormat)

        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 60
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Date.Now.ToString, fonte).Width / 2
        e.Graphics.DrawString(Date.Now.ToString, fonte, Brushes.Black, fmCan, Ypos, New StringFormat)
        Ypos = Ypos + 20
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString("Impresso : " & Trim(Login.UsernameTextBox.Text), fonte).Width / 2
        e.Graphics.DrawString("Impresso : " & Trim(Login.UsernameTextBox.Text), fonte, Brushes.Black, fmCan, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString("*", fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString("*", fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)

        ' The pen and fonts are created for each page, so each call releases them before
        ' returning.
        myPen.Dispose()
        cn1.Dispose()
        cn2.Dispose()
        cnL.Dispose()
        cn4.Dispose()
        fonte.Dispose()

        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Prints only when dgvCtaPagas has at least one row (RowCount - 1 &gt;= 0 means RowCount &gt;=
    ''' 1). With an empty grid the click does nothing.
    ''' </summary>
    Private Sub btnRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecibo.Click
        'RECIBO PAGAMENTO

        If dgvCtaPagas.RowCount - 1 >= 0 Then
            ' Assigning a new instance to the WithEvents field attaches m_PrintDocument5_PrintPage
            ' through its Handles clause. Each click therefore starts from fresh settings.
            m_PrintDocument5 = New System.Drawing.Printing.PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument5.PrinterSettings.DefaultPageSettings.Landscape = True
            ' Printer names shorter than two characters are ignored, so the job goes to the system
            ' default printer.
            If Login.wNomeImpressoraCupom.Length >= 2 Then
                m_PrintDocument5.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
            End If
            PrintPreviewDialog1.Document = m_PrintDocument5
            PageSetupDialog1.Document = m_PrintDocument5
            PageSetupDialog1.PageSettings.Landscape = False
            ' Print sends the job straight to the printer. The preview and page setup dialogs are
            ' only pointed at the document and are not shown here.
            m_PrintDocument5.Print()
        End If
    End Sub
    ''' <summary>
    ''' Prints the open accounts of the customer in dgv.CurrentRow. It lists dgvContasR from row
    ''' wdados onward and ends with the text of TabPage3 and the usual footer. wdados is a form
    ''' field shared with the history report, so it must hold 0 when a new job begins, or the first
    ''' rows are skipped.
    ''' </summary>
    Private Sub m_PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument2.PrintPage
        Dim cn1, cn2, cnL, cn4, fonte As Font
        Dim myPen As System.Drawing.Pen
        Dim Ypos As Integer = Nothing
        Dim col1 As Single = 0.0
        Dim Yfim As Single = Nothing
        Dim ypos2 As Single = Nothing
        Dim TotIttens As Integer = Nothing
        Dim mdb As DataTable

        Dim margins As Single = 0
        Dim textWidth As Single
        Dim Linha, Linha2 As String

        Ypos = 0
        col1 = e.MarginBounds.Left - 100
        ypos2 = e.MarginBounds.Top + 100
        margins = e.MarginBounds.Right
        Yfim = e.MarginBounds.Bottom - 10

        myPen = New Pen(Drawing.Color.Black, 1)

        If Login.wLinha4 <> "04" Then
            cn1 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            cn4 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            cnL = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            cn2 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            fonte = New Font(Login.wFonteTipoPedido, 8)
        Else
            cn1 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            cn4 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            cnL = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            cn2 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            fonte = New Font(Login.wFonteTipoPedido, 7)
        End If
        ' Ypos starts lower here than on the receipt because the header has only three lines. Ypos
        ' goes 120 → 140 (customer) → 160 (code) → 180 (rule) → 190 (column titles) → 210 (rule) →
        ' 230, the first data row.
        Ypos = 120
        Dim criaFormat As StringFormat = New StringFormat
        Dim fmCan As Single
        Dim Texto1, Texto2, wTextoPed As String
        Linha = " "
        Linha2 = " "
        Texto1 = ""
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpreNome, cnL).Width / 2
        e.Graphics.DrawString(Login.wEmpreNome, cnL, Brushes.Black, fmCan, 60, New StringFormat)
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpEnder, fonte).Width / 2
        e.Graphics.DrawString(Login.wEmpEnder, fonte, Brushes.Black, fmCan, 80, New StringFormat)
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString("Relação de Contas em Aberto", cn2).Width / 2
        e.Graphics.DrawString("Relação de Contas em Aberto", cn2, Brushes.Black, fmCan, 100, New StringFormat)

        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Far

        Ypos = Ypos + 20
        e.Graphics.DrawString(dgv.CurrentRow.Cells(2).Value, fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString(dgv.CurrentRow.Cells(0).Value, cn1, Brushes.Black, col1 + 10, Ypos, New StringFormat)

        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 10
        e.Graphics.DrawString("Pedido", cn2, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        e.Graphics.DrawString("Data", fonte, Brushes.Black, col1 + 80, Ypos, New StringFormat)
        e.Graphics.DrawString("Valor", fonte, Brushes.Black, New RectangleF(col1 + 120, Ypos, 120, fonte.Height), oStringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 20
        ' Each row is 20 units tall and is drawn only while Ypos ≤ Yfim. With Yfim 990, rows go at
        ' 230, 250 … 990, which is 39 rows. The 40th row starts the next page, which redraws the
        ' header and customer first.
        While wdados <= dgvContasR.RowCount - 1
            ' A full page asks for the next one, which goes on from this row.
            If Ypos > Yfim Then
                e.HasMorePages = True
                Return
            End If

            ' Cell 1 fills the "Pedido" column, cell 3 the date column, and cell 4 the
            ' right-aligned bold amount.
            e.Graphics.DrawString(dgvContasR.Rows(wdados).Cells(1).Value, fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
            e.Graphics.DrawString(dgvContasR.Rows(wdados).Cells(3).Value, fonte, Brushes.Black, col1 + 80, Ypos, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(dgvContasR.Rows(wdados).Cells(4).Value, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), cn1, Brushes.Black, New RectangleF(col1 + 120, Ypos, 120, fonte.Height), oStringFormat)

            Ypos = Ypos + 20
            wdados = wdados + 1
        End While


        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 20
        ' The caption of TabPage3 is printed centred in bold between two rules, just after the
        ' last row. This happens only on the page where the loop runs out.
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(TabPage3.Text, cn1).Width / 2
        e.Graphics.DrawString(TabPage3.Text, cn1, Brushes.Black, fmCan, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 60
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Date.Now.ToString, fonte).Width / 2
        e.Graphics.DrawString(Date.Now.ToString, fonte, Brushes.Black, fmCan, Ypos, New StringFormat)
        Ypos = Ypos + 20
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString("Impresso : " & Trim(Login.UsernameTextBox.Text), fonte).Width / 2
        e.Graphics.DrawString("Impresso : " & Trim(Login.UsernameTextBox.Text), fonte, Brushes.Black, fmCan, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString("*", fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString("*", fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)

        myPen.Dispose()
        cn1.Dispose()
        cn2.Dispose()
        cnL.Dispose()
        cn4.Dispose()
        fonte.Dispose()

        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Same flow as btnRecibo_Click, but for the history document. Because a new instance is
    ''' assigned, m_PrintDocument6_BeginPrint runs again for this job and resets the paging state.
    ''' </summary>
    Private Sub btnRelatorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatorio.Click
        'Historico de Contas Pagas

        If dgvCtaPagas.RowCount - 1 >= 0 Then
            m_PrintDocument6 = New System.Drawing.Printing.PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument6.PrinterSettings.DefaultPageSettings.Landscape = True
            If Login.wNomeImpressoraCupom.Length >= 2 Then
                m_PrintDocument6.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
            End If
            PrintPreviewDialog1.Document = m_PrintDocument6
            PageSetupDialog1.Document = m_PrintDocument6
            PageSetupDialog1.PageSettings.Landscape = False
            m_PrintDocument6.Print()
        End If
    End Sub
    ''' <summary>
    ''' BeginPrint fires once per job before the first PrintPage. Zeroing wdados and Total here
    ''' makes the history start at the first grid row with an empty sum, even after an earlier job
    ''' left them at other values.
    ''' </summary>
    Private Sub m_PrintDocument6_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument6.BeginPrint
        wdados = 0
        Total = 0
    End Sub
    ''' <summary>
    ''' Prints every row of dgvCtaPagas, over as many pages as needed. The summary line (row count
    ''' and summed paid value), the footer and the logo appear only on the page where the last row
    ''' fits, because earlier pages return from inside the loop.
    ''' </summary>
    Private Sub m_PrintDocument6_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument6.PrintPage
        'Historico de Contas Pagas
        Dim cn1, cn2, cnL, cn4, fonte As Font
        Dim myPen As System.Drawing.Pen
        Dim Ypos As Integer = Nothing
        Dim col1 As Single = 0.0
        Dim Yfim As Single = Nothing
        Dim ypos2 As Single = Nothing
        Dim TotIttens As Integer = Nothing
        Dim mdb As DataTable

        Dim margins As Single = 0
        Dim textWidth As Single
        Dim Linha, Linha2 As String

        Ypos = 0
        col1 = e.MarginBounds.Left - 100
        ypos2 = e.MarginBounds.Top + 100
        margins = e.MarginBounds.Right
        Yfim = e.MarginBounds.Bottom - 10

        myPen = New Pen(Drawing.Color.Black, 1)

        If Login.wLinha4 <> "04" Then
            cn1 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            cn4 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            cnL = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            cn2 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            fonte = New Font(Login.wFonteTipoPedido, 8)
        Else
            cn1 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            cn4 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            cnL = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            cn2 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            fonte = New Font(Login.wFonteTipoPedido, 7)
        End If

        Ypos = 120
        Dim criaFormat As StringFormat = New StringFormat
        Dim fmCan As Single
        Dim Texto1, Texto2, wTextoPed As String
        Linha = " "
        Linha2 = " "
        Texto1 = ""
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpreNome, cnL).Width / 2
        e.Graphics.DrawString(Login.wEmpreNome, cnL, Brushes.Black, fmCan, 60, New StringFormat)
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpEnder, fonte).Width / 2
        e.Graphics.DrawString(Login.wEmpEnder, fonte, Brushes.Black, fmCan, 80, New StringFormat)
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString("Histórico de Pagamentos", cn2).Width / 2
        e.Graphics.DrawString("Histórico de Pagamentos", cn2, Brushes.Black, fmCan, 100, New StringFormat)
        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Far

        Ypos = Ypos + 20
        e.Graphics.DrawString(dgv.CurrentRow.Cells(2).Value, fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString(dgv.CurrentRow.Cells(0).Value, cn1, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 10
        e.Graphics.DrawString("Pedido", cn2, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        e.Graphics.DrawString("Data Pgto", fonte, Brushes.Black, col1 + 70, Ypos, New StringFormat)
        e.Graphics.DrawString("Valor", fonte, Brushes.Black, col1 + 160, Ypos, New StringFormat)
        e.Graphics.DrawString("Valor Pgto", fonte, Brushes.Black, New RectangleF(col1 + 180, Ypos, 90, fonte.Height), oStringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 20
        ' wdados and Total run on from the previous page; m_PrintDocument6_BeginPrint starts them at 0.
        While wdados <= dgvCtaPagas.RowCount - 1
            ' A full page asks for the next one, which goes on from this row.
            If Ypos > Yfim Then
                e.HasMorePages = True
                Return
            End If

            ' Four columns: cell 0 at col1 + 10 and cell 4 at col1 + 70 are left-aligned. Cell 3
            ' is right-aligned in a box ending at col1 + 200, and cell 5 in bold ends at col1 +
            ' 280.
            e.Graphics.DrawString(dgvCtaPagas.Rows(wdados).Cells(0).Value, fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
            e.Graphics.DrawString(dgvCtaPagas.Rows(wdados).Cells(4).Value, fonte, Brushes.Black, col1 + 70, Ypos, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(dgvCtaPagas.Rows(wdados).Cells(3).Value, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), fonte, Brushes.Black, New RectangleF(col1 + 110, Ypos, 90, cn2.Height), oStringFormat)
            e.Graphics.DrawString(FormatCurrency(dgvCtaPagas.Rows(wdados).Cells(5).Value, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), cn1, Brushes.Black, New RectangleF(col1 + 190, Ypos, 90, fonte.Height), oStringFormat)

            ' Total adds cell 5 of each printed row and keeps its value across pages. For paid
            ' values of 50 and 30.25 on two pages, the last page shows 80.25.
            Total = Total + dgvCtaPagas.Rows(wdados).Cells(5).Value

            Ypos = Ypos + 20
            wdados = wdados + 1
        End While
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 20

        ' The record count comes from the grid's RowCount, not from wdados. Once the loop has
        ' finished, both equal the number of rows printed. The total is right-aligned to the same
        ' col1 + 280 edge as the paid column.
        e.Graphics.DrawString(dgvCtaPagas.RowCount & " Registro(s) no Total...", cn2, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        e.Graphics.DrawString(FormatCurrency(Total, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), cn1, Brushes.Black, New RectangleF(col1 + 190, Ypos, 90, cn1.Height), oStringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawLine(myPen, 0, Ypos, 400, Ypos)
        Ypos = Ypos + 60
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Date.Now.ToString, fonte).Width / 2
        e.Graphics.DrawString(Date.Now.ToString, fonte, Brushes.Black, fmCan, Ypos, New StringFormat)
        Ypos = Ypos + 20
        fmCan = e.PageBounds.Width / 2 - e.Graphics.MeasureString("Impresso : " & Trim(Login.UsernameTextBox.Text), fonte).Width / 2
        e.Graphics.DrawString("Impresso : " & Trim(Login.UsernameTextBox.Text), fonte, Brushes.Black, fmCan, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString("*", fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)
        Ypos = Ypos + 20
        e.Graphics.DrawString("*", fonte, Brushes.Black, col1 + 10, Ypos, New StringFormat)

        'logo
        Try
            ' logo.jpg is read from the application's startup folder and drawn 100 × 50 at x =
            ' 100, y = 0. Any load or draw error is caught and ignored, so the page still finishes
            ' without a logo. Using disposes the image after drawing.
            Using logo As Image = Image.FromFile(Application.StartupPath & "\logo.jpg")
                e.Graphics.DrawImage(logo, 100, 0, 100, 50)
            End Using
        Catch ex As Exception
        End Try

        myPen.Dispose()
        cn1.Dispose()
        cn2.Dispose()
        cnL.Dispose()
        cn4.Dispose()
        fonte.Dispose()

        ' Reached only after the last row has been drawn, so this ends the job.
        e.HasMorePages = False
    End Sub
End Class
