' Prints an order sheet through a PrintDocument page handler that draws the company header, the
' customer fields, the item grid rows with their delivery entries, the totals and the payment
' rows, and breaks pages itself. The form field wdados is the row cursor shared by both printing
' loops and by the payment-entry handler, and L counts alongside it; both return to zero only
' after the last page. Deleting an item removes it and its delivery records, reloads the grids and
' rewrites the order header from the form. The KeyPress handlers move focus on Enter, and a
' payment of zero or less lowers stock for every item row.
Partial Public Class Pedido
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once per page. The header is redrawn on every call and item rows resume from wdados.
    ''' Totals and payments are drawn only on the call that sets HasMorePages to False.
    ''' </summary>
    Private Sub m_PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument1.PrintPage
        Dim lpen1 As New Pen(Color.Black, 1.0F)
        Dim fonte13 As Font
        Dim fonte18n As Font
        Dim fonte10n As Font
        Dim fonteTit As Font
        Dim fonte12n As Font

        Dim lSeqped, W_PRODUTO, w_uni, W_VLRUNIT, W_QTD, w_vlrTot, w_obs, W_valor, W_QTDSRV As String
        'Imprimindo a primeira pagina
        Dim x As String = 1
        ' posição de impressão linha / coluna
        Dim linha As Integer = 0 ' linha
        Dim coluna As Single = 0 ' coluna
        Dim referenciaX As Single
        Dim referenciaY As Single
        Dim margemX As Single
        Dim margemY As Single

        Dim yPos As Single = 0 ' posição referente ao eixo y

        ' definindo área de impressão
        referenciaX = e.MarginBounds.Left ' Área horizontal referenciada a partir da margem esquerda
        ' Item rows are placed from referenciaY. With a top margin of 100 and a line height of 13,
        ' the row at linha 6 lands at 200 + 78 = 278, just under the column-heading rule at 275.
        referenciaY = e.MarginBounds.Top + 100 ' Área vertical referenciada a partir da margem superior + 100
        margemX = e.MarginBounds.Right ' Margem direita
        ' The footer is drawn ten units above margemY, so it sits at the bottom margin minus 20.
        margemY = e.MarginBounds.Bottom - 10 ' Margem inferior - 10

        ' definindo tipos de fontes a serem utilizadas
        If Login.wLinha4 <> "04" Then
            fonteTit = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            fonte12n = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fonte13 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            fonte10n = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            fonte18n = New Font(Login.wFonteTipoPedido, 8)
        Else
            fonteTit = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            fonte12n = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fonte13 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            fonte10n = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            fonte18n = New Font(Login.wFonteTipoPedido, 7)
        End If

        ' imprimindo o cabeçalho
        linha = 0

        ' Header text uses fixed page coordinates for y and offsets from the left margin for x. It
        ' therefore does not move with the top margin, unlike the item rows.
        e.Graphics.DrawString(Login.wEmpreRazao, fonte13, System.Drawing.Brushes.Black, referenciaX + 100, 30, New StringFormat())
        e.Graphics.DrawString(Login.wEmpEnder, fonte18n, System.Drawing.Brushes.Black, referenciaX + 120, 50, New StringFormat())

        e.Graphics.DrawString("CNPJ: " + Login.wEmpreCnpj + " / IE: " + Login.wEmpreIE, fonte18n, System.Drawing.Brushes.Black, referenciaX + 180, 70, New StringFormat())
        e.Graphics.DrawString(Login.wEmpTel, fonte18n, System.Drawing.Brushes.Black, referenciaX + 250, 90, New StringFormat())
        e.Graphics.DrawString(DtpData.Text, fonte18n, System.Drawing.Brushes.Black, referenciaX + 540, 90, New StringFormat())
        e.Graphics.DrawString("Nº: " + txtPedido.Text, fonteTit, System.Drawing.Brushes.Red, referenciaX + 540, 110, New StringFormat())
        e.Graphics.DrawString(dtpDatEntrega.Text, fonteTit, System.Drawing.Brushes.Black, referenciaX + 210, 110, New StringFormat())
        ' Rules at y 130, 225, 250 and 275 frame the customer block, the order-condition band and
        ' the column headings.
        e.Graphics.DrawLine(lpen1, referenciaX, 130, margemX, 130)

        e.Graphics.DrawString("Cliente: " + txtNome.Text, fonte18n, System.Drawing.Brushes.Black, referenciaX + 10, 140, New StringFormat())
        e.Graphics.DrawString("Telefone: " + mskTelefone.Text, fonte18n, System.Drawing.Brushes.Black, referenciaX + 400, 140, New StringFormat())

        e.Graphics.DrawString("Endereço: " + txtEndereco.Text, fonte18n, System.Drawing.Brushes.Black, referenciaX + 10, 160, New StringFormat())
        e.Graphics.DrawString("Bairro: " + txtBairro.Text, fonte18n, System.Drawing.Brushes.Black, referenciaX + 400, 160, New StringFormat())

        e.Graphics.DrawString("Cidade: " + txtCidade.Text, fonte18n, System.Drawing.Brushes.Black, referenciaX + 10, 180, New StringFormat())
        e.Graphics.DrawString("CEP: " + mskCEP.Text, fonte18n, System.Drawing.Brushes.Black, referenciaX + 350, 180, New StringFormat())

        e.Graphics.DrawString("Observação: " + txtObs.Text, fonte18n, System.Drawing.Brushes.Black, referenciaX + 10, 200, New StringFormat())

        e.Graphics.DrawLine(lpen1, referenciaX + 20, 225, margemX - 20, 225)
        e.Graphics.DrawLine(lpen1, referenciaX + 20, 250, margemX - 20, 250)
        e.Graphics.DrawLine(lpen1, referenciaX, 275, margemX, 275)
        e.Graphics.DrawString("Pedido: " + cmbCond_ped.Text, fonteTit, System.Drawing.Brushes.Black, referenciaX + 250, 230, New StringFormat())

        ' imprimindo o corpo da nota
        ' inicio do corpo com os nomes das colunas
        yPos = ((e.MarginBounds.Height / fonte18n.GetHeight(e.Graphics)) - 11)

        ' The item rows below repeat these column offsets, except the value column, which items
        ' draw at 560 instead of 570.
        e.Graphics.DrawString("Qtd.", fonte10n, System.Drawing.Brushes.Black, referenciaX + 10, 260, New StringFormat())
        e.Graphics.DrawString("Descrição", fonte10n, System.Drawing.Brushes.Black, referenciaX + 60, 260, New StringFormat())
        e.Graphics.DrawString("Und", fonte10n, System.Drawing.Brushes.Black, referenciaX + 440, 260, New StringFormat())
        e.Graphics.DrawString("Vl. Unit.", fonte10n, System.Drawing.Brushes.Black, referenciaX + 480, 260, New StringFormat())
        e.Graphics.DrawString("Vl. Tot.", fonte10n, System.Drawing.Brushes.Black, referenciaX + 570, 260, New StringFormat())
        coluna = 480
        ' aqui inicia o corpo da nota propriamente dito
        ' Loop para enquanto a linha atual for menor que a qtd de linhas
        ' imprima o conteudo
        linha = 6
        ' yPos is the number of fonte18n lines that fit in the margin height, minus 11: for
        ' example, 900 / 13 ≈ 69.2 − 11 = 58.2. Rows print while linha, starting at 6, stays below
        ' yPos and wdados still points at a grid row. Because wdados is a field and is not reset
        ' here, the next call continues from the first item not yet printed.
        Do While linha < yPos And wdados <= (dgvItens.RowCount - 1)
            L += 1
            ' Cells are read by fixed index, so the grid's column order must match. Cell 0 is the
            ' key matched to seqped below, 1 is the description, 2 the unit, 3 the quantity, 4 and
            ' 6 the values passed to CDbl, and 9 the note.
            lSeqped = dgvItens.Rows(wdados).Cells(0).Value
            W_PRODUTO = dgvItens.Rows(wdados).Cells(1).Value
            w_uni = dgvItens.Rows(wdados).Cells(2).Value
            W_QTD = dgvItens.Rows(wdados).Cells(3).Value
            W_VLRUNIT = dgvItens.Rows(wdados).Cells(4).Value
            w_vlrTot = dgvItens.Rows(wdados).Cells(5).Value
            W_valor = dgvItens.Rows(wdados).Cells(6).Value
            w_obs = dgvItens.Rows(wdados).Cells(9).Value
            W_QTDSRV = dgvItens.Rows(wdados).Cells(7).Value

            ' limite maximo de caracteres na coluna Nome
            Dim lNome As String
            lNome = W_PRODUTO
            ' Descriptions are cut to their first 30 characters; shorter ones print whole.
            If lNome.Length > 30 Then lNome = lNome.Substring(0, 30)

            ' Despite its name, coluna holds the y coordinate: referenciaY plus linha times the
            ' fonte18n line height.
            coluna = referenciaY + (linha * fonte18n.GetHeight(e.Graphics))
            e.Graphics.DrawString(W_QTD, fonte10n, System.Drawing.Brushes.Black, referenciaX + 10, coluna, New StringFormat())
            e.Graphics.DrawString(lNome, fonte10n, System.Drawing.Brushes.Black, referenciaX + 60, coluna, New StringFormat())
            e.Graphics.DrawString(w_uni, fonte10n, System.Drawing.Brushes.Black, referenciaX + 440, coluna, New StringFormat())
            ' CDbl and FormatCurrency follow the current culture, so the cell text must parse as a
            ' number there. A non-numeric cell throws out of the print handler.
            e.Graphics.DrawString(FormatCurrency(CDbl(W_VLRUNIT)), fonte10n, System.Drawing.Brushes.Black, referenciaX + 480, coluna, New StringFormat())
            e.Graphics.DrawString(FormatCurrency(CDbl(W_valor)), fonte10n, System.Drawing.Brushes.Black, referenciaX + 560, coluna, New StringFormat())

            ' A note of three or more characters gets its own line at the left margin and uses one
            ' more linha. Shorter notes are not printed.
            If w_obs.Length > 2 Then
                linha += 1
                coluna = referenciaY + (linha * fonte18n.GetHeight(e.Graphics))
                e.Graphics.DrawString(w_obs, fonte10n, System.Drawing.Brushes.Black, referenciaX, coluna, New StringFormat())
            End If
            Dim listServ As SqlClient.SqlDataReader
            Dim cln As New ClnEntregas
            ' The whole order's delivery list is queried again for each item row and read to the
            ' end. Only entries whose seqped equals this row's cell 0 are drawn.
            listServ = cln.ListEntregas(txtPedido.Text)
            Do While listServ.Read
                If listServ("seqped") = lSeqped Then
                    ' Delivery lines are drawn only when the unit text has at least two
                    ' characters, and each takes another linha. An item with a note and two
                    ' deliveries therefore uses four lines.
                    If w_uni.Length > 1 Then
                        x = 2
                        linha += 1
                        coluna = referenciaY + (linha * fonte18n.GetHeight(e.Graphics))
                        e.Graphics.DrawString("     * " & listServ("qtd") & " " & w_uni & " " & listServ("motorista") & " -> " & listServ("data"), fonte10n, System.Drawing.Brushes.Brown, referenciaX, coluna, New StringFormat())
                    End If
                End If
            Loop
            ' The reader is closed before the next item opens a new one.
            listServ.Close()
            linha += 1
            ' linha moves one line past the item and its extra lines, and wdados moves to the next
            ' grid row.
            wdados += 1
        Loop

        ' Items that did not fit go on the next page, under the header again. The totals and the
        ' payments go there too when they would not fit below the items of this page.
        If wdados <= (dgvItens.RowCount - 1) Or (linha > 6 And linha + 12 + dgvPgto.RowCount > yPos) Then
            ' The reserve of 12 lines is what the totals use after the items in the discount case:
            ' 2 + 2 + 2 + 2 + 2 + 2, followed by one line per payment row. On a page with no items
            ' (linha still 6) the check is skipped, so the totals always print there.
            e.HasMorePages = True
            Return
        End If

        ' finalizou o corpo da nota
        ' neste ponto deverá ser impresso a ultima parte da nota
        linha += 2
        ' The totals are spaced by fonte10n's height, while item lines use fonte18n's, so the two
        ' blocks may step differently.
        coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))

        ' Label10.Text is converted to a number for this comparison. A positive amount adds the
        ' gross total from Label16 and the discount line, which takes four extra lines.
        If Label10.Text > 0 Then
            linha += 2
            coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))
            e.Graphics.DrawString("TOTAL...", fonte10n, System.Drawing.Brushes.Brown, referenciaX + 440, coluna, New StringFormat())
            e.Graphics.DrawString(FormatCurrency(CDbl(Label16.Text)), fonte10n, System.Drawing.Brushes.Brown, referenciaX + 530, coluna, New StringFormat())
            coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))

            linha += 2
            coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))
            e.Graphics.DrawString("Desc. S/Ped..", fonte10n, System.Drawing.Brushes.Green, referenciaX + 440, coluna, New StringFormat())
            e.Graphics.DrawString(FormatCurrency(CDbl(Label10.Text)), fonte10n, System.Drawing.Brushes.Green, referenciaX + 530, coluna, New StringFormat())
            coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))
        End If

        linha += 2
        coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))

        ' The last total is labelled "Total C/Desc..." when Label10 is positive and "TOTAL..."
        ' otherwise. Either way it shows lblTotalNota in the bold title font.
        If Label10.Text > 0 Then
            e.Graphics.DrawString("Total C/Desc...", fonte10n, System.Drawing.Brushes.Black, referenciaX + 440, coluna, New StringFormat())
        Else
            e.Graphics.DrawString("TOTAL...", fonte10n, System.Drawing.Brushes.Black, referenciaX + 440, coluna, New StringFormat())
        End If

        e.Graphics.DrawString(FormatCurrency(CDbl(lblTotalNota.Text)), fonteTit, System.Drawing.Brushes.Black, referenciaX + 530, coluna, New StringFormat())
        coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))

        ' wdados and L are reset here so the payment loop can reuse them and the next print job
        ' starts at the first item.
        wdados = 0
        L = 0
        linha += 2
        coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))
        e.Graphics.DrawString("Forma de Pagamento:", fonte18n, System.Drawing.Brushes.Black, referenciaX + 10, coluna, New StringFormat())
        linha += 2
        ' Payment rows read cell 1 as text and cell 2 as an amount. They share the yPos limit, and
        ' the reserve check before the totals is what keeps them on this page.
        Do While linha < yPos And wdados <= (dgvPgto.RowCount - 1)
            L += 1
            lSeqped = dgvPgto.Rows(wdados).Cells(0).Value
            W_PRODUTO = dgvPgto.Rows(wdados).Cells(1).Value
            W_QTD = dgvPgto.Rows(wdados).Cells(2).Value

            coluna = referenciaY + (linha * fonte18n.GetHeight(e.Graphics))
            e.Graphics.DrawString(W_PRODUTO, fonte10n, System.Drawing.Brushes.Black, referenciaX + 10, coluna, New StringFormat())
            e.Graphics.DrawString(FormatCurrency(CDbl(W_QTD)), fonte10n, System.Drawing.Brushes.Black, referenciaX + 130, coluna, New StringFormat())

            linha += 1
            wdados += 1
        Loop


        yPos = ((e.MarginBounds.Height / fonte18n.GetHeight(e.Graphics)) - 9)

        ' imprimindo o sub total

        coluna = referenciaY + (linha * fonte18n.GetHeight(e.Graphics))
        ' The x values 100 and 300 are absolute, not offsets from the left margin; the rule sits
        ' on the line after the last payment.
        e.Graphics.DrawLine(lpen1, 100, coluna, 300, coluna)

        coluna = referenciaY + (linha * fonte18n.GetHeight(e.Graphics))
        e.Graphics.DrawLine(lpen1, 100, coluna, 100, coluna)

        e.Graphics.DrawLine(lpen1, 300, coluna, 300, coluna)
        e.Graphics.DrawLine(lpen1, 100, coluna, 300, coluna)

        Try
            ' The logo is scaled into a 120 by 90 box near the page corner. If drawing the form's
            ' logo throws, for example when it holds no image, the embedded resource logo is drawn
            ' instead.
            e.Graphics.DrawImage(Princi.PicLogo.Image, 20, 20, 120, 90)
        Catch ex As Exception
            e.Graphics.DrawImage(My.Resources.SU_Logo, 20, 20, 120, 90)
        End Try


        linha += 2
        coluna = referenciaY + (linha * fonte10n.GetHeight(e.Graphics))
        ' The footer's y is fixed relative to margemY, whatever row the content reached.
        e.Graphics.DrawString("Nuvem Azul Tecnologia Ltda", fonte10n, System.Drawing.Brushes.Black, referenciaX, margemY - 10, New StringFormat())

        linha += CInt(fonte18n.GetHeight(e.Graphics))
        linha += 1
        ' Setting HasMorePages to False ends the print job, and then the pen and fonts are
        ' released.
        e.HasMorePages = False
        lpen1.Dispose()
        fonte13.Dispose()
        fonte18n.Dispose()
        fonte10n.Dispose()
        fonteTit.Dispose()
        fonte12n.Dispose()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Dim W_RESP As Integer
        Dim SeqPed As String
        Dim Codigo As String
        Dim lLoc As String
        ' CurrentRow is read before the Try; with no current row the handler returns without
        ' doing anything.
        If dgvItens.CurrentRow Is Nothing Then Exit Sub
        ' Cell 0 is the sequence used for the delete and as the caption of both message boxes.
        SeqPed = dgvItens.CurrentRow.Cells(0).Value
        Codigo = dgvItens.CurrentRow.Cells(10).Value
        lLoc = dgvItens.CurrentRow.Cells(3).Value
        Try
            ' The prompt shows the item's cell 1 text. Any answer other than Yes leaves the order
            ' unchanged.
            W_RESP = (MessageBox.Show("Deseja excluir o Item? " & dgvItens.CurrentRow.Cells(1).Value, SeqPed, MessageBoxButtons.YesNo))
            If W_RESP = DialogResult.Yes Then

                Dim add As New ClnVendas

                With add
                    .NumPedido = txtPedido.Text
                    .Sequencia = SeqPed
                End With
                ' The item and its delivery entries are removed by order number and sequence. The
                ' three grids are reloaded before lblTotalNota is read for the header.
                add.ExcluirItem()
                add.ExcItemEntrega()
                CarregaGrid()
                CarregaGrid2()
                CarregaGrid3()
                Dim lValor As String
                lValor = lblTotalNota.Text
                ' The displayed total goes from "1.234,56" style to "1234.56": dots are dropped
                ' and the comma becomes a dot.
                lValor = Replace(lValor, ".", "")
                lValor = Replace(lValor, ",", ".")
                Dim lDispo As String
                lDispo = "D"
                Dim inst As New ClnVendas

                With inst
                    .valor = lValor
                    ' A double space becomes one space, "&" becomes "e", and quotes and accent marks are
                    ' removed.
                    .Nome = txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                    .Endereco = txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                    .Bairro = txtBairro.Text
                    .Cidade = txtCidade.Text
                    .Telefone = mskTelefone.Text
                    .NumPedido = txtPedido.Text
                    .Cpf_cnpj = mskCPF.Text
                    .EnderecoEnt = txtEndEntre.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                    .BairroEnt = txtBaiEntre.Text
                    .CEP = mskCEP.Text
                    .CEPEnt = mskCEPEntre.Text
                    .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                    .Data = DtpData.Text
                    ' Cond_Ped and TipoPedido keep only the first character of each combo's text.
                    ' An empty combo makes Substring throw.
                    .Cond_Ped = cmbCond_ped.Text.Substring(0, 1)
                    .TipoPedido = cmbTipoPed.Text.Substring(0, 1)
                    .Observacao = txtObs.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                    .Disponivel = lDispo
                    .Frete = lblFrete.Text.Replace(",", ".")

                End With
                ' Alterar writes the rebuilt header with Disponivel set to "D". DataEnt is
                ' formatted as dd/MM/yyyy, while Data takes DtpData's displayed text.
                inst.Alterar()
                MessageBox.Show("Registro excluído com sucesso", SeqPed, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        Catch ex As Exception

            ' An exception from the delete, the reloads or the header update all end here with one
            ' message. A failure after ExcluirItem leaves the item removed without the header
            ' being rewritten.
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")

        End Try
    End Sub

    ''' <summary>
    ''' Enter is swallowed. Focus stays here while the name is empty; otherwise the phone field
    ''' turns pink and TAB moves to the next control in tab order.
    ''' </summary>
    Private Sub txtNome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNome.KeyPress
        txtNome.BackColor = Color.Pink
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True

            If txtNome.Text.Length < 1 Then
                txtNome.Focus()
            Else
                mskTelefone.BackColor = System.Drawing.Color.Pink
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on through a TAB keystroke whatever the address holds, after marking the bairro
    ''' field.
    ''' </summary>
    Private Sub txtEndereco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEndereco.KeyPress
        txtEndereco.BackColor = Color.Pink
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True
            txtBairro.BackColor = Color.Pink
            SendKeys.Send("{TAB}")
        End If

    End Sub


    ''' <summary>
    ''' This works like the address handler but does not mark the following field.
    ''' </summary>
    Private Sub txtBairro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBairro.KeyPress

        txtBairro.BackColor = Color.Pink
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True

            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtCidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCidade.KeyPress
        txtCidade.BackColor = Color.Pink
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True
            mskCEP.BackColor = Color.Pink
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' An empty CEP keeps focus. Otherwise a Yes/No box shows the delivery date, and both answers
    ''' lead to the same steps: the notes field is marked and TAB is sent.
    ''' </summary>
    Private Sub mskCEP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskCEP.KeyPress
        mskCEP.BackColor = Color.Pink
        Dim W_ALTERAR As Integer
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True
            If mskCEP.Text.Length < 1 Then
                mskCEP.Focus()
            Else
                W_ALTERAR = (MessageBox.Show("A Entrega esta sendo Programada para " & dtpDatEntrega.Text, " Cliente: " & txtNome.Text, MessageBoxButtons.YesNo))
                txtObs.BackColor = Color.Pink
                SendKeys.Send("{TAB}")

            End If
        End If

    End Sub


    Private Sub mskTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTelefone.KeyPress
        mskTelefone.BackColor = Color.Pink
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True
            mskCPF.BackColor = System.Drawing.Color.Pink
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Enter normalizes the paid text ("1.234,56" becomes "1234.56") for Val and always disables
    ''' this box. cmbForma's Enter handler re-enables it.
    ''' </summary>
    Private Sub txtValPago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValPago.KeyPress
        Dim Valor As String
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True
            cmbForma.Focus()

            Valor = Replace(txtValPago.Text, ".", "")
            Valor = Replace(Valor, ",", ".")
            ' At zero or below, including an empty box, Label4 gets the negated amount (−15.5
            ' becomes 15.5), the payment controls are disabled, and stock is lowered once per item
            ' row. This loop leaves the shared wdados equal to dgvItens.RowCount, and the print
            ' handler starts from whatever wdados holds.
            If Val(Valor) <= 0 Then
                Label4.Text = Val(Valor) * -1
                txtValPago.Text = 0
                cmbForma.Enabled = False
                txtValPago.Enabled = False
                btnFechar.Enabled = False
                wdados = 0
                Dim fmtLocProd As String = 0
                Do While wdados <= (dgvItens.RowCount - 1)
                    fmtLocProd = dgvItens.Rows(wdados).Cells(3).Value
                    ' The quantity in cell 3 is converted the same way as the paid amount before
                    ' it is passed to Locacao.
                    fmtLocProd = Replace(fmtLocProd, ".", "")
                    fmtLocProd = Replace(fmtLocProd, ",", ".")
                    'Atualizando estoque
                    Dim EstqPro As New ClnProduto
                    With EstqPro
                        .Codigo = dgvItens.Rows(wdados).Cells(10).Value
                        .Locacao = fmtLocProd
                    End With
                    'e para baixar.
                    EstqPro.BaixaEst()
                    'Acertando a locação do produto
                    EstqPro.AcertaLocProduto(dgvItens.Rows(wdados).Cells(10).Value)

                    wdados += 1
                Loop
                btnImpPEnt.Focus()
            End If
            txtValPago.Enabled = False
        End If
        ' A typed dot becomes a comma, and a second comma is blanked. Typing alone therefore gives
        ' at most one decimal separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        If e.KeyChar = "," And InStr(txtValPago.Text, ",") <> 0 Then
            e.KeyChar = ""
        Else
        End If
    End Sub


    ''' <summary>
    ''' Enter stores the paid text in wTroco, re-enables the payment box and moves on with TAB.
    ''' </summary>
    Private Sub cmbForma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbForma.KeyPress

        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True
            wTroco = txtValPago.Text
            txtValPago.Enabled = True
            SendKeys.Send("{TAB}")

        End If
    End Sub

End Class
