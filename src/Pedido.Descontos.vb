' Partial code of the Pedido form that prints an order receipt, changes discounts on one item or
' on the whole order, records pickups of item quantities, and handles Enter-key navigation on the
' delivery and note fields. The discount and pickup handlers read the selected dgvItens row, look
' the item up through ClnVendas, check the typed value, write through ClnVendas or ClnEntregas,
' then reload the grids with CarregaGrid, CarregaGrid2 and, for discounts, CarregaGrid3. Each
' saved discount is also logged as an occurrence through ClnLogin under the logged-in user name.
' Typed numbers are made readable for Val by deleting periods and turning commas into periods. The
' print handler reads the grids and form fields and shares the row index wdados with the rest of
' the form.
Imports System.Data.SqlClient

Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole receipt with absolute coordinates: a fixed header block down to y 245, then
    ''' a running vertical position that grows by 20 per line (30 before two footer lines and 40
    ''' before the signature line).
    ''' </summary>
    Private Sub m_PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument3.PrintPage
        Dim p As System.Drawing.Pen
        Dim fontTIPOPED1 As Font
        Dim fontTIPOPED2 As Font
        Dim fontTIPOPED3 As Font
        Dim fontTIPOPED4 As Font
        Dim fontTIPOPED As Font
        Dim i As Integer
        Dim linesPerPage As Single = 0
        Dim left As Single
        Dim right As Single
        Dim top As Single
        Dim bottom As Single
        Dim xpos As Single = 0

        i = 0
        ' Of the four margin values, only left is used later: the signature line and caption are
        ' drawn at left - 10, which is 20 units left of the margin bound.
        left = e.MarginBounds.Left - 10
        top = e.MarginBounds.Top + 100
        right = e.MarginBounds.Right
        bottom = e.MarginBounds.Bottom - 10
        p = New System.Drawing.Pen(Color.Black, 1)

        Dim pnumpedido As String
        Dim pcodprod As String
        Dim ppro_desc As String
        Dim pseq As String
        Dim pimp As String
        Dim pdesc As String
        Dim pcaixa As String
        Dim pvlr As String
        Dim pbarra As String
        ' When Login.wLinha4 is "04", every font except the 12-point one is one point smaller (9
        ' to 8, 8 to 7), giving narrower text.
        If Not Login.wLinha4 = "04" Then
            fontTIPOPED1 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            fontTIPOPED4 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fontTIPOPED2 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            fontTIPOPED3 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            fontTIPOPED = New Font(Login.wFonteTipoPedido, 8)

        Else
            fontTIPOPED1 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            fontTIPOPED4 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fontTIPOPED2 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            fontTIPOPED3 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            fontTIPOPED = New Font(Login.wFonteTipoPedido, 7)

        End If


        i = 0
        ' The shop name, address, phones and the "not a fiscal receipt" banner sit at fixed
        ' positions, so longer texts are not wrapped or moved.
        e.Graphics.DrawString(Login.wEmpreNome, fontTIPOPED2, System.Drawing.Brushes.Black, 70, 45, New StringFormat())
        e.Graphics.DrawString(Login.wEmpEnder, fontTIPOPED, System.Drawing.Brushes.Black, 30, 65, New StringFormat())
        e.Graphics.DrawString(Login.wEmpTel & " / " & Login.wEmpCel, fontTIPOPED, System.Drawing.Brushes.Black, 120, 85, New StringFormat())
        e.Graphics.DrawString("----------------------------------------------", fontTIPOPED, System.Drawing.Brushes.Black, 10, 105, New StringFormat())
        e.Graphics.DrawString("* NAO VALE COMO CUPOM FISCAL *", fontTIPOPED, System.Drawing.Brushes.Black, 30, 125, New StringFormat())
        e.Graphics.DrawString("----------------------------------------------", fontTIPOPED, System.Drawing.Brushes.Black, 10, 145, New StringFormat())

        e.Graphics.DrawString(txtNome.Text, fontTIPOPED, System.Drawing.Brushes.Black, 20, 165, New StringFormat())
        e.Graphics.DrawString(mskTelefone.Text, fontTIPOPED, System.Drawing.Brushes.Black, 290, 165, New StringFormat())

        e.Graphics.DrawString(txtEndereco.Text, fontTIPOPED, System.Drawing.Brushes.Black, 20, 185, New StringFormat())
        e.Graphics.DrawString(txtBairro.Text, fontTIPOPED, System.Drawing.Brushes.Black, 290, 185, New StringFormat())

        e.Graphics.DrawString(txtCidade.Text, fontTIPOPED, System.Drawing.Brushes.Black, 20, 205, New StringFormat())
        e.Graphics.DrawString(mskCEP.Text, fontTIPOPED, System.Drawing.Brushes.Black, 290, 205, New StringFormat())


        e.Graphics.DrawString("----------------------------------------------", fontTIPOPED, System.Drawing.Brushes.Black, 10, 225, New StringFormat())
        e.Graphics.DrawString("PEDIDO:", fontTIPOPED, System.Drawing.Brushes.Black, 10, 245, New StringFormat())
        ' The order number is drawn in the 9-point bold font while its label uses the plain font.
        e.Graphics.DrawString(txtPedido.Text, fontTIPOPED1, System.Drawing.Brushes.Black, 120, 245, New StringFormat())
        e.Graphics.DrawString(txtPedido.Text, fontTIPOPED1, System.Drawing.Brushes.Black, 120, 245, New StringFormat())

        e.Graphics.DrawString(Date.Now.ToString, fontTIPOPED, System.Drawing.Brushes.Black, 250, 245, New StringFormat())
        ' Despite its name, xpos holds the vertical position; it reaches 285 at the item
        ' separator.
        xpos = 245
        xpos = xpos + 20

        e.Graphics.DrawString("Qtd Unid Produto           PUnit     PTotal", fontTIPOPED, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
        xpos = xpos + 20

        e.Graphics.DrawString("----------------------------------------------", fontTIPOPED, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())

        ' Items are drawn from the row index currently in wdados, which this handler doesn't reset
        ' beforehand, so it must be 0 for every item row to be printed.
        While wdados <= (dgvItens.RowCount - 1)
            L = L + 1
            pnumpedido = CStr(dgvItens.Rows(wdados).Cells(0).Value)
            pcodprod = CStr(dgvItens.Rows(wdados).Cells(1).Value)
            ppro_desc = CStr(dgvItens.Rows(wdados).Cells(2).Value)
            pseq = CStr(dgvItens.Rows(wdados).Cells(3).Value)
            pimp = CStr(dgvItens.Rows(wdados).Cells(4).Value)
            pdesc = CStr(dgvItens.Rows(wdados).Cells(5).Value)
            pcaixa = CStr(dgvItens.Rows(wdados).Cells(6).Value)
            pvlr = CStr(dgvItens.Rows(wdados).Cells(7).Value)
            Dim pdescrc As String
            ' Cell 1 is printed truncated to 15 characters so it fits between x 110 and the column
            ' at x 290.
            pdescrc = pcodprod
            If pdescrc.Length > 15 Then
                pdescrc = pdescrc.Substring(0, 15)
            End If

            ' Each item takes two lines, 40 units in all: with two rows the lines fall at 305/325
            ' and 345/365, and the closing separator at 385.
            xpos = xpos + 20

            e.Graphics.DrawString(pseq, fontTIPOPED3, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
            e.Graphics.DrawString(ppro_desc, fontTIPOPED3, System.Drawing.Brushes.Black, 80, xpos, New StringFormat())
            e.Graphics.DrawString(pdescrc, fontTIPOPED3, System.Drawing.Brushes.Black, 110, xpos, New StringFormat())
            e.Graphics.DrawString(pimp, fontTIPOPED3, System.Drawing.Brushes.Black, 290, xpos, New StringFormat())
            e.Graphics.DrawString(pcaixa, fontTIPOPED3, System.Drawing.Brushes.Blue, 360, xpos, New StringFormat())


            i = i + 1
            xpos = xpos + 20
            ' The text in pdesc is converted to a number for this comparison, so "Desc." is
            ' printed only when cell 5 holds a positive value.
            If pdesc > 0 Then
                e.Graphics.DrawString("Desc. " & pdesc, fontTIPOPED3, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
            End If
            ' Cell 7 is printed in blue on the second line, cut to its first 35 characters.
            If pvlr.Length > 35 Then
                e.Graphics.DrawString(pvlr.Substring(0, 35), fontTIPOPED3, System.Drawing.Brushes.Blue, 90, xpos, New StringFormat())
            Else
                e.Graphics.DrawString(pvlr, fontTIPOPED3, System.Drawing.Brushes.Blue, 90, xpos, New StringFormat())
            End If
            i = i + 2


            wdados = wdados + 1
        End While
        i = i + 2
        xpos = xpos + 20
        e.Graphics.DrawString("----------------------------------------------", fontTIPOPED, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
        xpos = xpos + 20
        e.Graphics.DrawString("TOTAL...", fontTIPOPED, System.Drawing.Brushes.Black, 150, xpos, New StringFormat())
        e.Graphics.DrawString(lblTotalNota.Text, fontTIPOPED1, System.Drawing.Brushes.Black, 300, xpos, New StringFormat())
        xpos = xpos + 20
        e.Graphics.DrawString("----------------------------------------------", fontTIPOPED3, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
        xpos = xpos + 20
        ' The row index is reused for the payments grid, so it is set back to 0 here and ends
        ' equal to dgvPgto.RowCount.
        wdados = 0
        While wdados <= (dgvPgto.RowCount - 1)
            L = L + 1
            ' Only cells 1 and 2 of each payment row are printed, one line per payment at x 10 and
            ' x 260.
            pnumpedido = CStr(dgvPgto.Rows(wdados).Cells(1).Value)
            pcodprod = CStr(dgvPgto.Rows(wdados).Cells(2).Value)
            xpos = xpos + 20
            e.Graphics.DrawString(pnumpedido, fontTIPOPED3, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
            e.Graphics.DrawString(pcodprod, fontTIPOPED3, System.Drawing.Brushes.Black, 260, xpos, New StringFormat())


            i = i + 2


            wdados = wdados + 1
        End While
        ' The delivery block, with the delivery address, district and CEP, is added only when
        ' wPedidoEntr is 1.
        If wPedidoEntr = 1 Then
            xpos = xpos + 20
            e.Graphics.DrawString("*============================================*", fontTIPOPED3, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
            xpos = xpos + 20
            e.Graphics.DrawString("    LOCAL DE ENTREGA", fontTIPOPED3, System.Drawing.Brushes.Black, 70, xpos, New StringFormat())

            xpos = xpos + 30
            e.Graphics.DrawString(txtEndEntre.Text, fontTIPOPED3, System.Drawing.Brushes.Black, 40, xpos, New StringFormat())
            xpos = xpos + 20
            e.Graphics.DrawString(txtBaiEntre.Text & " " & "CEP: " & mskCEPEntre.Text, fontTIPOPED3, System.Drawing.Brushes.Black, 60, xpos, New StringFormat())
            xpos = xpos + 20
            e.Graphics.DrawString("*============================================*", fontTIPOPED3, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
        End If
        xpos = xpos + 20
        e.Graphics.DrawString("**********************************************", fontTIPOPED3, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())
        xpos = xpos + 20
        e.Graphics.DrawString("    OBRIGADO PELA PREFERENCIA", fontTIPOPED3, System.Drawing.Brushes.Black, 60, xpos, New StringFormat())
        xpos = xpos + 30
        e.Graphics.DrawString("          VOLTE SEMPRE", fontTIPOPED3, System.Drawing.Brushes.Black, 60, xpos, New StringFormat())
        xpos = xpos + 20
        e.Graphics.DrawString("**********************************************", fontTIPOPED3, System.Drawing.Brushes.Black, 10, xpos, New StringFormat())

        xpos = xpos + 40
        e.Graphics.DrawString("____________________________________", fontTIPOPED3, System.Drawing.Brushes.Black, left - 10, xpos, New StringFormat())
        xpos = xpos + 20
        e.Graphics.DrawString("    Assinatura do Cliente", fontTIPOPED3, System.Drawing.Brushes.Black, left - 10, xpos, New StringFormat())
        xpos = xpos + 20
        e.Graphics.DrawString("Atendido por : " & Login.UsernameTextBox.Text, fontTIPOPED3, System.Drawing.Brushes.Black, 60, xpos, New StringFormat())
        xpos = xpos + 20
        ' Everything is drawn on one page; xpos is never compared with the page bottom.
        e.HasMorePages = False

    End Sub

    Private Sub txtEndEntre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEndEntre.KeyPress
        ' Enter in an empty delivery address copies the customer address and keeps focus there, so
        ' a second Enter moves on with a Tab.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            If txtEndEntre.Text.Length < 1 Then
                txtEndEntre.Text = txtEndereco.Text
            Else

                SendKeys.Send("{TAB}")
            End If

        End If
    End Sub

    Private Sub txtBaiEntre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBaiEntre.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            ' The same copy-then-advance rule applies to the district, taken from txtBairro.
            If txtBaiEntre.Text.Length < 1 Then
                txtBaiEntre.Text = txtBairro.Text
            Else

                SendKeys.Send("{TAB}")
            End If

        End If
    End Sub

    Private Sub mskCEPEntre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskCEPEntre.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            ' For the delivery CEP, the second Enter jumps straight to txtObs instead of sending a
            ' Tab.
            If mskCEPEntre.Text.Length < 1 Then
                mskCEPEntre.Text = mskCEP.Text
            Else

                txtObs.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Changes only the discount of the selected item: the quantity and the other values read back
    ''' from the database are sent unchanged to AltDetPed.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        If dgvItens.RowCount > 0 Then
            Dim walt As Object
            Dim wresp As Object
            Dim Message As String
            Dim wseq As String
            Dim Title As String
            Dim DefValue As String
            Dim wqtd_fator1 As String
            Dim wqtd_fator2 As String
            Dim wdesconto As String
            Dim wcodpro As String
            Dim wdesc As String
            Dim wqtd As String
            Dim wvViagem As String
            Dim rviagem As ClnVendas
            Dim raltdescontoitem As ClnVendas
            Dim raltdescontoitem1 As ClnLogin
            wqtd_fator1 = 0
            wqtd_fator2 = 0
            wdesconto = ""
            Message = "Informe a Quantidade: "    ' Set prompt.
            ' Cell 0 is the sequence used for the lookup and the log text, cell 1 is the dialog
            ' title, and cell 4 is the value the discount must stay below.
            wseq = dgvItens.CurrentRow.Cells(0).Value
            wdesc = dgvItens.CurrentRow.Cells(1).Value
            wvViagem = dgvItens.CurrentRow.Cells(4).Value

            wcodpro = 0
            wqtd = 0
            rviagem = New ClnVendas
            With rviagem
                .NumPedido = txtPedido.Text
            End With


            Dim Reader As SqlDataReader
            ' The lookup needs NumPedido set first. If no row comes back, the quantities stay 0,
            ' the default discount stays "", and waltentpro keeps its earlier value.
            Reader = rviagem.PesquisaItemPed(wseq)
            If Reader.Read Then
                waltentpro = Reader("qtdent")
                wqtd = Reader("qtd")
                wqtd_fator1 = Reader("qtdfator1")
                wqtd_fator2 = Reader("qtdfator2")
                wdesconto = Reader("descontov")
                wcodpro = Reader("cod_pro")
            End If
            ' The stored quantity is what gets written back, so the saved quantity is not changed.
            walt = wqtd
            Message = "Informe o Desconto: "    ' Set prompt.
            wresp = InputBox(Message, wdesc, wdesconto, 200, 200)
            wdesconto = wresp
            ' Cancelling or emptying the box leaves the item's discount as it is.
            If wdesconto <> "" Then
                ' Propaga o numero sem ponto mil com . decimal
                wvViagem = Replace(wvViagem, ".", "")
                wvViagem = Replace(wvViagem, ",", ".")

                ' Because periods are always removed as thousand separators, typing "1.5" gives
                ' "15", while "1,5" gives "1.5".
                wdesconto = Replace(wdesconto, ".", "")
                wdesconto = Replace(wdesconto, ",", ".")

                walt = Replace(walt, ".", "")
                walt = Replace(walt, ",", ".")
                ' Only commas are swapped in these three values, since they come from the database
                ' rather than from typed text.
                waltentpro = Replace(waltentpro, ",", ".")
                wqtd_fator1 = Replace(wqtd_fator1, ",", ".")
                wqtd_fator2 = Replace(wqtd_fator2, ",", ".")


                ' Val compares the normalized texts: with cell 4 at "12,50", a discount of "15"
                ' (15 >= 12.5) is refused and nothing is saved or logged.
                If Val(wdesconto) >= Val(wvViagem) Then

                    MessageBox.Show("Desconto Igual ou Superior ao Valor do Produto", "Opa.!!")
                Else
                    Try
                        raltdescontoitem = New ClnVendas
                        With raltdescontoitem
                            .NumPedido = Trim(txtPedido.Text)
                            .qtd_prod = walt
                            .qtd_entr = waltentpro
                            .Sequencia = wseq
                            .DescontoV = wdesconto
                            .qtd_fator1 = wqtd_fator1
                            .qtd_fator2 = wqtd_fator2

                        End With
                        ' The grids are reloaded only after AltDetPed returns; if it throws, the
                        ' message is shown and the handler leaves before the grid reload and the
                        ' log entry.
                        raltdescontoitem.AltDetPed()
                        CarregaGrid()
                        CarregaGrid2()
                        CarregaGrid3()

                    Catch ex As Exception
                        ' A failed update is shown and not logged as a discount.
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End Try

                    ' Grava a Ocorrencia 
                    raltdescontoitem1 = New ClnLogin
                    With raltdescontoitem1
                        .Usuario = Login.UsernameTextBox.Text
                        .Ocorrencia = "Desconto no item seq.: " & wseq & " do Pedido: " & txtPedido.Text & " de: " & wdesconto
                    End With

                    ' The occurrence records the discount text after normalization, e.g. "2.5" for
                    ' a typed "2,5".
                    Call raltdescontoitem1.GravOcorrencia()

                End If
            End If
        End If


    End Sub

    Private Sub cmbCond_ped_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCond_ped.SelectedValueChanged
        ' Conditions whose text starts with "R" hide the entry date, address, delivery and
        ' order-type fields and disable btnProgItem and btnAjuste; any other condition shows and
        ' enables them again.
        If cmbCond_ped.Text.Substring(0, 1) = "R" Then
            dtpDatEntrega.Visible = False
            txtEndereco.Visible = False
            txtBairro.Visible = False
            txtCidade.Visible = False
            mskCEP.Visible = False

            mskCEPEntre.Visible = False
            txtEndEntre.Visible = False
            txtBaiEntre.Visible = False
            cmbTipoPed.Visible = False
            btnProgItem.Enabled = False
            btnAjuste.Enabled = False

        Else
            dtpDatEntrega.Visible = True
            ' Only this branch sets dtpDatEntrega.Enabled, so the date picker comes back enabled
            ' when an other condition is chosen.
            dtpDatEntrega.Enabled = True
            btnAjuste.Enabled = True
            btnProgItem.Enabled = True
            txtEndereco.Visible = True
            txtBairro.Visible = True
            txtCidade.Visible = True
            mskCEP.Visible = True

            mskCEPEntre.Visible = True
            txtEndEntre.Visible = True
            txtBaiEntre.Visible = True
            cmbTipoPed.Visible = True

        End If
    End Sub


    ''' <summary>
    ''' Applies a percentage discount to the whole order, converting it to an amount from the value
    ''' shown in Label16 before saving it with DescPedido.
    ''' </summary>
    Private Sub btnDesconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesconto.Click
        Dim walt As Object
        Dim Message As String
        Dim Title As String
        Dim valtdesc As Integer
        Dim DefValue As String
        Dim wDesconto As String
        Dim wDesc_maximo As Integer = 10
        Dim rAtulVenda As ClnVendas
        Dim wValVlr As String
        Dim raltdescontoped1 As ClnLogin


        ' The allowed maximum is 10%, or 20% when Login.wAcesso is 5 or more.
        If Val(Login.wAcesso) >= 5 Then
            wDesc_maximo = 20
        End If


        Message = "Informe o Desconto a Ser Aplicado no Pedido "
        Title = lblTotalNota.Text
        DefValue = 0
        walt = InputBox(Message, Title, DefValue, 30, 500)    ' Display input box.

        ' Cancel or an empty box returns "", so nothing happens.
        If walt <> "" Then
            ' Any exception in the steps below ends the handler with no message.
            Try
                wDesconto = CStr(walt)

                ' Propaga o numero sem ponto mil com . decimal
                wDesconto = Replace(wDesconto, ".", "")
                wDesconto = Replace(wDesconto, ",", ".")
                ' The percentage applies to the amount in Label16, normalized in the same way as
                ' the typed percentage.
                wValVlr = Label16.Text
                wValVlr = Replace(wValVlr, ".", "")
                wValVlr = Replace(wValVlr, ",", ".")
                Dim wDesconv As String

                ' Example: Label16 "1.000,00" becomes 1000, and "7,5" becomes 7.5, so the amount
                ' is 1000 × 0.075 = 75.
                wDesconv = Val(wValVlr) * (Val(wDesconto) / 100)

                rAtulVenda = New ClnVendas
                ' The product is turned into text using the current culture, so a comma decimal
                ' such as "12,5" is normalized to "12.5" here.
                wDesconv = Replace(wDesconv, ".", "")
                wDesconv = Replace(wDesconv, ",", ".")
                ' A negative percentage or one above the limit is refused: nothing is saved or
                ' logged.
                If Val(wDesconto) >= 0 And Val(wDesconto) <= wDesc_maximo Then

                    With rAtulVenda
                        .NumPedido = Trim(txtPedido.Text)
                        .DescontoP = wDesconto
                        .DescontoV = wDesconv

                    End With
                    rAtulVenda.DescPedido()
                Else
                    MessageBox.Show("Desconto permitido: de 0 a " & wDesc_maximo & "%", "Opa.!!")
                    Exit Sub
                End If

                ' Grids and the occurrence log are updated only after a successful DescPedido, and
                ' the log holds the percentage, not the amount.
                CarregaGrid()
                CarregaGrid2()
                CarregaGrid3()
                ' Grava a Ocorrencia
                raltdescontoped1 = New ClnLogin
                With raltdescontoped1
                    .Usuario = Login.UsernameTextBox.Text
                    .Ocorrencia = "Desconto no Pedido.: " & txtPedido.Text & " de: " & wDesconto
                End With
                Call raltdescontoped1.GravOcorrencia()


            Catch ex As Exception

            End Try

        End If
    End Sub


    Private Sub txtPedido_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPedido.Validating
        If txtPedido.Text = "" Then
            ' An empty order number becomes "0" when the field loses focus, so later
            ' CDbl(txtPedido.Text) calls get a number.
            txtPedido.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Records a pickup of part of an item's open quantity as a delivery with status "/" and driver
    ''' "Retirado", after checking both the item's balance and the product-wide balance.
    ''' </summary>
    Private Sub btnRetira_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetira.Click

        If CDbl(txtPedido.Text) > 0 And dgvItens.RowCount > 0 Then
            Dim walt1 As Object
            Dim MessageBody As String
            Dim wseq As String
            Dim wdesc As String
            Dim wcaixa As String
            Dim wqtd As String
            Dim rAtulRetir As ClnVendas
            Dim gcodpro As String
            Dim gsaldoatu As String
            Dim gSaldoTotal As String
            Dim clnEntrega As ClnEntregas
            Dim wtotImpRequerida As String
            MessageBody = "Informe a quantida a ser Retirada: "
            wseq = dgvItens.CurrentRow.Cells(0).Value
            wdesc = dgvItens.CurrentRow.Cells(1).Value
            ' Cell 8 must be a single space for the pickup to be accepted; any other content gives
            ' the same refusal message.
            wcaixa = dgvItens.CurrentRow.Cells(8).Value
            wqtd = 0
            walt1 = InputBox(MessageBody, wdesc, wqtd, 200, 200)

            If walt1 <> "" Then
                wtotImpRequerida = Val(walt1)
                gcodpro = ""
                gsaldoatu = 0
                rAtulRetir = New ClnVendas

                With rAtulRetir
                    .NumPedido = txtPedido.Text
                    .Sequencia = wseq
                End With

                Try
                    gSaldoTotal = ""
                    Dim rderReader As SqlClient.SqlDataReader
                    rderReader = rAtulRetir.PesquisaItemPed(wseq)
                    If rderReader.Read Then

                        gcodpro = rderReader("cod_pro")
                        ' The item balance is ordered quantity minus quantity delivered; the CStr
                        ' texts are converted to numbers by the subtraction.
                        gsaldoatu = CStr(rderReader("qtd")) - CStr(rderReader("qtdent"))
                    End If

                    ' Apuro o saldo do item aprovado

                    rderReader = rAtulRetir.PesqSaldoItem(gcodpro)

                    If rderReader.Read Then
                        ' Example: qtd 10 and qtdent 4 give 6; if PesqSaldoItem returns 2, the
                        ' limit becomes 4, so 3 is accepted and 5 is refused. With no row, the
                        ' limit is just the item balance.
                        gSaldoTotal = gsaldoatu - CDbl(rderReader("qtd"))
                    Else

                        gSaldoTotal = gsaldoatu
                    End If


                    ' The request must be positive, no more than the item balance and no more than
                    ' the product-wide limit. CDbl reads walt1 with the current culture, before
                    ' the normalization below.
                    If wcaixa = " " And CDbl(gsaldoatu) >= CDbl(walt1) And CDbl(walt1) <= CDbl(gSaldoTotal) And CDbl(walt1) > 0 Then
                        walt1 = Replace(walt1, ".", "")
                        walt1 = Replace(walt1, ",", ".")
                        clnEntrega = New ClnEntregas
                        With clnEntrega
                            .Estatus = "/"
                            ' The date is stored as text in dd/MM/yyyy format.
                            .Data = Trim(Format(Date.Now, "dd/MM/yyyy"))
                            .NumPedido = Trim(txtPedido.Text)
                            .Qtd = walt1
                            .cod_pro = gcodpro
                            .Motorista = "Retirado"
                            .Obs = ""
                            .ObsStatus = ""
                            .SeqPed = wseq
                            .Ordem = 0
                            .Sequencia = wseq
                            .Descricao = dgvItens.CurrentRow.Cells(1).Value
                        End With
                        ' The delivery row is written first, then BxPedido is called on the same
                        ' object.
                        clnEntrega.Gravar()

                        clnEntrega.BxPedido()
                    Else
                        If CDbl(walt1) > 0 Then

                            MessageBox.Show("A Quantidade Requerida é Superior a Disponivel..")
                        End If
                    End If

                Catch ex As Exception

                End Try
                ' Grids 1 and 2 are reloaded even when the pickup was refused or an exception was
                ' ignored.
                CarregaGrid()
                CarregaGrid2()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab so focus moves to the next control; it has no Handles clause, so it
    ''' runs only if attached elsewhere.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtObs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObs.KeyPress
        ' Any key turns the notes field pink; Enter moves focus to txtProduto, turns it pink too,
        ' resets the description caption and sets wControleGrid to 1.
        txtObs.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            txtProduto.BackColor = Color.Pink
            txtProduto.Focus()
            lblDescricao.Text = "Descrição do Produto"
            wControleGrid = 1

        End If
    End Sub

End Class
