Imports System.Data.SqlClient
Imports System.IO
Imports BemaFiscal


Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters txtPedido to digits and acts on Enter. A nonzero number loads that existing order,
    ''' along with its customer, grids, stock warnings and credit. An empty or zero number creates a
    ''' new order with consumer defaults, saves it, and shows the number that UltimoRegistro
    ''' returns.
    ''' </summary>
    Private Sub txtPedido_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPedido.KeyPress
        ' Backspace and Enter are also marked handled here. The Enter branch below still runs
        ' because it tests KeyChar, not Handled.
        If Char.IsNumber(e.KeyChar) = False Then e.Handled = True
        Dim wSaldoEstoque As String
        Dim Sql As String
        Dim lrp As SqlDataReader
        ' Every other key gets only the digit filter above.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            Princi.ToolStripStatusLabel4.Text = "Criando Pedido"
            Princi.StatusStrip1.Refresh()

            e.Handled = True

            btnDesconto.Enabled = True
            cmbCond_ped.Enabled = True
            btnPgto.Enabled = True
            ' The order number is locked once submitted. It is re-enabled only when the number is
            ' not found, or by btnCancelar.
            txtPedido.Enabled = False
            txtNome.Enabled = True
            mskCPF.Enabled = True
            mskTelefone.Enabled = True
            txtEndereco.Enabled = True
            txtCidade.Enabled = True
            txtBairro.Enabled = True
            mskCEP.Enabled = True
            btnCancelar.Enabled = True
            btnFechar.Enabled = True
            txtObservacao.Enabled = True
            txtPontoDeRefer.Enabled = True
            txtEndEntre.Enabled = True
            txtBaiEntre.Enabled = True
            mskCEPEntre.Enabled = True
            dtpDatEntrega.Enabled = True
            txtObs.Enabled = True
            ' Text <> 0 compares the text numerically, so "0" and "00" take the new-order branch.
            ' AndAlso keeps an empty box from reaching that conversion.
            If txtPedido.Text <> "" AndAlso txtPedido.Text <> 0 Then
                Princi.ToolStripStatusLabel4.Text = "Buscando Pedido"
                Princi.StatusStrip1.Refresh()


                lblDescricao.Text = "Cadastro de Clientes"
                wControleGrid = 2
                Dim c_prod As New ClnVendas()
                ' An unknown number gives no row and falls to the branch that re-enables
                ' txtPedido.
                lrp = c_prod.PesquisaVenda(txtPedido.Text)
                If lrp.Read = True Then
                    ' Any PedidoAbre other than "B" loads the order. "B" shows the already-open
                    ' message, resets Login.wPedOrcAbe, calls DesbloqueiaPed and closes the form.
                    If CStr(lrp("PedidoAbre")) <> "B" Then

                        With c_prod
                            .NumPedido = txtPedido.Text
                        End With
                        ' BloqueiaPed runs only when Login.wBloqPe is "S", and relies on NumPedido
                        ' being set just above.
                        If Login.wBloqPe = "S" Then c_prod.BloqueiaPed()


                        ' Val returns 0 for a non-numeric wAcesso, so such a user counts as below
                        ' level 3 and loses the payment and cancel buttons.
                        If Val(Login.wAcesso) < 3 Then
                            btnPgto.Visible = False
                            btnCancelar.Visible = False
                            btnCanRetira.Visible = False
                        End If
                        ' Permite acesso para excluir situações do pedido


                        If Login.wLayOutProg <> 0 Then

                            ' This is the same hiding that Pedido_Load and the new-order branch
                            ' apply whenever wLayOutProg is nonzero.
                            btnFechar.Visible = False
                            btnPgto.Visible = False
                        End If

                        ' A cpf_cnpj of "1" is what the new-order branch writes together with the
                        ' name CONSUMIDOR. For such an order the name comes straight from the
                        ' order; any other document looks up the customer's name and tipocli.
                        If Trim(lrp("cpf_cnpj")) <> "1" Then
                            Dim dad3 As New clnClientes
                            Dim lcc As SqlDataReader = dad3.TotalCredito(lrp("cpf_cnpj"))
                            If lcc.Read = True Then
                                ' A failure reading nome or tipocli only zeroes lblCredito, and
                                ' txtNome keeps whatever it already had.
                                Try
                                    txtNome.Text = lcc("nome")
                                    wTabelaCliente = lcc("tipocli")
                                Catch ex As Exception
                                    lblCredito.Text = 0
                                End Try
                            End If
                        Else
                            txtNome.Text = lrp("nome")
                        End If

                        mskTelefone.Text = CStr(lrp("telefone")).Replace(" ", "")
                        txtEndereco.Text = lrp("endereco")
                        txtEndEntre.Text = lrp("enderecoent")
                        txtBairro.Text = lrp("bairro")
                        txtBaiEntre.Text = lrp("bairroent")
                        txtCidade.Text = lrp("cidade")
                        txtObs.Text = lrp("observacao")
                        mskCEP.Text = lrp("cep")
                        mskCEPEntre.Text = lrp("cepent")
                        ' Strips dots, slash, dash and parentheses so the mask receives digits
                        ' only. For example, "12.345.678/0001-90" becomes "12345678000190".
                        mskCPF.Text = Trim(CStr(lrp("cpf_cnpj")).Replace(".", "").Replace("/", "").Replace("-", "").Replace("(", "").Replace(")", ""))
                        dtpDatEntrega.Value = lrp("dataentrega")
                        ' Each Try here covers a column whose value may not fit the control. A
                        ' failed assignment falls back to a default instead of aborting the load.
                        Try
                            lblDtRegPed.Text = lrp("RegistroPed")
                        Catch ex As Exception
                            lblDtRegPed.Text = "Não Registrado"
                        End Try
                        Try
                            txtPontoDeRefer.Text = lrp("objetivo")
                        Catch ex As Exception
                            txtPontoDeRefer.Text = ""
                        End Try

                        Try
                            txtFrete.Text = lrp("frete")
                            lblFrete.Text = lrp("frete")
                        Catch ex As Exception
                            txtFrete.Text = 0
                            lblFrete.Text = 0
                        End Try


                        ' This setting is overridden by the cond_ped check below, which assigns
                        ' Enabled again.
                        If CStr(lrp("disponivel")) = "D" Then
                            dtpDatEntrega.Enabled = True
                        Else
                            dtpDatEntrega.Enabled = False
                        End If

                        ' Status "P" locks the order: item entry controls are hidden and edit
                        ' buttons disabled. Only access level 3 or above may still change
                        ' cmbTipoPed.
                        If CStr(lrp("estatus")) = "P" Then
                            DtpData.Value = lrp("data")
                            lblEstatus.Text = "Pedido Fechado"
                            btnFechar.Enabled = False
                            txtProduto.Visible = False
                            txtFator1.Visible = False
                            txtFator2.Visible = False
                            txtQtd.Visible = False
                            txtCodigo.Visible = False
                            txtObservacao.Visible = False
                            btnExcluir.Enabled = False
                            btnAlterar.Enabled = False
                            btnDesconto.Enabled = False
                            btnImpPEnt.Enabled = True
                            txtNome.ReadOnly = True
                            mskCPF.ReadOnly = True
                            If Val(Login.wAcesso) < 3 Then cmbTipoPed.Enabled = False Else cmbTipoPed.Enabled = True

                        Else

                            lblEstatus.Text = "Pedido em Aberto"
                            btnFechar.Enabled = True
                            txtProduto.Visible = True
                            txtFator1.Visible = True
                            txtFator2.Visible = True
                            txtQtd.Visible = True
                            txtCodigo.Visible = True
                            txtObservacao.Visible = True
                            btnExcluir.Enabled = True
                        End If

                        If CStr(lrp("tipopedido")) = "M" Then
                            cmbTipoPed.Text = "Manhã"
                        Else
                            cmbTipoPed.Text = "Tarde"
                        End If

                        ' This runs after the disponivel check, so Retira always disables the
                        ' delivery date and Entrega always enables it.
                        If CStr(lrp("cond_ped")) = "E" Then

                            cmbCond_ped.Text = "Entrega"
                            dtpDatEntrega.Enabled = True
                        Else
                            cmbCond_ped.Text = "Retira"
                            dtpDatEntrega.Enabled = False
                        End If

                        Label18.Text = txtPedido.Text
                        Label18.Visible = True

                        txtNumAlt.Text = txtPedido.Text
                        If Val(Login.wAcesso) >= 5 Then txtNumAlt.Visible = True

                        Princi.ToolStripStatusLabel4.Text = "Carregando Itens"
                        Princi.StatusStrip1.Refresh()
                        ' These loads run before the photo, stock and attendant steps, which read
                        ' dgvItens and dgvPgto as they stand afterwards.
                        CarregaGrid()

                        CarregaGrid2()

                        CarregaGrid3()

                        CarregaGrid5()

                        'PFoto
                        Try

                            ' Cell 20 of the current item row is read as image bytes. No current
                            ' row, a null cell or bytes that are not an image all fall back to the
                            ' Interr resource.
                            Dim Img() As Byte = DirectCast(dgvItens.CurrentRow.Cells(20).Value,  _
                                    Byte())

                            Dim Str As New MemoryStream(Img)
                            PicFoto.Image = Image.FromStream(Str)
                        Catch ex As Exception
                            PicFoto.Image = My.Resources.Interr
                        End Try

                        ' wdados walks every item row by index, from 0 to RowCount - 1.
                        wdados = 0

                        Do While wdados <= dgvItens.RowCount - 1

                            Dim rlp As SqlDataReader
                            Dim dap As New ClnProduto
                            ' Cell 11 of the row supplies the product key passed to PesqProd.
                            rlp = dap.PesqProd(dgvItens.Rows(wdados).Cells(11).Value)
                            If rlp.Read = True Then

                                wmin = rlp("qtdminima")
                                ' The balance is qtd plus locacao, held as text so that the comma
                                ' separator can become a dot. Val stops at a comma, so "12,5"
                                ' would read as 12, while "12.5" reads as 12.5.
                                wSaldoEstoque = rlp("qtd") + rlp("locacao")
                                wSaldoEstoque = Replace(wSaldoEstoque, ",", ".")
                                wmin = Replace(wmin, ",", ".")
                                ' This compares txtQtd, not the row's own quantity, so every row
                                ' tests the same typed value against its own minimum.
                                If Val(txtQtd.Text) >= Val(wmin) Then wdesconto = 0
                                ' Example: with a minimum of 5 and a balance of 3, the
                                ' below-minimum warning appears. A balance of 0 or less skips it
                                ' and shows the zero-stock warning instead.
                                If Val(wSaldoEstoque) <= Val(wmin) And Val(wSaldoEstoque) > 0 Then MessageBox.Show("Estoque abaixo do Mínimo..", dgvItens.Rows(wdados).Cells(1).Value)
                                If Val(wSaldoEstoque) <= 0 Then MessageBox.Show("Estoque Zerado..", dgvItens.Rows(wdados).Cells(1).Value)

                            End If

                            wdados = wdados + 1
                        Loop

                        ' txtValPago is compared numerically. With 0 paid, as Pedido_Load sets it,
                        ' the cancel and credit buttons are hidden.
                        If txtValPago.Text <= 0 Then
                            btnCancelar.Visible = False
                            btnCred.Visible = False
                        End If
                        ' This needs cmbForma to hold at least one item, and Pedido_Load fills it.
                        cmbForma.SelectedIndex = 0

                        Try

                            ' Column 3 of the current payment row names the attendant. With no
                            ' payment row the label is left empty.
                            lblAtende.Text = "Atendido por " & CStr(dgvPgto.CurrentRow.Cells(3).Value).ToUpper()


                        Catch ex As Exception
                            lblAtende.Text = ""
                        End Try

                        ' Credit is reset before the lookup, so a document that TotalCredito does
                        ' not find shows 0.
                        lblCredito.Text = 0
                        If Trim(mskCPF.Text) <> "" Then

                            Dim dad3 As New clnClientes
                            Dim lcc As SqlDataReader = dad3.TotalCredito(mskCPF.Text)
                            If lcc.Read = True Then
                                Try
                                    lblCredito.Text = lcc("credito")
                                    txtNome.Text = lcc("nome")
                                    ww_Codcli = lcc("cod_cli")
                                    Try
                                        ' A cabecalho longer than one character shows PicSTCLi and
                                        ' sets wwcondPcli to "N". An ApresentaOco of "N" keeps the
                                        ' icon visible but disabled.
                                        wOcorCliente = lcc("cabecalho")
                                        If CStr(lcc("cabecalho")).Length > 1 Then
                                            wwcondPcli = "N"
                                            PicSTCLi.Visible = True

                                            If CStr(lcc("ApresentaOco")) = "N" Then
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

                            'Verificar se existe carteira em aberto
                            lcc = dad3.TotalCarteira(ww_Codcli)
                            ' TotalCarteira gets ww_Codcli from the credit lookup above. If that
                            ' lookup found no row, ww_Codcli still holds whatever it had before.
                            If lcc.Read = True Then
                                Try
                                    lblCarteira.Text = lcc("valor")
                                Catch ex As Exception
                                    lblCarteira.Text = 0
                                End Try
                            End If


                        End If
                        btnAtualiza.Visible = True

                        txtNome.BackColor = Color.Pink

                        Princi.ToolStripStatusLabel4.Text = "..."
                        Princi.StatusStrip1.Refresh()
                        txtObs.Focus()

                    Else

                        MessageBox.Show("Pedido já esta Aberto", "Pedido Bloqueado")
                        Login.wPedOrcAbe = 0

                        Dim ClnDesb As New ClnVendas
                        With ClnDesb
                            .NumPedido = txtPedido.Text()
                        End With
                        ClnDesb.DesbloqueiaPed()

                        ' Close comes before the status bar reset, and the status text is still
                        ' cleared afterwards.
                        Me.Close()

                        Princi.ToolStripStatusLabel4.Text = "..."
                        Princi.StatusStrip1.Refresh()

                    End If

                Else
                    ' Number not found: txtPedido is re-enabled for another try, and the fields
                    ' enabled above stay enabled.
                    txtNome.BackColor = Color.Pink
                    txtPedido.Enabled = True
                    txtPedido.Focus()


                End If




            Else
                ' New-order defaults are the CONSUMIDOR name with document "1", Tarde, Retira, and
                ' the company freight from Login.wEmpFrete.
                lblDescricao.Text = "Cadastro de Clientes"
                txtNome.Text = "CONSUMIDOR"
                mskCPF.Text = "1"
                wControleGrid = 2

                cmbTipoPed.Text = "Tarde"
                cmbCond_ped.Text = "Retira"

                txtFrete.Text = Login.wEmpFrete
                ' lblFrete holds the formatted freight, which is later sent as Frete with commas
                ' turned into dots. The text box copy gets a dot separator right away.
                lblFrete.Text = Format$(Convert.ToDouble(txtFrete.Text), "##,##0.00")
                txtFrete.Text = Replace(txtFrete.Text, ",", ".")


                btnAlterar.Enabled = True

                Dim ldisp As String = "D"
                Dim Vendas As New ClnVendas()
                With Vendas

                    .Data = DtpData.Text
                    .Estatus = "O" ' pede em aberto para bloqeuar a tela de sistema
                    .Controle = " "
                    .valor = 0
                    .Cod_Usu = "1"
                    .cod_cli = "1"
                    ' Replaces each pair of spaces with one, turns & into e, and removes quote and
                    ' accent characters before the text is saved. Endereco, EnderecoEnt,
                    ' Observacao and Objetivo get the same treatment.
                    .Nome = Trim(txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", ""))
                    .Endereco = Trim(txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", ""))
                    .Bairro = Trim(txtBairro.Text)
                    .Cidade = Trim(txtCidade.Text)
                    .CEP = mskCEP.Text
                    .Telefone = Trim(mskTelefone.Text)
                    ' Same digit stripping as when an existing order is loaded.
                    .Cpf_cnpj = Trim(mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace("(", "").Replace(")", ""))
                    .EnderecoEnt = Trim(txtEndEntre.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", ""))
                    .BairroEnt = Trim(txtBaiEntre.Text)
                    .CEPEnt = mskCEPEntre.Text
                    .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                    ' Only the first letter is stored, so "Retira" gives R and "Entrega" gives E.
                    ' Loading maps E back to Entrega and anything else to Retira.
                    .Cond_Ped = cmbCond_ped.Text.Substring(0, 1) ' define se a condição do pedido é para entrega ou retira

                    ' "Tarde" is stored as T. Loading maps M to Manhã and any other letter to
                    ' Tarde.
                    .TipoPedido = cmbTipoPed.Text.Substring(0, 1)
                    .DescontoP = 0
                    .DescontoV = 0
                    .Observacao = txtObs.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                    .Objetivo = txtPontoDeRefer.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")

                    .Disponivel = ldisp
                    .Impresso = ""
                    .RegistroPed = DateTime.Now
                    .Frete = lblFrete.Text.Replace(",", ".")
                End With

                ' The number shown comes from UltimoRegistro after Gravar. If that returns no row,
                ' txtPedido keeps 0.
                Vendas.Gravar()
                txtPedido.Enabled = False
                Dim rc_nota As SqlDataReader = Vendas.UltimoRegistro("")
                If rc_nota.Read = True Then
                    txtPedido.Text = rc_nota("numpedido")
                End If


                Label18.Text = txtPedido.Text
                Label18.Visible = True

                txtNumAlt.Text = txtPedido.Text
                If Val(Login.wAcesso) >= 5 Then txtNumAlt.Visible = True
                ' Unlike the load branch, txtPedido is hidden here, and Label18 and txtNumAlt
                ' display the number instead.
                txtPedido.Visible = False
                btnAtualiza.Visible = True
                txtNome.BackColor = Color.Pink

                txtQtd.Enabled = True
                txtProduto.Enabled = True
                lblCredito.Text = 0
                txtProduto.Focus()
                Princi.ToolStripStatusLabel4.Text = "..."
                Princi.StatusStrip1.Refresh()


                If Login.wLayOutProg <> 0 Then

                    btnFechar.Visible = False
                    btnPgto.Visible = False
                End If
            End If

            ' txtValPago is read in comma-decimal form: thousands dots are removed and the comma
            ' becomes a dot. For example, "1.234,56" becomes "1234.56" for Val.
            Dim ld As String = txtValPago.Text
            ld = Replace(ld, ".", "")

            ld = Replace(ld, ",", ".")
            If Val(ld) > 0 Then btnAlterar.Enabled = True

            ' This is still inside the Enter branch, so KeyChar is Enter here. It matches neither
            ' dot nor comma, so it falls into the last test and is replaced by a null char.
            If e.KeyChar = "." Then e.KeyChar = ","
            If e.KeyChar = "," And InStr(txtPedido.Text, ",") <> 0 Then
                e.KeyChar = (ControlChars.NullChar)
            ElseIf ((e.KeyChar < "0" Or e.KeyChar > "9") _
               And e.KeyChar <> ControlChars.Back And e.KeyChar <> ",") Then
                e.KeyChar = (ControlChars.NullChar)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the Epson port for printer model 5 and applies the access and layout rules to the
    ''' buttons. It also zeroes the value fields and fills cmbForma with the active forms of type V.
    ''' </summary>
    Private Sub Pedido_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Only printer model 5 opens the port of the Epson DLL here.
        If Val(Login.wModeloImpressora) = 5 Then
            ret = InterfaceEpsonNF.IniciaPorta(wwPorta)

            If ret = 1 Then
                MessageBox.Show("Porta de comunicação aberta com sucesso.", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Erro ao abrir a porta de comunicação.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If


        If Val(Login.wAcesso) >= 5 Then DtpData.Enabled = True

        If Login.wLayOutProg <> 0 Then

            btnFechar.Visible = False
            btnPgto.Visible = False
        End If


        cmbCond_ped.TabIndex = 1

        cmbCPF.SelectedIndex = 0
        lblTotalNota.Text = 0
        lblPago.Text = 0
        txtValPago.Text = 0
        ' txtPedido starts at 0, so pressing Enter without typing a number creates a new order.
        txtPedido.Text = 0
        txtFator1.Text = 0
        txtFator2.Text = 0
        txtFrete.Text = 0

        txtPontoDeRefer.Clear()

        txtPedido.Focus()

        Dim c_prod As New ClnFormaPgt
        Dim lrp As SqlDataReader = c_prod.ListarForma("")

        cmbForma.Items.Clear()

        Do While lrp.Read

            ' Lists only forms with estatus "A" and tipoforma "V", each shown as its code, two
            ' spaces and its name.
            If lrp("estatus") = "A" And lrp("tipoforma") = "V" Then
                cmbForma.Items.Add(lrp("codigo") & "  " & lrp("forma"))

            End If

        Loop

        ' This needs at least one listed form.
        cmbForma.SelectedIndex = 0


        ' A wLinha4 of "01" picks the WhiteSmoke background, and any other value picks
        ' LightSteelBlue.
        If Login.wLinha4 = "01" Then

            Me.BackColor = Color.WhiteSmoke

        Else
            Me.BackColor = Color.LightSteelBlue

        End If

    End Sub
    ''' <summary>
    ''' Cancels only when dgvPgto has no rows. When payments are listed it refuses and asks for them
    ''' to be cancelled first.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        If dgvPgto.RowCount() <= 0 Then
            Dim rs As String = MessageBox.Show("Deseja Cancelar o Pedido? " & txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo)

            If rs = DialogResult.Yes Then

                Dim Lcve As New ClnVendas()
                ' CancePedido and CancePgPedido both take the order number. The form closes right
                ' after, so the reset of txtPedido below only matters until Close.
                Lcve.CancePedido(txtPedido.Text)
                Lcve.CancePgPedido(txtPedido.Text)
                MessageBox.Show("Pedido Cancelado com sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

                txtPedido.Text = 0
                txtPedido.Enabled = True
                txtPedido.Focus()
                Me.Close()

            End If
        Else
            MessageBox.Show("Existem Pagamentos Registrados Neste Pedido. Favor Cancelar os Pagamentos", "Operação não Realizada")
        End If
    End Sub
End Class
