' Form logic for a purchase order: removing an item, cancelling its payments, applying a
' percentage discount, and printing a one-page order slip. The button handlers send their changes
' through ClnCompra (and ClnContas for payments), then call the CarregaGrid routines so the grids
' and total labels show the stored state again. The print handler reads those grids and labels
' (dgvItens, dgvPgto, Label16, Label10, lblTotalNota) at print time, so it shows whatever the last
' reload left there. Company header data, font family, and layout switches come from fields on
' Login.
Partial Public Class Compra
    Inherits System.Windows.Forms.Form

    Private Sub btnExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluir.Click
        Dim EX_Item As Integer
        Try
            ' The sequence number in column 0 of the selected row identifies the item to delete;
            ' it is also used as the caption of both message boxes. If no row is selected,
            ' CurrentRow is Nothing and the generic error message in the Catch is shown.
            Dim NumSeq As String = dgvItens.CurrentRow.Cells(0).Value

            EX_Item = MessageBox.Show("Deseja excluir o Item? " & dgvItens.CurrentRow.Cells(1).Value, NumSeq, MessageBoxButtons.YesNo)
            If EX_Item = DialogResult.Yes Then

                'EXCLUI DO ITEM DO PEDIDO
                Dim excluir As New ClnCompra
                With excluir
                    .NumPedido = txtPedido.Text
                    .Sequencia = NumSeq
                End With
                ' Only the order number and sequence are set before the delete, so the row is
                ' identified by that pair.
                excluir.ExcluirItem()

                'ATUALIZO OS DADOS DO GRID
                CarregaGrid()
                CarregaGrid2()
                CarregaGrid3()
                CarregaGrid4()

                ' After the grids reload, the displayed total is turned into period-decimal text
                ' for storage. For example, "1.234,50" becomes "1234,50" once thousands points are
                ' removed, then "1234.50". The value saved is whatever the label shows once the
                ' reloads finish.
                Dim wTotal_Pedido As String = lblTotalNota.Text
                wTotal_Pedido = Replace(wTotal_Pedido, ".", "")
                wTotal_Pedido = Replace(wTotal_Pedido, ",", ".")
                ' The header is rewritten with Disponivel set to "D", and with Cond_Ped and
                ' TipoPedido set to empty strings. Alterar saves every assigned field, so the
                ' screen values for representative, phone, dates, notes, supplier and invoice are
                ' stored again along with the new total.
                Dim wdisponivel As String = "D"
                Dim atualizavenda As New ClnCompra
                With atualizavenda
                    'valor tOTAL DO PEDIDO
                    .valor = wTotal_Pedido
                    .Representante = txtRepresenta.Text
                    .Telefone = mskTelefone.Text
                    .NumPedido = txtPedido.Text
                    ' Both dates are stored as day/month/year text, taken from the pickers' values
                    ' and not from their display text.
                    .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                    .Data = Trim(Format(DtpData.Value, "dd/MM/yyyy"))
                    .Cond_Ped = ""
                    .TipoPedido = ""
                    .Observacao = txtObs.Text
                    .Disponivel = wdisponivel
                    .cod_for = txtCod_for.Text
                    .Nota = txtNota.Text
                End With
                atualizavenda.Alterar()
                MessageBox.Show("Registro excluído com sucesso", NumSeq, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Any failure in the delete, the reloads, or the header update ends here with the same
            ' message. Steps already done, such as the item delete, are not undone.
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")

        End Try

    End Sub


    Private Sub btnPgto_Click(sender As System.Object, e As System.EventArgs) Handles btnPgto.Click
        'Cancela o Pagamento de um Pedido
        Dim Opc As Integer
        ' Only a Yes answer runs the cancellation. There is no Try here, so an exception from the
        ' data calls reaches the caller.
        Opc = MessageBox.Show("Deseja Cancelar os Pagamentos ? " & txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo)
        If Opc = DialogResult.Yes Then

            Dim vpedido As New ClnCompra
            ' The order discount is reset to zero percent and zero value through DescPedido before
            ' the payments are cancelled. Once payments are gone, the order carries no discount.
            With vpedido
                .NumPedido = Trim(txtPedido.Text)
                .DescontoP = 0
                .DescontoV = 0
            End With
            vpedido.DescPedido()
            vpedido.CancePgPedido(txtPedido.Text)
            ' Payments are cancelled first, then PedOrcamento is called with the same order
            ' number. Both take the raw text box value, while NumPedido above was trimmed.
            vpedido.PedOrcamento(txtPedido.Text)

            Dim DelContas As New ClnContas
            ' Related account entries are removed by a key built from the "CPR:" prefix and the
            ' trimmed order number.
            DelContas.ExcluirP("CPR:" & Trim(txtPedido.Text))

            MessageBox.Show("Pagamentos Cancelados com Sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Label4 is reset to "$", only the payments grid is reloaded, and Fechar and Excluir
            ' are re-enabled.
            Label4.Text = "$"
            CarregaGrid3()
            btnFechar.Enabled = True
            btnExcluir.Enabled = True
            txtPedido.Focus()
        End If
    End Sub

    Private Sub btnDesconto_Click(sender As System.Object, e As System.EventArgs) Handles btnDesconto.Click
        Dim ValorDesc_P
        ' The InputBox default is 0, it is placed at screen position 30,500, and its title shows
        ' the current order total. Cancel or an empty answer returns "", which skips the whole
        ' block.
        ValorDesc_P = InputBox("Informe o Desconto a Ser Aplicado no Pedido ", lblTotalNota.Text, 0, 30, 500)
        If ValorDesc_P <> "" Then
            Try
                Dim ValDesconto_P As String = ValorDesc_P
                ' The typed percentage and the total in Label16 go through the same replacements
                ' so Val, which reads only a period as the decimal separator, can parse them. For
                ' example, "12,5" becomes "12.5".
                ValDesconto_P = Replace(ValDesconto_P, ".", "")
                ValDesconto_P = Replace(ValDesconto_P, ",", ".")
                Dim TotalPedTosco As String = Label16.Text
                TotalPedTosco = Replace(TotalPedTosco, ".", "")
                TotalPedTosco = Replace(TotalPedTosco, ",", ".")

                ' The discount value is the total times the percentage over 100. With Label16
                ' showing "1.000,00" and an input of "10", this gives 1000 * 0.1 = 100.
                Dim ValDesconto_V As String = Val(TotalPedTosco) * (Val(ValDesconto_P) / 100)

                Dim VendaPedido As New ClnCompra
                ' Storing the Double in a String uses the current culture. The same replacements
                ' then make sure the stored value uses a period as the decimal point, so 123,45 is
                ' stored as "123.45".
                ValDesconto_V = Replace(ValDesconto_V, ".", "")
                ValDesconto_V = Replace(ValDesconto_V, ",", ".")

                With VendaPedido
                    .NumPedido = Trim(txtPedido.Text)
                    .DescontoP = ValDesconto_P
                    .DescontoV = ValDesconto_V
                End With
                ' DescPedido stores both the percentage and the computed value. The three grid
                ' reloads that follow refresh the items, totals and payments shown.
                VendaPedido.DescPedido()
                CarregaGrid()
                CarregaGrid2()
                CarregaGrid3()
            Catch ex As Exception
                ' A parse or data error shows its message. No reload happens in that case.
                MessageBox.Show("Ocorreu um erro ao aplicar o desconto: " & ex.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Draws the whole order slip on one page: a centered company header, then order and supplier
    ''' data, then one block per row of dgvItens, then totals, then one line per row of dgvPgto, and
    ''' finally a signature footer. The y variable is the running vertical position, and each block
    ''' adds its line height to it.
    ''' </summary>
    Private Sub m_PrintDocument4_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument4.PrintPage
        Dim regular As Font
        Dim bold As Font
        Dim xBold As Font
        Dim bold3 As Font
        Dim italic As Font

        Dim xFormat As StringFormat
        Dim cod As String
        Dim desc As String
        Dim und As String
        Dim qtde As String
        Dim valor As String
        Dim desconto As String
        Dim total As String
        Dim obs As String

        ' Variables for X and Y Coordinates
        Dim x As Single = 0.0F
        Dim y As Integer

        ' Variables for Report Locations
        Dim MarginLeft As Single
        Dim MarginTop As Single
        Dim MarginRight As Single
        Dim MarginBottom As Single

        Dim yLine As Single = 0.0F

        Dim xCenter As Double

        Dim TextWidth As Single

        y = 0
        ' Every column is placed as an offset from MarginLeft, which sits 100 units left of the
        ' printer's margin bounds.
        MarginLeft = e.MarginBounds.Left - 100
        MarginTop = e.MarginBounds.Top + 100
        MarginRight = e.MarginBounds.Right
        MarginBottom = e.MarginBounds.Bottom - 10

        'Pens For Shapes
        Dim blackPen As New Pen(Color.Black, 1)

        'Fonte principal
        If Not Login.wLinha4 = "04" Then
            regular = New Font(Login.wFonteTipoPedido, 9 - 0, FontStyle.Bold)
            xBold = New Font(Login.wFonteTipoPedido, 12 - 0, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 8 - 0, FontStyle.Bold)
            italic = New Font(Login.wFonteTipoPedido, 8 - 0, FontStyle.Italic)
            bold3 = New Font(Login.wFonteTipoPedido, 8 - 0)
        Else
            regular = New Font(Login.wFonteTipoPedido, 8 - 0, FontStyle.Bold)
            xBold = New Font(Login.wFonteTipoPedido, 12 - 0, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 7 - 0, FontStyle.Bold)
            italic = New Font(Login.wFonteTipoPedido, 7 - 0, FontStyle.Italic)
            bold3 = New Font(Login.wFonteTipoPedido, 7 - 0)
        End If
        ' The header lines use fixed y values (60 through 170). The running y for the rest of the
        ' slip starts at 190, just below them.
        y = 190

        obs = " "
        total = " "
        und = ""

        xCenter = e.PageBounds.Width / 2
        '----------------------------------------------------------------------
        Dim stringSize As SizeF = e.Graphics.MeasureString(Login.wEmpreNome, bold)
        ' To center a string, half its measured width is subtracted from the page center. For
        ' example, on a page 850 wide, a name 300 wide starts at x = 425 - 150 = 275.
        Dim xCentrado As Single = Convert.ToSingle(xCenter - stringSize.Width / 2)
        e.Graphics.DrawString(Login.wEmpreNome, bold, Brushes.Black, xCentrado, 60, New StringFormat())

        '----------------------------------------------------------------------
        xCenter = e.PageBounds.Width / 2
        '----------------------------------------------------------------------
        stringSize = e.Graphics.MeasureString(Login.wEmpEnder, bold3)
        xCentrado = Convert.ToSingle(xCenter - stringSize.Width / 2)
        e.Graphics.DrawString(Login.wEmpEnder, bold3, Brushes.Black, xCentrado, 80, New StringFormat())

        '----------------------------------------------------------------------
        xCenter = e.PageBounds.Width / 2
        '----------------------------------------------------------------------
        stringSize = e.Graphics.MeasureString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, bold3)
        xCentrado = Convert.ToSingle(xCenter - stringSize.Width / 2)
        e.Graphics.DrawString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, bold3, Brushes.Black, xCentrado, 100, New StringFormat())

        '----------------------------------------------------------------------
        xCenter = e.PageBounds.Width / 2
        '----------------------------------------------------------------------
        stringSize = e.Graphics.MeasureString(Login.wEmpTel & " / " & Login.wEmpCel, bold3)
        xCentrado = Convert.ToSingle(xCenter - stringSize.Width / 2)
        e.Graphics.DrawString(Login.wEmpTel & " / " & Login.wEmpCel, bold3, Brushes.Black, xCentrado, 120, New StringFormat())

        e.Graphics.DrawString(DtpData.Text, bold3, Brushes.Black, MarginLeft + 10, 140, New StringFormat())
        e.Graphics.DrawString("Nº: " & txtPedido.Text, regular, Brushes.Red, MarginLeft + 190, 140, New StringFormat())

        '---tXT------------------------------------------------------------------
        xCenter = e.PageBounds.Width / 2
        '----------------------------------------------------------------------
        stringSize = e.Graphics.MeasureString("PEDIDO DE COMPRA", bold3)
        xCentrado = Convert.ToSingle(xCenter - stringSize.Width / 2)
        e.Graphics.DrawString("PEDIDO DE COMPRA", bold3, Brushes.Black, xCentrado, 160, New StringFormat())


        e.Graphics.DrawString(txtNome.Text, bold3, Brushes.Black, MarginLeft + 10, 170, New StringFormat())
        ' The phone is drawn at the starting y of 190. Representative, representative phone and
        ' notes follow at 20-unit steps.
        e.Graphics.DrawString(mskTelefone.Text, bold3, Brushes.Black, MarginLeft + 10, y, New StringFormat())
        y = y + 20
        e.Graphics.DrawString(txtRepresenta.Text, bold3, Brushes.Black, MarginLeft + 10, y, New StringFormat())
        e.Graphics.DrawString(mskTelRep.Text, bold3, Brushes.Black, MarginLeft + 110, y, New StringFormat())
        y = y + 20
        e.Graphics.DrawString(txtObs.Text, bold3, Brushes.Black, MarginLeft + 10, y, New StringFormat())
        y = y + 20

        xFormat = New StringFormat()
        ' The far alignment right-aligns each money value inside a 90-wide rectangle. Unit prices
        ' then end at MarginLeft+210 and totals at MarginLeft+280, so the figures line up
        ' regardless of their length.
        xFormat.Alignment = StringAlignment.Far

        y = y + 10
        e.Graphics.DrawLine(blackPen, 0, y, 400, y)

        'CABEÇALHO DO GRID
        y = y + 10
        e.Graphics.DrawString("Qtd".ToUpper(), bold3, Brushes.Black, MarginLeft + 10, y, New StringFormat())
        e.Graphics.DrawString("Und".ToUpper(), bold3, Brushes.Black, MarginLeft + 40, y, New StringFormat())
        e.Graphics.DrawString("Descrição do Produto".ToUpper(), bold3, Brushes.Black, MarginLeft + 70, y, New StringFormat())
        y = y + 20
        e.Graphics.DrawString("Vl Unit".ToUpper(), bold3, Brushes.Black, New RectangleF(MarginLeft + 120, y, 90, bold3.Height), xFormat)
        e.Graphics.DrawString("Total".ToUpper(), bold3, Brushes.Black, New RectangleF(MarginLeft + 190, y, 90, bold3.Height), xFormat)

        y = y + 20
        e.Graphics.DrawLine(blackPen, 0, y, 400, y)

        y = y + 10

        ' The grid columns are read by position: 0 code, 1 description, 2 unit, 3 quantity, 4 unit
        ' price. The discount and total come from columns further right.
        For wdados = 0 To dgvItens.RowCount - 1

            L = L + 1

            cod = dgvItens.Rows(wdados).Cells(0).Value
            desc = dgvItens.Rows(wdados).Cells(1).Value
            und = dgvItens.Rows(wdados).Cells(2).Value
            qtde = dgvItens.Rows(wdados).Cells(3).Value
            valor = dgvItens.Rows(wdados).Cells(4).Value

            If Login.wTDescItemCup = "S" Then
                total = dgvItens.Rows(wdados).Cells(5).Value * dgvItens.Rows(wdados).Cells(3).Value
            Else
                total = dgvItens.Rows(wdados).Cells(5).Value
            End If

            ' The printed line total comes from column 8 and the item discount from column 7.
            desconto = dgvItens.Rows(wdados).Cells(7).Value
            total = dgvItens.Rows(wdados).Cells(8).Value

            Dim descrM As String = desc
            ' Descriptions are split at 25 characters. A 40-character description prints
            ' characters 0–24 on one line and the remaining 15 on the next, with y advanced 10 per
            ' line.
            If descrM.Length > 25 Then
                descrM = descrM.Substring(0, 25)
            End If

            e.Graphics.DrawString(dgvItens.Rows(wdados).Cells(3).Value, bold3, Brushes.Black, MarginLeft, y, New StringFormat())
            e.Graphics.DrawString(dgvItens.Rows(wdados).Cells(2).Value, bold3, Brushes.Black, MarginLeft + 50, y, New StringFormat())

            '---tXT------------------------------------------------------------------
            If qtde < 0 Then
                If desc.Length > 25 Then
                    e.Graphics.DrawString(descrM & " Dev./Troca", bold3, Brushes.Black, MarginLeft + 70, y, New StringFormat())
                    y = y + 10
                    e.Graphics.DrawString(desc.Substring(25, desc.Length - 25), bold3, Brushes.Black, MarginLeft + 70, y, New StringFormat())
                    y = y + 10
                Else
                    e.Graphics.DrawString(descrM & " Dev./Troca", bold3, Brushes.Black, MarginLeft + 70, y, New StringFormat())
                    y = y + 10
                End If
            Else
                e.Graphics.DrawString(descrM, bold3, Brushes.Black, MarginLeft + 70, y, New StringFormat())
                y = y + 10
                If desc.Length > 25 Then
                    e.Graphics.DrawString(desc.Substring(25, desc.Length - 25), bold3, Brushes.Black, MarginLeft + 70, y, New StringFormat())
                    y = y + 10
                End If
            End If
            '----------------------------------------------------------------------
            e.Graphics.DrawString(FormatCurrency(CDbl(CStr(dgvItens.Rows(wdados).Cells(4).Value)), 2), bold3, Brushes.Black, New RectangleF(MarginLeft + 120, y, 90, bold3.Height), xFormat)
            e.Graphics.DrawString(FormatCurrency(CDbl(total), 2), bold3, Brushes.Black, New RectangleF(MarginLeft + 190, y, 90, bold3.Height), xFormat)

            y = y + 10
            ' An item discount line is printed only when the discount is above zero. Every item
            ' block ends with an extra 5 units of spacing.
            If desconto > 0 Then
                e.Graphics.DrawString("Desc.", bold3, Brushes.Black, MarginLeft + 10, y, New StringFormat())
                e.Graphics.DrawString(FormatCurrency(CDbl(desconto), 2), bold3, Brushes.Black, New RectangleF(MarginLeft + 190, y, 90, bold3.Height), xFormat)
                y = y + 10
            End If
            y = y + 5
        Next

        ' The gross total (Label16) and the order discount (Label10) are parsed with CDbl using
        ' the current culture, then held as text again.
        Dim TotalPedido As String = Label16.Text
        TotalPedido = CDbl(TotalPedido)
        Dim Desconto_Pedido As String = Label10.Text
        Desconto_Pedido = CDbl(Desconto_Pedido)


        e.Graphics.DrawLine(blackPen, 0, y, 150, y)
        y = y + 10

        ' With an order discount, three right-aligned lines are printed: gross total, discount,
        ' and net total from lblTotalNota. Without one, only the lblTotalNota total is printed.
        If Desconto_Pedido > 0 Then
            e.Graphics.DrawString("Total... " & FormatCurrency(CDbl(TotalPedido), 2), bold3, Brushes.Black, New RectangleF(MarginLeft + 20, y, 260, bold3.Height), xFormat)
            y = y + 10
            e.Graphics.DrawString("Desc. S/Pedido. " & FormatCurrency(CDbl(Desconto_Pedido), 2), italic, Brushes.Black, New RectangleF(MarginLeft + 20, y, 260, bold3.Height), xFormat)
            y = y + 10
            e.Graphics.DrawString("TOTAL c/Desc.. " & FormatCurrency(CDbl(lblTotalNota.Text), 2), regular, Brushes.Black, New RectangleF(MarginLeft + 20, y, 260, bold3.Height), xFormat)
            y = y + 10
        Else
            e.Graphics.DrawString("TOTAL.. " & FormatCurrency(CDbl(lblTotalNota.Text), 2), regular, Brushes.Black, New RectangleF(MarginLeft + 20, y, 260, bold3.Height), xFormat)
            y = y + 10
        End If

        y = y + 10
        e.Graphics.DrawLine(blackPen, 0, y, 200, y)

        y = y + 10

        ' Each payment row prints column 1 as its label and column 2 as a currency amount. Column
        ' 3 goes into obs, so the footer's "Atendido/Impresso" line shows that column from the
        ' last payment row. If there are no payments, obs keeps its initial single space.
        For wdados = 0 To dgvPgto.RowCount - 1

            L = L + 1

            cod = dgvPgto.Rows(wdados).Cells(1).Value
            desc = dgvPgto.Rows(wdados).Cells(2).Value
            obs = dgvPgto.Rows(wdados).Cells(3).Value
            e.Graphics.DrawString(cod, bold3, Brushes.Black, MarginLeft + 10, y, New StringFormat())
            e.Graphics.DrawString(FormatCurrency(CDbl(desc), 2), bold3, Brushes.Black, New RectangleF(MarginLeft + 100, y, 90, bold3.Height), xFormat)

            y = y + 10
        Next
        y = y + 5
        e.Graphics.DrawLine(blackPen, 0, y, 200, y)

        y = y + 10
        y = y + 5
        e.Graphics.DrawLine(blackPen, 0, y, 400, y)
        y = y + 10

        y = y + 80
        xCenter = e.PageBounds.Width / 2
        ' The signature line, its caption, the print time and the attendant/user line are each
        ' centered the same way as the header.
        Dim TextSize As SizeF = e.Graphics.MeasureString("__________________________________________", bold3)
        TextWidth = Convert.ToSingle(xCenter - TextSize.Width / 2)
        e.Graphics.DrawString("__________________________________________", bold3, Brushes.Black, TextWidth, y, New StringFormat())
        y = y + 10
        xCenter = e.PageBounds.Width / 2
        TextSize = e.Graphics.MeasureString("Assinatura do Representante", bold3)
        TextWidth = Convert.ToSingle(xCenter - TextSize.Width / 2)
        e.Graphics.DrawString("Assinatura do Representante", bold3, Brushes.Black, TextWidth, y, New StringFormat())

        y = y + 10
        xCenter = e.PageBounds.Width / 2
        TextSize = e.Graphics.MeasureString(System.DateTime.Now.ToString, bold3)
        TextWidth = Convert.ToSingle(xCenter - TextSize.Width / 2)
        e.Graphics.DrawString(System.DateTime.Now.ToString, bold3, Brushes.Black, TextWidth, y, New StringFormat())


        y = y + 10
        xCenter = e.PageBounds.Width / 2
        TextSize = e.Graphics.MeasureString("Atendido/Impresso : " & obs & "/" & Trim(Login.UsernameTextBox.Text), bold3)
        TextWidth = Convert.ToSingle(xCenter - TextSize.Width / 2)
        ' The printing user is taken from the trimmed text of Login.UsernameTextBox.
        e.Graphics.DrawString("Atendido/Impresso : " & obs & "/" & Trim(Login.UsernameTextBox.Text), bold3, Brushes.Black, TextWidth, y, New StringFormat())

        y = y + 10
        e.Graphics.DrawString("*", bold3, Brushes.Black, MarginLeft + 10, y, New StringFormat())
        y = y + 10
        e.Graphics.DrawString("*", bold3, Brushes.Black, MarginLeft + 10, y, New StringFormat())

        ' The image resource is drawn last, at a fixed position and size (80 by 50 at 90,10) above
        ' the company name.
        e.Graphics.DrawImage(My.Resources.EmitindoCupom, 90, 10, 80, 50)

        ' Everything is drawn on this single page, so the document ends after this call no matter
        ' how many item or payment rows there are.
        e.HasMorePages = False

        blackPen.Dispose()
        regular.Dispose()
        bold.Dispose()
        xBold.Dispose()
        bold3.Dispose()
        italic.Dispose()

    End Sub

End Class
