' Loads a selected sales order into the invoice form: a double-click on an order row fills in
' sale, customer, item and total fields, estimates item taxes for the invoice note and spreads the
' discount over the item rows. A timer tick updates a clock label and checks whether the
' authorized XML for the loaded key exists on disk, then switches the validate/send button and
' writes print commands to a command file. A button sends a stored sale XML through the SAT
' interop call under a computed session number and saves the returned coupon. Changing the
' CPF/CNPJ choice resets the document mask.
Imports System.IO

Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the transport, reference and value fields before loading, so nothing from the
    ''' previous order survives. It then reads the sale, looks up the customer by document number,
    ''' and fills the item grids through CarregaGrid and CarregaGrid2. The item grid has to be
    ''' loaded before the tax and discount loops that read its cells.
    ''' </summary>
    Private Sub dgvPedidos_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPedidos.DoubleClick
        If dgvPedidos.RowCount < 1 Then Exit Sub
        Dim wDescPer As Double
        Dim wDescs As String

        wwDescPed = 0
        txtVlICMS.Text = 0.0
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
        txtPedido.Enabled = False
        txtNome.Enabled = True
        mskCPF.Enabled = True
        cmbCPF_CNPJ.Enabled = True
        ' Emitting is turned off again when Login.wwwSTFin is "N", which overrides the enable a
        ' few lines above.
        If Login.wwwSTFin = "N" Then btnEmitir.Enabled = False
        txtPedido.Text = dgvPedidos.CurrentRow.Cells(0).Value
        If txtPedido.Text <> "" AndAlso txtPedido.Text <> 0 Then
            Dim mCliente As New ClnVendas
            Dim mDados As SqlClient.SqlDataReader
            mDados = mCliente.PesquisaVenda(txtPedido.Text)

            If mDados.Read Then
                ' A document longer than 12 characters is treated as a CNPJ. The combo index is
                ' set before mskCPF.Text is assigned, because cmbCPF_CNPJ_TextChanged clears
                ' mskCPF whenever the combo text changes, and that would wipe a value loaded
                ' earlier.
                If Trim(mDados("cpf_cnpj")).Length > 12 Then
                    mskCPF.Mask = "00,000,000/0000-00"
                    cmbCPF_CNPJ.SelectedIndex = 1
                    cmbTipCont.SelectedIndex = 0
                Else
                    mskCPF.Mask = "000,000,000-00"
                    cmbCPF_CNPJ.SelectedIndex = 0
                    cmbTipCont.SelectedIndex = 1
                End If
                txtNome.Text = mDados("nome")
                mskCPF.Text = mDados("cpf_cnpj")
                ' Each Try around a reader field falls back to a placeholder when the value can't
                ' be assigned to the control, for example a database NULL.
                Try
                    txtCupom.Text = mDados("CFe")
                Catch ex As Exception
                    txtCupom.Text = ""
                End Try

                dtpData.Value = mDados("data")
                wwDescPed = mDados("descontoval")
                txtDescPed.Text = wwDescPed
                If CStr(mDados("impresso")) = "I" Then
                    lblImpresso.Text = "Cupom Impresso"
                Else
                    lblImpresso.Text = "------------"
                End If
                ' A stored NFe value marks the order as already issued and switches the button to
                ' sending. When the value is missing, the order is shown as free for issue.
                Try
                    txtChavNFe.Text = mDados("NFe")
                    lblNFe.Text = "NFe Impressa ou Gerada"
                    btnValidar.Text = "Enviar NF-e"
                    Label70.Text = mDados("DtNFe")
                    Label71.Text = mDados("NFe")
                Catch ex As Exception
                    txtChavNFe.Text = ""
                    lblNFe.Text = "Livre para Emissão"
                    Label70.Text = "..."
                    Label71.Text = "..."
                    btnValidar.Text = "Validar NF-e"
                End Try
                Try
                    txtPFrete.Text = mDados("Frete")
                Catch ex As Exception
                    txtPFrete.Text = 0.0
                End Try
                Try
                    Label72.Text = mDados("DtNFeCancelada")
                Catch ex As Exception
                    Label72.Text = "..."
                End Try
                Try
                    Label73.Text = mDados("DtUENFe")
                    Label74.Text = mDados("UENFe")
                Catch ex As Exception
                    Label73.Text = "..."
                    Label74.Text = "..."
                End Try

                Call CarregaGrid()
                Call CarregaGrid2()
                If txtCupom.Text.Length > 46 Then
                    cmbNatOper.Enabled = False
                    cmbNatOper.Text = "Lançamento efetuado em decorrência de emissão de documento fiscal ECF/NFCe"
                    ' Skips the first three characters and takes the next 44; a shorter value is
                    ' treated as no coupon.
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
                If txtCupom.Text.Length > 40 Then cmbNatOper.Text = "Nota Fiscal decorrente de Cupom ECF/NFCe"

                Dim mClientes As New clnClientes
                ' Removes dots, dashes and slashes from the masked document before the customer
                ' lookup.
                Dim mLeitura As SqlClient.SqlDataReader = mClientes.PesqCliente(mskCPF.Text.Replace(".", "").Replace("-", "").Replace("/", ""))
                If mLeitura.Read Then
                    Try
                        txtNome.Text = mLeitura("nome")
                        txtNFeEnd.Text = mLeitura("endereco")
                        txtNFeBai.Text = mLeitura("bairro")
                        txtNFeCEP.Text = mLeitura("cep")
                        txtNFeIE.Text = mLeitura("ins_estadual")
                        txtNFeIM.Text = mLeitura("ins_municipal")
                        txtNFeTel.Text = mLeitura("telefone")
                    Catch ex As Exception
                        txtNome.Text = ""
                        txtNFeEnd.Text = ""
                        txtNFeBai.Text = ""
                        txtNFeCEP.Text = ""
                        txtNFeIE.Text = ""
                        txtNFeIM.Text = ""
                        txtNFeTel.Text = ""
                    End Try
                End If
                mLeitura.Close()
                wdados = 0
                ' Estimates taxes by adding each item's total (cell 6) times impost1/100 for the
                ' NCM in cell 12. For example, a total of 100.00 with impost1 = 18 adds 18.00. It
                ' relies on wTotTrib having been reset to zero after its last use, and it ignores
                ' conversion errors per item.
                Do While wdados <= dgvItens.RowCount - 1
                    Dim mNcm As New ClnProduto
                    Dim mResult As SqlClient.SqlDataReader
                    mResult = mNcm.PesqNCM(dgvItens.Rows(wdados).Cells(12).Value)
                    If mResult.Read Then
                        Try
                            wTotTrib = wTotTrib + dgvItens.Rows(wdados).Cells(6).Value * CDbl(mResult("impost1") / 100)
                        Catch ex As Exception

                        End Try
                    End If
                    mResult.Close()
                    If wTotTrib = 0.0 Then wTotTrib = "0.00"
                    wdados = wdados + 1
                Loop
                txtNFeObs.Text = ("Pedido: ") & txtPedido.Text & " Tributo aprox.: " & FormatCurrency(wTotTrib) & " Estadual e R$ 0.00 Federal - Fonte: IBPT "
                wTotTrib = 0
                wDescs = 0
                wdados = 0
                txtTotBruto.Text = 0.0
                ' Item discounts come from quantity times unit price minus the item total, counted
                ' only where cell 5 is positive. For example, 2 × 5.00 with a total of 9.00 adds
                ' 1.00. The gross total adds up the item totals numerically, because the text is
                ' converted to a number.
                Do While wdados <= dgvItens.RowCount - 1
                    If dgvItens.Rows(wdados).Cells(5).Value > 0 Then
                        wDescs = wDescs + (CStr(dgvItens.Rows(wdados).Cells(3).Value * dgvItens.Rows(wdados).Cells(4).Value) - CStr(dgvItens.Rows(wdados).Cells(6).Value))
                    End If
                    txtTotBruto.Text = txtTotBruto.Text + dgvItens.Rows(wdados).Cells(6).Value
                    wdados = wdados + 1
                Loop
                wDescs = Format(CDbl(wDescs), "##,##0.00")
                If wDescs < 0 Then wDescs = 0

                ' The shown discount combines the item discounts, floored at zero, with the
                ' order-level discount read from descontoval.
                txtDesconto.Text = Format(CDbl(wDescs) + CDbl(wwDescPed), "####0.00")
                txtTotBruto.Text = Format(CDbl(txtTotBruto.Text), "##,##0.00")
                mskCPF.Focus()
                ' An order with no payment rows can't be emitted.
                If Me.dgvPgto.RowCount - 1 < 0 Then
                    btnEmitir.Enabled = False
                End If
            Else
                ' When the order isn't found, the order field becomes editable again for manual
                ' entry.
                txtPedido.Enabled = True
                txtPedido.Focus()
            End If
            mDados.Close()
            wdados = 0
            ' Runs whether or not the order was found, using whatever discount and gross total the
            ' form currently shows.
            wDescPer = txtDesconto.Text / txtTotBruto.Text
            wDescs = FormatNumber(txtDesconto.Text, 2)
            Try
                ' Spreads the discount across rows in cell 16. Each row except the last gets its
                ' total × wDescPer rounded to 2 decimals, and the last row gets whatever remains,
                ' so the parts add up exactly. For example, 10.00 over three rows of 10.00 gives
                ' 3.33, 3.33 and 3.34.
                Do While wdados <= dgvItens.RowCount - 1

                    If wdados = dgvItens.RowCount - 1 Then
                        dgvItens.Rows(wdados).Cells(16).Value = CDbl(wDescs)
                    Else
                        If wDescs > 0 Then
                            Dim wResto As Double = CDbl(wDescs)
                            wDescs = FormatNumber(wDescs - FormatNumber((dgvItens.Rows(wdados).Cells(6).Value * wDescPer), 2), 2)
                            ' If a rounded share would exceed what remains, this row takes the
                            ' whole remainder and nothing is left for later rows.
                            If wDescs < 0 Then
                                Do While wDescs < 0
                                    wDescs = wDescs + 0.01
                                Loop
                                dgvItens.Rows(wdados).Cells(16).Value = FormatNumber(wResto, 2)
                                wDescs = 0
                            Else
                                dgvItens.Rows(wdados).Cells(16).Value = FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * wDescPer, 2)
                            End If
                        End If
                    End If
                    wdados = wdados + 1
                Loop
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on each tick of Timer1 and refreshes Label10 with the current time.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ls As System.IO.StreamWriter
        Label10.Text = (Date.Now)
        wTempCupom = 1
        If wTempCupom >= 20 Then
            Call CarregaGrid3()
            wTempCupom = 0
        End If
        ' The XML path is built as "20" plus the key characters at positions 5–6 and 7–8, used as
        ' the folder name, with the key followed by "-procNFe.xml" as the file name.
        If txtChavNFe.Text.Length > 40 Then
            If Not System.IO.File.Exists(Login.wLocalNFeXML & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-procNFe.xml") Then
                ' With no authorized XML on disk, the button turns red and reverts to validation,
                ' and a PDF print command is written into ENT.Txt, overwriting the file.
                btnValidar.ForeColor = Color.Red
                ls = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                ls.WriteLine("NFE.ImprimirDanfePDF(" & Login.wLocalNFeXML & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-procNFe.xml)")
                ls.Close()
                btnValidar.Text = "Validar NF-e"
            Else
                btnValidar.ForeColor = Color.Blue
                btnValidar.Text = "Enviar NF-e"
                ' wvisualizaPDF is set to 1 before printing, so later ticks skip printing while it
                ' stays 1.
                If wvisualizaPDF = 0 Then
                    wvisualizaPDF = 1
                    ' A command-folder path of 5 characters or fewer sends printing to the
                    ' external viewer through Shell instead of the command file.
                    If Login.wLocalACBr.Length > 5 Then
                        ls = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                        If System.IO.File.Exists(Login.wLocalNFeXML & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-procNFe.xml") Then
                            ls.WriteLine("NFE.ImprimirDanfe(" & Login.wLocalNFeXML & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-procNFe.xml, , , ,1)")
                        Else
                            ls.WriteLine("NFE.ImprimirDanfe(" & Login.wLocalNFeXMLDen & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-den.xml, , , ,1)")
                        End If
                        ls.Close()
                    Else
                        Shell("C:\DANFEView\DANFEView " & Login.wLocalNFeXML & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-procNFe.xml", AppWinStyle.MinimizedFocus)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Continues only when the typed answer equals the current order number.
    ''' </summary>
    Private Sub btnMudaSessao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMudaSessao.Click
        Dim mSessao As String = "Informe um numero para sessão"
        Dim mTit As String = "Sessão Alternativa para Emissão do SAT"
        Dim mDef As String = 0
        Dim Resposta As Object = InputBox(mSessao, mTit, mDef, 30, 500)
        Dim TextoRetorno As String
        Dim wEmpSat As String
        If Resposta = txtPedido.Text Then
            Dim numeroSessao As Integer
            numeroSessao = 0
            ' The session number is 610000 minus the current year, month, day and second.
            numeroSessao = 610000 - Date.Now.Year - Date.Now.Month - Date.Now.Day - Date.Now.Second
            MessageBox.Show(numeroSessao, "Sessão Alternativa")
            Dim wCupNum As String : wCupNum = ""

            wEmpSat = Login.wEmpreCASAT
            ' The sale XML sent comes from SUCFe.xml in the startup folder, read as text.
            TextoRetorno = LerArqTxt(Application.StartupPath & "\SUCFe.xml")

            ret = ""
            Try
                ' If the call throws, ret stays empty, and the checks below read that value.
                ret = Runtime.InteropServices.Marshal.PtrToStringAnsi(Declaracao_Func_SAT.EnviarDadosVenda(numeroSessao, ConverterToUTF8(Login.wEmpreCASAT), TextoRetorno))
            Catch ex As Exception

            End Try

            ' The reply is split on '|' by Sep_Delimitador. The piece for 3 is shown, and a reply
            ' of 300 characters or more supplies the coupon number from the piece for 8.
            If ret.Length >= 3 Then MessageBox.Show(Sep_Delimitador("|"c, 3, ret), "Retorno do SAT")

            If ret.Length >= 300 Then
                wCupNum = Sep_Delimitador("|"c, 8, ret)
            Else
                MessageBox.Show("Cupom não Gerado")
            End If
            ' The piece for 6 is Base64-decoded and saved as CFes\<coupon>.xml. A print command
            ' for that file is then written to ENT.Txt when the command folder path is longer than
            ' 5 characters.
            If wCupNum.Length > 3 Then
                Dim ls As New System.IO.StreamWriter(Application.StartupPath & "\CFes\" & wCupNum & ".xml")
                ls.Write(Base64ToString(Sep_Delimitador("|"c, 6, ret)))
                ls.Close()
                If Login.wLocalACBr.Length > 5 Then
                    Dim ls1 As New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    ls1.WriteLine("SAT.ImprimirExtratoVenda(" & Application.StartupPath & "\CFes\" & wCupNum & ".xml)")
                    ls1.Close()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Switching between CPF and CNPJ clears the document and sets the matching mask, so a value
    ''' typed under the old mask is never kept.
    ''' </summary>
    Private Sub cmbCPF_CNPJ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCPF_CNPJ.TextChanged
        mskCPF.Clear()
        If cmbCPF_CNPJ.Text = "CNPJ" Then
            mskCPF.Mask = "00,000,000/0000-00"
        Else
            mskCPF.Mask = "000,000,000-00"
        End If
    End Sub

End Class
