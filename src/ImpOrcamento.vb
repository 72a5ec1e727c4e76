' Turns the order currently loaded on the Pedido form into a printed quote, reading its item grid,
' labels and the company details held on Login. On load the form works out a cash total (lblVal1,
' reduced by the payment-method discount) and a full total (lblVal2), which the outputs print. The
' print button picks one of three outputs: a plain-text receipt written to a file and handed to a
' batch file or a device routine, a narrow graphic receipt drawn by m_PrintDocument4_PrintPage, or
' a paged full-width preview drawn by m_PrintDocument_PrintPage. All item loops share the field
' wdados as their row cursor, so each pass must set it to 0 before it starts, and the paged layout
' depends on it keeping its value between page events.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing
Imports System.Net

Public Class ImpOrcamento
    ''' <summary>
    ''' Because the field is declared WithEvents, assigning a new PrintDocument to it moves the
    ''' PrintPage handler to the new instance, so btnImprimir_Click can create a fresh document on
    ''' each click without wiring events by hand.
    ''' </summary>
    Private WithEvents m_PrintDocument As PrintDocument
    ''' <summary>
    ''' Same WithEvents rewiring for the narrow receipt document handled by
    ''' m_PrintDocument4_PrintPage.
    ''' </summary>
    Private WithEvents m_PrintDocument4 As PrintDocument
    ''' <summary>
    ''' Row cursor into Pedido.dgvItens, shared by the load totals, the text receipt and both page
    ''' handlers; m_PrintDocument_PrintPage relies on it surviving between pages to resume at the
    ''' row where the previous page stopped.
    ''' </summary>
    Dim wdados As Integer = 0
    Dim L As Integer = 0
    ''' <summary>
    ''' Discount percentage read on load from the payment-form lookup; kept as text and converted
    ''' with CDbl wherever it is applied, and left at "0" when the lookup returns no row.
    ''' </summary>
    Dim wDesconto As String = 0
    Dim paginaAtual As Integer = 1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub ImpOrcamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Label2 first shows the order total from Pedido but is replaced at the end of this method
        ' by the sum computed from the grid.
        Label2.Text = Pedido.Label16.Text
        lblVal1.Text = 0
        lblVal2.Text = 0

        Dim dr As SqlDataReader
        Dim fp As New ClnFormaPgt
        ' Looks up payment form "1"; only the first returned row's desconto column is used.
        dr = fp.PesqForma("1")

        If dr.Read Then
            wDesconto = dr("desconto")
        Else
            wDesconto = 0
        End If
        ' The reader is closed on both branches, since at most one row is read from it.
        dr.Close()

        ' Cash total is the order total less wDesconto percent: a total of 200 with desconto 5
        ' gives 200 - 200 × 0.05 = 190. The appended line break stays in the label text and is
        ' carried into every receipt line that prints it.
        lblVal1.Text = FormatCurrency(CDbl(Pedido.Label16.Text) - (CDbl(Pedido.Label16.Text) * (CDbl(wDesconto) / 100)), 2) & vbNewLine
        ' Full order total without discount, used as the card total and as the plain total.
        lblVal2.Text = FormatCurrency(CDbl(Pedido.Label16.Text), 2) & vbNewLine

        Dim SomaQtd As String = 0
        Dim SomaTotal As String = 0
        wdados = 0
        ' Walks every grid row; with an empty grid RowCount - 1 is -1, so the loop body never runs
        ' and both sums stay at 0.
        Do While wdados <= (Pedido.dgvItens.RowCount - 1)
            SomaQtd += Pedido.dgvItens.Rows(wdados).Cells(6).Value
            ' Each row adds column 3 times column 4 to the sum that ends up in Label2.
            SomaTotal += Pedido.dgvItens.Rows(wdados).Cells(3).Value * Pedido.dgvItens.Rows(wdados).Cells(4).Value
            wdados = wdados + 1
        Loop

        SomaQtd = CDbl(SomaQtd) + CDbl(Pedido.Label10.Text)

        ' Overwrites the Label16 text copied at the start with the grid-derived sum.
        Label2.Text = FormatCurrency(SomaTotal, 2)
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' Reset the shared cursor before choosing an output, so whichever path runs starts at the
        ' first grid row; both page handlers read wdados directly.
        wdados = 0
        L = 0
        paginaAtual = 1
        ' The paged document is prepared here and recreated again below before the preview when
        ' the prompt is not answered Yes.
        m_PrintDocument = New PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.Document = m_PrintDocument
        PageSetupDialog1.Document = m_PrintDocument
        PageSetupDialog1.PageSettings.Landscape = False

        ' The prompt shows the order number in its text and the customer name as its caption; the
        ' result is turned into a number and compared with vbYes, and any other answer falls
        ' through to the preview at the end of the method.
        Dim resposta As Integer = (CStr(MessageBox.Show("Deseja Imprimir o Orçamento? " & Pedido.txtPedido.Text, Pedido.txtNome.Text, MessageBoxButtons.YesNo)))
        If resposta = vbYes Then
            ' A wTipoPedido of "P" selects the narrow graphic receipt; any other value builds the
            ' plain-text receipt.
            If Login.wTipoPedido <> "P" Then
                Dim SaveFileDialog1 As New SaveFileDialog
                Dim TextBuf4 As String = ""
                ' The file in the folder held by Login.wLocalImp is created or overwritten before
                ' any text is built, and stays open until the whole buffer has been written.
                Dim objWriter As New System.IO.StreamWriter(Login.wLocalImp + "\Texto.txt")

                ' Header block: company name, address and phone numbers, then the customer name
                ' and phone, then the quote number with the current date and time.
                TextBuf4 += Login.wEmpreNome + vbCrLf
                TextBuf4 += Login.wEmpEnder + vbCrLf
                TextBuf4 += "   " + Login.wEmpTel + " / " + Login.wEmpCel + vbCrLf
                TextBuf4 += "------------------------------------------" + vbCrLf
                TextBuf4 += "          < < CUPOM NAO FISCAL > >        " + vbCrLf
                TextBuf4 += "------------------------------------------" + vbCrLf
                TextBuf4 += Pedido.txtNome.Text + "   " + Pedido.mskTelefone.Text + vbCrLf
                TextBuf4 += "------------------------------------------" + vbCrLf
                TextBuf4 += "   " + vbCrLf
                TextBuf4 += "             *  * ORCAMENTO * *           " + vbCrLf
                TextBuf4 += "   " + vbCrLf
                ' Date.Now.ToString follows the current culture, so the date format depends on the
                ' machine's regional settings.
                TextBuf4 += " ORCAMENTO: " + Pedido.txtPedido.Text + "     " + Date.Now.ToString + vbCrLf
                TextBuf4 += " Qtd Unid Produto         PUnit     PTotal" + vbCrLf
                TextBuf4 += "------------------------------------------" + vbCrLf

                Dim wTotal As String
                Dim Subtot As String
                Dim wQtd As String
                Dim wCodigo As String
                Dim wProduto As String
                Dim wMed As String
                Dim wTot As String
                Dim Barras As String
                ' First list at full prices; wdados was set to 0 at the top of this method.
                Do While wdados <= (Pedido.dgvItens.RowCount - 1)
                    L = L + 1
                    wCodigo = (Pedido.dgvItens.Rows(wdados).Cells(0).Value)
                    wProduto = (Pedido.dgvItens.Rows(wdados).Cells(1).Value)
                    wQtd = (Pedido.dgvItens.Rows(wdados).Cells(2).Value)
                    wMed = (Pedido.dgvItens.Rows(wdados).Cells(3).Value)
                    ' The printed unit price is column 4 minus column 5.
                    wTot = (Pedido.dgvItens.Rows(wdados).Cells(4).Value - Pedido.dgvItens.Rows(wdados).Cells(5).Value)
                    If Login.wTDescItemCup = "S" Then
                        Subtot = Pedido.dgvItens.Rows(wdados).Cells(5).Value * Pedido.dgvItens.Rows(wdados).Cells(3).Value
                    Else
                        Subtot = (Pedido.dgvItens.Rows(wdados).Cells(5).Value)
                    End If

                    wTotal = (Pedido.dgvItens.Rows(wdados).Cells(6).Value)
                    Barras = (Pedido.dgvItens.Rows(wdados).Cells(7).Value)

                    Dim wProd2 As String

                    wProd2 = wProduto
                    ' Long product names are cut to their first 55 characters; shorter names are
                    ' printed whole on their own line.
                    If wProd2.Length > 55 Then
                        wProd2 = wProd2.Substring(0, 55)
                    End If


                    TextBuf4 += wProd2 + vbCrLf

                    ' Second line of each item: column 3 in the quantity slot, column 2 after it,
                    ' then the net unit price and column 6 as the line total, both as currency
                    ' with two decimals.
                    TextBuf4 += wMed + " " + wQtd + " " + FormatCurrency(CDbl(wTot), 2) + " " + FormatCurrency(CDbl(wTotal), 2) + vbCrLf

                    wdados = wdados + 1
                Loop
                Dim wTot2 As String
                wTot2 = Pedido.lblTotalNota.Text

                TextBuf4 += "------------------------------------------" + vbCrLf


                ' With chkNCalc unchecked the receipt shows the card total, repeats the whole list
                ' with each price reduced by wDesconto and ends with the cash total; when checked
                ' it shows only freight and the plain total.
                If chkNCalc.Checked = False Then
                    TextBuf4 += " " + vbCrLf
                    ' lblVal2 already ends in a line break, so together with vbCrLf this leaves an
                    ' empty line after the amount.
                    TextBuf4 += " Total CARTAO....." + lblVal2.Text + vbCrLf
                    TextBuf4 += " " + vbCrLf
                    TextBuf4 += "." + vbCrLf
                    TextBuf4 += "." + vbCrLf
                    TextBuf4 += "." + vbCrLf
                    TextBuf4 += "." + vbCrLf
                    TextBuf4 += "------------------------------------------" + vbCrLf
                    TextBuf4 += " " + vbCrLf
                    TextBuf4 += " " + vbCrLf
                    TextBuf4 += "------------------------------------------" + vbCrLf
                    TextBuf4 += " Qtd Unid Produto         PUnit     PTotal" + vbCrLf
                    TextBuf4 += "------------------------------------------" + vbCrLf
                    ' Rewind the cursor, since the first list left it past the last row.
                    wdados = 0

                    Do While wdados <= (Pedido.dgvItens.RowCount - 1)
                        L = L + 1
                        wCodigo = (Pedido.dgvItens.Rows(wdados).Cells(0).Value)
                        wProduto = (Pedido.dgvItens.Rows(wdados).Cells(1).Value)
                        wQtd = (Pedido.dgvItens.Rows(wdados).Cells(2).Value)
                        wMed = (Pedido.dgvItens.Rows(wdados).Cells(3).Value)
                        wTot = (Pedido.dgvItens.Rows(wdados).Cells(4).Value - Pedido.dgvItens.Rows(wdados).Cells(5).Value)
                        If Login.wTDescItemCup = "S" Then
                            Subtot = Pedido.dgvItens.Rows(wdados).Cells(5).Value * Pedido.dgvItens.Rows(wdados).Cells(3).Value
                        Else
                            Subtot = (Pedido.dgvItens.Rows(wdados).Cells(5).Value)
                        End If

                        wTotal = (Pedido.dgvItens.Rows(wdados).Cells(6).Value)
                        Barras = (Pedido.dgvItens.Rows(wdados).Cells(7).Value)

                        Dim wProd3 As String

                        wProd3 = wProduto
                        If wProd3.Length > 55 Then
                            wProd3 = wProd3.Substring(0, 55)
                        End If


                        TextBuf4 += wProd3 + vbCrLf

                        ' The discount is applied to each printed value: a net unit price of 10
                        ' with wDesconto 5 prints 10 - 10 × 0.05 = 9.50, and column 6 is reduced
                        ' the same way.
                        TextBuf4 += wMed + " " + wQtd + " " + FormatCurrency(CDbl(wTot - ((wTot * (CDbl(wDesconto) / 100)))), 2) + " " + FormatCurrency(CDbl(wTotal - ((wTotal * (CDbl(wDesconto) / 100)))), 2) + vbCrLf

                        wdados = wdados + 1
                    Loop
                    wTot2 = Pedido.lblTotalNota.Text

                    TextBuf4 += "------------------------------------------" + vbCrLf
                    ' The label text is compared numerically, so freight is printed only when it
                    ' converts to a value above zero.
                    If Pedido.lblFrete.Text > 0 Then
                        TextBuf4 += " " + vbCrLf
                        TextBuf4 += "Frete.. " + FormatCurrency(CDbl(Pedido.lblFrete.Text), 2) + vbCrLf
                    End If

                    TextBuf4 += " " + vbCrLf
                    ' lblVal1 holds the discounted total computed on load.
                    TextBuf4 += " Total a Vista........" + lblVal1.Text + vbCrLf
                Else
                    If Pedido.lblFrete.Text > 0 Then
                        TextBuf4 += " " + vbCrLf
                        TextBuf4 += "Frete.. " + FormatCurrency(CDbl(Pedido.lblFrete.Text), 2) + vbCrLf
                    End If

                    TextBuf4 += " " + vbCrLf
                    TextBuf4 += " Total......." + lblVal2.Text + vbCrLf

                End If
                TextBuf4 += " " + vbCrLf

                ' Footer: validity note, thanks banner, the logged-in user name and this machine's
                ' name from Dns.GetHostName, followed by blank lines.
                TextBuf4 += " Validade 3 dias ou enquanto durar Estoque" + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += "******************************************" + vbCrLf
                TextBuf4 += "*      OBRIGADO PELA PREFERENCIA         *" + vbCrLf
                TextBuf4 += "*            VOLTE SEMPRE                *" + vbCrLf
                TextBuf4 += "******************************************" + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += "Atendido por : " + Login.UsernameTextBox.Text + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += " Terminal.." + Dns.GetHostName + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += " " + vbCrLf
                TextBuf4 += " " + vbCrLf

                ' Printer model 7 gets a two-character control sequence appended; every other
                ' model gets a closing dashed line. Val turns non-numeric text into 0, which falls
                ' into Case Else.
                Select Case Val(Login.wModeloImpressora)
                    Case 7
                        TextBuf4 += Chr(27) + Chr(105) + vbCrLf
                    Case Else
                        TextBuf4 += "------------------------------------------" + vbCrLf
                End Select


                ' Swaps the listed accented capitals and lowercase letters for plain letters once
                ' the whole buffer is built; accented characters not in this list pass through
                ' unchanged.
                TextBuf4 = Replace(TextBuf4, "Ç", "C")
                TextBuf4 = Replace(TextBuf4, "Á", "A")
                TextBuf4 = Replace(TextBuf4, "Ã", "A")
                TextBuf4 = Replace(TextBuf4, "Õ", "O")
                TextBuf4 = Replace(TextBuf4, "É", "E")
                TextBuf4 = Replace(TextBuf4, "Í", "I")
                TextBuf4 = Replace(TextBuf4, "ç", "c")
                TextBuf4 = Replace(TextBuf4, "á", "a")
                TextBuf4 = Replace(TextBuf4, "ã", "a")
                TextBuf4 = Replace(TextBuf4, "õ", "o")
                TextBuf4 = Replace(TextBuf4, "é", "e")
                TextBuf4 = Replace(TextBuf4, "í", "i")
                ' The final buffer is written and the file closed before any printing starts, so
                ' the file is complete when the next step runs.
                objWriter.Write(TextBuf4)
                objWriter.Close()

                ' Model "5" sends the same converted text straight to
                ' Declaracao_Func_SAT.SI300_iImprimirTexto instead of launching the batch file;
                ' the file is written in both cases.
                If Login.wModeloImpressora = "5" Then
                    Dim ImpDevice As Integer
                    ImpDevice = Declaracao_Func_SAT.SI300_iImprimirTexto(TextBuf4, 0)
                Else
                    ' Runs impre.bat minimized without waiting for it to finish, so this method
                    ' returns while the batch file may still be running.
                    Shell("impre.bat", AppWinStyle.MinimizedFocus, False, -1)
                End If

                ' Returning here skips the full-page preview at the end of the method.
                Return
            Else

                ' Narrow receipt path: a fresh document whose PrintPage event is handled by
                ' m_PrintDocument4_PrintPage.
                m_PrintDocument4 = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument4.PrinterSettings.DefaultPageSettings.Landscape = True
                ' The configured receipt printer name is applied only when it has at least two
                ' characters; otherwise the document keeps the system default printer.
                If Login.wNomeImpressoraCupom.Length >= 2 Then
                    m_PrintDocument4.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
                End If

                PrintPreviewDialog1.Document = m_PrintDocument4
                PageSetupDialog1.Document = m_PrintDocument4
                PageSetupDialog1.PageSettings.Landscape = False
                ' Prints directly with no preview unless wwwSTFin is "N", in which case nothing is
                ' printed and the method returns.
                If Not Login.wwwSTFin = "N" Then
                    m_PrintDocument4.Print()
                End If
                Return
            End If
        End If
        ' Reached only when the prompt was not answered Yes: recreates the paged document and
        ' shows it in the preview dialog, which drives m_PrintDocument_PrintPage; wdados is still
        ' 0 from the start of the method.
        m_PrintDocument = New PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.Document = m_PrintDocument
        PageSetupDialog1.Document = m_PrintDocument
        PageSetupDialog1.PageSettings.Landscape = False
        PrintPreviewDialog1.ShowDialog()


    End Sub

    ''' <summary>
    ''' Draws one page per call. The row loop stops at the end of the grid or when iCount reaches
    ''' LineCount, whichever comes first; another page is requested while rows remain.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim LineCount As Single = 0
        Dim NextTop As Single = 0
        Dim iCount As Integer = 0
        ' Row positions derive from the margin bounds, while the header below is drawn at fixed y
        ' coordinates from 30 to 250 that ignore the top margin.
        Dim LeftMargin As Single = e.MarginBounds.Left
        Dim TopMargin As Single = e.MarginBounds.Top + 100
        Dim RightMargin As Single = e.MarginBounds.Right
        Dim BottomMargin As Single = e.MarginBounds.Bottom - 10

        Dim DesignPen As New Pen(Color.Black, 1.0F)
        Dim wFont, wFont1, wFont2, wFont3, wFont4 As Font
        ' A wLinha4 of "04" switches wFont4, wFont3 and wFont2 from 8 to 7 points; wFont and
        ' wFont1 are the same in both branches.
        If Login.wLinha4 <> "04" Then
            wFont = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            wFont1 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            wFont4 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            wFont3 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            wFont2 = New Font(Login.wFonteTipoPedido, 8)
        Else
            wFont = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            wFont1 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            wFont4 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            wFont3 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            wFont2 = New Font(Login.wFonteTipoPedido, 7)
        End If
        Dim qtd As Integer
        qtd = 0
        ' The header is redrawn on every page: company, date, address, quote title, then customer
        ' details between ruled lines.
        e.Graphics.DrawString(Login.wEmpreNome, wFont4, Brushes.Black, LeftMargin + 150, 30, New StringFormat)
        e.Graphics.DrawString(Pedido.DtpData.Text, wFont2, Brushes.Black, LeftMargin + 20, 80, New StringFormat)
        e.Graphics.DrawString(Login.wEmpEnder, wFont2, Brushes.Black, LeftMargin + 150, 60, New StringFormat)
        e.Graphics.DrawString("São Paulo - SP", wFont2, Brushes.Black, LeftMargin + 150, 80, New StringFormat)
        ' The title combines the payment condition text from cmbCond_ped with the order number.
        e.Graphics.DrawString("Orçamento de " + Pedido.cmbCond_ped.Text + ": " + Pedido.txtPedido.Text, wFont4, Brushes.Black, LeftMargin + 190, 110, New StringFormat)
        e.Graphics.DrawLine(DesignPen, LeftMargin, 110, RightMargin, 110)
        e.Graphics.DrawLine(DesignPen, LeftMargin, 130, RightMargin, 130)
        e.Graphics.DrawString("Cliente: " + Pedido.txtNome.Text, wFont2, Brushes.Black, LeftMargin + 10, 140, New StringFormat)
        e.Graphics.DrawString("Telefone: " + Pedido.mskTelefone.Text, wFont2, Brushes.Black, LeftMargin + 400, 140, New StringFormat)
        e.Graphics.DrawString("Endereço: " + Pedido.txtEndereco.Text, wFont2, Brushes.Black, LeftMargin + 10, 160, New StringFormat)
        e.Graphics.DrawString("Bairro: " + Pedido.txtBairro.Text, wFont2, Brushes.Black, LeftMargin + 350, 160, New StringFormat)
        e.Graphics.DrawString("Cidade: " + Pedido.txtCidade.Text, wFont2, Brushes.Black, LeftMargin + 10, 180, New StringFormat)
        e.Graphics.DrawString("CEP: " + Pedido.mskCEP.Text, wFont2, Brushes.Black, LeftMargin + 350, 180, New StringFormat)
        e.Graphics.DrawString("Observação: " + Pedido.txtObs.Text, wFont2, Brushes.Black, LeftMargin + 10, 200, New StringFormat)
        e.Graphics.DrawLine(DesignPen, LeftMargin, 230, RightMargin, 230)
        e.Graphics.DrawLine(DesignPen, LeftMargin, 250, RightMargin, 250)
        ' Lines available per page: margin height divided by the wFont2 line height, minus 9. A
        ' margin height of 1000 with a line height of 12.5 gives 80 - 9 = 71, and since rows start
        ' at iCount 4 the page holds slots 4 through 70.
        LineCount = e.MarginBounds.Height / wFont2.GetHeight(e.Graphics) - 9
        e.Graphics.DrawString("Qtd.", wFont3, Brushes.Black, LeftMargin, 230, New StringFormat)
        e.Graphics.DrawString("Codigo", wFont3, Brushes.Black, LeftMargin + 50, 230, New StringFormat)
        e.Graphics.DrawString("Descrição", wFont3, Brushes.Black, LeftMargin + 100, 230, New StringFormat)
        e.Graphics.DrawString("Unid.", wFont3, Brushes.Black, LeftMargin + 440, 230, New StringFormat)
        e.Graphics.DrawString("Vl. Unit.", wFont3, Brushes.Black, LeftMargin + 490, 230, New StringFormat)
        e.Graphics.DrawString("Vl. Tot.", wFont3, Brushes.Black, LeftMargin + 570, 230, New StringFormat)
        NextTop = 410
        Dim wTotal As String
        Dim wQtd As String
        Dim wCodigo As String
        Dim wProduto As String
        Dim wMed As String
        Dim wVUnit As String
        Dim wTot As String
        Dim Barras As String

        ' Starting at 4 places the first row four lines below TopMargin; with a top margin of 100
        ' (TopMargin 200) and a line height of 13 the first row lands at 252, just under the rule
        ' drawn at 250.
        iCount = 4
        ' wdados is not reset here, so each page continues from the row where the previous page
        ' stopped.
        Do While iCount < LineCount AndAlso wdados <= (Pedido.dgvItens.RowCount - 1)
            L = L + 1
            wCodigo = (Pedido.dgvItens.Rows(wdados).Cells(0).Value)
            wProduto = (Pedido.dgvItens.Rows(wdados).Cells(1).Value)
            wQtd = (Pedido.dgvItens.Rows(wdados).Cells(2).Value)
            wMed = (Pedido.dgvItens.Rows(wdados).Cells(3).Value)
            wVUnit = (Pedido.dgvItens.Rows(wdados).Cells(4).Value)
            wTot = (Pedido.dgvItens.Rows(wdados).Cells(5).Value)
            wTotal = (Pedido.dgvItens.Rows(wdados).Cells(6).Value)
            ' The extra line text comes from column 9; values longer than two characters are drawn
            ' in blue on a line of their own.
            Barras = (Pedido.dgvItens.Rows(wdados).Cells(9).Value)
            Dim wProd As String

            wProd = wProduto
            ' Names are cut to their first 35 characters in this layout.
            If wProd.Length > 35 Then
                wProd = wProd.Substring(0, 35)
            End If


            NextTop = TopMargin + (iCount * wFont2.GetHeight(e.Graphics))

            ' Column 3 is drawn under the Qtd. heading and column 2 under the Unid. heading.
            e.Graphics.DrawString(wMed, wFont3, Brushes.Black, LeftMargin, NextTop, New StringFormat)
            e.Graphics.DrawString(wCodigo, wFont3, Brushes.Black, LeftMargin + 50, NextTop, New StringFormat)
            e.Graphics.DrawString(wProd, wFont3, Brushes.Black, LeftMargin + 100, NextTop, New StringFormat)
            e.Graphics.DrawString(wQtd, wFont3, Brushes.Black, LeftMargin + 440, NextTop, New StringFormat)
            e.Graphics.DrawString(wVUnit, wFont3, Brushes.Black, LeftMargin + 490, NextTop, New StringFormat)
            ' Passing -1 as the digit count makes FormatCurrency use the regional setting for
            ' decimal places.
            e.Graphics.DrawString(FormatCurrency(CDbl(wTotal), -1), wFont3, Brushes.Black, LeftMargin + 570, NextTop, New StringFormat)
            ' A row with an extra line uses two slots, so pages with many such rows hold fewer
            ' items; the loop test runs only before each row, so the extra line of the last row
            ' may land on slot LineCount.
            If Barras.Length > 2 Then
                iCount += 1
                NextTop = TopMargin + (iCount * wFont2.GetHeight(e.Graphics))
                e.Graphics.DrawString(Barras, wFont3, Brushes.Blue, LeftMargin, NextTop, New StringFormat)
            End If
            iCount += 1
            wdados = wdados + 1
        Loop
        ' Another page is requested only when at least one row was drawn and rows remain; if not
        ' even one row fits (iCount still 4), the totals are drawn instead of asking for empty
        ' pages without end. The pen and fonts are released on this early exit too.
        If iCount > 4 AndAlso wdados <= (Pedido.dgvItens.RowCount - 1) Then
            e.HasMorePages = True
            DesignPen.Dispose()
            wFont.Dispose()
            wFont1.Dispose()
            wFont2.Dispose()
            wFont3.Dispose()
            wFont4.Dispose()
            Return
        End If
        ' The totals block starts after a gap: TOTAL sits four wFont3 lines below the last row,
        ' and the Label4/lblVal1 and Label5/lblVal2 pairs follow two lines apart each.
        iCount += 2

        NextTop = TopMargin + (iCount * wFont3.GetHeight(e.Graphics))

        iCount += 2
        NextTop = TopMargin + (iCount * wFont3.GetHeight(e.Graphics))
        e.Graphics.DrawString("TOTAL...", wFont2, Brushes.Black, LeftMargin + 490, NextTop, New StringFormat)
        e.Graphics.DrawString(Pedido.lblTotalNota.Text, wFont, Brushes.Black, LeftMargin + 550, NextTop, New StringFormat)

        iCount += 2
        NextTop = TopMargin + (iCount * wFont3.GetHeight(e.Graphics))
        e.Graphics.DrawString(Label4.Text, wFont2, Brushes.Black, LeftMargin + 490, NextTop, New StringFormat)
        e.Graphics.DrawString(lblVal1.Text, wFont, Brushes.Black, LeftMargin + 550, NextTop, New StringFormat)
        iCount += 2
        NextTop = TopMargin + (iCount * wFont3.GetHeight(e.Graphics))
        e.Graphics.DrawString(Label5.Text, wFont2, Brushes.Black, LeftMargin + 490, NextTop, New StringFormat)
        e.Graphics.DrawString(lblVal2.Text, wFont, Brushes.Black, LeftMargin + 550, NextTop, New StringFormat)
        ' Rewinding here lets the same document be rendered again from row 0, as happens when the
        ' preview dialog prints what it displayed.
        wdados = 0
        L = 0


        LineCount = e.MarginBounds.Height / wFont2.GetHeight(e.Graphics) - 9
        NextTop = TopMargin + (iCount * wFont2.GetHeight(e.Graphics))
        ' Horizontal rule between x 100 and 300 at the current row position.
        e.Graphics.DrawLine(DesignPen, 100, NextTop, 300, NextTop)
        NextTop = TopMargin + (iCount * wFont2.GetHeight(e.Graphics))
        e.Graphics.DrawLine(DesignPen, 100, NextTop, 100, NextTop)

        e.Graphics.DrawLine(DesignPen, 300, NextTop, 300, NextTop)
        e.Graphics.DrawLine(DesignPen, 100, NextTop, 300, NextTop)

        iCount += 2
        NextTop = TopMargin + (iCount * wFont3.GetHeight(e.Graphics))
        ' The footer text sits 20 units above the bottom of the margin bounds (BottomMargin
        ' already subtracts 10), whatever the number of rows drawn.
        e.Graphics.DrawString("Modelo Tecnologia Ltda", wFont3, Brushes.Black, LeftMargin, BottomMargin - 10, New StringFormat)

        iCount += CInt(wFont2.GetHeight(e.Graphics))
        iCount += 1
        ' Last page reached: no further pages, then the pen and fonts created for this page are
        ' released.
        e.HasMorePages = False
        DesignPen.Dispose()
        wFont.Dispose()
        wFont1.Dispose()
        wFont2.Dispose()
        wFont3.Dispose()
        wFont4.Dispose()

    End Sub


    Private Sub m_PrintDocument4_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument4.PrintPage
        Dim LineCount As Single = 0
        Dim NextTop As Single = 0
        Dim iCount As Integer = 0
        ' Starts 100 units left of the margin; the rules in this layout are drawn at fixed x
        ' positions from 0 to 400.
        Dim LeftMargin As Single = e.MarginBounds.Left - 100
        Dim TopMargin As Single = e.MarginBounds.Top + 100
        Dim RightMargin As Single = e.MarginBounds.Right
        Dim BottomMargin As Single = e.MarginBounds.Bottom - 10

        Dim DesignPen As New Pen(Color.Black, 1.0F)
        Dim wFont, wFont1, wFont2, wFont3, wFont4 As Font
        ' Same font choice as the paged layout, except that wFont is 9 points bold in the branch
        ' not selected by "04".
        If Login.wLinha4 <> "04" Then
            wFont = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            wFont1 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            wFont4 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            wFont3 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            wFont2 = New Font(Login.wFonteTipoPedido, 8)
        Else
            wFont = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            wFont1 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            wFont4 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            wFont3 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            wFont2 = New Font(Login.wFonteTipoPedido, 7)
        End If
        Dim qtd As Integer
        ' qtd is the running y position; it starts at 210, below the centred header, and grows by
        ' 15 or 20 after each drawn line with no check against the page bottom, so the whole
        ' receipt is drawn as one page.
        qtd = 210
        Dim wNumFili As String = " "
        Dim wDescFili As String = " "
        Dim wData As String
        Dim Barras As String

        wData = " "

        ' Centring: x is half the page width minus half the measured text width; a page 400 wide
        ' and a text 180 wide give 200 - 90 = 110.
        Dim pageCenter = e.PageBounds.Width / 2
        ' Measure the string
        Dim textSize = e.Graphics.MeasureString(Login.wEmpreNome, wFont4)
        ' Find the left start of the string
        Dim xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString(Login.wEmpreNome, wFont4, Brushes.Black, xPos, 60, New StringFormat)

        pageCenter = e.PageBounds.Width / 2
        ' Measure the string
        textSize = e.Graphics.MeasureString(Login.wEmpEnder, wFont2)
        ' Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString(Login.wEmpEnder, wFont2, Brushes.Black, xPos, 80, New StringFormat)

        pageCenter = e.PageBounds.Width / 2
        textSize = e.Graphics.MeasureString("CNPJ: " + (Login.wEmpreCnpj) + " / IE: " + Login.wEmpreIE, wFont2)
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString("CNPJ: " + Login.wEmpreCnpj + " / IE: " + Login.wEmpreIE, wFont2, Brushes.Black, xPos, 100, New StringFormat)

        pageCenter = e.PageBounds.Width / 2
        'Measure the string
        textSize = e.Graphics.MeasureString(Login.wEmpTel + " / " + Login.wEmpCel, wFont2)
        'Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString(Login.wEmpTel + " / " + Login.wEmpCel, wFont2, Brushes.Black, xPos, 120, New StringFormat)

        e.Graphics.DrawString(Pedido.DtpData.Text, wFont2, Brushes.Black, LeftMargin + 10, 140, New StringFormat)
        ' The order number is drawn in red beside the date.
        e.Graphics.DrawString("Nº: " + Pedido.txtPedido.Text, wFont, Brushes.Red, LeftMargin + 190, 140, New StringFormat)

        pageCenter = e.PageBounds.Width / 2
        'Measure the string
        textSize = e.Graphics.MeasureString("Pedido de " + "ORÇAMENTO", wFont3)
        'Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString("Pedido de " + "ORÇAMENTO", wFont3, Brushes.Black, xPos, 160, New StringFormat)

        e.Graphics.DrawString(Pedido.txtNome.Text, wFont2, Brushes.Black, LeftMargin + 10, 190, New StringFormat)

        Dim sf As New StringFormat
        ' Far alignment right-aligns amounts inside fixed-width rectangles, so values of different
        ' lengths share the same right edge.
        sf.Alignment = StringAlignment.Far
        qtd += 15
        e.Graphics.DrawLine(DesignPen, 0, qtd, 400, qtd)
        qtd += 15
        e.Graphics.DrawString("Qtd".ToUpper, wFont2, Brushes.Black, LeftMargin + 10, qtd, New StringFormat)
        e.Graphics.DrawString("Und".ToUpper, wFont2, Brushes.Black, LeftMargin + 40, qtd, New StringFormat)
        e.Graphics.DrawString("Descrição do Produto".ToUpper, wFont2, Brushes.Black, LeftMargin + 70, qtd, New StringFormat)
        qtd += 20
        e.Graphics.DrawString("Vl Unit".ToUpper, wFont2, Brushes.Black, New RectangleF(LeftMargin + 120, qtd, 90, wFont2.Height), sf)
        e.Graphics.DrawString("Total".ToUpper, wFont2, Brushes.Black, New RectangleF(LeftMargin + 190, qtd, 90, wFont2.Height), sf)

        qtd += 20
        e.Graphics.DrawLine(DesignPen, 0, qtd, 400, qtd)
        qtd += 15

        Dim wTotal As String
        Dim Subtot As String
        Dim wQtd As String
        Dim wCodigo As String
        Dim wProduto As String
        Dim wMed As String
        Dim wVUnit As String
        ' The first list starts at the current wdados, which btnImprimir_Click sets to 0 before
        ' calling Print.
        Do While wdados <= (Pedido.dgvItens.RowCount - 1)
            L = L + 1

            wCodigo = (Pedido.dgvItens.Rows(wdados).Cells(0).Value)
            wProduto = (Pedido.dgvItens.Rows(wdados).Cells(1).Value)
            wQtd = (Pedido.dgvItens.Rows(wdados).Cells(2).Value)
            wMed = (Pedido.dgvItens.Rows(wdados).Cells(3).Value)
            wVUnit = (Pedido.dgvItens.Rows(wdados).Cells(4).Value)
            If Login.wTDescItemCup = "S" Then
                Subtot = Pedido.dgvItens.Rows(wdados).Cells(5).Value * Pedido.dgvItens.Rows(wdados).Cells(3).Value
            Else
                Subtot = (Pedido.dgvItens.Rows(wdados).Cells(5).Value)
            End If

            wTotal = (Pedido.dgvItens.Rows(wdados).Cells(6).Value)
            Barras = (Pedido.dgvItens.Rows(wdados).Cells(9).Value)
            wNumFili = (Pedido.dgvItens.Rows(wdados).Cells(8).Value)
            wDescFili = wProduto
            ' Descriptions wrap at 30 characters: a 45-character name prints characters 0 to 29 on
            ' this line and 30 to 44 on the next.
            If wDescFili.Length > 30 Then
                wDescFili = wDescFili.Substring(0, 30)
            End If
            e.Graphics.DrawString((Pedido.dgvItens.Rows(wdados).Cells(3).Value), wFont2, Brushes.Black, LeftMargin, qtd, New StringFormat)
            e.Graphics.DrawString((Pedido.dgvItens.Rows(wdados).Cells(2).Value), wFont2, Brushes.Black, LeftMargin + 50, qtd, New StringFormat)
            ' A negative value in column 3 marks the row with " Dev./Troca" after its description;
            ' the text is converted to a number for the comparison.
            If wMed < 0 Then
                e.Graphics.DrawString(wDescFili + " Dev./Troca", wFont2, Brushes.Black, LeftMargin + 70, qtd, New StringFormat)
                qtd += 15
            Else
                e.Graphics.DrawString(wDescFili, wFont2, Brushes.Black, LeftMargin + 70, qtd, New StringFormat)
                qtd += 15
            End If

            If wProduto.Length > 30 Then
                e.Graphics.DrawString(wProduto.Substring(30, wProduto.Length - 30), wFont2, Brushes.Black, LeftMargin + 70, qtd, New StringFormat)
                qtd += 15

            End If
            ' Unit price is column 4 minus column 5, right-aligned in a 90-wide box at LeftMargin
            ' + 120; column 6 goes in the box at LeftMargin + 190.
            e.Graphics.DrawString(FormatCurrency(CDbl(CStr(Pedido.dgvItens.Rows(wdados).Cells(4).Value - Pedido.dgvItens.Rows(wdados).Cells(5).Value)), 2), wFont2, Brushes.Black, New RectangleF(LeftMargin + 120, qtd, 90, wFont2.Height), sf)
            e.Graphics.DrawString(FormatCurrency(CDbl(wTotal), 2), wFont2, Brushes.Black, New RectangleF(LeftMargin + 190, qtd, 90, wFont2.Height), sf)

            qtd += 15
            ' Extra line from column 9: text longer than 35 characters is cut to 35, two to 35
            ' characters are printed whole, and empty or one-character values are skipped without
            ' taking vertical space.
            If Barras.Length > 35 Then
                e.Graphics.DrawString(Barras.Substring(0, 35), wFont2, Brushes.Black, LeftMargin + 10, qtd, New StringFormat)
                qtd += 15
            Else
                If Barras.Length > 1 Then
                    e.Graphics.DrawString(Barras, wFont2, Brushes.Black, LeftMargin + 10, qtd, New StringFormat)
                    qtd += 15
                End If

            End If

            wdados = wdados + 1
        Loop
        Dim wTot2 As String
        wTot2 = Pedido.lblTotalNota.Text
        ' Same choice as the text receipt: unchecked prints the card total, a second list with
        ' discounted prices and the cash total; checked prints only freight and the plain total.
        If chkNCalc.Checked = False Then
            qtd += 15
            ' Totals use wFont inside a 250-wide right-aligned box starting at LeftMargin + 20.
            e.Graphics.DrawString("Total CARTAO....." + lblVal2.Text, wFont, Brushes.Black, New RectangleF(LeftMargin + 20, qtd, 250, wFont2.Height), sf)
            qtd += 60
            e.Graphics.DrawLine(DesignPen, 0, qtd, 400, qtd)
            qtd += 15
            e.Graphics.DrawString("Qtd".ToUpper, wFont2, Brushes.Black, LeftMargin + 10, qtd, New StringFormat)
            e.Graphics.DrawString("Und".ToUpper, wFont2, Brushes.Black, LeftMargin + 40, qtd, New StringFormat)
            e.Graphics.DrawString("Descrição do Produto".ToUpper, wFont2, Brushes.Black, LeftMargin + 70, qtd, New StringFormat)
            qtd += 20
            e.Graphics.DrawString("Vl Unit".ToUpper, wFont2, Brushes.Black, New RectangleF(LeftMargin + 120, qtd, 90, wFont2.Height), sf)
            e.Graphics.DrawString("Total".ToUpper, wFont2, Brushes.Black, New RectangleF(LeftMargin + 190, qtd, 90, wFont2.Height), sf)

            qtd += 20
            e.Graphics.DrawLine(DesignPen, 0, qtd, 400, qtd)
            qtd += 15
            ' Rewind the cursor, since the first list left it after the last row.
            wdados = 0
            Do While wdados <= (Pedido.dgvItens.RowCount - 1)
                L = L + 1

                wCodigo = (Pedido.dgvItens.Rows(wdados).Cells(0).Value)
                wProduto = (Pedido.dgvItens.Rows(wdados).Cells(1).Value)
                wQtd = (Pedido.dgvItens.Rows(wdados).Cells(2).Value)
                wMed = (Pedido.dgvItens.Rows(wdados).Cells(3).Value)
                wVUnit = (Pedido.dgvItens.Rows(wdados).Cells(4).Value - Pedido.dgvItens.Rows(wdados).Cells(5).Value)
                If Login.wTDescItemCup = "S" Then
                    Subtot = Pedido.dgvItens.Rows(wdados).Cells(5).Value * Pedido.dgvItens.Rows(wdados).Cells(3).Value
                Else
                    Subtot = (Pedido.dgvItens.Rows(wdados).Cells(5).Value)
                End If

                wTotal = (Pedido.dgvItens.Rows(wdados).Cells(6).Value)
                Barras = (Pedido.dgvItens.Rows(wdados).Cells(7).Value)

                wDescFili = wProduto
                If wDescFili.Length > 30 Then
                    wDescFili = wDescFili.Substring(0, 30)
                End If
                e.Graphics.DrawString((Pedido.dgvItens.Rows(wdados).Cells(3).Value), wFont2, Brushes.Black, LeftMargin, qtd, New StringFormat)
                e.Graphics.DrawString((Pedido.dgvItens.Rows(wdados).Cells(2).Value), wFont2, Brushes.Black, LeftMargin + 50, qtd, New StringFormat)
                e.Graphics.DrawString(wDescFili, wFont2, Brushes.Black, LeftMargin + 70, qtd, New StringFormat)
                qtd += 15
                If wProduto.Length > 30 Then
                    e.Graphics.DrawString(wProduto.Substring(30, wProduto.Length - 30), wFont2, Brushes.Black, LeftMargin + 70, qtd, New StringFormat)
                    qtd += 15
                End If
                ' Each discounted value is the value × (1 - wDesconto/100); with wDesconto 10 a
                ' net price of 20 prints 18.00.
                e.Graphics.DrawString(FormatCurrency(CDbl(wVUnit - ((wVUnit * (CDbl(wDesconto) / 100)))), 2), wFont2, Brushes.Black, New RectangleF(LeftMargin + 120, qtd, 90, wFont2.Height), sf)
                e.Graphics.DrawString(FormatCurrency(CDbl(wTotal - ((wTotal * (CDbl(wDesconto) / 100)))), 2), wFont2, Brushes.Black, New RectangleF(LeftMargin + 190, qtd, 90, wFont2.Height), sf)
                qtd += 15

                wdados = wdados + 1
            Loop
            wTot2 = Pedido.lblTotalNota.Text
            ' The freight label text is compared numerically, so freight appears only when it
            ' converts to a value above zero.
            If Pedido.lblFrete.Text > 0 Then
                qtd += 15
                e.Graphics.DrawString("Frete.. " + FormatCurrency(CDbl(Pedido.lblFrete.Text), 2), wFont, Brushes.Black, New RectangleF(LeftMargin + 20, qtd, 260, wFont2.Height), sf)
            End If

            qtd += 15
            e.Graphics.DrawString("Total a Vista........" + lblVal1.Text, wFont, Brushes.Black, New RectangleF(LeftMargin + 20, qtd, 250, wFont2.Height), sf)
        Else
            If Pedido.lblFrete.Text > 0 Then
                qtd += 15
                e.Graphics.DrawString("Frete.. " + FormatCurrency(CDbl(Pedido.lblFrete.Text), 2), wFont, Brushes.Black, New RectangleF(LeftMargin + 20, qtd, 260, wFont2.Height), sf)
            End If

            qtd += 15
            e.Graphics.DrawString("Total......." + lblVal2.Text, wFont, Brushes.Black, New RectangleF(LeftMargin + 20, qtd, 250, wFont2.Height), sf)

        End If

        ' Footer lines are centred with the same width calculation used for the header.
        qtd += 15
        pageCenter = e.PageBounds.Width / 2
        ' Measure the string
        textSize = e.Graphics.MeasureString("Validade 7 dias ou enquanto durar Estoque", wFont2)
        ' Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString("Validade 7 dias ou enquanto durar Estoque", wFont2, Brushes.Black, xPos, qtd, New StringFormat)
        qtd += 20
        pageCenter = e.PageBounds.Width / 2
        ' Measure the string
        textSize = e.Graphics.MeasureString("Não subimos ou descemos escadas com material", wFont2)
        ' Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString("Não subimos ou descemos escadas com material", wFont2, Brushes.Black, xPos, qtd, New StringFormat)


        e.Graphics.DrawLine(DesignPen, 0, qtd, 400, qtd)
        qtd += 15

        pageCenter = e.PageBounds.Width / 2
        ' Measure the string
        textSize = e.Graphics.MeasureString("OBRIGADO PELA PREFERENCIA", wFont2)
        ' Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString("OBRIGADO PELA PREFERENCIA", wFont2, Brushes.Black, xPos, qtd, New StringFormat)
        qtd += 15


        pageCenter = e.PageBounds.Width / 2
        ' Measure the string
        textSize = e.Graphics.MeasureString("VOLTE SEMPRE", wFont2)
        ' Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        e.Graphics.DrawString("VOLTE SEMPRE", wFont2, Brushes.Black, xPos, qtd, New StringFormat)

        qtd += 15
        e.Graphics.DrawLine(DesignPen, 0, qtd, 400, qtd)
        qtd += 50
        pageCenter = e.PageBounds.Width / 2
        ' Measure the string
        textSize = e.Graphics.MeasureString(Date.Now.ToString, wFont2)
        ' Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        ' Prints the local date and time at the moment the page is drawn.
        e.Graphics.DrawString(Date.Now.ToString, wFont2, Brushes.Black, xPos, qtd, New StringFormat)
        qtd += 15

        pageCenter = e.PageBounds.Width / 2
        ' Measure the string
        textSize = e.Graphics.MeasureString("Atendido/Impresso : " + wData + "/" + Trim(Login.UsernameTextBox.Text), wFont2)
        ' Find the left start of the string
        xPos = Convert.ToSingle(pageCenter - (textSize.Width / 2))
        ' wData stays " ", so this line shows a blank before the slash, followed by the trimmed
        ' user name.
        e.Graphics.DrawString("Atendido/Impresso : " + wData + "/" + Trim(Login.UsernameTextBox.Text), wFont2, Brushes.Black, xPos, qtd, New StringFormat)

        qtd += 15
        e.Graphics.DrawString("*", wFont2, Brushes.Black, LeftMargin + 10, qtd, New StringFormat)
        qtd += 15
        e.Graphics.DrawString("*", wFont2, Brushes.Black, LeftMargin + 10, qtd, New StringFormat)
        qtd += 15
        e.Graphics.DrawString("*", wFont2, Brushes.Black, LeftMargin + 10, qtd, New StringFormat)
        ' The logo is optional: if logo.jpg in the application folder cannot be loaded, the
        ' exception is swallowed and the receipt prints without it. It is drawn last but at the
        ' top, in the band from y 0 to 50 above the company name at y 60, and Using releases the
        ' image after drawing.
        Try
            Using logo As Image = Image.FromFile(Application.StartupPath + "\logo.jpg")
                e.Graphics.DrawImage(logo, 110, 0, 80, 50)
            End Using
        Catch ex As Exception
        End Try
        ' Always a single page; the pen and fonts created for this page are released afterwards.
        e.HasMorePages = False
        DesignPen.Dispose()
        wFont.Dispose()
        wFont1.Dispose()
        wFont2.Dispose()
        wFont3.Dispose()
        wFont4.Dispose()

    End Sub
End Class
