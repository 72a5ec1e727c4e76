' When the form opens, it loads company and fiscal settings, shows the company header, reads the
' next NF-e number and sets controls by access level and fiscal printer model. The operator then
' types an order number and presses Enter. That reads the sale, reloads the grids and works out
' discount, gross total and an approximate tax note from the item rows. Enter in the CPF/CNPJ
' field fills customer address data, and Enter in the name field moves focus on. Form-level values
' such as wwDescPed, wdados and wTotTrib carry state between these steps, so the order must be
' loaded before the totals mean anything.
Imports System.Data.SqlClient
Imports System.IO
Imports BemaFiscal

Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    Private Sub Cupom_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim wVencimento As Date = Login.wVencCertificado
        ' The warning shows only when the stored expiry date is seven or more days before now; an
        ' expiry date still in the future never triggers it.
        If wVencimento <= Date.Now.AddDays(-7) Then
            MessageBox.Show("Seu Certificado Vence em: " & Login.wVencCertificado, "ATENÇÂO - Vencimento do Certificado")
        End If

        If Login.wwwSTFin = "N" Then
            btnEmitir.Enabled = False
        End If

        ' The model is read with Val, so text such as "2" or "5" selects the Epson interface;
        ' IniciaPorta returning 1 counts as success and any other value as failure.
        If Val(Login.wModeloImpressora) = 2 Or Val(Login.wModeloImpressora) = 5 Then
            ret = InterfaceEpsonNF.IniciaPorta(CStr(wwPorta))
            If ret = 1 Then
                MessageBox.Show("Porta de comunicação aberta com sucesso.", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Erro ao abrir a porta de comunicação.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        End If

        txtNumNfe.Clear()
        txtProtAutorizacao.Clear()
        txtMotCancelamento.Clear()

        ' Numeric values are converted implicitly to text, so these boxes show "0", and 0.0 also
        ' shows as "0".
        txtTroco.Text = 0
        txtDescPed.Text = 0
        txtVlICMS.Text = 0.0

        Label28.Text = "CNPJ: " & Login.wEmpreCnpj
        Label30.Text = Login.wEmpreRazao
        Label31.Text = Login.wEmpEnder
        Label32.Text = "Bair. " & Login.wEmpBairro
        Label33.Text = "Mun. " & Login.wEmpMunicipio
        Label34.Text = "CEP: " & Login.wEmpCEP
        Label35.Text = "Tel.. " & Login.wEmpTel
        Label36.Text = "IE.." & Login.wEmpreIE
        Label37.Text = "IM.. " & Login.wEmpreIM
        Label38.Text = "CNEA.. " & Login.wEmpCNAE
        lblVencCertificado.Text = Login.wVencCertificado


        txtNumNota.Text = 0
        ' This default stays when the company query returns no row or throws.
        lblCondNFe.Text = "2 - Homologação"
        Try
            Dim cln As New ClnVendas
            Dim Rs As SqlDataReader
            ' Only the first row of the company reader is used.
            Rs = cln.VerifiEmp("")
            If Rs.Read Then
                ' The next note number is the stored last number plus one, so a stored 120 shows
                ' 121.
                txtNumNota.Text = Rs.Item("NumNFe") + 1
                lblCondNFe.Text = Rs.Item("modonfe")
                WModeloFiscal = Rs.Item("modimpressora")
                Dim imageByte As Byte()
                Dim ms As MemoryStream
                Try
                    ' A null or unreadable logo column raises here, and the catch falls back to
                    ' the built-in resource image.
                    imageByte = CType(Rs.Item("LogoEmpresa"), Byte())
                    ms = New MemoryStream(imageByte)
                    PicImp.Image = Image.FromStream(ms)
                Catch ex As Exception
                    PicImp.Image = My.Resources.sol_orca
                End Try
            End If
            Rs.Close()
        Catch ex As Exception
            ' Any failure in the company lookup leaves the defaults set above and shows one
            ' generic message.
            MessageBox.Show("Acesso negado..")
        End Try

        ' Access levels above 3 get the date-range group and its two labels; lower levels get them
        ' hidden and disabled.
        If Val(Login.wAcesso) > 3 Then
            GroupBox2.Visible = True
            dtpDataImpI.Enabled = True
            dtpDataImpF.Enabled = True
            Label9.Visible = True
            Label64.Visible = True
        Else
            GroupBox2.Visible = False
            dtpDataImpI.Enabled = False
            dtpDataImpF.Enabled = False
        End If

        cmbCPF_CNPJ.SelectedIndex = 0
        cmbIndPres.SelectedIndex = 0    'N0 estabelecimento
        cmbNatOper.SelectedIndex = 0
        cmbIndPag.SelectedIndex = 0
        cmbTipCont.SelectedIndex = 0
        cmbFrete.SelectedIndex = 1

        txtPedido.Text = 0
        txtPedido.Focus()
        btnLPedido.Enabled = True
        ' Emission stays off until an order is loaded with Enter.
        btnEmitir.Enabled = False
        CarregaGrid()
        CarregaGrid3()

        ' WModeloFiscal comes from the company row, so it keeps its earlier value if that read
        ' failed.
        If Val(WModeloFiscal) > 1 Then
            btnMudaSessao.Enabled = True
        Else
            btnBuscaSAT.Visible = False
            btnTCup.Visible = False
            btnStatusSAT.Visible = False
        End If

    End Sub


    Private Sub txtPedido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPedido.KeyPress
        ' Only Enter (character 13) loads an order. The transport, freight and reference fields
        ' are reset first, so stale data from a previous order never survives, even when the new
        ' number is not found.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            wwDescPed = 0
            txtFrete.Text = Format(0.0, "##,##0.00")
            txtDespAdic.Text = Format(0.0, "##,##0.00")
            txtCNPJTransp.Clear()
            txtNomeTransp.Clear()
            txtEndTransp.Clear()
            txtMunTransp.Clear()
            txtUFTransp.Text = "SP"
            txtPesoTransp.Text = Format(0.0, "##,##0.00")
            txtVolumeTransp.Text = 1
            cmbPeso.SelectedIndex = 0

            btnEmitir.Enabled = True
            btnGerNFe.Enabled = True
            txtComplemento.Clear()
            txtNFRef1.Clear()
            txtNFRef2.Clear()

            ' The order field stays locked after Enter and is unlocked again only on the not-found
            ' paths below.
            txtPedido.Enabled = False
            txtNome.Enabled = True
            mskCPF.Enabled = True
            cmbCPF_CNPJ.Enabled = True
            If Login.wwwSTFin = "N" Then
                btnEmitir.Enabled = False
            End If

            ' AndAlso short-circuits, so CDbl is reached only for non-empty numeric text; a zero
            ' order goes to the not-found branch.
            If txtPedido.Text <> "" AndAlso IsNumeric(txtPedido.Text) AndAlso CDbl(txtPedido.Text) <> 0 Then
                Dim cln As New ClnVendas
                Dim Rs As SqlDataReader
                Rs = cln.PesquisaVenda(txtPedido.Text)

                If Rs.Read Then
                    ' A trimmed document longer than 12 characters is taken as a CNPJ, for example
                    ' 14 digits. Otherwise it is taken as a CPF, for example 11 digits. The mask
                    ' is set before the text so the digits fit the right layout.
                    If Trim(Rs.Item("cpf_cnpj")).Length > 12 Then
                        mskCPF.Mask = "00,000,000/0000-00"
                        cmbCPF_CNPJ.SelectedIndex = 1
                    Else
                        mskCPF.Mask = "000,000,000-00"
                        cmbCPF_CNPJ.SelectedIndex = 0
                    End If
                    txtNome.Text = Rs.Item("nome")
                    mskCPF.Text = Rs.Item("cpf_cnpj")
                    Try
                        ' A null CFe cannot be assigned as text, so it throws and the catch leaves
                        ' the coupon empty.
                        txtCupom.Text = Rs.Item("CFe")
                    Catch ex As Exception
                        txtCupom.Text = ""
                    End Try
                    dtpData.Value = Rs.Item("data")
                    wwDescPed = Rs.Item("descontoval")
                    txtDescPed.Text = wwDescPed
                    If Rs.Item("impresso") = "I" Then
                        lblImpresso.Text = "Cupom Impresso"
                    Else
                        lblImpresso.Text = "------------"
                    End If
                    Try
                        ' A null in NFe or DtNFe sends control to the catch, which shows the order
                        ' as free for emission and resets the button caption.
                        txtChavNFe.Text = Rs.Item("NFe")
                        lblNFe.Text = "NFe Impressa ou Gerada"
                        btnValidar.Text = "Enviar NF-e"
                        Label70.Text = Rs.Item("DtNFe")
                        Label71.Text = Rs.Item("NFe")


                    Catch ex As Exception
                        txtChavNFe.Text = ""
                        lblNFe.Text = "Livre para Emissão"
                        Label70.Text = "..."
                        Label71.Text = "..."
                        btnValidar.Text = "Validar NF-e"
                    End Try
                    Try
                        txtPFrete.Text = Rs.Item("Frete")
                    Catch ex As Exception
                        txtPFrete.Text = 0.0
                    End Try
                    Try
                        Label72.Text = Rs.Item("DtNFeCancelada")
                    Catch ex As Exception
                        Label72.Text = "..."
                    End Try
                    Try
                        Label73.Text = Rs.Item("DtUENFe")
                        Label74.Text = Rs.Item("UENFe")
                    Catch ex As Exception
                        Label73.Text = "..."
                        Label74.Text = "..."
                    End Try

                    ' The grids are reloaded here because the discount and tax loops below read
                    ' dgvItens.
                    CarregaGrid()
                    CarregaGrid2()
                    ' Substring needs at least 47 characters. It skips a 3-character prefix and
                    ' takes the 44-digit access key. A shorter CFe value is treated as no coupon.
                    If txtCupom.Text.Length > 46 Then
                        cmbNatOper.Enabled = False
                        cmbNatOper.Text = "Lançamento efetuado em decorrência de emissão de documento fiscal ECF/NFCe"
                        txtNFRef1.Text = txtCupom.Text.Substring(3, 44)
                        txtNFRef1.Enabled = False

                        txtNFRef2.Text = ""
                        txtNFRef3.Text = ""
                        txtNFRef2.Enabled = False
                        txtNFRef3.Enabled = False
                    Else
                        cmbNatOper.Enabled = True
                        cmbNatOper.SelectedIndex = 0
                        txtNFRef1.Text = ""
                        txtNFRef1.Enabled = True
                        txtNFRef2.Text = ""
                        txtNFRef3.Text = ""
                        txtNFRef2.Enabled = True
                        txtNFRef3.Enabled = True
                    End If

                    ' This also runs for the longer coupon values above, so the final
                    ' nature-of-operation text is this one. For lengths 41 to 46 only the text
                    ' changes, and the combo stays enabled.
                    If txtCupom.Text.Length > 40 Then
                        cmbNatOper.Text = "Nota Fiscal decorrente de Cupom ECF/NFCe"
                    End If
                    ' Only rows whose cell 5 is above zero add to the item discount: cell 3 times
                    ' cell 4 minus the row total in cell 6. A row of 2 × 10.00 with a total of
                    ' 18.00 adds 2.00. Every row adds its cell 6 to the gross total.
                    Dim wdesconto As String = 0
                    wdados = 0
                    txtTotBruto.Text = 0.0

                    Do While wdados <= (dgvItens.RowCount - 1)
                        If dgvItens.Rows(wdados).Cells(5).Value > 0 Then
                            wdesconto = wdesconto + (CType(dgvItens.Rows(wdados).Cells(3).Value * dgvItens.Rows(wdados).Cells(4).Value, String) - CType(dgvItens.Rows(wdados).Cells(6).Value, String))
                        End If
                        txtTotBruto.Text = txtTotBruto.Text + dgvItens.Rows(wdados).Cells(6).Value
                        wdados = wdados + 1
                    Loop
                    wdesconto = Format(CType(wdesconto, Double), "##,##0.00")
                    ' A negative item discount is clamped to zero before the order-level discount
                    ' is added, so 2.00 of item discount plus 5.00 of order discount gives "7.00".
                    If wdesconto < 0 Then
                        wdesconto = 0
                    End If
                    txtDesconto.Text = Format(CType(wdesconto, Double) + CType(wwDescPed, Double), "####0.00")
                    txtTotBruto.Text = Format(CType(txtTotBruto.Text, Double), "####0.00")

                    wdados = 0
                    wTotTrib = 0.0
                    ' Each row looks up its NCM from cell 12 and adds the row total times impost1
                    ' percent. A total of 18.00 at 18 gives 3.24. A null or missing rate is
                    ' skipped by the empty catch, and each per-row reader is closed before moving
                    ' on.
                    Do While wdados <= (dgvItens.RowCount - 1)
                        Dim cln1 As New ClnProduto
                        Dim Rs1 As SqlDataReader
                        Rs1 = cln1.PesqNCM(dgvItens.Rows(wdados).Cells(12).Value)

                        If Rs1.Read Then
                            Try
                                wTotTrib = wTotTrib + (dgvItens.Rows(wdados).Cells(6).Value * CDbl(Rs1.Item("impost1") / 100))
                            Catch ex As Exception

                            End Try
                        End If
                        Rs1.Close()
                        If wTotTrib = 0 Then
                            wTotTrib = "0.00"
                        End If
                        wdados = wdados + 1
                    Loop

                    ' Only the summed estimate is shown as state tax; the federal part is written
                    ' as a fixed R$ 0.00. wTotTrib is then zeroed for the next order.
                    txtNFeObs.Text = "Pedido: " & txtPedido.Text & " Tributo aprox.: " & FormatCurrency(wTotTrib, 2) & " Estadual e R$ 0.00 Federal - Fonte: IBPT "
                    wTotTrib = 0
                    mskCPF.Focus()

                    ' An order with no payment rows cannot be emitted.
                    If dgvPgto.RowCount - 1 < 0 Then
                        btnEmitir.Enabled = False

                    End If
                Else
                    ' When no sale matches, the order field is unlocked and refocused so another
                    ' number can be typed.
                    txtPedido.Enabled = True
                    btnEmitir.Enabled = False
                    txtPedido.Focus()
                End If
                Rs.Close()
            Else
                txtPedido.Enabled = True
                btnEmitir.Enabled = False
                txtPedido.Focus()
            End If
        End If

        ' After any Enter handling, keys are filtered: a dot becomes a comma, a second comma is
        ' dropped, and anything but digits, backspace and a comma is dropped.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        If e.KeyChar = "," And InStr(txtPedido.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar

        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = ControlChars.NullChar
        End If

    End Sub


    Private Sub mskCPF_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskCPF.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If mskCPF.Text.Length < 1 Then
                mskCPF.Focus()
            Else
                ' Focus moves on before the lookup.
                SendKeys.Send("{TAB}")
                Dim cln As New clnClientes
                Dim Rs As SqlDataReader
                ' Dots, dashes and slashes are removed so the customer lookup gets digits only.
                Rs = cln.PesqCliente(mskCPF.Text.Replace(".", "").Replace("-", "").Replace("/", ""))
                If Rs.Read Then
                    ' A null or missing column in any field clears all customer fields and falls
                    ' back to the default e-mail from Login.
                    Try
                        txtNome.Text = Trim(Rs.Item("nome").ToString())
                        txtNFeEnd.Text = Trim(Rs.Item("endereco").ToString())
                        txtNFeBai.Text = Trim(Rs.Item("bairro").ToString())
                        txtNFeCEP.Text = Trim(Rs.Item("cep").ToString().Replace("-", ""))
                        txtNFeIE.Text = Trim(Rs.Item("ins_estadual").ToString())
                        txtNFeIM.Text = Rs.Item("ins_municipal").ToString()
                        txtNFeTel.Text = Trim(Rs.Item("telefone").ToString().Replace("-", ""))
                        txtEmailCli.Text = Trim(Rs.Item("email").ToString())
                    Catch ex As Exception
                        txtNome.Text = ""
                        txtNFeEnd.Text = ""
                        txtNFeBai.Text = ""
                        txtNFeCEP.Text = ""
                        txtNFeIE.Text = ""
                        txtNFeIM.Text = ""
                        txtNFeTel.Text = ""
                        txtEmailCli.Text = Login.wwwtxtEmail
                    End Try
                End If
                Rs.Close()
            End If

            ' Every Enter here, found or not, resets the validation state, so the note must be
            ' validated again after the customer changes.
            wvisualizaPDF = 0
            btnValidar.ForeColor = Color.Red
            btnValidar.Text = "Validar NF-e"

        End If
    End Sub


    ''' <summary>
    ''' Enter in the name field only moves focus to the next control; no lookup runs.
    ''' </summary>
    Private Sub txtNome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNome.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")

        End If
    End Sub



End Class
