Imports System.Data.SqlClient
Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    '==========================================================================================
    Private Sub txtValPago_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValPago.Validating
        ' Handles the payment amount as focus leaves it. It normalises the amount, updates the
        ' shared change value wTroco, records a cash entry, and books the sale to receivables or
        ' to the employee ledger. It then reloads the grids whether or not anything was recorded.
        Dim wValor As String
        Dim wQtdDias As Object
        wValor = txtValPago.Text
        ' Converts the typed amount from "1.234,56" form to "1234.56" by dropping thousands dots
        ' and turning the decimal comma into a dot. Val and the data classes receive this
        ' dot-decimal string.
        wValor = Replace(wValor, ".", "")
        wValor = Replace(wValor, ",", ".")
        Try
            ' wTroco is a form-level value that carries over between payments. The comparison uses
            ' the raw text box, not the normalised wValor.
            If CDbl(txtValPago.Text) > CDbl(wTroco) Then
                ' If wTroco is 80 and 100 is paid, this leaves 20. If wTroco is 0 and 50 is paid,
                ' it becomes 50, and the equality check below sets it back to 0.
                wTroco = (txtValPago.Text - wTroco)
                If CDbl(txtValPago.Text) = CDbl(wTroco) Then
                    wTroco = 0
                End If
                ' Applies the same dot and comma normalisation to the change before it is stored
                ' with the cash entry.
                wTroco = Replace(wTroco, ".", "")
                wTroco = Replace(wTroco, ",", ".")
            Else
                wTroco = 0
            End If
        Catch ex As Exception
            ' Any conversion failure zeroes both the working value and the text box. The Val check
            ' below then skips all recording for this payment.
            wValor = 0
            Me.txtValPago.Text = 0
        End Try
        ' Val reads the dot-decimal string, so "150.00" gives 150. A zero or unparseable amount
        ' records nothing, but the grids are still reloaded.
        If Val(wValor) <> 0 Then

            Dim nvenda As New ClnVendas
            With nvenda
                ' The first two characters of the combo text are the payment method code, because
                ' btnFechar_Click adds items as code, two spaces, name. Substring throws if the
                ' text is shorter than two characters.
                .formapgto = cmbForma.Text.Substring(0, 2)
                .Data = DtpData.Text
                .ValorCred = wValor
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
            ' The cash entry is written before the receivable, so a failure further down leaves
            ' the cash movement already saved.
            nvenda.GravarCaixa()

            Dim wgercred As String = ""
            Dim wvalpago As String = 0
            Dim newformaP As New ClnFormaPgt
            Dim dtrf As SqlDataReader
            ' The gercred flag of the chosen method decides below whether the sale stays open as a
            ' receivable. It stays empty if the method is not found or the column cannot be read.
            dtrf = newformaP.PesqForma(cmbForma.Text.Substring(0, 2))
            If dtrf.Read Then
                Try
                    wgercred = dtrf("gercred")
                Catch ex As Exception

                End Try
            End If
            dtrf.Close()
            ' Client and employee bookkeeping runs only when the document field holds something
            ' other than blanks.
            If Trim(mskCPF.Text) <> "" Then
                Dim newcliente As New clnClientes
                Dim dtrc As SqlDataReader
                dtrc = newcliente.TotalCredito(mskCPF.Text)
                If dtrc.Read Then
                    Try
                        ' ww_Codcli is not cleared here, so if the lookup finds no row it keeps
                        ' the value from an earlier search.
                        ww_Codcli = dtrc("cod_cli")
                    Catch ex As Exception

                    End Try
                End If
                dtrc.Close()

                Dim newlistarF As New clnFuncionarios
                Dim dtrfun As SqlDataReader
                dtrfun = newlistarF.ListaCompra(mskCPF.Text)
                ' Cleared before the lookup, so a document with no matching employee leaves the
                ' employee code empty.
                ww_CodFun = ""
                If dtrfun.Read Then
                    Try
                        ww_CodFun = dtrfun("cod_fun")
                    Catch ex As Exception
                    End Try
                End If
                dtrfun.Close()
                ' By default the entry counts as fully paid on the sale date, with the paid value
                ' equal to the amount and zero days.
                wvalpago = wValor
                Dim wdiasPg As String = 0
                ' A method with gercred "S" creates an open receivable. The control becomes "A",
                ' the paid value becomes 0, and the user is asked for a term in days. Any other
                ' flag becomes "P", meaning paid.
                If wgercred = "S" Then
                    wgercred = "A"
                    wvalpago = 0
                    Dim msg As String = "Informe a Qtd. de Dias p/Pagamento.. "
                    Dim Title As String = "Inclusão em Contas a Receber"
                    Dim DefaultValue As String = 0
                    ' A cancelled dialog returns an empty string and a non-numeric answer fails
                    ' IsNumeric. Both fall back to 0 days, so the due date equals the sale date.
                    wQtdDias = InputBox(msg, Title, DefaultValue, 30, 500)
                    If wQtdDias <> "" Then
                    Else
                        wQtdDias = 0
                    End If
                    If IsNumeric(wQtdDias) Then
                    Else
                        wQtdDias = 0
                    End If
                    wdiasPg = wQtdDias
                Else
                    wgercred = "P"
                End If

                Dim GrContas As New ClnContas

                ' Method code "26" is booked to the employee ledger through GravarFun. Every other
                ' method is booked to the client receivables through GravarCr.
                If cmbForma.Text.Substring(0, 2) <> "26" Then

                    ' The due date and the payment date are the sale date plus wdiasPg days. For
                    ' example, 10/03/2024 plus "30" gives 09/04/2024. wdiasPg is a string and is
                    ' converted implicitly by AddDays.
                    With GrContas

                        '        VENDA DA LOJA             VENDA FUNCIONARIO  
                        .Data = Trim(Format(DtpData.Value.AddDays(wdiasPg), "dd/MM/yyyy"))
                        .Sequencia = 0
                        .Valor = wValor
                        .Descricao = "Compra de Mercadoria"
                        ' Uses the client code found by TotalCredito above, which may be left over
                        ' from an earlier search when no row was found.
                        .Codigo = Trim(ww_Codcli)
                        .Controle = wgercred
                        .Obs = ""
                        .ValorPg = wvalpago
                        .DataPg = Trim(Format(DtpData.Value.AddDays(wdiasPg), "dd/MM/yyyy"))
                        .Documento = txtPedido.Text
                    End With

                    GrContas.GravarCr()
                Else
                    With GrContas

                        .Data = Trim(Format(DtpData.Value.AddDays(wdiasPg), "dd/MM/yyyy"))
                        .Sequencia = 0
                        ' The amount is negated by string concatenation, so "150.00" becomes
                        ' "-150.00", both here and in ValorPg.
                        .Valor = "-" & (wValor)
                        .Descricao = "Vale Mercadoria"
                        .Codigo = Trim(ww_CodFun)
                        .Controle = wgercred
                        .Tipo = "D"
                        .Obs = ""
                        .ValorPg = "-" & wValor
                        .DataPg = Trim(Format(DtpData.Value.AddDays(wdiasPg), "dd/MM/yyyy"))
                        .Documento = txtPedido.Text
                        .Comissao = 0

                        .Empresa = "1"
                    End With
                    GrContas.GravarFun()
                End If
            End If
        End If

        ' Reloading runs on every validation, including when nothing was recorded, so the grids
        ' reflect the current database state.
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()

        Try
            ' Cell 3 of the current payment row names the attendant. With no current row or an
            ' empty cell the exception is caught and the label is cleared.
            lblAtende.Text = "Atendido por " & CStr(Me.dgvPgto.CurrentRow.Cells(3).Value).ToUpper
        Catch ex As Exception
            lblAtende.Text = ""
        End Try

    End Sub
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click

        ' Closing is allowed only when the order has at least one item.
        If dgvItens.RowCount > 0 Then
            Dim newform As New ClnFormaPgt
            Dim dtr As SqlDataReader
            ' Rebuilds the payment combo, keeping only methods with estatus "A" and tipoforma "V".
            dtr = newform.ListarForma("")
            Me.cmbForma.Items.Clear()
            Do While dtr.Read
                If dtr("estatus") = "A" And dtr("tipoforma") = "V" Then
                    ' For document "1", or for a client flagged by mskCPF_KeyPress with wwcondPcli
                    ' "N", only methods with datadisp other than "S" and somafec other than "N"
                    ' are offered. Other clients see every active sale method.
                    If Trim(mskCPF.Text) = "1" Or wwcondPcli = "N" Then
                        If dtr("datadisp") <> "S" And dtr("somafec") <> "N" Then
                            Me.cmbForma.Items.Add(dtr("codigo") & "  " & dtr("forma"))
                        End If
                    Else
                        Me.cmbForma.Items.Add(dtr("codigo") & "  " & dtr("forma"))
                    End If
                End If
            Loop
            dtr.Close()
            ' Throws if the filter left the combo empty.
            cmbForma.SelectedIndex = 0
            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()

            txtEndereco.Enabled = False
            txtCidade.Enabled = False
            txtBairro.Enabled = False
            txtObs.Enabled = False
            mskCEP.Enabled = False
            Dim op As String
            ' The DialogResult is stored in a String and compared with vbYes and vbNo, which hold
            ' the same numeric values as DialogResult.Yes and No.
            op = MessageBox.Show("Deseja Fechar o Pedido? " & txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo)
            Select Case op
                Case vbYes

                    txtProduto.Enabled = False
                    txtQtd.Enabled = False
                    txtObservacao.Enabled = False
                    Dim n As New ClnVendas

                    lblEstatus.Text = "Pedido Fechado"
                    cmbForma.Enabled = True
                    btnExcluir.Enabled = False
                    btnAlterar.Enabled = False

                    cmbForma.SelectedIndex = 0
                    ' The total label is normalised to dot-decimal form before it is stored on the
                    ' order.
                    Dim wTotal As String = lblTotalNota.Text
                    wTotal = Replace(wTotal, ".", "")
                    wTotal = Replace(wTotal, ",", ".")
                    Dim wDisp As String = "D"

                    Dim n2 As New ClnVendas

                    With n2
                        .valor = wTotal
                        ' Text fields are cleaned in a single pass. One double space becomes a
                        ' single space, so four spaces become two. "&" becomes "e", and
                        ' apostrophes, double quotes, acute accents and backticks are removed.
                        .Nome = txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .Endereco = txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .Bairro = txtBairro.Text
                        .Cidade = txtCidade.Text
                        .Telefone = mskTelefone.Text
                        .NumPedido = txtPedido.Text
                        .Cpf_cnpj = mskCPF.Text
                        .EnderecoEnt = txtEndEntre.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .BairroEnt = txtBaiEntre.Text
                        .CEP = mskCEP.Text
                        .CEPEnt = mskCEPEntre.Text
                        .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                        .Data = DtpData.Text
                        ' Condition and order type are stored as the first character of their
                        ' combo text, and Substring throws if that text is empty.
                        .Cond_Ped = cmbCond_ped.Text.Substring(0, 1)
                        .TipoPedido = cmbTipoPed.Text.Substring(0, 1)
                        .Observacao = txtObs.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .Disponivel = wDisp
                        .Objetivo = txtPontoDeRefer.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .Frete = lblFrete.Text.Replace(",", ".")
                    End With
                    ' Updates the order header with availability "D" and the delivery, address and
                    ' freight details.
                    n2.Alterar()

                    Dim nc As New clnClientes()
                    With nc
                        .nome = txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .endereco = txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .bairro = txtBairro.Text
                        .cidade = txtCidade.Text
                        .telefone = mskTelefone.Text
                        .cpf_cnpj = mskCPF.Text
                        .cep = mskCEP.Text
                        .data = DtpData.Text
                        .observacao = txtObs.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                    End With
                    Dim dtrc As SqlDataReader
                    ' The reader is used only to test whether the client exists and is closed
                    ' before any write, so it does not hold the connection during the save.
                    dtrc = nc.PesqCliente(Trim(mskCPF.Text))
                    Dim wExiste As Boolean = dtrc.Read
                    dtrc.Close()
                    ' "   .   .   -" is the document mask with no digits entered. In that case no
                    ' client record is created or updated.
                    If mskCPF.Text <> "   .   .   -" Then
                        If wExiste Then
                            ' Existing clients are updated and new ones inserted, both with the
                            ' order's name, address and contact data.
                            nc.AltCliPed()
                        Else
                            nc.GraCliPed()
                        End If

                    End If

                    cmbForma.Focus()

                Case vbNo
                    txtProduto.Focus()
            End Select
        End If

    End Sub
    Private Sub btnPgto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPgto.Click
        ' Cancelling applies only when the order already has payment rows.
        If dgvPgto.RowCount > 0 Then
            Dim op As Integer
            op = MessageBox.Show("Deseja Cancelar os Pagamentos ? " & txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo)
            Select Case op
                Case vbYes
                    Dim nv As New ClnVendas
                    Dim rds As SqlDataReader
                    rds = nv.PesquisaVenda(txtPedido.Text)
                    Dim wLido As Boolean = rds.Read
                    Dim wEstatus As String = ""
                    If wLido Then wEstatus = CStr(rds("estatus"))
                    rds.Close()
                    If wLido Then
                        ' Stock is returned only when the stored order status is "P".
                        If wEstatus = "P" Then
                            wdados = 0
                            Dim wLocacao As String = 0
                            ' wdados is a form-level index. Each item row gives its location from
                            ' cell 3, normalised to dot-decimal, and its product code from cell
                            ' 10. Stock is returned with DevolEst, then the product location is
                            ' adjusted.
                            Do While wdados <= dgvItens.RowCount - 1
                                wLocacao = CStr(dgvItens.Rows(wdados).Cells(3).Value)
                                wLocacao = Replace(wLocacao, ".", "")
                                wLocacao = Replace(wLocacao, ",", ".")
                                Dim np As New ClnProduto
                                With np
                                    .Codigo = dgvItens.Rows(wdados).Cells(10).Value
                                    .Locacao = wLocacao
                                End With
                                np.DevolEst()
                                np.AcertaLocProduto(dgvItens.Rows(wdados).Cells(10).Value)
                                wdados = wdados + 1
                            Loop
                        End If
                    End If
                    txtProduto.Enabled = True
                    txtQtd.Enabled = True
                    txtObservacao.Enabled = True
                    ' Zeroes both discounts, cancels the order's payments, calls PedOrcamento, and
                    ' removes the entries keyed by the trimmed order number through ExcluirR and
                    ' ExcluirF.
                    Dim n As New ClnVendas
                    With n
                        .NumPedido = (Trim(txtPedido.Text))
                        .DescontoP = 0
                        .DescontoV = 0
                    End With
                    n.DescPedido()
                    n.CancePgPedido(txtPedido.Text)
                    n.PedOrcamento(txtPedido.Text)
                    Dim ncr As New ClnContas
                    ncr.ExcluirR(Trim(txtPedido.Text))
                    ncr.ExcluirF(Trim(txtPedido.Text))
                    MessageBox.Show("Pagamentos Cancelados com Sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Label4.Text = 0
                    CarregaGrid3()

                    ' Logs the cancellation under the logged-in user's name.
                    Dim wocor As New ClnLogin
                    With wocor
                        .Usuario = Login.UsernameTextBox.Text
                        .Ocorrencia = "Pedido " & txtPedido.Text & " foi Cancelado os Pagamentos"
                    End With
                    wocor.GravOcorrencia()

                    btnAlterar.Enabled = True
                    btnFechar.Enabled = True
                    btnExcluir.Enabled = True
                    txtPedido.Focus()
                Case vbNo

            End Select
        End If
    End Sub

    Private Sub mskCPF_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskCPF.KeyPress
        ' The field turns pink on every keystroke, before the Enter check.
        mskCPF.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            ' Enter is accepted only for the document "1" or a text of at least eight characters.
            ' Otherwise focus stays in the field and nothing is loaded.
            If mskCPF.Text <> "1" And mskCPF.Text.Length < 8 Then
                mskCPF.Focus()
                Exit Sub
            End If
            txtQtd.Enabled = True
            txtProduto.Enabled = True
            ' Credit resets to 0 and the price table to "V" before the lookup, so a client that is
            ' not found leaves these defaults in place.
            lblCredito.Text = 0
            wTabelaCliente = "V"
            If mskCPF.Text <> "   .   .   -" Then
                Dim n As New clnClientes()
                Dim dtr As SqlDataReader
                dtr = n.TotalCredito(mskCPF.Text)
                Dim wAchou As Boolean = dtr.Read
                If wAchou Then
                    Try
                        ' Fills the client fields from the credit query. A failure on any column
                        ' stops filling and resets only the credit to 0.
                        lblCredito.Text = dtr("credito")
                        txtNome.Text = dtr("nome")
                        txtEndereco.Text = dtr("endereco")
                        txtBairro.Text = dtr("bairro")
                        mskCEP.Text = dtr("cep")
                        mskTelefone.Text = dtr("telefone")

                        Try
                            ' A missing or unreadable tipocli keeps the default "V" price table.
                            wTabelaCliente = dtr("tipocli")
                        Catch ex As Exception
                            wTabelaCliente = "V"
                        End Try
                        txtCidade.Text = "sao paulo"
                        ww_Codcli = dtr("cod_cli")

                        Try
                            wOcorCliente = dtr("cabecalho")
                            If CStr(dtr("cabecalho")).Length > 1 Then
                                PicSTCLi.Visible = True
                                ' A cabecalho note longer than one character shows the warning
                                ' picture and sets wwcondPcli to "N". That value restricts the
                                ' payment methods offered in btnFechar_Click. ApresentaOco "N"
                                ' keeps the picture visible but disabled.
                                wwcondPcli = "N"
                                If CStr(dtr("ApresentaOco")) = "N" Then
                                    PicSTCLi.Enabled = False
                                Else
                                    PicSTCLi.Enabled = True
                                End If

                            Else
                                wwcondPcli = ""
                                PicSTCLi.Visible = False
                            End If
                        Catch ex As Exception
                            wOcorCliente = ""
                            PicSTCLi.Visible = False
                        End Try

                    Catch ex As Exception
                        lblCredito.Text = 0
                    End Try
                End If
                dtr.Close()
                lblCarteira.Text = 0
                If wAchou Then
                    ' The wallet total is read only for a client that was found, using the code
                    ' just loaded into ww_Codcli.
                    dtr = n.TotalCarteira(ww_Codcli)
                    If dtr.Read Then
                        Try
                            lblCarteira.Text = dtr("valor")
                        Catch ex As Exception
                            lblCarteira.Text = 0
                        End Try
                    End If
                    dtr.Close()
                End If

            End If

            lblDescricao.Text = "Descrição do Produto"
            ' Marks the grid context before CarregaGrid4 runs, then tabs to the next control.
            wControleGrid = 1
            CarregaGrid4()
            txtEndereco.BackColor = Color.Pink
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        ' Filters every keystroke, Enter included, letting through only the digits 0 to 9,
        ' Backspace and the comma.
        If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And Not e.KeyChar = ControlChars.Back And Not e.KeyChar = Chr(44) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus from the delivery date to the delivery address. The method has no Handles
    ''' clause.
    ''' </summary>
    Private Sub dtpDatEntrega_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            txtEndEntre.Focus()
        End If
    End Sub

    Private Sub txtProduto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProduto.KeyDown
        ' The Down arrow moves focus from the product box into the dgv grid.
        If e.KeyValue = Keys.Down Then
            dgv.Focus()
        End If
    End Sub

    Private Sub txtProduto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProduto.KeyPress
        txtNome.BackColor = Color.Pink
        ' Every keystroke clears the item observation, resets the grid context to 1 and sets
        ' txtFator2 to 0.
        txtObservacao.Clear()
        wControleGrid = 1
        txtFator2.Text = 0
        ' Apostrophes are turned into spaces as they are typed.
        If e.KeyChar = "'" Then
            e.KeyChar = " "
        End If
        ' Enter highlights the factor and quantity fields and tabs forward.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            txtFator1.BackColor = Color.Pink
            txtQtd.BackColor = Color.Pink

            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

End Class
