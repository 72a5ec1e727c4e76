' A form that shows, for the period between dtpIni and dtpFin, one row per product with stock,
' quantities sold and received, cost and price, and the totals of those quantities. It can also
' print the rows or send them by e-mail. CarregaGrid fills dgvMapa from SYREVEL.ClnVendas; the
' load and date-change handlers then total columns 2, 3 and 4 into labels and write a derived
' stock value into column 9. Printing and the e-mail both read that column, so the grid must be
' loaded and recomputed first. The field wDados is a single row cursor shared by all of these
' loops, so each routine resets it before walking the rows.
Imports System.Net.Mail
Imports System.Math
Imports System.IO
Imports System.Drawing.Image

Public Class MapaVendas

    ''' <summary>
    ''' Declared WithEvents so the BeginPrint and PrintPage handlers below attach to it. A new
    ''' document is assigned on every print request.
    ''' </summary>
    Private WithEvents m_PrintDocument As Printing.PrintDocument
    ''' <summary>
    ''' wDados is the current grid row index. It is shared between the totals loops, the
    ''' page-by-page printing and the e-mail export.
    ''' </summary>
    Dim wDados, wEstoque As Integer
    Dim wvVenda As String = 0
    Dim wvCusto As String = 0
    ''' <summary>
    ''' Page number drawn in the footer. It is set back to 1 before every print run and raised after
    ''' each page.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim wLinhas As Integer = 0

    ''' <summary>
    ''' Queries the movement for the selected period and binds the first table of the result to
    ''' dgvMapa, then sets column widths, formats and alignment. It replaces the previous data
    ''' source, so any column 9 values computed earlier are lost and must be recomputed by the
    ''' caller.
    ''' </summary>
    Private Sub CarregaGrid()

        Dim Mnn As New SYREVEL.ClnVendas
        With Mnn
            .Data = dtpIni.Text
            .Data2 = dtpFin.Text
            ' The choice depends on the start date only. For example, a start date 50 days before
            ' now gives TpLan "G", while one 10 days before now gives "M".
            If CDate(dtpIni.Text) < Now.AddDays(-40) Then
                .TpLan = "G"
            Else
                .TpLan = "M"
            End If

            dgvMapa.DataSource = .LstVendas("").Tables(0)
        End With

        dgvMapa.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray

        ' Columns are addressed by name here but by index further down. Both rely on the column
        ' names and order returned by LstVendas.
        dgvMapa.Columns("Barras").Width = 100
        dgvMapa.Columns("Descricao").Width = 210
        dgvMapa.Columns("Estoque").Width = 60
        dgvMapa.Columns("Vendido").Width = 70
        dgvMapa.Columns("Recebido").Width = 70
        ' "C2" shows these values as currency with two decimals, in the culture of the running
        ' machine.
        dgvMapa.Columns("MCusto").DefaultCellStyle.Format = "C2"
        dgvMapa.Columns("MCusto").Width = 70
        dgvMapa.Columns("Venda").DefaultCellStyle.Format = "C2"
        dgvMapa.Columns("Venda").Width = 70

        dgvMapa.Columns("Fam").Width = 60
        dgvMapa.Columns("NCM").Width = 60
        dgvMapa.Columns("Est_Inicio").Width = 70

        ' The alignments use positional indexes 0 to 9, so reordering the query's columns would
        ' shift them onto different data.
        With dgvMapa.Columns(0)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgvMapa.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvMapa.Columns(3)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgvMapa.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgvMapa.Columns(5)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvMapa.Columns(6)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvMapa.Columns(7)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgvMapa.Columns(8)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgvMapa.Columns(9)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With


    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the grid, then runs one pass over every row to build the totals and the column 9
    ''' value. The date handlers below repeat the same steps, so any change to the calculation has
    ''' to be made in all three places.
    ''' </summary>
    Private Sub MapaVendas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaGrid()
        wDados = 0
        wvVenda = 0
        wvCusto = 0

        ' The labels start at 0 so that each row's value is added to a zero starting total.
        lblVendas.Text = 0
        lblEstoque.Text = 0
        lblReceb.Text = 0
        While wDados <= dgvMapa.RowCount - 1
            lblEstoque.Text = lblEstoque.Text + dgvMapa.Rows.Item(wDados).Cells(2).Value
            lblVendas.Text = lblVendas.Text + dgvMapa.Rows.Item(wDados).Cells(3).Value
            lblReceb.Text = lblReceb.Text + dgvMapa.Rows.Item(wDados).Cells(4).Value
            ' Column 9 is set to column 2 plus the difference of column 4 minus column 3. For
            ' example, 10, 3 and 5 give 10 + (5 − 3) = 12. The value is written into the bound
            ' grid cell, and the print and e-mail routines read it from there.
            dgvMapa.Rows.Item(wDados).Cells(9).Value = dgvMapa.Rows.Item(wDados).Cells(2).Value + (dgvMapa.Rows.Item(wDados).Cells(4).Value - dgvMapa.Rows.Item(wDados).Cells(3).Value)
            wDados = wDados + 1
        End While

        ' Only users with an access level above 4 get the period pickers and the e-mail button
        ' enabled by this code.
        If Login.wAcesso > 4 Then
            dtpIni.Enabled = True
            dtpFin.Enabled = True
            btnEmail.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Changing the start date reloads the data for the new period before the totals are rebuilt.
    ''' Because of that reload, column 9 is computed from fresh values and not added on top of the
    ''' previous result.
    ''' </summary>
    Private Sub dtpIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpIni.ValueChanged
        CarregaGrid()
        wDados = 0
        wvVenda = 0
        wvCusto = 0

        lblVendas.Text = 0
        lblEstoque.Text = 0
        lblReceb.Text = 0
        While wDados <= dgvMapa.RowCount - 1
            lblEstoque.Text = lblEstoque.Text + dgvMapa.Rows.Item(wDados).Cells(2).Value
            lblVendas.Text = lblVendas.Text + dgvMapa.Rows.Item(wDados).Cells(3).Value
            lblReceb.Text = lblReceb.Text + dgvMapa.Rows.Item(wDados).Cells(4).Value
            dgvMapa.Rows.Item(wDados).Cells(9).Value = dgvMapa.Rows.Item(wDados).Cells(2).Value + (dgvMapa.Rows.Item(wDados).Cells(4).Value - dgvMapa.Rows.Item(wDados).Cells(3).Value)
            wDados = wDados + 1
        End While
        ' Leaves the shared cursor at the first row for the next routine that walks the grid.
        wDados = 0

    End Sub


    ''' <summary>
    ''' Same reload and recompute as the start-date handler, triggered by the end date.
    ''' </summary>
    Private Sub dtpFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFin.ValueChanged
        CarregaGrid()
        wDados = 0
        wvVenda = 0
        wvCusto = 0
        lblVendas.Text = 0
        lblEstoque.Text = 0
        lblReceb.Text = 0
        While wDados <= dgvMapa.RowCount - 1
            lblEstoque.Text = lblEstoque.Text + dgvMapa.Rows.Item(wDados).Cells(2).Value
            lblVendas.Text = lblVendas.Text + dgvMapa.Rows.Item(wDados).Cells(3).Value
            lblReceb.Text = lblReceb.Text + dgvMapa.Rows.Item(wDados).Cells(4).Value
            dgvMapa.Rows.Item(wDados).Cells(9).Value = dgvMapa.Rows.Item(wDados).Cells(2).Value + (dgvMapa.Rows.Item(wDados).Cells(4).Value - dgvMapa.Rows.Item(wDados).Cells(3).Value)
            wDados = wDados + 1
        End While

    End Sub

    ''' <summary>
    ''' Both branches build an identical portrait PrintDocument; the only difference is whether it
    ''' goes straight to the printer or to the preview dialog.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Dim Resp As String

        paginaAtual = 1
        wDados = 0

        Resp = MessageBox.Show("Emitir Mapa de Estoque", "* Atenção *", MessageBoxButtons.YesNo)


        ' Yes prints straight to the printer, while No opens the preview.
        If Resp = DialogResult.Yes Then
            ' Assigning a new instance to the WithEvents field moves the event handlers onto it,
            ' and this happens before Print or ShowDialog raises any page events.
            m_PrintDocument = New Printing.PrintDocument()
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
            PrintPreviewDialog1.Document = m_PrintDocument
            PageSetupDialog1.Document = m_PrintDocument
            PageSetupDialog1.PageSettings.Landscape = False
            m_PrintDocument.Print()
        Else
            m_PrintDocument = New Printing.PrintDocument()
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
            PrintPreviewDialog1.Document = m_PrintDocument
            PageSetupDialog1.Document = m_PrintDocument
            PageSetupDialog1.PageSettings.Landscape = False
            PrintPreviewDialog1.ShowDialog()
            wDados = 0
        End If

    End Sub

    ''' <summary>
    ''' The preview renders all pages and leaves wDados at the end of the rows. Printing from inside
    ''' the preview raises BeginPrint again, and this reset makes that second run start from the
    ''' first row and page 1.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument.BeginPrint
        paginaAtual = 1
        wDados = 0
    End Sub

    ''' <summary>
    ''' Draws one page. wDados keeps its value between calls, so each page continues from the row
    ''' where the previous page stopped, and HasMorePages asks for another call while rows remain.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim Texto As String = ""
        Dim Texto2 As String = ""
        Dim Texto7 As String = ""
        Dim count As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        ' Rows are placed 100 units below the printable area's top edge, which leaves room for the
        ' header drawn at fixed positions.
        Dim topMargin As Single = e.MarginBounds.Top + 100
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom

        Dim myPen As Pen = New Pen(Color.Black, 1)

        Dim Pagina As Integer = 0
        ' The left margin is fixed at 40 no matter what the page settings say. All horizontal
        ' positions below are offsets from it.
        leftMargin = 40
        Dim Fonte As Font = New Font("Arial", 9, FontStyle.Bold)
        Dim FonteEmp As Font = New Font("Verdana", 15, FontStyle.Bold)
        Dim FonteRazao As Font = New Font("Verdana", 12, FontStyle.Bold)
        Dim FontePq As Font = New Font("Arial", 7)
        Dim Fonte8 As Font = New Font("Verdana", 8)
        Dim wTexto As String = ""
        Dim wTexto2 As String = ""

        Dim Cta As Integer = 0
        Dim z As String = ""
        Dim v As String = ""
        Dim vEstoque As String = ""
        Dim vPrd As String = ""
        Dim vQtd As String = ""
        Dim vVenda As String = ""
        Dim vCusto As String = ""
        Dim vReceb As String = ""
        wTexto = ""
        wTexto2 = ""

        Dim linhas As Integer = 0

        linhas = 2
        Dim Linha As Integer = 0
        Dim format As New StringFormat()
        format.Alignment = System.Drawing.StringAlignment.Far

        ' The company header, the user label and the print time are drawn at fixed coordinates on
        ' every page.
        e.Graphics.DrawString(Login.wEmpreNome, Fonte, Brushes.Black, leftMargin + 270, 25, New StringFormat)

        e.Graphics.DrawString(Login.wEmpreRazao, Fonte8, Brushes.Black, leftMargin + 200, 45, New StringFormat)
        e.Graphics.DrawString(Login.wEmpEnder & " - " & Login.wEmpBairro & " - " & Login.wEmpCEP, Fonte8, Brushes.Black, leftMargin + 170, 65, New StringFormat)

        e.Graphics.DrawString(Pessoal.Label2.Text, Fonte8, Brushes.Green, leftMargin + 560, 115, New StringFormat)
        e.Graphics.DrawString(Date.Now, Fonte8, Brushes.Brown, leftMargin + 560, 135, New StringFormat)
        e.Graphics.DrawString("CNPJ:" & Login.wEmpreCnpj & " – Fone " & Login.wEmpTel, Fonte8, Brushes.Brown, leftMargin + 170, 85, New StringFormat)

        e.Graphics.DrawString("Mapa de Estoque ", Fonte, Brushes.Black, leftMargin + 10, 120, New StringFormat)
        e.Graphics.DrawString("Periodo: " & dtpIni.Text & " - " & dtpFin.Text, Fonte, Brushes.Black, leftMargin + 10, 140, New StringFormat)
        e.Graphics.DrawLine(myPen, leftMargin, 160, rightMargin, 160)
        e.Graphics.DrawString("Barras", Fonte, Brushes.Black, leftMargin + 10, 170, New StringFormat)
        e.Graphics.DrawString("Descricao", Fonte, Brushes.Black, leftMargin + 80, 170, New StringFormat)
        ' chkFiltro selects the last three columns. Unchecked gives Estoque, Venda and Receb
        ' (columns 9, 3 and 4); checked gives Venda, Receb and the cost/price pair (columns 3, 4,
        ' 5 and 6).
        If chkFiltro.Checked = False Then
            e.Graphics.DrawString("Estoque", Fonte, Brushes.Black, leftMargin + 380, 170, New StringFormat)
            e.Graphics.DrawString("Venda", Fonte, Brushes.Black, leftMargin + 470, 170, New StringFormat)
            e.Graphics.DrawString("Receb", Fonte, Brushes.Black, leftMargin + 560, 170, New StringFormat)
        Else
            e.Graphics.DrawString("Venda", Fonte, Brushes.Black, leftMargin + 380, 170, New StringFormat)
            e.Graphics.DrawString("Receb", Fonte, Brushes.Black, leftMargin + 470, 170, New StringFormat)
            e.Graphics.DrawString("Custo/Venda", Fonte, Brushes.Black, leftMargin + 560, 170, New StringFormat)
        End If

        yPos = 90

        ' The line budget is the page height divided by the small font's height, minus 10. For
        ' example, a height of 900 and a font height of 12.5 give 72 − 10 = 62.
        linesPerPage = e.MarginBounds.Height / Fonte8.GetHeight(e.Graphics) - 10


        ' Row slots start at 3 on every page.
        linhas += 1

        ' Each printed row uses two slots (the text and its separator). With a budget of 62, rows
        ' land at slots 3, 5, …, 61, which is 30 rows per page.
        While linhas < linesPerPage AndAlso wDados <= dgvMapa.RowCount - 1

            Cta += 1

            z = dgvMapa.Rows.Item(wDados).Cells(1).Value
            v = dgvMapa.Rows.Item(wDados).Cells(2).Value
            vVenda = dgvMapa.Rows.Item(wDados).Cells(3).Value
            vCusto = dgvMapa.Rows.Item(wDados).Cells(4).Value
            ' The cost and price from columns 5 and 6 are joined as two currency values, such as
            ' "R$ 2,00/R$ 3,50" under a Brazilian culture.
            vReceb = FormatCurrency(dgvMapa.Rows.Item(wDados).Cells(5).Value, 2) & "/" & FormatCurrency(dgvMapa.Rows.Item(wDados).Cells(6).Value, 2)
            vQtd = dgvMapa.Rows.Item(wDados).Cells(0).Value
            vEstoque = dgvMapa.Rows.Item(wDados).Cells(9).Value

            yPos = topMargin + (linhas) * Fonte8.GetHeight(e.Graphics)


            ' Rows where neither column 3 nor column 4 is above zero are skipped without using any
            ' line slots, but the cursor still moves past them.
            If vVenda > 0 = True Or vCusto > 0 = True Then

                e.Graphics.DrawString(vQtd, FontePq, Brushes.Black, leftMargin + 10, yPos, New StringFormat)
                e.Graphics.DrawString(z, FontePq, Brushes.Black, leftMargin + 90, yPos, New StringFormat)
                If chkFiltro.Checked = False Then
                    e.Graphics.DrawString(vEstoque, FontePq, Brushes.Black, leftMargin + 390, yPos, New StringFormat)
                    e.Graphics.DrawString(vVenda, FontePq, Brushes.Black, leftMargin + 480, yPos, New StringFormat)
                    e.Graphics.DrawString(vCusto, FontePq, Brushes.Black, leftMargin + 570, yPos, New StringFormat)
                Else
                    e.Graphics.DrawString(vVenda, FontePq, Brushes.Black, leftMargin + 390, yPos, New StringFormat)
                    e.Graphics.DrawString(vCusto, FontePq, Brushes.Black, leftMargin + 480, yPos, New StringFormat)
                    e.Graphics.DrawString(vReceb, FontePq, Brushes.Black, leftMargin + 570, yPos, New StringFormat)
                End If

                linhas = linhas + 1
                ' The separator is drawn 20 units below the row's text position.
                yPos = yPos + 20
                e.Graphics.DrawLine(myPen, leftMargin, yPos, rightMargin, yPos)
                linhas += 1
            End If

            wDados = wDados + 1
        End While
        ' A closing rule is drawn under the last row printed on the page.
        yPos = yPos + 20
        e.Graphics.DrawLine(myPen, leftMargin, yPos, rightMargin, yPos)
        Linha = Linha + 1

        '**********************************************************************************************************************************
        '* Chamada do Rodape

        yPos = topMargin + (linhas) * Fonte8.GetHeight(e.Graphics)

        yPos = yPos + 20
        linhas += 1
        ' The footer rule, credit text and page number sit on the bottom edge of the printable
        ' area.
        e.Graphics.DrawLine(myPen, leftMargin, bottomMargin, rightMargin, bottomMargin)
        e.Graphics.DrawString("Empresa Modelo Sistemas - www.empresamodelo.example", FontePq, Brushes.Black, leftMargin, bottomMargin, New StringFormat)
        linhas = linhas + CInt(Fonte8.GetHeight(e.Graphics))
        linhas += 1
        e.Graphics.DrawString("Pg : " & paginaAtual, FontePq, Brushes.Black, rightMargin - 50, bottomMargin, New StringFormat)

        paginaAtual += 1

        ' More pages are requested only while the cursor has not passed the last grid row.
        If wDados >= dgvMapa.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        ' The pen and fonts are created anew for every page, so they are released here at the end
        ' of each page.
        myPen.Dispose()
        Fonte.Dispose()
        FonteEmp.Dispose()
        FonteRazao.Dispose()
        FontePq.Dispose()
        Fonte8.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the visible map as an HTML file next to the executable. It then sends a series of
    ''' commands through the file ENT.Txt in the folder held by Login.wLocalACBr, to address, attach
    ''' and send that file.
    ''' </summary>
    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click

        Dim sWriter As StreamWriter
        Dim OurMailMessage As System.Net.Mail.MailMessage
        Dim TextLine As String
        wDados = 0

        If Not dgvMapa.RowCount > 0 Then
            Exit Sub
        End If

        Dim Lista As String = ""
        Dim Mensagem As String = ""
        Dim Lin As String = ""
        Dim Resp As Object

        Mensagem = "Email Destino"
        Lin = "Confirme o email"

        ' The address suggested is Login.wEmailFiscal. Cancelling the box or clearing the text
        ' returns an empty string, which ends the routine before any file is written.
        Resp = InputBox(Mensagem, Lin, Login.wEmailFiscal, 350, 250)

        If Resp = "" Then
            Exit Sub
        End If

        ' The file name is built from the months of both dates and the year of the end date. For
        ' example, March to May gives "3_5_" followed by that year and "-RMp.html". The attachment
        ' command further down rebuilds the same path.
        sWriter = New System.IO.StreamWriter(Application.StartupPath & "\" & Month(dtpIni.Text) & "_" & Month(dtpFin.Text) & "_" & Year(dtpFin.Text) & "-RMp.html")

        '  Emite Relatorio

        OurMailMessage = New System.Net.Mail.MailMessage
        Dim wCont As Integer
        wDados = 0
        wCont = 0
        TextLine = "<head><title> Mapa de Movimentação </title></head>"
        TextLine = TextLine & "<h3> Periodo: " & dtpIni.Text & " a " & dtpFin.Text & " </h3>"
        TextLine = TextLine & "<br>"
        TextLine = TextLine & "<table border=1>"
        ' The header must match the cell layout chosen for the rows below, so both follow the same
        ' chkFiltro test.
        If chkFiltro.Checked = False Then
            TextLine = TextLine & "<tr><td bgcolor=LightSkyBlue> Codigo <td bgcolor=LightSkyBlue> Descricao <td bgcolor=LightGreen> Estoque <td bgcolor=LightGreen> Vendido <td bgcolor=LightGreen> Recebido <td bgcolor=Gold> Fam  <td bgcolor=Gold> NCM </tr>"
        Else
            TextLine = TextLine & "<tr><td bgcolor=LightSkyBlue> Codigo <td bgcolor=LightSkyBlue> Descricao <td bgcolor=LightGreen> Vendido <td bgcolor=LightGreen> Recebido <td bgcolor=LightGreen> Custo/Venda <td bgcolor=Gold> Fam  <td bgcolor=Gold> NCM </tr>"
        End If
        While wDados <= dgvMapa.RowCount - 1
            ' A row goes into the e-mail only when column 3 or column 4 is above zero, as on the
            ' printed map.
            If (dgvMapa.Rows.Item(wDados).Cells(3).Value > 0 Or dgvMapa.Rows.Item(wDados).Cells(4).Value > 0) Then
                If chkFiltro.Checked = False Then
                    ' The Estoque cell takes column 9, so the export relies on the load or date
                    ' handlers having computed it already.
                    TextLine = TextLine & "<tr><td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(0).Value & "<td style='text-align: left;'>" & dgvMapa.Rows.Item(wDados).Cells(1).Value & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(9).Value & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(3).Value & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(4).Value & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(7).Value & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(8).Value & "</tr>"
                Else
                    TextLine = TextLine & "<tr><td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(0).Value & "<td style='text-align: left;'>" & dgvMapa.Rows.Item(wDados).Cells(1).Value & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(3).Value & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(4).Value & "<td style='text-align: center;'>" & FormatCurrency(dgvMapa.Rows.Item(wDados).Cells(5).Value, 2) & "/" & FormatCurrency(dgvMapa.Rows.Item(wDados).Cells(6).Value, 2) & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(7).Value & "<td style='text-align: center;'>" & dgvMapa.Rows.Item(wDados).Cells(8).Value & "</tr>"

                End If
            End If
            wDados = wDados + 1
        End While
        TextLine = TextLine & "</table>"
        TextLine = TextLine & " <br />"
        TextLine = TextLine & " <br />"
        TextLine = TextLine & " <br />"
        ' The footer shows the logged-in user name and Login.wwwtxtEmail.
        TextLine = TextLine & "Enviado por.." & Login.UsernameTextBox.Text & "<br />"
        TextLine = TextLine & "_________________________________________<br />"
        TextLine = TextLine & Login.wwwtxtEmail & "<br />"

        ' The HTML file is fully written and closed before any command refers to it as an
        ' attachment.
        sWriter.Write(TextLine)
        sWriter.Close()

        Princi.ToolStripStatusLabel4.Text = "Arquivo preparado"

        'Preparando Email
        sWriter = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        sWriter.WriteLine("EMAIL.Novo()")
        sWriter.Close()
        Princi.ToolStripStatusLabel4.Text = "Gerando E-Mail"
        Princi.StatusStrip1.Refresh()

        System.Threading.Thread.Sleep(1000)
        System.Threading.Thread.Sleep(1000)

        sWriter = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        ' The address typed in the input box becomes the main recipient, and Login.wwwtxtEmail is
        ' added as the copy below.
        sWriter.WriteLine("EMAIL.AdicionaPara(" & Resp & ",Contabilidade)")
        sWriter.Close()

        System.Threading.Thread.Sleep(1000)

        sWriter = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        sWriter.WriteLine("EMAIL.AdicionaCC(" & Login.wwwtxtEmail & ")")
        sWriter.Close()

        System.Threading.Thread.Sleep(1000)
        sWriter = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        sWriter.WriteLine("EMAIL.Assunto(Mapa de Movimentação)")
        sWriter.Close()

        Princi.ToolStripStatusLabel4.Text = "Anexando Arquivo(s)"
        Princi.StatusStrip1.Refresh()
        System.Threading.Thread.Sleep(1000)

        sWriter = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        'Saida de Produtos
        sWriter.WriteLine("EMAIL.AdicionaAnexo(" & Application.StartupPath & "\" & Month(dtpIni.Text) & "_" & Month(dtpFin.Text) & "_" & Year(dtpFin.Text) & "-RMp.html)")

        sWriter.Close()

        System.Threading.Thread.Sleep(1000)
        sWriter = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        ' The send command is written last, after the recipients, the subject and the attachment.
        sWriter.WriteLine("EMAIL.Enviar()")
        sWriter.Close()


        Princi.ToolStripStatusLabel4.Text = "Mapa de Movimentação"

        ' The confirmation appears as soon as the send command has been written; nothing here
        ' waits for a reply from the file.
        MessageBox.Show("Mensagem Enviada")

    End Sub

    Private Sub btnGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrafico.Click

    End Sub
End Class
