' Runs the checkout form that closes a sales order, records its payments and sends stock
' movements, with native printer entry points and fiscal-device helpers. Pressing Enter in
' txtPedido loads the order, fills the item and payment grids through CarregaGrid2 and
' CarregaGrid3, and shows the balance still owed. Payment entry needs a fixed order: Enter in
' cmbForma stores the current paid text in wTroco and moves on to txtValPago, and leaving
' txtValPago runs its Validating handler, which writes the cash entry and then a receivable or
' employee entry. An amount of zero or less closes the order and deducts stock. btnPgto_Click
' undoes all of this, and the wdados loop counter is shared by every grid loop.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text

Partial Public Class FechaCupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index shared by every grid loop in the form; each loop resets it to 0 before it starts.
    ''' </summary>
    Dim wdados As Integer
    ''' <summary>
    ''' Holds the paid-amount text captured when a payment form is confirmed. txtValPago_Validating
    ''' then turns it into the difference between the new amount and that captured value.
    ''' </summary>
    Dim wTroco As String
    ''' <summary>
    ''' Customer and employee codes found by CPF/CNPJ in txtValPago_Validating. Each is cleared
    ''' before its lookup, so it is left empty when nothing matches.
    ''' </summary>
    Dim ww_Codcli As String
    Dim ww_CodFun As String
    Dim ret As String
    Dim wwDescPed As String
    ''' <summary>
    ''' Device model read from the company record at load; values below 2 keep the fiscal-device
    ''' buttons visible.
    ''' </summary>
    Dim WModeloFiscal As String
    Dim ww_Total As Double
    Dim wwdesco As Double
    Dim wTotTrib As String = 0

    ''' <summary>
    ''' Native entry points of MP2032.DLL. With a plain Declare, VB marshals the strings as ANSI.
    ''' Each call returns an Integer status code.
    ''' </summary>
    Declare Function IniciaPorta Lib "MP2032.DLL" (ByVal Porta As String) As Integer
    Declare Function FechaPorta Lib "MP2032.DLL" () As Integer
    Declare Function FormataTX Lib "MP2032.DLL" (ByVal BufTrans As String, ByVal TpoLtra As Integer, ByVal Italic As Integer, ByVal Sublin As Integer, ByVal Expand As Integer, ByVal Enfat As Integer) As Integer
    Declare Function BematechTX Lib "MP2032.DLL" (ByVal BufTrans As String) As Integer
    Declare Function ComandoTX Lib "MP2032.DLL" (ByVal BufTrans As String, ByVal TamBufTrans As Integer) As Integer
    Declare Function ConfiguraModeloImpressora Lib "MP2032.DLL" (ByVal ModeloImpressora As Integer) As Integer
    Declare Function ConfiguraCodigoBarras Lib "MP2032.DLL" (ByVal Altura As Integer, ByVal Largura As Integer, ByVal PosicaoCaracteres As Integer, ByVal Fonte As Integer, ByVal Margem As Integer) As Integer
    Declare Function ImprimeCodigoBarrasCODE128 Lib "MP2032.DLL" (ByVal Codigo As String) As Integer
    Declare Function ImprimeCodigoQRCODE Lib "MP2032.DLL" (ByVal Correcao As Integer, ByVal Modulo As Integer, ByVal Tipo As Integer, ByVal Versao As Integer, ByVal Modo As Integer, ByVal Codigo As String) As Integer
    Declare Function AcionaGuilhotina Lib "MP2032.DLL" (ByVal Modo As Integer) As Integer

    Private Sub txtPedido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPedido.KeyPress

        ' Accepts only digits and Backspace while typing the order number. Enter falls through to
        ' the lookup below.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            ' The stored order discount is reset before the lookup, so an order that is not found
            ' leaves it at zero.
            wwDescPed = 0
            btnPgto.Enabled = True
            txtPedido.Enabled = False
            mskCPF.Enabled = True
            cmbCPF_CNPJ.Enabled = True
            btnFechar.Enabled = True
            ' Empty text and "0" are both treated as no order, so no database query runs.
            If txtPedido.Text <> "" AndAlso txtPedido.Text <> 0 Then
                Dim VendaControl As New ClnVendas
                Dim wvendas As Data.SqlClient.SqlDataReader
                wvendas = VendaControl.PesquisaVenda(txtPedido.Text)
                If wvendas.Read = True Then
                    ' A PedidoAbre value of "B" marks the order as already open elsewhere. Every
                    ' other value lets the order be loaded here.
                    If CStr(wvendas.Item("PedidoAbre")) <> "B" Then
                        With VendaControl
                            .NumPedido = txtPedido.Text
                        End With
                        ' The order is locked only when the logged-in user's wBloqPe flag is "S".
                        ' NumPedido has to be set first because BloqueiaPed is called with no
                        ' arguments.
                        If Login.wBloqPe = "S" Then
                            VendaControl.BloqueiaPed()
                        End If
                        ' Users whose access level is below 3 cannot see the payment-cancel
                        ' button.
                        If Val(Login.wAcesso) < 3 Then
                            btnPgto.Visible = False
                        End If
                        mskCPF.Text = wvendas.Item("cpf_cnpj")
                        ' A DBNull value in CFe or RegistroPed makes the assignment throw, so each
                        ' falls back to a blank or "Não Registrado" text.
                        Try
                            txtCupom.Text = wvendas.Item("CFe")
                        Catch ex As Exception
                            txtCupom.Text = ""
                        End Try

                        Try
                            lblDtRegPed.Text = wvendas.Item("RegistroPed")
                        Catch ex As Exception
                            lblDtRegPed.Text = "Não Registrado"
                        End Try
                        ' Orders with status "P" already have payments recorded, so their CPF/CNPJ
                        ' can no longer be edited.
                        If CStr(wvendas.Item("estatus")) = "P" Then
                            mskCPF.ReadOnly = True
                        End If
                        wwDescPed = wvendas.Item("descontoval")
                        If wvendas.Item("impresso") = "I" Then
                            lblImpresso.Text = "Cupom Impresso"
                        Else
                            lblImpresso.Text = "------------"
                        End If
                        CarregaGrid2()
                        CarregaGrid3()
                        ' The balance is built as a string that VB converts to a number on each
                        ' arithmetic step. Example: one row with cell 3 = 2, cell 4 = 10 and cell
                        ' 5 = 1 adds (10 - 1) * 2 = 18. A payment row of 5 then leaves 13, shown
                        ' as "13,00".
                        Dim total As String = 0
                        wdados = 0
                        'TOTAL DA VENDA
                        While wdados <= dgvItens.RowCount - 1
                            ' Rows whose quantity in cell 3 is zero or less are left out of the
                            ' total.
                            If dgvItens.Rows(wdados).Cells(3).Value > 0 Then
                                total += CStr(dgvItens.Rows(wdados).Cells(4).Value - dgvItens.Rows(wdados).Cells(5).Value) * CStr(dgvItens.Rows(wdados).Cells(3).Value)
                            End If
                            wdados += 1
                        End While
                        ' TOTAL PAGO
                        wdados = 0
                        While wdados <= dgvPgto.RowCount - 1
                            ' Each positive amount in cell 2 of the payment grid is subtracted
                            ' from the item total.
                            If dgvPgto.Rows(wdados).Cells(2).Value > 0 Then
                                total -= CStr(dgvPgto.Rows(wdados).Cells(2).Value)
                            End If
                            wdados += 1
                        End While
                        total = Format(CDbl(total), "##,##0.00")
                        ' Overpayment would give a negative balance, so it is shown as 0.
                        If total < 0 Then
                            total = 0
                        End If
                        lblDesconto.Text = total
                        cmbForma.SelectedIndex = 0
                    Else
                        MessageBox.Show("Pedido já esta Aberto", "Pedido Bloqueado")
                        txtPedido.Text = 0
                        txtPedido.Enabled = True
                        txtPedido.Focus()
                        btnFechar.Enabled = False
                        btnEmitir.Enabled = False
                        btnPgto.Enabled = False
                    End If
                Else
                    txtPedido.Enabled = True
                    txtPedido.Focus()
                End If
                ' The reader is closed whether or not a row was found, but only when a lookup
                ' actually ran.
                wvendas.Close()
            End If
            Dim wx As String
            wx = txtValPago.Text
            wx = Replace(wx, ".", "")
            wx = Replace(wx, ",", ".")
            If e.KeyChar = "." Then
                e.KeyChar = ","
            End If
            If (e.KeyChar = "," And InStr(txtPedido.Text, ",") <> 0) Then
                e.KeyChar = ""
                Exit Sub
            End If
            If (e.KeyChar < "0" Or e.KeyChar > "9") And (e.KeyChar <> ControlChars.Back) And (e.KeyChar <> ",") Then
                e.KeyChar = ""
            Else
            End If
        End If
    End Sub


    Private Sub btnPgto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPgto.Click

        ' Payments of an order whose receipt is already printed cannot be undone. The check relies
        ' on the exact label text set during the order lookup.
        If lblImpresso.Text = "Cupom Impresso" Then
            MessageBox.Show("Não é possível Cancelar os Pgtos", "Cupom já Impresso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            If dgvPgto.RowCount > 0 Then

                Dim wconf As Integer
                wconf = MessageBox.Show("Deseja Cancelar os Pagamentos ? " & txtPedido.Text, "", MessageBoxButtons.YesNo)
                If wconf = vbYes Then
                    Dim clnVenda As ClnVendas = New ClnVendas
                    Dim wvendas As Data.SqlClient.SqlDataReader
                    wvendas = clnVenda.PesquisaVenda(txtPedido.Text)
                    If wvendas.Read = True Then
                        ' Stock was deducted only when the order reached status "P", so stock is
                        ' returned only in that case. Each item row goes through DevolEst and then
                        ' AcertaLocProduto, mirroring the BaixaEst step in txtValPago_KeyPress.
                        If CStr(wvendas.Item("estatus")) = "P" Then
                            wdados = 0
                            Dim wQtd As String = 0
                            While wdados <= dgvItens.RowCount - 1
                                'QUANTIDADE DEVOLVIDA
                                wQtd = dgvItens.Rows(wdados).Cells(3).Value
                                ' The quantity text is changed from comma-decimal form to
                                ' dot-decimal form by removing "." thousand separators and turning
                                ' "," into ".". Example: "1.234,5" becomes "1234.5".
                                wQtd = Replace(wQtd, ".", "")
                                wQtd = Replace(wQtd, ",", ".")

                                Dim ProdControl As New ClnProduto
                                With ProdControl
                                    ' Cell 10 of the item grid holds the product code that the
                                    ' stock calls use.
                                    .Codigo = dgvItens.Rows(wdados).Cells(10).Value
                                    .Locacao = wQtd
                                End With
                                'ACERTO DA LOCAÇÃO
                                ProdControl.DevolEst()
                                ProdControl.AcertaLocProduto(dgvItens.Rows(wdados).Cells(10).Value)
                                wdados += 1
                            End While
                        End If
                        btnEmitir.Enabled = False
                    End If
                    wvendas.Close()
                    Dim VendaControl As New ClnVendas
                    With VendaControl
                        .NumPedido = Trim(txtPedido.Text)
                        .DescontoP = 0
                        .DescontoV = 0
                    End With
                    ' Sets the order discount to zero, clears its payments and calls PedOrcamento
                    ' on it. The steps run in this order using the NumPedido and discount
                    ' properties set just above.
                    VendaControl.DescPedido()  'para zerar o desconto
                    VendaControl.CancePgPedido(txtPedido.Text)
                    VendaControl.PedOrcamento(txtPedido.Text)

                    Dim ControlCont As New ClnContas
                    ' Deletes the receivable entries (ExcluirR) and the employee entries
                    ' (ExcluirF) that txtValPago_Validating wrote for this order number.
                    ControlCont.ExcluirR(Trim(txtPedido.Text))
                    ControlCont.ExcluirF(Trim(txtPedido.Text))

                    MessageBox.Show("Pagamentos Cancelados com Sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Label4 shows the change figure set in txtValPago_KeyPress, so it is reset
                    ' along with the payments.
                    Label4.Text = 0
                    CarregaGrid3()

                    ' Writes an occurrence-log entry under the logged-in user's name for every
                    ' cancellation.
                    Dim ControlOc As New ClnLogin
                    With ControlOc
                        .Usuario = Login.UsernameTextBox.Text
                        .Ocorrencia = "Pedido " & txtPedido.Text & " foi Cancelado os Pagamentos"
                    End With
                    ControlOc.GravOcorrencia()

                    btnFechar.Enabled = True
                    txtPedido.Focus()

                End If
            End If
        End If
    End Sub

    Private Sub FechaCupom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only printer model 2 opens a USB port through the printer interface. A return value of 1
        ' means the port opened.
        If Val(Login.wModeloImpressora) = 2 Then
            ret = InterfaceEpsonNF.IniciaPorta("USB")
            If ret = 1 Then
                MessageBox.Show("Porta de comunicação aberta com sucesso.", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Erro ao abrir a porta de comunicação.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Try
            Dim VendaControl As New ClnVendas
            Dim rsVendas As Data.SqlClient.SqlDataReader
            rsVendas = VendaControl.VerifiEmp("")
            If rsVendas.Read = True Then
                ' modimpressora from the company record decides, at the end of Load, which
                ' fiscal-device buttons stay visible.
                WModeloFiscal = rsVendas.Item("modimpressora")
            End If
            rsVendas.Close()
        Catch ex As Exception
            MessageBox.Show("Acesso negado..")
        End Try


        cmbCPF_CNPJ.SelectedIndex = 0

        Dim FormaControl As New ClnFormaPgt
        Dim wForma As Data.SqlClient.SqlDataReader
        wForma = FormaControl.ListarForma("")
        cmbForma.Items.Clear()
        ' Only payment forms with status "A" and type "V" are listed. Each item is the code, two
        ' spaces and then the name, which is why other handlers take the first two characters as
        ' the form code.
        While wForma.Read
            If wForma.Item("estatus") = "A" And wForma.Item("tipoforma") = "V" Then
                cmbForma.Items.Add(wForma.Item("codigo") & "  " & wForma.Item("forma"))
            End If
        End While
        wForma.Close()
        cmbForma.SelectedIndex = 0
        ' Starts with order "0", which the Enter handler treats as no order.
        txtPedido.Text = 0
        txtPedido.Focus()
        btnEmitir.Enabled = False
        CarregaGrid2()
        CarregaGrid3()
        ' Models below 2 keep the device buttons visible; any higher model hides all three.
        If Val(WModeloFiscal) < 2 Then   'modelo fiscal
            Exit Sub
        End If
        btnBuscaSAT.Visible = False
        btnConsultaSat.Visible = False
        btnTCup.Visible = False
    End Sub


    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click

        ' Nothing happens for an empty item grid. Confirming reloads both grids and then enables
        ' cmbForma so the first payment can be entered.
        If dgvItens.RowCount > 0 Then
            CarregaGrid2()
            CarregaGrid3()
            Dim wconf As Integer
            wconf = MessageBox.Show("Deseja Fechar o Pedido? " & txtPedido.Text, "", MessageBoxButtons.YesNo)
            If wconf = vbYes Then
                Dim VendaControl As New ClnVendas
                cmbForma.Enabled = True
                cmbForma.SelectedIndex = 0
                cmbForma.Focus()
            End If
        End If
    End Sub


    Private Sub cmbForma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbForma.KeyPress

        ' Enter saves the current paid text in wTroco before txtValPago is enabled. The Tab key
        ' sent next moves focus into txtValPago for the amount.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            wTroco = txtValPago.Text
            txtValPago.Enabled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtValPago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValPago.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            ' Moving focus to cmbForma lets txtValPago lose focus, which is when its Validating
            ' handler records the payment.
            cmbForma.Focus()
            Dim wx As String
            wx = txtValPago.Text

            wx = Replace(wx, ".", "")
            wx = Replace(wx, ",", ".")
            ' An amount of zero or less means no more payments. A negative entry is shown unsigned
            ' in Label4 (for example, "-5" shows 5), and the order is closed by deducting stock
            ' for every item row.
            If Val(wx) <= 0 Then

                Label4.Text = Val(wx) * -1
                txtValPago.Text = 0

                cmbForma.Enabled = False
                txtValPago.Enabled = False

                ' Closing is locked after stock is deducted. Only the payment-cancel path turns it
                ' back on.
                btnFechar.Enabled = False

                wdados = 0
                Dim Qtd As String = 0
                While wdados <= dgvItens.RowCount - 1
                    Qtd = dgvItens.Rows(wdados).Cells(3).Value

                    Qtd = Replace(Qtd, ".", "")
                    Qtd = Replace(Qtd, ",", ".")

                    Dim ProdControl As New ClnProduto
                    With ProdControl
                        .Codigo = dgvItens.Rows(wdados).Cells(10).Value
                        .Locacao = Qtd
                    End With
                    ProdControl.BaixaEst()
                    ProdControl.AcertaLocProduto(dgvItens.Rows(wdados).Cells(10).Value)
                    wdados += 1
                End While
            End If
            ' The amount box is disabled after every Enter, so the next payment has to start again
            ' from cmbForma.
            txtValPago.Enabled = False
        End If
        ' Turns a typed "." into "," and blocks a second comma, so the text stays in comma-decimal
        ' form.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If (e.KeyChar = "," And InStr(txtValPago.Text, ",") <> 0) Then
            e.KeyChar = ""
        Else

        End If
    End Sub


    Private Sub txtValPago_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValPago.Validating
        Dim w As String
        w = txtValPago.Text
        ' w holds the amount in dot-decimal form for Val and for the stored values. The CDbl
        ' checks below read the original comma text instead.
        w = Replace(w, ".", "")
        w = Replace(w, ",", ".")
        Try
            ' Example: wTroco captured "30" and the new amount is "50", so wTroco becomes 20. If
            ' the captured value was 0, the difference equals the amount and is reset to 0. An
            ' amount that does not exceed the captured value gives 0.
            If CDbl(txtValPago.Text) > CDbl(wTroco) Then
                wTroco = txtValPago.Text - wTroco
                If CDbl(txtValPago.Text) = CDbl(wTroco) Then
                    wTroco = 0
                End If
                wTroco = Replace(wTroco, ".", "")
                wTroco = Replace(wTroco, ",", ".")
            Else
                wTroco = 0
            End If
        Catch ex As Exception
            w = 0
            txtValPago.Text = 0
        End Try

        ' A nonzero amount always writes a cash entry. The payment form code comes from the first
        ' two characters of the combo text, as built in Load.
        If Val(w) <> 0 Then
            Dim Controlv As New ClnVendas
            With Controlv
                .formapgto = cmbForma.Text.Substring(0, 2)
                .Data = dtpData.Text
                .ValorCred = w
                .valorSaida = 0
                .Controle = "P"
                .NumPedido = txtPedido.Text
                .Usuario = Login.UsernameTextBox.Text
                .Descricao = "Movimentacao de Vendas"
                .TpLan = "R"
                .Lanc = "P"
                .Codigo = 0
                .Troco = wTroco
                .Hora = FormatDateTime(Date.Now, DateFormat.ShortTime)
            End With
            Controlv.GravarCaixa()

            Dim wGerCred As String = ""
            Dim wDias As String = 0
            Dim wftpgto As New ClnFormaPgt
            Dim wfrmvalor As Data.SqlClient.SqlDataReader
            wfrmvalor = wftpgto.PesqForma(cmbForma.Text.Substring(0, 2))
            ' gercred is read from the chosen payment form. A missing or null value leaves it
            ' empty, which is then treated as payment on the spot.
            If wfrmvalor.Read = True Then
                Try
                    wGerCred = wfrmvalor.Item("gercred")
                Catch ex As Exception
                End Try
            End If
            wfrmvalor.Close()
            ' Customer and account entries are written only when the CPF/CNPJ mask holds more than
            ' its blank literal.
            If mskCPF.Text <> "   .   .   -" Then
                Dim w_ClienteControl As New clnClientes
                Dim ws_codigo As Data.SqlClient.SqlDataReader
                ws_codigo = w_ClienteControl.TotalCredito(mskCPF.Text)
                ww_Codcli = ""
                If ws_codigo.Read = True Then
                    Try
                        ' ww_Codcli is a form field. It is cleared before each lookup, so it
                        ' stays empty if no customer matches.
                        ww_Codcli = ws_codigo.Item("cod_cli")
                    Catch ex As Exception
                    End Try
                End If
                ws_codigo.Close()
                Dim w_FuncControl As New clnFuncionarios
                Dim ws_Funcodigo As Data.SqlClient.SqlDataReader
                ws_Funcodigo = w_FuncControl.ListaCompra(mskCPF.Text)
                ww_CodFun = ""
                If ws_Funcodigo.Read = True Then
                    Try
                        ww_CodFun = ws_Funcodigo.Item("cod_fun")
                    Catch ex As Exception
                    End Try
                End If
                ws_Funcodigo.Close()
                Dim wft_dias As String
                wft_dias = 0
                ' A form with gercred "S" asks for a number of days. An empty or non-numeric
                ' answer counts as 0. The entry is stored with control "A", ValorPg 0 and dates
                ' moved forward by those days.
                If wGerCred = "S" Then         'gera contas a receber para dias futuros
                    wGerCred = "A"
                    wDias = 0
                    Dim ws_Dia As String
                    Dim ws_Titulo As String
                    ws_Dia = "Informe a Qtd. de Dias p/Pagamento.. "
                    ws_Titulo = "Inclusão em Contas a Receber"
                    Dim ws_Resp As String
                    ws_Resp = 0
                    Dim ws_qtd As Object = InputBox(ws_Dia, ws_Titulo, ws_Resp, 30, 500)
                    If ws_qtd <> "" Then          'entrar com a quantidade
                    Else
                        ws_qtd = 0
                    End If
                    If IsNumeric(ws_qtd) Then
                    Else
                        ws_qtd = 0
                    End If
                    wft_dias = ws_qtd
                Else                    'pagamento a vista
                    wGerCred = "P"
                    wDias = w
                End If
                Dim ContControl As New ClnContas
                'Gravando em contas a Receber
                If cmbForma.Text.Substring(0, 2) <> "26" Then
                    With ContControl
                        .Data = Trim(Format(dtpData.Value.AddDays(wft_dias), "dd/MM/yyyy"))
                        .Sequencia = 0
                        .Valor = w
                        .Descricao = "Compra de Mercadoria"
                        .Codigo = Trim(ww_Codcli)
                        .Controle = wGerCred
                        .Obs = ""
                        .ValorPg = wDias
                        .DataPg = Trim(Format(dtpData.Value.AddDays(wft_dias), "dd/MM/yyyy"))
                        .Documento = txtPedido.Text
                    End With
                    ContControl.GravarCr()
                Else
                    With ContControl
                        .Data = Trim(Format(dtpData.Value.AddDays(wft_dias), "dd/MM/yyyy"))
                        .Sequencia = 0
                        .Valor = "-" & w
                        .Descricao = "Vale Mercadoria"
                        .Codigo = Trim(ww_CodFun)
                        .Controle = wGerCred
                        .Tipo = "D"
                        .Obs = ""
                        .ValorPg = "-" & w
                        .DataPg = Trim(Format(dtpData.Value.AddDays(wft_dias), "dd/MM/yyyy"))
                        .Documento = txtPedido.Text
                        .Comissao = 0
                        .Empresa = "1"
                    End With
                    ContControl.GravarFun()
                End If
            End If
        End If
        ' Both grids are reloaded after every validation, including the ones that record nothing.
        CarregaGrid2()
        CarregaGrid3()
    End Sub

    Private Sub btnConsultaSat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultaSat.Click
        If Login.wCupomFisc = "I" Then
            If Val(Login.wModeloImpressora) > 1 Then
                Dim ChaveNumerica As Integer
                ' Int(99999 * Rnd() + 10000) gives a number from 10000 to 109998, used as the
                ' session number for the query.
                ChaveNumerica = System.Math.Abs(Int((99999 * Rnd()) + 10000))
                Try
                    ret = Marshal.PtrToStringAnsi(Declaracao_Func_SAT.ConsultarSAT(ChaveNumerica))
                    ' Shows field index 3 of the pipe-separated reply. A shorter reply makes
                    ' Sep_Delimitador throw, which shows "Falha".
                    MessageBox.Show((Sep_Delimitador("|", 3, ret)), "Retorno do SAT")
                Catch ex As Exception
                    MessageBox.Show("Falha", "Retorno do SAT")
                End Try
            End If
        End If
    End Sub

    Private Function ConverterToUTF8(ByVal dados As String) As String
        Dim retBytes As Byte()
        Dim dadosBytes As Byte()
        ' The text is encoded to UTF-8 bytes and then read back with the system default code page.
        ' Example: "é" becomes the two bytes C3 A9, which come back as two separate characters
        ' under a single-byte code page.
        dadosBytes = System.Text.Encoding.Unicode.GetBytes(dados)
        retBytes = System.Text.Encoding.Convert(System.Text.Encoding.Unicode, _
        System.Text.Encoding.UTF8, _
        dadosBytes)
        Return System.Text.Encoding.Default.GetString(retBytes)
    End Function

    Private Function LerArqTxt(ByVal NomeArq As String) As String
        Try
            Dim objReader As New StreamReader(NomeArq)
            ' The parameter is reused to hold the file contents. Any read error shows the message
            ' and returns an empty string before conversion.
            NomeArq = objReader.ReadToEnd
            objReader.Close()
        Catch ex As Exception
            MessageBox.Show("ERRO: " & ex.ToString, "Erro")
            Return ""
        End Try
        Return ConverterToUTF8(NomeArq)
    End Function
    Private Function Sep_Delimitador(ByVal sep As Char, ByVal posicao As Integer, ByVal dados As String) As String
        Dim array() As String
        array = dados.Split(sep)
        ' Positions start at 0. A position past the last field throws IndexOutOfRangeException.
        Return array(posicao)
    End Function

    Private Function Base64ToString(ByVal base64 As String) As String
        Dim ASCIIEnc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding
        ' Invalid Base64 throws FormatException. ASCII decoding turns bytes above 127 into "?".
        Dim vetorBytes() As Byte = System.Convert.FromBase64String(base64)
        Return ASCIIEnc.GetString(vetorBytes)
    End Function

    Private Function PegarPathArq() As String
        Dim dialog As New OpenFileDialog()
        dialog.InitialDirectory = ""
        dialog.Filter = "txt (*.txt)|*.txt| xml (*.xml)|*.xml"
        dialog.Title = "Selecione um Arquivo XML ou TXT"
        dialog.CheckFileExists = True
        dialog.CheckPathExists = True
        ' FilterIndex is 1-based, so 2 preselects the XML filter.
        dialog.FilterIndex = 2
        If (dialog.ShowDialog() = DialogResult.OK) Then
            Return dialog.FileName
        Else
            ' Callers must check for the literal "Cancelado", since no path is returned when the
            ' dialog is dismissed.
            Return "Cancelado"
        End If
    End Function


    Private Sub btnTCup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTCup.Click
        ' The CompactArq dialog opens modally only when the login's wCupomFisc flag is "I".
        If Login.wCupomFisc = "I" Then
            CompactArq.ShowDialog()
        End If
    End Sub
End Class
