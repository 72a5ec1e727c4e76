' Draws the manual, non-fiscal receipt for the order on screen, reading every value straight from
' the form's text boxes, labels and grids rather than from a stored order object. The single
' PrintPage handler works from top to bottom with a running vertical offset, large, in this order:
' fixed-position header, delivery or phone block, item lines, totals, payments, payment history,
' footer and signature, and finally the truck and logo images over the top of the page. For each
' item row it opens a fresh delivery query through ClnEntregas and lists the deliveries recorded
' for that item. The counters wdados and L are not declared in the method and are reset or
' advanced here.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic


Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

#Region "Nota Manual"


    ''' <summary>
    ''' Builds one whole page per call. Every section after the header is placed at the current
    ''' value of large and then moves it down by a fixed step of 15 or 20 units, so adding or
    ''' removing a line shifts everything below it.
    ''' </summary>
    Private Sub m_PrintDocument4_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument4.PrintPage

        Dim yPos As Single = 0
        Dim leftMargin As Single
        Dim topMargin As Single
        Dim rightMargin As Single
        Dim bottomMargin As Single
        Dim bFont As Font
        Dim bFontIt As Font
        Dim rfont As Font

        Dim large As Integer
        Dim p1, p2, p3, p4 As String
        Dim wAtendente As String
        Dim wvDescItem, wpFinanc, whorario, wCampo2 As String
        Dim penLinha As Pen
        penLinha = New Pen(Color.Black, 1)

        ' Positions are taken from the margin rectangle. With the usual 100-unit margins,
        ' leftMargin comes out at 0, so columns drawn at leftMargin + n start n units from the
        ' paper edge.
        leftMargin = e.MarginBounds.Left - 100
        topMargin = e.MarginBounds.Top + 100
        rightMargin = e.MarginBounds.Right
        bottomMargin = e.MarginBounds.Bottom - 10

        large = 0

        Dim Textsize As System.Drawing.SizeF
        Dim Posicao As Single
        Dim bFont8 As Font
        Dim bFont12 As Font


        ' When Login.wLinha4 is "04", each font is one point smaller except the 12-point one,
        ' which stays the same in both branches.
        If Login.wLinha4 <> "04" Then
            bFont = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            bFont12 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bFont8 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            bFontIt = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            rfont = New Font(Login.wFonteTipoPedido, 8)
        Else
            bFont = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            bFont12 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bFont8 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            bFontIt = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            rfont = New Font(Login.wFonteTipoPedido, 7)
        End If

        ' Section drawing starts at y 190, just below the header lines fixed at y 60 to 170.
        large = large + 190


        wAtendente = " "
        p2 = " "
        p4 = ""


        ' Centring puts the left edge at half the page width minus half the measured text width.
        ' For example, a page 827 units wide and text 200 wide gives 413.5 - 100 = 313.5.
        Textsize = e.Graphics.MeasureString(Login.wEmpreNome, bFont8)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString(Login.wEmpreNome, bFont8, Brushes.Black, Posicao, 60, New StringFormat())

        Textsize = e.Graphics.MeasureString(Login.wEmpEnder, rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString(Login.wEmpEnder, rfont, Brushes.Black, Posicao, 80, New StringFormat())

        Textsize = e.Graphics.MeasureString("CNPJ: " & Login.wEmpreCnpj & " / " & "IE: " & Login.wEmpreIE, rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString("CNPJ: " & Login.wEmpreCnpj & " / " & "IE: " & Login.wEmpreIE, rfont, Brushes.Black, Posicao, 100, New StringFormat())

        Textsize = e.Graphics.MeasureString(Login.wEmpTel & " / " & Login.wEmpCel, rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString(Login.wEmpTel & " / " & Login.wEmpCel, rfont, Brushes.Black, Posicao, 120, New StringFormat())

        e.Graphics.DrawString(Me.DtpData.Text, rfont, Brushes.Black, leftMargin + 10, 140, New StringFormat())
        ' A first character of "E" in the order condition selects the delivery layout. The same
        ' test later chooses the address block and the truck image.
        If cmbCond_ped.Text.Substring(0, 1) = "E" Then
            ' Only the exact text "Manhã" prints the morning period; any other value prints the
            ' afternoon.
            If cmbTipoPed.Text = "Manhã" Then
                e.Graphics.DrawString("Periodo Manhã", rfont, Brushes.Black, leftMargin + 100, 140, New StringFormat())
            Else
                e.Graphics.DrawString("Periodo Tarde", rfont, Brushes.Black, leftMargin + 100, 140, New StringFormat())
            End If
        End If
        e.Graphics.DrawString("Nº: " & Me.txtPedido.Text, bFont, Brushes.Red, leftMargin + 190, 140, New StringFormat())


        Textsize = e.Graphics.MeasureString("CUPOM NAO FISCAL", rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString("CUPOM NAO FISCAL", rfont, Brushes.Black, Posicao, 155, New StringFormat())

        e.Graphics.DrawString(Me.txtNome.Text, rfont, Brushes.Black, leftMargin + 10, 170, New StringFormat())

        ' The delivery layout prints a heading, the phone, the address, the neighbourhood with
        ' CEP, and then the notes and reference point when they are present.
        If cmbCond_ped.Text.Substring(0, 1) = "E" Then
            e.Graphics.DrawString("*--------- LOCAL DE ENTREGA ---------*", rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            large = large + 20

            e.Graphics.DrawString(Me.mskTelefone.Text, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            large = large + 20

            ' Text longer than 35 characters is split into exactly two lines. A 50-character
            ' address prints as 35 + 15, and anything past 70 characters still goes on the second
            ' line without further wrapping.
            If Me.txtEndEntre.Text.Length > 35 Then
                e.Graphics.DrawString(Me.txtEndEntre.Text.Substring(0, 35), rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                large = large + 20
                e.Graphics.DrawString(Me.txtEndEntre.Text.Substring(35, Me.txtEndEntre.Text.Length - 35), rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            Else
                e.Graphics.DrawString(Me.txtEndEntre.Text, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            End If
            large = large + 20
            e.Graphics.DrawString(Me.txtBaiEntre.Text & " " & "CEP: " & mskCEPEntre.Text, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            large = large + 20
            ' Notes of zero or one character are skipped.
            If txtObs.Text.Length > 1 Then
                If Me.txtObs.Text.Length > 35 Then
                    e.Graphics.DrawString(Me.txtObs.Text.Substring(0, 35), rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                    large = large + 20
                    e.Graphics.DrawString(Me.txtObs.Text.Substring(35, Me.txtObs.Text.Length - 35), rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                    large = large + 20
                Else
                    e.Graphics.DrawString(Me.txtObs.Text, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                    large = large + 20
                End If
            End If
            If Me.txtPontoDeRefer.Text.Length > 1 Then
                ' The cut is at 27 because 27 characters plus the 8-character "P Ref.: " prefix
                ' gives the same 35-character first line as the other fields. The rest goes on the
                ' next line without a prefix.
                If Me.txtPontoDeRefer.Text.Length > 27 Then
                    e.Graphics.DrawString("P Ref.: " & Me.txtPontoDeRefer.Text.Substring(0, 27), rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                    large = large + 20
                    e.Graphics.DrawString(Me.txtPontoDeRefer.Text.Substring(27, Me.txtPontoDeRefer.Text.Length - 27), rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                    large = large + 20
                Else
                    e.Graphics.DrawString("P Ref.: " & Me.txtPontoDeRefer.Text, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                    large = large + 20
                End If
            End If
        Else
            ' The non-delivery layout prints only the phone under the customer name.
            e.Graphics.DrawString(Me.mskTelefone.Text, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            large = large + 20
        End If


        ' This right-aligned format is paired with fixed-width RectangleF boxes, so money values
        ' end at the same x whatever their length.
        Dim oStringFormatR As StringFormat = New StringFormat()
        oStringFormatR.Alignment = StringAlignment.Far

        large = large + 15

        ' Separator lines use absolute x coordinates from 0, not the margin.
        e.Graphics.DrawLine(penLinha, 0, large, 400, large)

        large = large + 15
        e.Graphics.DrawString("Qtd".ToUpper(), rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
        e.Graphics.DrawString("Und".ToUpper(), rfont, Brushes.Black, leftMargin + 40, large, New StringFormat())
        e.Graphics.DrawString("Descrição do Produto".ToUpper(), rfont, Brushes.Black, leftMargin + 70, large, New StringFormat())
        large = large + 20
        ' The second header line labels the two money columns. It uses the same boxes (x +120 and
        ' +190, width 90) as the item values.
        e.Graphics.DrawString("Vl Unit".ToUpper(), rfont, Brushes.Black, New RectangleF(leftMargin + 120, large, 90, rfont.Height), oStringFormatR)
        e.Graphics.DrawString("Total".ToUpper(), rfont, Brushes.Black, New RectangleF(leftMargin + 190, large, 90, rfont.Height), oStringFormatR)
        large = large + 20

        e.Graphics.DrawLine(penLinha, 0, large, 400, large)


        large = large + 15
        ' wdados is the row index. The loop runs once per item row and does nothing when the grid
        ' is empty.
        wdados = 0
        While wdados <= dgvItens.RowCount - 1

            L = L + 1
            ' Item grid columns are read by position: 0 is the sequence matched against delivery
            ' rows, 1 the description, 2 the unit, 3 the quantity, 4 the unit price, 5 the
            ' discount, 6 the line total, 7 the delivered quantity, 8 a status flag and 9 extra
            ' text.
            p1 = dgvItens.Rows(wdados).Cells(0).Value
            p2 = dgvItens.Rows(wdados).Cells(1).Value
            p3 = dgvItens.Rows(wdados).Cells(2).Value
            p4 = dgvItens.Rows(wdados).Cells(3).Value
            Dim wVctoItem As String = dgvItens.Rows(wdados).Cells(4).Value

            If Login.wTDescItemCup = "S" Then
                wvDescItem = dgvItens.Rows(wdados).Cells(5).Value * dgvItens.Rows(wdados).Cells(3).Value

            Else
                wvDescItem = dgvItens.Rows(wdados).Cells(5).Value
            End If
            wpFinanc = dgvItens.Rows(wdados).Cells(6).Value
            whorario = dgvItens.Rows(wdados).Cells(9).Value
            Dim wEntregue As String
            wEntregue = dgvItens.Rows(wdados).Cells(7).Value
            wCampo2 = dgvItens.Rows(wdados).Cells(8).Value
            ' The first line holds at most 30 characters of the description. The rest is printed
            ' below it.
            Dim strDados As String = p2

            If strDados.Length > 30 Then
                strDados = strDados.Substring(0, 30)
            End If

            e.Graphics.DrawString(dgvItens.Rows(wdados).Cells(3).Value, rfont, Brushes.Black, leftMargin, large, New StringFormat())
            e.Graphics.DrawString(dgvItens.Rows(wdados).Cells(2).Value, rfont, Brushes.Black, leftMargin + 50, large, New StringFormat())

            ' A negative quantity adds the " (D/T)" tag after the description.
            If CDbl(p4) < 0 Then
                e.Graphics.DrawString(strDados & " (D/T)", rfont, Brushes.Black, leftMargin + 70, large, New StringFormat())
                large = large + 15
            Else
                e.Graphics.DrawString(strDados, rfont, Brushes.Black, leftMargin + 70, large, New StringFormat())
                large = large + 15
            End If

            If p2.Length > 30 Then
                e.Graphics.DrawString(p2.Substring(30, p2.Length - 30), rfont, Brushes.Black, leftMargin + 70, large, New StringFormat())
                large = large + 15
            End If

            ' The unit value shown is column 4 minus column 5. For example, 10.00 - 1.50 prints
            ' 8.50 as currency. The total column shows column 6.
            e.Graphics.DrawString(FormatCurrency(CDbl(CStr(dgvItens.Rows(wdados).Cells(4).Value - dgvItens.Rows(wdados).Cells(5).Value)), 2), rfont,
                                          Brushes.Black, New RectangleF(leftMargin + 120, large, 90, rfont.Height), oStringFormatR)
            e.Graphics.DrawString(FormatCurrency(CDbl(wpFinanc), 2), rfont,
                                           Brushes.Black, New RectangleF(leftMargin + 190, large, 90, rfont.Height), oStringFormatR)

            large = large + 15

            ' Extra text over 35 characters is cut to 35 with no continuation line. Text of zero
            ' or one character is skipped.
            If whorario.Length > 35 Then
                e.Graphics.DrawString(whorario.Substring(0, 35), rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                large = large + 15
            Else
                If whorario.Length > 1 Then
                    e.Graphics.DrawString(whorario, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                    large = large + 15
                End If
            End If

            ' A status of "E" adds the waiting-balance note under the item.
            If wCampo2 = "E" Then
                e.Graphics.DrawString("...Saldo em Espera **** ", rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                large = large + 15

            End If

            ' A new reader over all deliveries of the order is opened for every item row. Only
            ' rows whose seqped equals this item's sequence are printed, and the reader is closed
            ' before the next item so only one is open at a time.
            Dim objEntregas As New ClnEntregas
            Dim lerEntregas As System.Data.SqlClient.SqlDataReader
            lerEntregas = objEntregas.ListEntregas(txtPedido.Text)
            While lerEntregas.Read

                If lerEntregas("seqped") = p1 Then
                    ' Delivery lines are drawn only when the item's unit text has more than one
                    ' character.
                    If p3.Length > 1 Then
                        ' The delivered quantity is right-aligned in a 50-wide box ending where
                        ' the product column starts.
                        e.Graphics.DrawString(lerEntregas("qtd"), bFontIt, Brushes.Black, New RectangleF(leftMargin, large, 50, rfont.Height), oStringFormatR)

                        e.Graphics.DrawString(p3, bFontIt, Brushes.Black, leftMargin + 50, large, New StringFormat())

                        e.Graphics.DrawString(lerEntregas("motorista"), bFontIt, Brushes.Black, leftMargin + 100, large, New StringFormat())
                        e.Graphics.DrawString(lerEntregas("data"), bFontIt, Brushes.Black, New RectangleF(leftMargin + 190, large, 90, rfont.Height), oStringFormatR)
                        large = large + 15
                    End If
                End If
            End While
            lerEntregas.Close()

            ' When something has been delivered, the item shows either the remainder or "Retirado
            ' Total". Ordered 10 and delivered 4 prints "Resta.. 6"; delivered equal to ordered
            ' prints the full-withdrawal text.
            If wEntregue > 0 Then
                large = large + 15
                e.Graphics.DrawLine(penLinha, 0, large, 150, large)
                large = large + 15
                If CDbl(wEntregue) <> CDbl(p4) Then
                    e.Graphics.DrawString("Resta.. " & (p4 - wEntregue).ToString(), rfont, Brushes.Black, leftMargin + 50, large, New StringFormat())
                    large = large + 15
                Else
                    e.Graphics.DrawString("Retirado Total", rfont, Brushes.Black, leftMargin + 50, large, New StringFormat())
                    large = large + 15
                End If
            End If

            large = large + 5
            wdados = wdados + 1
        End While


        ' The gross total and the order discount are read from labels and passed through CDbl. A
        ' non-numeric label text raises a conversion error here.
        Dim wtotal As String = Label16.Text
        wtotal = CDbl(wtotal)
        Dim wDescPedido As String = Label10.Text
        wDescPedido = CDbl(wDescPedido)
        e.Graphics.DrawLine(penLinha, 0, large, 150, large)
        large = large + 15

        ' Freight is printed only when it is positive.
        If CDbl(lblFrete.Text) > 0 Then
            e.Graphics.DrawString("Frete.. " & FormatCurrency(CDbl(lblFrete.Text), 2), rfont,
                                           Brushes.Black, New RectangleF(leftMargin + 20, large, 260, rfont.Height), oStringFormatR)
            large = large + 15
        End If

        ' With an order discount, three lines are printed: gross total, discount and the
        ' discounted total from lblTotalNota. Without one, only lblTotalNota is printed.
        If CDbl(wDescPedido) > 0 Then
            e.Graphics.DrawString("Total... " & FormatCurrency(CDbl(wtotal), 2), rfont,
                                          Brushes.Black, New RectangleF(leftMargin + 20, large, 260, rfont.Height), oStringFormatR)
            large = large + 15

            e.Graphics.DrawString("Desc. S/Pedido. " & FormatCurrency(CDbl(wDescPedido), 2), bFontIt,
                                          Brushes.Black, New RectangleF(leftMargin + 20, large, 260, rfont.Height), oStringFormatR)
            large = large + 15
            e.Graphics.DrawString("TOTAL c/Desc.. " & FormatCurrency(CDbl(lblTotalNota.Text), 2), bFont,
                                         Brushes.Black, New RectangleF(leftMargin + 20, large, 260, rfont.Height), oStringFormatR)
            large = large + 15
        Else
            e.Graphics.DrawString("TOTAL.. " & FormatCurrency(CDbl(lblTotalNota.Text), 2), bFont,
                                          Brushes.Black, New RectangleF(leftMargin + 20, large, 260, rfont.Height), oStringFormatR)
            large = large + 15
        End If


        large = large + 15
        e.Graphics.DrawLine(penLinha, 0, large, 200, large)
        large = large + 15

        wdados = 0
        ' Payment rows print the description (column 1) and the amount (column 5). wAtendente
        ' keeps the attendant of the last row for the footer, and stays " " when there are no
        ' payments.
        While wdados <= dgvPgto.RowCount - 1
            L = L + 1
            p1 = dgvPgto.Rows(wdados).Cells(1).Value
            p2 = dgvPgto.Rows(wdados).Cells(5).Value
            wAtendente = dgvPgto.Rows(wdados).Cells(3).Value

            e.Graphics.DrawString(p1, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            e.Graphics.DrawString(FormatCurrency(CDbl(p2), 2), rfont, Brushes.Black, New RectangleF(leftMargin + 100, large, 90, rfont.Height), oStringFormatR)
            large = large + 15
            wdados = wdados + 1
        End While

        large = large + 5
        e.Graphics.DrawLine(penLinha, 0, large, 200, large)
        large = large + 15

        ' Change is printed as the label text, without currency formatting, and only when it is
        ' positive.
        If CDbl(Label4.Text) > 0 Then
            e.Graphics.DrawString("Troco... " & Label4.Text, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            large = large + 15
        End If
        ' The history section, including its heading and separator, appears only when
        ' dgvPagamentos has at least one row.
        If dgvPagamentos.RowCount - 1 >= 0 Then


            e.Graphics.DrawLine(penLinha, 0, large, 400, large)
            large = large + 15
            e.Graphics.DrawString("* H I S T O R I C O DE P A G A M E N T O *", rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
            large = large + 20

            wdados = 0
            While wdados <= dgvPagamentos.RowCount - 1
                L = L + 1
                ' History rows print column 0 as text, column 1 as currency and column 2 as text
                ' at three fixed x positions.
                p1 = dgvPagamentos.Rows(wdados).Cells(0).Value
                p2 = dgvPagamentos.Rows(wdados).Cells(1).Value
                p4 = dgvPagamentos.Rows(wdados).Cells(2).Value
                e.Graphics.DrawString(p1, rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
                e.Graphics.DrawString(FormatCurrency(CDbl(p2), 2), rfont, Brushes.Black, leftMargin + 100, large, New StringFormat())
                e.Graphics.DrawString(p4, rfont, Brushes.Black, leftMargin + 180, large, New StringFormat())
                large = large + 15
                wdados = wdados + 1
            End While

        End If
        large = large + 5
        e.Graphics.DrawLine(penLinha, 0, large, 400, large)
        large = large + 20

        Textsize = e.Graphics.MeasureString("Não subimos ou descemos escadas com material", rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString("Não subimos ou descemos escadas com material", rfont, Brushes.Black, Posicao, large, New StringFormat())

        large = large + 15
        Textsize = e.Graphics.MeasureString("OBRIGADO PELA PREFERENCIA", rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString("OBRIGADO PELA PREFERENCIA", rfont, Brushes.Black, Posicao, large, New StringFormat())

        large = large + 15
        Textsize = e.Graphics.MeasureString("VOLTE SEMPRE", rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString("VOLTE SEMPRE", rfont, Brushes.Black, Posicao, large, New StringFormat())

        large = large + 15
        e.Graphics.DrawLine(penLinha, 0, large, 400, large)
        ' The 60-unit gap leaves blank space above the signature line.
        large = large + 60

        Textsize = e.Graphics.MeasureString("__________________________________________", rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString("__________________________________________", rfont, Brushes.Black, Posicao, large, New StringFormat())

        large = large + 15
        Textsize = e.Graphics.MeasureString("Assinatura do Cliente", rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString("Assinatura do Cliente", rfont, Brushes.Black, Posicao, large, New StringFormat())

        large = large + 15
        ' The timestamp is the moment of drawing, not the order date printed in the header.
        Textsize = e.Graphics.MeasureString(DateTime.Now.ToString, rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString(DateTime.Now.ToString, rfont, Brushes.Black, Posicao, large, New StringFormat())

        large = large + 15
        ' The footer pairs the attendant from the last payment row with the user name typed on the
        ' login form.
        Textsize = e.Graphics.MeasureString("Atendido/Impresso : " & wAtendente & "/" & Trim(Login.UsernameTextBox.Text), rfont)
        Posicao = CSng((e.PageBounds.Width / 2) - (Textsize.Width / 2))
        e.Graphics.DrawString("Atendido/Impresso : " & wAtendente & "/" & Trim(Login.UsernameTextBox.Text), rfont, Brushes.Black, Posicao, large, New StringFormat())
        large = large + 15
        ' Three asterisk lines extend the printed content 45 units below the attendant line.
        e.Graphics.DrawString("*", rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
        large = large + 15
        e.Graphics.DrawString("*", rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())
        large = large + 15
        e.Graphics.DrawString("*", rfont, Brushes.Black, leftMargin + 10, large, New StringFormat())


        ' The images are drawn after all text, at fixed positions in the top 60 units, so they sit
        ' above the header text at y 60 and below. The truck appears only for delivery orders.
        If cmbCond_ped.Text.Substring(0, 1) = "E" Then
            e.Graphics.DrawImage(My.Resources.Caminhao2, (10), (10), (80), (50))
        End If

        ' logo.jpg in the startup folder wins over logo.jpeg, and no logo is drawn if neither
        ' exists. If loading either file throws, the built-in SU_Logo resource is drawn instead.
        ' Using releases the image file after drawing.
        Try

            If File.Exists(Application.StartupPath & "\logo.jpg") = True Then
                Using imgLogo As Image = Image.FromFile(Application.StartupPath & "\logo.jpg")
                    e.Graphics.DrawImage(imgLogo, 110, 0, 80, 50)
                End Using

            ElseIf File.Exists(Application.StartupPath & "\logo.jpeg") = True Then
                Using imgLogo As Image = Image.FromFile(Application.StartupPath & "\logo.jpeg")
                    e.Graphics.DrawImage(imgLogo, 110, 0, 80, 50)
                End Using
            End If

        Catch ex As Exception

            e.Graphics.DrawImage(My.Resources.SU_Logo, 110, 0, 80, 50)

        End Try


        ' The pen, the fonts and the right-aligned format created in this handler are disposed
        ' once drawing is done.
        penLinha.Dispose()
        bFont.Dispose()
        bFont12.Dispose()
        bFont8.Dispose()
        bFontIt.Dispose()
        rfont.Dispose()
        oStringFormatR.Dispose()

        ' Printing always stops after this page. Content pushed past the bottom of the page by
        ' long grids is not carried to a second page.
        e.HasMorePages = False

    End Sub


#End Region

End Class
