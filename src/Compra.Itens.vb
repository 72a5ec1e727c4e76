' Event handlers for a keyboard-driven purchase order form: Enter in each field colours the next
' one pink and moves focus, so fields are filled in a fixed chain ending at txtObservacao. Enter
' there looks up the product code, converts the typed amounts from "1.234,56" display form to
' "1234.56", saves the item through ClnCompra.GravarItem, reloads the grids and rewrites the order
' header with Alterar. btnFechar later transfers and closes the order and unlocks payment entry.
' Leaving txtValPago then writes a cash-out entry and a payable record. The handlers share
' form-level values such as wFCal, wmin and wdesconto, and the product code held in txtCodigo.
Partial Public Class Compra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only Enter does anything here. e.Handled stops the key from reaching the text box, and with
    ''' an empty txtCodigo nothing is saved, though the fields are still reset below.
    ''' </summary>
    Private Sub txtObservacao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacao.KeyPress
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
            If Not (txtCodigo.Text = "") Then
                Dim ClnBusProd As New ClnProduto
                Dim DRBusProd As SqlClient.SqlDataReader
                ' PesqProd returns an open reader. It is closed after the If block whether or not
                ' a row was found.
                DRBusProd = ClnBusProd.PesqProd(txtCodigo.Text)

                If DRBusProd.Read() Then
                    Dim wcod As String
                    Dim wicm As String
                    Dim wDescProd As String
                    Dim wvalproc As String
                    Dim wcusto As String

                    wcod = DRBusProd.Item("codigo")
                    wicm = txticm.Text
                    ' Strips group separators and then turns the decimal comma into a point, so
                    ' "1.234,56" becomes "1234.56". The same two Replace steps are used for every
                    ' amount field below.
                    wicm = Replace(wicm, ".", "")
                    wicm = Replace(wicm, ",", ".")
                    wdesconto = wDescItem

                    wcusto = txtCusto.Text
                    wcusto = Replace(wcusto, ".", "")
                    wcusto = Replace(wcusto, ",", ".")
                    wvalproc = "V"
                    Dim wFCalc As String = "F"
                    Dim wCustoCadastro As String
                    wCustoCadastro = DRBusProd.Item("custo")

                    ' The catalog cost is only shown in lblValUni. The value saved as the unit
                    ' price is the cost typed in txtCusto (wcusto).
                    lblValUni.Text = wCustoCadastro
                    wDescProd = DRBusProd.Item("descricao")

                    lblDescricao.Text = wDescProd
                    wmin = Replace(wmin, ",", ".")
                    If Val(txtQtd.Text) >= Val(wmin) Then
                        wdesconto = 0
                    End If

                    ' Adding 0 forces VB to convert the text to a number and back. For example
                    ' "007" becomes "7". An empty box would not convert, so txticm's Enter handler
                    ' first fills an empty quantity and txtLoc with 0.
                    txtQtd.Text = 0 + txtQtd.Text
                    txtQtd.Text = Replace(txtQtd.Text, ",", ".")
                    txtLoc.Text = Replace(txtLoc.Text, ",", ".")
                    wdesconto = wDescItem
                    wdesconto = Replace(wdesconto, ",", ".")
                    lblValUni.Text = Replace(lblValUni.Text, ".", "")
                    lblValUni.Text = Replace(lblValUni.Text, ",", ".")
                    txtFrete.Text = Replace(txtFrete.Text, ".", "")
                    txtFrete.Text = Replace(txtFrete.Text, ",", ".")
                    txtDescarga.Text = Replace(txtDescarga.Text, ".", "")
                    txtDescarga.Text = Replace(txtDescarga.Text, ",", ".")

                    ' The item is only saved when quantity or txtLoc is non-zero. Both zero skips
                    ' GravarItem, but the grids and header are still refreshed.
                    If Not (CDbl(txtQtd.Text) = 0 And CDbl(txtLoc.Text) = 0) Then
                        Dim cln As New ClnCompra
                        With cln
                            .Estatus = " "
                            .NumPedido = Trim(txtPedido.Text)
                            .qtd_prod = txtQtd.Text
                            .qtd_entr = 0
                            .loc_prod = txtLoc.Text
                            .CodPro = txtCodigo.Text
                            ' Discounts are always saved as 0 here, whatever wdesconto holds.
                            .ValorUni = wcusto
                            .DescontoP = 0
                            .DescontoV = 0
                            ' The delivery date is passed as dd/MM/yyyy text, the same format used
                            ' in the header update and in the payment records.
                            .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                            .Observacao = txtObservacao.Text
                            .ICM = wicm
                            ' Freight text is stored in the Ipi property and unloading cost in
                            ' Iss.
                            .Ipi = txtFrete.Text
                            .Iss = txtDescarga.Text
                        End With
                        cln.GravarItem()
                    End If
                    ' The grids are reloaded after the insert so they include the new item.
                    ' Closing, cancelling and deleting are only enabled once at least one Enter
                    ' has reached this point.
                    CarregaGrid()
                    CarregaGrid2()
                    btnFechar.Enabled = True
                    btnCancelar.Enabled = True
                    btnExcluir.Enabled = True
                    ' Val reads the point-decimal text, then Format gives two decimals with group
                    ' separators. For example "1234.5" is redisplayed as "1,234.50" in the current
                    ' culture's symbols.
                    lblValUni.Text = Val(lblValUni.Text).ToString
                    lblValUni.Text = Format(Convert.ToDouble(lblValUni.Text), "##,##0.00")
                    txtFrete.Text = Val(txtFrete.Text).ToString
                    txtFrete.Text = Format(Convert.ToDouble(txtFrete.Text), "##,##0.00")
                    txtDescarga.Text = Val(txtDescarga.Text).ToString
                    txtDescarga.Text = Format(Convert.ToDouble(txtDescarga.Text), "##,##0.00")
                    Dim wvalor As String
                    ' The header total is read from lblTotalNota after the grid reloads and
                    ' normalised like the other amounts. The header is rewritten on every item so
                    ' the stored total follows the items.
                    wvalor = lblTotalNota.Text
                    wvalor = Replace(wvalor, ".", "")
                    wvalor = Replace(wvalor, ",", ".")

                    Dim wdisp As String
                    wdisp = "D"
                    Dim cln1 As New ClnCompra
                    With cln1
                        .valor = wvalor
                        .Representante = txtRepresenta.Text
                        .Telefone = mskTelefone.Text
                        .NumPedido = txtPedido.Text
                        .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                        .Data = Trim(Format(DtpData.Value, "dd/MM/yyyy"))
                        .Cond_Ped = ""
                        .TipoPedido = ""
                        .Observacao = txtObs.Text
                        .Disponivel = wdisp
                        .cod_for = txtCod_for.Text
                        .Nota = txtNota.Text
                    End With
                    cln1.Alterar()

                    ' The product photo is <startup folder>\Foto\<code>.jpg. If that file is
                    ' missing, Deposito.jpg is shown instead, and if both are missing the previous
                    ' picture stays.
                    If System.IO.File.Exists(Application.StartupPath + "\Foto\" & Trim(wcod) & ".jpg") Then
                        picFotPro.Visible = True
                        Dim fotoAnt As System.Drawing.Image = picFotPro.Image
                        picFotPro.Image = System.Drawing.Image.FromFile(Application.StartupPath + "\Foto\" & Trim(wcod) & ".jpg")
                        ' Image.FromFile keeps its file open while the image lives. Disposing the
                        ' replaced image after assignment releases it without leaving the
                        ' PictureBox pointing at a disposed image.
                        If fotoAnt IsNot Nothing Then fotoAnt.Dispose()
                        picFotPro.SizeMode = PictureBoxSizeMode.StretchImage
                    Else
                        If System.IO.File.Exists(Application.StartupPath + "\Foto\Deposito.jpg") Then
                            picFotPro.Visible = True
                            Dim fotoAnt As System.Drawing.Image = picFotPro.Image
                            picFotPro.Image = System.Drawing.Image.FromFile(Application.StartupPath + "\Foto\Deposito.jpg")
                            If fotoAnt IsNot Nothing Then fotoAnt.Dispose()
                            picFotPro.SizeMode = PictureBoxSizeMode.StretchImage
                        End If
                    End If

                    ' Resets quantity and code for the next item. These run only when the product
                    ' was found.
                    txtQtd.Text = 0
                    txtCodigo.Clear()
                End If
                DRBusProd.Close()
            End If
            ' This runs even when the code was empty or not found, so the user always returns to
            ' txtProduto with a blank observation.
            txtProduto.Clear()
            txtObservacao.Clear()
            txtObservacao.BackColor = Color.LightCyan
            txtProduto.BackColor = Color.Pink
            txtProduto.Focus()
        End If
    End Sub

    Private Sub dgvFornecedor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvFornecedor.DoubleClick
        ' Column 4 of the supplier grid holds the supplier code, and the lookup below uses it.
        txtCod_for.Text = dgvFornecedor.CurrentRow.Cells(4).Value
        Dim DRPesqForn As SqlClient.SqlDataReader
        Dim ln As New clnFornecedor
        DRPesqForn = ln.PesquisaFornec(txtCod_for.Text)
        If DRPesqForn.Read Then
            txtNome.Text = DRPesqForn.Item("razao")
            mskTelefone.Text = DRPesqForn.Item("telefone")
            txtRepresenta.Text = DRPesqForn.Item("contato")

            ' Item entry fields are unlocked only when the supplier exists. An unknown code sends
            ' focus back to txtNome with everything still disabled.
            mskTelRep.Enabled = True
            txtRepresenta.Enabled = True
            txtObservacao.Enabled = True
            txtQtd.Enabled = True
            txtProduto.Enabled = True
            txtLoc.Enabled = True
            txtCusto.Enabled = True
            txticm.Enabled = True
            txtFrete.Enabled = True
            txtDescarga.Enabled = True
            txtNota.Enabled = True
            dtpDatEntrega.Enabled = True
            txtObs.Enabled = True
            txtRepresenta.Focus()
        Else
            txtNome.Focus()
        End If
        DRPesqForn.Close()
    End Sub

    ''' <summary>
    ''' The field is coloured on any key. Enter moves to the invoice number, which in turn leads to
    ''' txtProduto.
    ''' </summary>
    Private Sub dtpDatEntrega_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDatEntrega.KeyPress
        dtpDatEntrega.BackColor = Color.Pink
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
            txtNota.BackColor = Color.Pink
            txtNota.Focus()
        End If
    End Sub

    Private Sub txtNota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNota.KeyPress
        txtNota.BackColor = Color.Pink
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
            txtProduto.BackColor = Color.Pink
            txtProduto.Focus()
        End If
    End Sub

    Private Sub txtLoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoc.KeyPress
        ' Apostrophes are turned into spaces before the text reaches any SQL-backed class. The
        ' same filter opens most of the other KeyPress handlers.
        If e.KeyChar = "'" Then e.KeyChar = " "

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            txtQtd.BackColor = Color.Pink
            ' SendKeys TAB moves focus to the next control in tab order, so the chain here depends
            ' on the form's TabIndex settings rather than a named control.
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        ' Either "." or "," can be typed as the decimal mark. Both are stored as a comma, which
        ' the save path later turns into a point.
        If e.KeyChar = "."c Then e.KeyChar = ","c

        'Permite apenas um ponto no campo
        If (e.KeyChar = ","c And (InStr(txtLoc.Text, ",") <> 0)) Then
            ' NullChar swallows the key. If "12,5" is already in the box, a second "." or "," is
            ' dropped, so the field keeps at most one decimal comma.
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    Private Sub txtCusto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCusto.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = " "

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            txtFrete.BackColor = Color.Pink
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        If e.KeyChar = "."c Then e.KeyChar = ","c

        'Permite apenas um ponto no campo
        If (e.KeyChar = ","c And (InStr(txtCusto.Text, ",") <> 0)) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Quantity has no decimal-mark handling, so a typed comma stays and is converted to a point at
    ''' save time.
    ''' </summary>
    Private Sub txtQtd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtd.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = " "

        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
            txtCusto.BackColor = Color.Pink
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txticm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txticm.KeyPress
        txticm.BackColor = Color.Pink

        ' Each keystroke here re-queries the product and refreshes the description and catalog
        ' cost. Any lookup failure, such as an empty code, is ignored and leaves the labels
        ' unchanged.
        Try
            Dim ClnBusProd As New ClnProduto
            Dim DRBusProd As SqlClient.SqlDataReader
            DRBusProd = ClnBusProd.PesqProd(txtCodigo.Text)
            If DRBusProd.Read() Then
                lblDescricao.Text = DRBusProd.Item("descricao")
                lblValUni.Text = DRBusProd.Item("custo")
            End If
            DRBusProd.Close()
        Catch ex As Exception
        End Try

        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
            ' Empty quantity and txtLoc become 0 so the numeric conversions in the txtObservacao
            ' save step have text to work on.
            If txtQtd.Text = "" Then txtQtd.Text = 0
            If txtLoc.Text = "" Then txtLoc.Text = 0
            txtObservacao.BackColor = Color.Pink
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        If e.KeyChar = "."c Then e.KeyChar = ","c

        'Permite apenas um ponto no campo
        If (e.KeyChar = ","c And (InStr(txticm.Text, ",") <> 0)) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        ' All three grids are refreshed before the confirmation, so the user confirms against
        ' current totals.
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        Dim varConf As String
        varConf = MessageBox.Show("Confirma o Fechamento do Pedido de Compra ? " & txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo)

        If varConf = vbYes Then
            Dim cln As New ClnVendas
            lblEstatus.Text = "Pedido Fechado"
            ' After closing, payment entry is unlocked and the first form of payment is
            ' preselected, so cmbForma.Text is never empty when txtValPago is validated.
            cmbForma.Enabled = True
            txtValPago.Enabled = True
            btnExcluir.Enabled = False
            cmbForma.SelectedIndex = 0
            Dim wvalor As String
            wvalor = lblTotalNota.Text
            wvalor = Replace(wvalor, ".", "")
            wvalor = Replace(wvalor, ",", ".")
            Dim wdisp As String
            wdisp = "D"

            Dim cln1 As New ClnCompra
            ' TransfPedido runs before the header is rewritten with Disponivel "D" and the current
            ' total.
            cln1.TransfPedido(txtPedido.Text)
            With cln1
                .valor = wvalor
                .Representante = txtRepresenta.Text
                .Telefone = mskTelefone.Text
                .NumPedido = txtPedido.Text
                .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                .Data = Trim(Format(DtpData.Value, "dd/MM/yyyy"))
                .Cond_Ped = ""
                .TipoPedido = ""
                .Observacao = txtObs.Text
                .Disponivel = wdisp
                .cod_for = txtCod_for.Text
                .Nota = txtNota.Text
            End With
            cln1.Alterar()

            cmbForma.Focus()
        Else
            ' Answering No keeps the order open and returns to item entry.
            txtProduto.Focus()
        End If
    End Sub

    Private Sub txtValPago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValPago.KeyPress
        Dim wvalor As String
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then

            e.Handled = True
            cmbForma.Focus()

            ' Enter with a zero or blank amount (Val of "" is 0) ends payment entry. Label4 gets
            ' the absolute value as currency, the payment controls and btnFechar are locked, and
            ' focus moves to btnImpPEnt.
            wvalor = Replace(txtValPago.Text, ".", "")
            wvalor = Replace(wvalor, ",", ".")

            If Val(wvalor) <= 0 Then

                Label4.Text = Val(wvalor) * -1

                Label4.Text = FormatCurrency(Label4.Text)

                txtValPago.Text = 0
                cmbForma.Enabled = False
                txtValPago.Enabled = False
                btnFechar.Enabled = False

                btnImpPEnt.Focus()

            End If
        End If

        ' After the Enter branch, the key is filtered. Only digits, Backspace and one comma pass,
        ' so Enter itself is also reduced to NullChar here.
        If e.KeyChar = "."c Then e.KeyChar = ","c

        'Permite apenas um ponto no campo
        If e.KeyChar = ","c And InStr(txtValPago.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
        Else
            'valida se o campo recebeu valor numerico. Se não estiver dentro de 0 a 9 e a "," ele não pega, e mantem o campo vazio
            If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
                e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then

                e.KeyChar = ControlChars.NullChar
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validating fires when focus leaves txtValPago. Any positive amount is recorded immediately,
    ''' and every exit reloads the grids.
    ''' </summary>
    Private Sub txtValPago_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValPago.Validating

        Dim varvalpg As String
        varvalpg = txtValPago.Text
        varvalpg = Replace(varvalpg, ".", "")
        varvalpg = Replace(varvalpg, ",", ".")
        Dim ctrl As String

        If Val(varvalpg) > 0 Then
            Dim clnVendas As New ClnVendas
            With clnVendas
                ' The payment form code is the first two characters of the combo text. The same
                ' code is used for the lookup below.
                .formapgto = cmbForma.Text.Substring(0, 2)
                .Data = Trim(Format(DtpData.Value, "dd/MM/yyyy"))
                .ValorCred = "0"
                .valorSaida = varvalpg
                .Controle = "P"
                .NumPedido = txtPedido.Text
                .Usuario = Login.UsernameTextBox.Text
                .Descricao = "Saida Referente a Compra"
                .TpLan = "R"
                .Lanc = "P"
                .Codigo = 0
                .Troco = 0
                .Hora = FormatDateTime(DateTime.Now, DateFormat.ShortTime)
            End With
            ' Every positive payment is written to the cash book as an outflow for this order
            ' before the payable is created.
            clnVendas.GravarCaixa()

            Dim gercred As String = ""

            Dim wvalpg As String
            wvalpg = 0

            Dim ClnBusca As New ClnFormaPgt
            Dim DRBusca As SqlClient.SqlDataReader
            DRBusca = ClnBusca.PesqForma(cmbForma.Text.Substring(0, 2))
            If DRBusca.Read() Then
                Try
                    ' If the column is missing, the exception is ignored and gercred stays "".
                    ' That is treated like any non-"S" value, as immediate payment.
                    gercred = DRBusca.Item("gercred")
                Catch ex As Exception

                End Try
            End If
            DRBusca.Close()
            ' wdt holds the number of days as text. AddDays converts it, so 0 leaves the order
            ' date unchanged.
            Dim wdt As String = 0
            ' A payment form with gercred "S" creates an open payable (control "A", paid 0) due
            ' after the days the user types. Any other form records it as paid in full (control
            ' "P").
            If gercred = "S" Then
                ctrl = "A"
                wvalpg = 0
                Dim mensg As String = "Informe a Qtd. de Dias p/Pagamento.. "
                Dim titulo As String = "Inclusão em Contas a Pagar"
                Dim padrao As String = 0
                Dim meutexto As Object = InputBox(mensg, titulo, padrao, 30, 500)

                ' A blank or non-numeric answer becomes 0, giving a due date equal to the order
                ' date. Typing 30 sets it 30 days after DtpData.
                If meutexto <> "" Then
                Else
                    meutexto = 0
                End If

                If IsNumeric(meutexto) Then
                Else
                    meutexto = 0
                End If
                wdt = meutexto
            Else
                ctrl = "P"
                wvalpg = varvalpg
            End If

            Dim clnControle As New ClnContas
            With clnControle
                .Data = Trim(Format(DtpData.Value.AddDays(wdt), "dd/MM/yyyy"))
                .Sequencia = 0

                .Valor = varvalpg
                .Descricao = "Compra de Mercadoria"
                .Codigo = Trim(txtCod_for.Text)
                .Controle = ctrl
                .Obs = ""
                .ValorPg = wvalpg
                .DataPg = Trim(Format(DtpData.Value.AddDays(wdt), "dd/MM/yyyy"))
                ' The document reference is "CPR:" plus the order number, tying the payable back
                ' to this purchase order.
                .Documento = "CPR:" & Trim(txtPedido.Text)
            End With

            clnControle.GravarPg()

        End If
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()

    End Sub

    Private Sub cmbForma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbForma.KeyPress
        ' Enter on the payment combo just tabs forward, normally into txtValPago.
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Dim varConf As String
        varConf = MessageBox.Show("Deseja Cancelar o Pedido de Compra? " & txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo)

        If varConf = vbYes Then

            Dim cln As New ClnCompra
            ' On confirmation, CancePgPedido is called for the order number, the number box is
            ' reset to 0, and the form closes.
            cln.CancePgPedido(txtPedido.Text)
            MessageBox.Show("Pedido Cancelado com sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtPedido.Text = 0
            txtPedido.Enabled = True
            txtPedido.Focus()
            Close()
        End If
    End Sub

    Private Sub dgv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Enter
        Try

            ' On entering the product grid, column 5 of the current row is taken as the product
            ' code. Its calculation form and ICMS are loaded, and any failure, including no
            ' current row, is silently ignored.
            txtCodigo.Text = dgv.CurrentRow.Cells(5).Value
            Dim DRBusProd As SqlClient.SqlDataReader
            Dim ln As New ClnProduto
            DRBusProd = ln.PesqProd(txtCodigo.Text)
            If DRBusProd.Read() Then
                wFCal = DRBusProd.Item("formacalculo")
                txticm.Text = DRBusProd.Item("icm")
            End If
            DRBusProd.Close()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyValue = Keys.Enter Then
            ' Enter on a product row copies cost (column 4), code (column 5) and description
            ' (column 1) into the entry fields. The lookup then adds wFCal and txticm before focus
            ' moves to quantity.
            txtCusto.Text = dgv.CurrentRow.Cells(4).Value
            txtCodigo.Text = dgv.CurrentRow.Cells(5).Value
            lblDescricao.Text = dgv.CurrentRow.Cells(1).Value
            lblValUni.Text = dgv.CurrentRow.Cells(4).Value

            Dim DRBusProd As SqlClient.SqlDataReader
            Dim ln As New ClnProduto
            DRBusProd = ln.PesqProd(txtCodigo.Text)
            If DRBusProd.Read() Then
                wFCal = DRBusProd.Item("formacalculo")
                txticm.Text = DRBusProd.Item("icm")
            End If
            DRBusProd.Close()
            txtQtd.Focus()
        End If
    End Sub

    Private Sub txtFrete_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrete.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = " "

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            txtDescarga.BackColor = Color.Pink
            ' Freight leads to the unloading cost field by direct Focus instead of a TAB, so this
            ' step does not depend on tab order.
            txtDescarga.Focus()
        End If

        If e.KeyChar = "."c Then e.KeyChar = ","c

        'Permite apenas um ponto no campo
        If (e.KeyChar = ","c And (InStr(txtFrete.Text, ",") <> 0)) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    Private Sub txtDescarga_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescarga.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = " "

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            txticm.BackColor = Color.Pink
            ' Unloading leads to the ICMS field, which then passes to txtObservacao, where Enter
            ' saves the item.
            txticm.Focus()
        End If

        If e.KeyChar = "."c Then e.KeyChar = ","c

        'Permite apenas um ponto no campo
        If (e.KeyChar = ","c And (InStr(txtDescarga.Text, ",") <> 0)) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

End Class
