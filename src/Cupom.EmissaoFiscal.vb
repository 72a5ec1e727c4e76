' Handles the emit button of the sale form and turns the order shown on the form into a fiscal
' document. It first checks the total, the printed state and the customer document. Then,
' depending on wGerenImp and WModeloFiscal, it either builds a SAT CF-e request and sends it to
' the device through EnviarDadosVenda, or builds an NFC-e XML and writes it to two folders with a
' print command after it. In both cases the items come from dgvItens, the payments from dgvPgto,
' and company settings from fields on Login. The document is built as one string with
' single-quoted attributes that are turned into double quotes before writing. Results are recorded
' through ClnVendas, and the form is then cleared and its grids reloaded; the NFC-e counter is
' read before the XML is built and advanced only after both files exist.
Imports BemaFiscal
Imports System.Data.SqlClient
Imports System.Text
Imports System.Runtime.InteropServices
Imports Ionic.Zip
Imports System.Threading
Imports System.Net
Imports System.IO
Imports System.Net.Mail

Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Issues the fiscal document for the order on the form. Nothing is returned: results go to
    ''' files under the startup folder and configured folders, to the database through ClnVendas and
    ''' ClnLogin, and to the form's fields.
    ''' </summary>
    Private Sub btnEmitir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmitir.Click


        ' Stays disabled for the rest of this handler; no path here turns it back on, so another
        ' emission needs something else to enable the button again.
        btnEmitir.Enabled = False


        ' The text is converted to a number for the comparison, so non-numeric text throws
        ' InvalidCastException. At or above 10000 only the warning is shown: the next condition
        ' also requires a value below 10000, so nothing is emitted and control falls through to
        ' CarregaGrid3.
        If txtTotal.Text >= 10000 Then
            MessageBox.Show("O Sefaz não autoriza a emissão de um Cupom neste valor. Utilize uma NF-e", "* Atenção *")
        End If

        ' Emission runs only when wCupomFisc is "I". And evaluates both sides, so txtTotal is
        ' converted a second time even when wCupomFisc differs.
        If Login.wCupomFisc = "I" And txtTotal.Text < 10000 Then

            btnEmitir.Enabled = False

            ' Whether the order was already printed is read from the label text, which must match
            ' "Cupom Impresso" exactly.
            If lblImpresso.Text = "Cupom Impresso" Then
                MessageBox.Show("Este cupom já foi Impresso", "Opa")
                btnLPedido.Enabled = True
            Else

                ' Emitindo is shown and repainted at once because all the work below runs on the
                ' UI thread, and the form would not paint until the handler returns.
                Emitindo.Show()
                Emitindo.Refresh()
                ' Two validators receive the same text, one reading it as a CPF and one as a CNPJ,
                ' so the field may hold either document regardless of the cmbCPF_CNPJ selection.
                Dim valida_cpf = New valida_CNPJ_CPF
                Dim valida_cnpj = New valida_CNPJ_CPF

                valida_cpf.cpf = mskCPF.Text
                valida_cnpj.cnpj = mskCPF.Text


                ' Emission goes on when the text is a valid CPF or CNPJ, or is the empty mask with
                ' either point or comma separators, meaning no customer document. Or does not
                ' short-circuit, so both validators always run. Any other text goes to the Else
                ' branch near the end.
                If valida_cpf.isCpfValido Or mskCPF.Text = "   .   .   -" Or mskCPF.Text = "   ,   ,   -" Or valida_cnpj.isCnpjValido = True Then

                    ' vendas_cup carries the trimmed order number and a printed flag: "E" when
                    ' wGerenImp is "S", otherwise "I". It is applied through AltCupomPed, after a
                    ' SAT response that carries a key or before the NFC-e XML is built.
                    Dim vendas_cup = New ClnVendas
                    With vendas_cup
                        .NumPedido = Trim(txtPedido.Text)
                        If Login.wGerenImp = "S" Then
                            .Impresso = "E"
                        Else
                            .Impresso = "I"
                        End If

                    End With

                    ' These are Strings that take part in numeric comparisons through implicit
                    ' conversion. wTotDesconto, vTotProd and contabon2 stay at zero in this
                    ' handler, so the NFC-e totals always take the txtDesconto branches.
                    Dim SAT, nota, wVImposto, PIS, wTotDesconto, vTotProd As String
                    Dim contaOutrasSaidas As Integer

                    wVImposto = CStr(0)
                    SAT = ""
                    contaOutrasSaidas = 0
                    PIS = CStr(0)
                    wTotDesconto = CStr(0)
                    vTotProd = CStr(0)
                    nota = ""


                    ' Only wGerenImp "N" produces a fiscal document: WModeloFiscal "2" builds a
                    ' SAT CF-e and "3" an NFC-e. With any other combination the form is still
                    ' cleared below, the same as after an emission.
                    If Login.wGerenImp = "N" Then

                        If WModeloFiscal = "2" Then

                            ' wTotTrib adds up the approximate tax of the rows for vCFeLei12741,
                            ' so it must start at zero for each sale.
                            wTotTrib = 0
                            '--------------- SAT 
                            Princi.ToolStripStatusLabel4.Text = "Gerando Arquivo SAT"
                            Princi.StatusStrip1.Refresh()

                            Dim sP1 As String

                            sP1 = ""

                            ' Both writers truncate their files at once, so the previous request
                            ' and response are lost even if this emission fails later.
                            ' SUCFeRet.xml stays open until the device call returns.
                            Dim Arq As StreamWriter = New StreamWriter(Application.StartupPath + "\SUCFe.xml")
                            Dim ArqRet As StreamWriter = New StreamWriter(Application.StartupPath + "\SUCFeRet.xml")

                            ' The request is built as text with single-quoted attributes, which
                            ' become double quotes at the Replace before the write.
                            sP1 = sP1 + "<CFe>" + vbNewLine
                            sP1 = sP1 + "   <infCFe versaoDadosEnt='" + Login.wLayoutSAT + "'>" + vbNewLine
                            sP1 = sP1 + "      <ide>" + vbNewLine
                            sP1 = sP1 + "         <CNPJ>11222333000181</CNPJ>" + vbNewLine
                            sP1 = sP1 + "            <signAC>" + Login.wEmpreCVSAT + "</signAC>" + vbNewLine
                            sP1 = sP1 + "         <numeroCaixa>100</numeroCaixa>" + vbNewLine
                            sP1 = sP1 + "      </ide>" + vbNewLine
                            sP1 = sP1 + "      <emit>" + vbNewLine
                            ' Separators are stripped from registry numbers, so
                            ' "12.345.678/0001-95" becomes "12345678000195". Only points, slashes,
                            ' hyphens and spaces are removed.
                            sP1 = sP1 + "         <CNPJ>" + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CNPJ>" + vbNewLine
                            sP1 = sP1 + "         <IE>" + Login.wEmpreIE.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</IE>" + vbNewLine
                            sP1 = sP1 + "         <indRatISSQN>N</indRatISSQN>" + vbNewLine
                            sP1 = sP1 + "      </emit>" + vbNewLine


                            ' Fewer than nine characters after stripping means no customer
                            ' document, and an empty dest element is written. The empty masks
                            ' reduce to zero or two characters here, because commas are not
                            ' stripped.
                            If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length < 9 Then
                                sP1 = sP1 + "      <dest/>" + vbNewLine
                            Else
                                sP1 = sP1 + "      <dest>" + vbNewLine

                                ' For SAT the element name comes from the cmbCPF_CNPJ selection,
                                ' not from the digit count that the NFC-e path uses further down.
                                If cmbCPF_CNPJ.Text = "CNPJ" Then
                                    sP1 = sP1 + "         <CNPJ>" + mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CNPJ>" + vbNewLine
                                Else
                                    sP1 = sP1 + "         <CPF>" + mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CPF>" + vbNewLine
                                End If

                                sP1 = sP1 + "      </dest>" + vbNewLine
                            End If

                            ' wdados is not declared in this handler and serves as the row index
                            ' for every loop, so each loop resets it to 0 first.
                            wdados = 0

                            ' Every item row is visited. A row whose quantity is not above zero is
                            ' still looked up and added to wTotTrib, but no det element is written
                            ' for it.
                            Do While wdados <= dgvItens.RowCount - 1

                                Dim PesqNcm = New ClnProduto
                                ' The NCM in cell 12 selects the tax row. The reader is closed
                                ' right after use so the next row's query can open its own.
                                Dim drNCM As SqlDataReader = PesqNcm.PesqNCM(dgvItens.Rows(wdados).Cells(12).Value)

                                ' An item with no NCM row has no approximate tax of its own.
                                wVImposto = "0.00"
                                If drNCM.Read Then

                                    Try
                                        ' The tax is cell 6 times impost1 percent: a cell 6 of 100
                                        ' with impost1 13.45 gives 13.45. Format follows the
                                        ' current culture, so the separator may be a comma until
                                        ' it is replaced when written. Any conversion error resets
                                        ' the value to 0.00, and wTotTrib only grows when both
                                        ' lines succeed.
                                        wVImposto = Format(CDbl(dgvItens.Rows(wdados).Cells(6).Value) * CDbl(drNCM("impost1") / 100), "####0.00") ' acrescenta o impost1 no Valor caso tenha NCM cadstrado
                                        wTotTrib = wTotTrib + dgvItens.Rows(wdados).Cells(6).Value * CDbl(drNCM("impost1") / 100)

                                    Catch ex As Exception
                                        wVImposto = "0.00"
                                    End Try

                                End If
                                drNCM.Close()
                                ' The string is compared as a number, so a computed zero in
                                ' whatever format Format produced is normalised to "0.00".
                                If wVImposto = 0 Then
                                    wVImposto = "0.00"
                                End If

                                ' Only positive quantities become det elements, and nItem is the
                                ' row index plus one. A skipped row therefore leaves a gap: with
                                ' rows 0 and 2 written and row 1 skipped, nItem is 1 and 3.
                                If dgvItens.Rows(wdados).Cells(3).Value > 0 Then


                                    sP1 = sP1 + "      <det nItem='" + CStr(wdados + 1) + "'>" + vbNewLine
                                    sP1 = sP1 + "         <prod>" + vbNewLine
                                    sP1 = sP1 + "            <cProd>" + CStr(dgvItens.Rows(wdados).Cells(10).Value) + "</cProd>" + vbNewLine
                                    ' Single quotes are removed because every single quote in the
                                    ' finished text becomes a double quote before writing. An
                                    ' ampersand becomes "e" because a bare & is not valid XML
                                    ' text. Only the listed accented letters are replaced.
                                    sP1 = sP1 + "            <xProd>" + Trim(CStr(dgvItens.Rows(wdados).Cells(1).Value).Replace("&", "e").Replace("ê", "e").Replace("ç", "c").Replace("á", "a").Replace("ã", "a").Replace("'", "").Replace("""", "")) + "</xProd>" + vbNewLine
                                    ' An NCM shorter than eight characters, including an empty
                                    ' cell, is written as eight zeros.
                                    If CStr(dgvItens.Rows(wdados).Cells(12).Value).Length < 8 Then
                                        sP1 = sP1 + "            <NCM>00000000</NCM>" + vbNewLine
                                    Else
                                        sP1 = sP1 + "            <NCM>" + CStr(dgvItens.Rows(wdados).Cells(12).Value) + "</NCM>" + vbNewLine
                                    End If
                                    ' The CFOP is the first four characters of cell 14. A shorter
                                    ' or empty cell makes Substring throw, which ends the handler
                                    ' with an unhandled exception.
                                    sP1 = sP1 + "            <CFOP>" + CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) + "</CFOP>" + vbNewLine
                                    sP1 = sP1 + "            <uCom>" + CStr(dgvItens.Rows(wdados).Cells(2).Value) + "</uCom>" + vbNewLine
                                    sP1 = sP1 + "            <qCom>" + CStr(dgvItens.Rows(wdados).Cells(3).Value).Replace(",", ".") + "00</qCom>" + vbNewLine
                                    sP1 = sP1 + "            <vUnCom>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "</vUnCom>" + vbNewLine
                                    sP1 = sP1 + "            <indRegra>A</indRegra>" + vbNewLine
                                    sP1 = sP1 + "         </prod>" + vbNewLine
                                    sP1 = sP1 + "         <imposto>" + vbNewLine

                                    ' The per-item approximate tax computed above is written with
                                    ' a point as the decimal separator.
                                    sP1 = sP1 + "            <vItem12741>" + wVImposto.Replace(",", ".") + "</vItem12741>" + vbNewLine

                                    sP1 = sP1 + "            <ICMS>" + vbNewLine
                                    ' wEmpICMS "102" selects the ICMSSN102 group with that value
                                    ' as CSOSN. Any other value is written as CST in ICMS00, with
                                    ' the rate taken from cell 13.
                                    If Trim(Login.wEmpICMS) = "102" Then
                                        sP1 = sP1 + "               <ICMSSN102>" + vbNewLine
                                        sP1 = sP1 + "                  <Orig>0</Orig>" + vbNewLine
                                        sP1 = sP1 + "                  <CSOSN>" + Trim(Login.wEmpICMS) + "</CSOSN>" + vbNewLine
                                        sP1 = sP1 + "               </ICMSSN102>" + vbNewLine
                                    Else
                                        sP1 = sP1 + "               <ICMS00>" + vbNewLine
                                        sP1 = sP1 + "                  <Orig>0</Orig>" + vbNewLine
                                        sP1 = sP1 + "                  <CST>" + Trim(Login.wEmpICMS) + "</CST>" + vbNewLine
                                        sP1 = sP1 + "                  <pICMS>" + CStr(dgvItens.Rows(wdados).Cells(13).Value).Replace(",", ".") + "</pICMS>" + vbNewLine
                                        sP1 = sP1 + "               </ICMS00>" + vbNewLine
                                    End If

                                    sP1 = sP1 + "            </ICMS>" + vbNewLine
                                    sP1 = sP1 + "            <PIS>" + vbNewLine
                                    ' PIS "01" writes PISAliq with cell 4 as the base and
                                    ' wEmpPISAliq as the rate. Any other code writes PISNT with
                                    ' only the CST. COFINS below follows the same rule with its
                                    ' own settings.
                                    If Trim(Login.wEmpPIS) = "01" Then
                                        sP1 = sP1 + "               <PISAliq>" + vbNewLine
                                        sP1 = sP1 + "                  <CST>" + Trim(Login.wEmpPIS) + "</CST> " + vbNewLine
                                        sP1 = sP1 + "                  <vBC>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "</vBC> " + vbNewLine
                                        sP1 = sP1 + "                  <pPIS>" + Trim(Login.wEmpPISAliq) + "</pPIS> " + vbNewLine
                                        sP1 = sP1 + "               </PISAliq>" + vbNewLine
                                    Else
                                        sP1 = sP1 + "               <PISNT>" + vbNewLine
                                        sP1 = sP1 + "                  <CST>" + Trim(Login.wEmpPIS) + "</CST> " + vbNewLine
                                        sP1 = sP1 + "               </PISNT>" + vbNewLine
                                    End If

                                    sP1 = sP1 + "            </PIS>" + vbNewLine
                                    sP1 = sP1 + "            <COFINS>" + vbNewLine
                                    If Trim(Login.wEmpCOFINS) = "01" Then
                                        sP1 = sP1 + "               <COFINSAliq>" + vbNewLine
                                        sP1 = sP1 + "                  <CST>" + Trim(Login.wEmpCOFINS) + "</CST> " + vbNewLine
                                        sP1 = sP1 + "                  <vBC>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "</vBC> " + vbNewLine
                                        sP1 = sP1 + "                  <pCOFINS>" + Trim(Login.wEmpCOFINSAliq) + "</pCOFINS> " + vbNewLine
                                        sP1 = sP1 + "               </COFINSAliq>" + vbNewLine
                                    Else
                                        sP1 = sP1 + "               <COFINSNT>" + vbNewLine
                                        sP1 = sP1 + "                  <CST>" + Trim(Login.wEmpCOFINS) + "</CST> " + vbNewLine
                                        sP1 = sP1 + "               </COFINSNT>" + vbNewLine
                                    End If

                                    sP1 = sP1 + "            </COFINS>" + vbNewLine
                                    sP1 = sP1 + "         </imposto>" + vbNewLine
                                    sP1 = sP1 + "      </det>" + vbNewLine
                                End If

                                wdados = wdados + 1

                            Loop

                            ' A positive txtDesconto adds DescAcrEntr with vDescSubtot. Both
                            ' branches write vCFeLei12741 as wTotTrib rounded to two places, so
                            ' 13.456 becomes 13.46.
                            If txtDesconto.Text > 0 Then
                                sP1 = sP1 + "      <total>" + vbNewLine
                                sP1 = sP1 + "         <DescAcrEntr>" + vbNewLine
                                sP1 = sP1 + "            <vDescSubtot>" + txtDesconto.Text.Replace(",", ".") + "</vDescSubtot> " + vbNewLine
                                sP1 = sP1 + "         </DescAcrEntr>" + vbNewLine
                                sP1 = sP1 + "         <vCFeLei12741>" + CDbl(wTotTrib).ToString("##0.00").Replace(",", ".") + "</vCFeLei12741>" + vbNewLine
                                sP1 = sP1 + "      </total>" + vbNewLine
                            Else
                                sP1 = sP1 + "      <total>" + vbNewLine
                                sP1 = sP1 + "         <vCFeLei12741>" + CDbl(wTotTrib).ToString("##0.00").Replace(",", ".") + "</vCFeLei12741>" + vbNewLine
                                sP1 = sP1 + "      </total>" + vbNewLine

                            End If

                            sP1 = sP1 + "      <pgto>" + vbNewLine


                            wdados = 0

                            ' Each payment row writes one MP. The code in cell 4 is used only when
                            ' it has exactly two characters; otherwise cMP defaults to 01. For SAT
                            ' the amount comes from cell 5, while the NFC-e path reads cell 2.
                            Do While wdados <= dgvPgto.RowCount - 1

                                If CStr(dgvPgto.Rows(wdados).Cells(4).Value) = "" Or CStr(dgvPgto.Rows(wdados).Cells(4).Value).Length <> 2 Then

                                    sP1 = sP1 + "         <MP>" + vbNewLine
                                    sP1 = sP1 + "            <cMP>01</cMP>" + vbNewLine
                                    sP1 = sP1 + "            <vMP>" + CStr(dgvPgto.Rows(wdados).Cells(5).Value).Replace(",", ".") + "</vMP>" + vbNewLine
                                    sP1 = sP1 + "         </MP>" + vbNewLine
                                Else
                                    sP1 = sP1 + "         <MP>" + vbNewLine
                                    sP1 = sP1 + "            <cMP>" + CStr(dgvPgto.Rows(wdados).Cells(4).Value) + "</cMP>" + vbNewLine
                                    sP1 = sP1 + "            <vMP>" + CStr(dgvPgto.Rows(wdados).Cells(5).Value).Replace(",", ".") + "</vMP>" + vbNewLine
                                    sP1 = sP1 + "         </MP>" + vbNewLine
                                End If

                                wdados = wdados + 1

                            Loop

                            sP1 = sP1 + "      </pgto>" + vbNewLine

                            sP1 = sP1 + "      <infAdic>" + vbNewLine
                            ' infCpl carries the untrimmed order number and the operator name.
                            sP1 = sP1 + "         <infCpl>Pedido: " + Trim(txtPedido.Text) + " Operador: " + Login.UsernameTextBox.Text + " Obrigado, volte sempre!!!</infCpl>" + vbNewLine
                            sP1 = sP1 + "      </infAdic>" + vbNewLine

                            sP1 = sP1 + "   </infCFe>" + vbNewLine
                            ' The closing CFe tag is written only when wwwSTFin is not "N". With
                            ' "N" the text ends after infCFe.
                            If Not Login.wwwSTFin = "N" Then
                                sP1 = sP1 + "</CFe>" + vbNewLine
                            End If

                            ' Every single quote becomes a double quote: the attribute delimiters
                            ' and also any left in data such as the order or operator text.
                            sP1 = Replace(sP1, "'", ControlChars.Quote)

                            Arq.Write(sP1)
                            Arq.Close()

                            Dim CodRet As String

                            Dim xmlVendaSAT As String

                            Princi.ToolStripStatusLabel4.Text = "Validando SAT"
                            Princi.StatusStrip1.Refresh()

                            CodRet = ""

                            ' The request is read back from the file through LerArqTxt, so the
                            ' device receives exactly what was saved in SUCFe.xml.
                            xmlVendaSAT = LerArqTxt(Application.StartupPath + "\SUCFe.xml")

                            Try

                                ' EnviarDadosVenda returns a pointer to an ANSI string, which
                                ' PtrToStringAnsi copies into Ret. wEmpreCASAT is passed through
                                ' ConverterToUTF8 first. On an exception the handler closes the
                                ' return file and Emitindo and exits. The form is then not
                                ' cleared, CarregaGrid3 does not run and btnEmitir stays disabled.
                                Ret = Marshal.PtrToStringAnsi(EnviarDadosVenda(txtPedido.Text, ConverterToUTF8(Login.wEmpreCASAT), xmlVendaSAT))

                            Catch ex As Exception
                                MessageBox.Show("Verifique se a porta USB esta em ordem..", "Falha de comunicação com o SAT!")
                                ArqRet.Close()
                                Emitindo.Close()
                                Exit Sub
                            End Try

                            ' The raw response is kept in SUCFeRet.xml for every call that
                            ' returns.
                            ArqRet.Write(Ret)
                            ArqRet.Close()

                            ' For any response of at least three characters, the operator is shown
                            ' field 3 of the pipe-separated response, as picked by
                            ' Sep_Delimitador.
                            If Ret.Length >= 3 Then
                                MessageBox.Show(Sep_Delimitador("|", 3, Ret), "Retorno do SAT")
                            End If


                            ' Response length decides the outcome. At 300 characters or more,
                            ' field 8 is taken as the key used for file names. Anything shorter
                            ' leaves CodRet empty, offers to email the request, and skips the
                            ' storing and printing below.
                            If Ret.Length >= 300 Then
                                CodRet = Sep_Delimitador("|", 8, Ret)

                            Else
                                Dim resp As Integer
                                resp = MessageBox.Show("Deseja enviar para Peltebex Up ", "SAT não Gerado", MessageBoxButtons.YesNo)

                                If resp = vbYes Then

                                    ' The mail attaches SUCFe.xml and is sent from wwwtxtEmail
                                    ' through host wwwSerSMTP on port wwwtxtPorta with SSL. The
                                    ' stored password goes through Login.Crypt before use.
                                    Dim mMsg As MailMessage = New MailMessage()

                                    Dim BOD As String
                                    BOD = "Cópia de Arquivos SAT Não Processado " & DateTime.Now & vbNewLine & "Transmitidos por: " & Login.UsernameTextBox.Text & vbNewLine & "-----------------------------------------" & vbNewLine & Login.wEmpreNome & vbNewLine & "---------------"
                                    mMsg.Attachments.Add(New Attachment(Application.StartupPath + "\SUCFe.xml"))
                                    mMsg.From = New MailAddress(Login.wwwtxtEmail)
                                    mMsg.Bcc.Add("suporte@sistema.example")
                                    mMsg.Subject = "Falha no Arq. SAT: " + Login.wEmpreNome
                                    mMsg.Body = BOD

                                    Dim smtp As SmtpClient = New SmtpClient(Login.wwwSerSMTP)

                                    smtp.Credentials = New NetworkCredential(Login.wwwtxtEmail, Login.Crypt(Login.wwwSenhaEmail))

                                    smtp.EnableSsl = True ' Segurança Encriptar
                                    smtp.Port = Login.wwwtxtPorta

                                    ' The timeout is 250000 ms, a little over four minutes, and
                                    ' the send blocks the UI thread while it runs.
                                    smtp.Timeout = 250000

                                    ' Success or failure is reported to the operator. Finally
                                    ' disposes the message, which releases the attachment's file
                                    ' handle, and disposes the client whether or not the send
                                    ' succeeded.
                                    Try
                                        smtp.Send(mMsg)
                                        MessageBox.Show("Arquivo Enviado com sucesso")
                                    Catch ex As Exception
                                        MessageBox.Show("Falha ao enviar o arquivo: " & ex.Message, "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Finally
                                        mMsg.Dispose()
                                        smtp.Dispose()
                                    End Try

                                End If
                            End If


                            ' Only a key longer than three characters reaches this block. Field 6
                            ' of the response is Base64-decoded and saved as CFes\<key>.xml under
                            ' the startup folder. That folder must already exist or the writer
                            ' throws.
                            If CodRet.Length > 3 Then

                                ArqRet = New StreamWriter(Application.StartupPath + "\CFes\" + CodRet + ".xml")
                                ArqRet.Write(Base64ToString(Sep_Delimitador("|", 6, Ret)))
                                ArqRet.Close()

                                ' A wLocalACBr path longer than five characters means printing is
                                ' requested by overwriting ENT.Txt there with a
                                ' SAT.ImprimirExtratoVenda command that names the saved file.
                                If Login.wLocalACBr.Length > 5 Then
                                    Dim arqComandoACBr As StreamWriter
                                    arqComandoACBr = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
                                    arqComandoACBr.WriteLine("SAT.ImprimirExtratoVenda(" + Application.StartupPath + "\CFes\" + CodRet + ".xml" + ")")
                                    arqComandoACBr.Close()
                                Else

                                    ' Without that path the printer model picks the call. Models 2
                                    ' and 5 call the same printing function with mode "C", model 3
                                    ' does nothing, and any other model reaches SI300_iImprimirXML
                                    ' with fixed arguments.
                                    If Login.wModeloImpressora = 2 Then 'Intergação Epson SAT
                                        'Impressão direta
                                        Dim impr_ As String = Application.StartupPath + "\CFes\" + CodRet + ".xml"
                                        Dim visual_ As String = "C" 'C de caixa de dialogo

                                        'Chamando funçao Epson para Gerar Danfe
                                        EPSON_SAT_Imprimir(impr_, visual_)

                                    ElseIf Login.wModeloImpressora = 3 Then 'Intergação Epson NFC-e e SAT

                                    ElseIf Login.wLocalACBr.Length > 5 Then
                                        Dim arqComandoACBr As StreamWriter
                                        arqComandoACBr = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
                                        arqComandoACBr.WriteLine("SAT.ImprimirExtratoVenda(" + Application.StartupPath + "\CFes\" + CodRet + ".xml" + ")")
                                        arqComandoACBr.Close()

                                    ElseIf Login.wModeloImpressora = 5 Then 'Intergação Epson PDF

                                        Dim impr_ As String = Application.StartupPath + "\CFes\" + CodRet + ".xml"
                                        Dim visual_ As String = "C" 'C de caixa de dialogo

                                        'Chamando funçao Epson para Gerar Danfe
                                        EPSON_SAT_Imprimir(impr_, visual_)

                                    Else
                                        Dim obs As Integer
                                        obs = SI300_iImprimirXML(Application.StartupPath + "\CFes\" + CodRet + ".xml", Nothing, Nothing, 0, "000001", "5348521520150001", 1, True)
                                    End If

                                End If

                                ' In this path the order is marked with the flag chosen at the
                                ' start only after the device returned a key.
                                vendas_cup.AltCupomPed()

                                Dim Verifica As SqlDataReader
                                Dim vendasSAT As New ClnVendas

                                Verifica = vendasSAT.VerifiEmp("")
                                Verifica.Close()

                                Try

                                    ' The key is stored against the order through AtunCFePedido.
                                    ' Any exception there is swallowed, so a failed update shows
                                    ' no message.
                                    With vendasSAT
                                        .NCFe = CodRet
                                    End With


                                    vendasSAT.AtunCFePedido(txtPedido.Text).Close()

                                Catch ex As Exception


                                End Try

                            End If

                        ElseIf WModeloFiscal = "3" Then
                            ''''' Fim do Sat

                            ''''' Início do NFC-e

                            wdados = 0

                            ' PercDesc is the discount as a share of the gross total: 10 over 200
                            ' gives 0.05. Both texts are converted to Double, so a gross of zero
                            ' gives Infinity or NaN instead of an exception.
                            Dim PercDesc As Double = txtDesconto.Text / txtTotBruto.Text
                            Dim vDescFor As String
                            ' vDescFor holds the part of the discount not yet given to a row, kept
                            ' as text rounded to two places.
                            vDescFor = FormatNumber(txtDesconto.Text, 2)

                            '---volta ao desconto quebrado

                            Try

                                ' Each row except the last gets cell 6 times PercDesc, rounded to
                                ' cents, in cell 16, and that share is taken from the remainder.
                                ' The last row gets what remains, so the shares add up to the
                                ' discount exactly. With a discount of 10.00 and cell 6 values
                                ' 33.33, 33.33 and 133.34, the first two rows get 1.67 and the
                                ' last gets 6.66. Once the remainder reaches zero, later rows
                                ' other than the last keep their old cell 16 value. Any error
                                ' stops the loop silently.
                                Do Until wdados > dgvItens.RowCount - 1

                                    If wdados = dgvItens.RowCount - 1 Then
                                        ' The last row takes the whole remainder, even when its
                                        ' quantity later keeps it out of the XML.
                                        dgvItens.Rows(wdados).Cells(16).Value = CDbl(vDescFor)
                                    Else
                                        If CDbl(vDescFor) > 0 Then

                                            ' The share is rounded before it is subtracted, so the
                                            ' remainder stays in whole cents.
                                            vDescFor = FormatNumber(CDbl(vDescFor) - FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * PercDesc, 2), 2)
                                            ' If rounding took the remainder below zero, this row
                                            ' gets what was left before its share, and the
                                            ' remainder is raised back to zero in 0.01 steps.
                                            If CDbl(vDescFor) < 0 Then
                                                dgvItens.Rows(wdados).Cells(16).Value = CDbl(FormatNumber(CDbl(FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * PercDesc, 2)) + CDbl(vDescFor), 2))
                                                Do Until CDbl(vDescFor) >= 0
                                                    vDescFor = CDbl(vDescFor) + 0.01
                                                Loop
                                            Else
                                                dgvItens.Rows(wdados).Cells(16).Value = FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * PercDesc, 2)
                                            End If
                                        End If
                                    End If

                                    wdados = wdados + 1


                                Loop

                            Catch ex As Exception

                            End Try

                            ' In this path the order is marked before the XML is built, so it
                            ' stays marked even if building or writing fails.
                            vendas_cup.AltCupomPed()

                            Dim seq, sqlGerOBs As String

                            ' seq stays "0" when the counter cannot be read.
                            seq = "0"
                            Dim tempEnvia As New ClnVendas
                            wTotTrib = 0

                            Dim dVDesc As String
                            Dim contabon2 As String

                            dVDesc = CStr(0)
                            contabon2 = CStr(0)
                            dVDesc = CStr(0.0)
                            sqlGerOBs = ""

                            Dim drEmNF As SqlDataReader
                            Dim strEmNF As New ClnVendas

                            drEmNF = strEmNF.VerifiEmp("")
                            drEmNF.Close()


                            Try
                                Dim venpedGer = New ClnVendas

                                Dim drTotEmit As SqlDataReader

                                drTotEmit = strEmNF.VerifiEmp("")

                                If drTotEmit.Read Then
                                    ' The next number is NumNFce plus one, so 122 gives seq "123".
                                    ' seq feeds nNF, the key and the log line.
                                    seq = drTotEmit("NumNFce") + 1
                                End If
                                drTotEmit.Close()


                            Catch ex As Exception

                                ' On an error only "Acesso negado.." is shown, and generation
                                ' continues with seq still "0".
                                MessageBox.Show("Acesso negado..")


                            End Try

                            Princi.ToolStripStatusLabel4.Text = "Gerando Arquivo NFC-e"
                            Princi.StatusStrip1.Refresh()

                            Dim arquivo_DPEC_NFe As StreamWriter
                            Dim arquivo_Contin_NFe As StreamWriter

                            ' The reachability check and wContinNFe choose the file names. Online
                            ' with wContinNFe "N" uses emission digit 1 and "-nfe.xml" for both
                            ' copies. Online in contingency uses digit 9, with "-nfe.xml" in the
                            ' startup folder and "-env-dpec.xml" in wLocalNFe. Offline uses the
                            ' same digit as the Id and "-env-dpec.xml" for both.
                            If tempEnvia.ExisteConexaoInternet("http://www.google.com") = True Then

                                If Login.wContinNFe = "N" Then

                                    ' The key text is a fixed prefix, the two-digit year and
                                    ' month, the stripped CNPJ, the fixed "65578", seq padded to
                                    ' nine digits, the emission digit, and the order padded to
                                    ' eight, all passed through digito. For seq "123" and order
                                    ' "45" the padded parts are "000000123" and "00000045". A seq
                                    ' longer than nine characters or an order longer than eight
                                    ' makes Substring throw.
                                    arquivo_DPEC_NFe = New StreamWriter(Application.StartupPath + "\NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + "1" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "-nfe.xml")

                                    arquivo_Contin_NFe = New StreamWriter(Login.wLocalNFe + "\NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + "1" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "-nfe.xml")

                                Else

                                    arquivo_DPEC_NFe = New StreamWriter(Application.StartupPath + "\NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + "9" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "-nfe.xml")

                                    arquivo_Contin_NFe = New StreamWriter(Login.wLocalNFe + "\NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + "9" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "-env-dpec.xml")

                                End If
                            Else

                                arquivo_DPEC_NFe = New StreamWriter(Application.StartupPath + "\NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + If(Login.wContinNFe = "N", "1", "9") + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "-env-dpec.xml")

                                arquivo_Contin_NFe = New StreamWriter(Login.wLocalNFe + "\NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + If(Login.wContinNFe = "N", "1", "9") + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "-env-dpec.xml")

                            End If

                            sqlGerOBs = sqlGerOBs + "<?xml version='1.0' encoding='UTF-8' ?>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "<NFe xmlns='http://www.portalfiscal.inf.br/nfe'>" + vbNewLine
                            If Login.wContinNFe = "N" Then
                                ' The Id uses the same key text as the file names: digit 1 when
                                ' wContinNFe is "N" and 9 otherwise, matching tpEmis below.
                                sqlGerOBs = sqlGerOBs + "   <infNFe Id = 'NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + "1" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "' versao='" + Login.wLayoutNFe + "'>" + vbNewLine
                            Else
                                sqlGerOBs = sqlGerOBs + "   <infNFe Id = 'NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + "9" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "' versao='" + Login.wLayoutNFe + "'>" + vbNewLine
                            End If

                            sqlGerOBs = sqlGerOBs + "      <ide>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <cUF>35</cUF>" + vbNewLine
                            ' cNF is the order number padded to eight digits, the same value that
                            ' ends the key.
                            sqlGerOBs = sqlGerOBs + "         <cNF>" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text + "</cNF>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <natOp>Venda de Mercadorias</natOp>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <mod>65</mod>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <serie>578</serie>" + vbNewLine

                            ' nNF is seq without padding.
                            sqlGerOBs = sqlGerOBs + "         <nNF>" + seq + "</nNF>" + vbNewLine
                            ' Emission time is the local clock time with a fixed -03:00 suffix,
                            ' whatever the machine's time zone.
                            sqlGerOBs = sqlGerOBs + "         <dhEmi>" + Date.Now.ToString("yyyy-MM-ddTHH:mm:ss") + "-03:00</dhEmi>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <tpNF>1</tpNF>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <idDest>1</idDest>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <cMunFG>" + Login.wEmpcMuniFG + "</cMunFG>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <tpImp>4</tpImp>" + vbNewLine
                            If Login.wContinNFe = "N" Then
                                sqlGerOBs = sqlGerOBs + "         <tpEmis>1</tpEmis>" + vbNewLine
                            Else
                                sqlGerOBs = sqlGerOBs + "         <tpEmis>9</tpEmis>" + vbNewLine
                            End If
                            If Login.wContinNFe = "N" Then
                                ' cDV is the character at index 43 of digito's result. With a
                                ' 14-digit CNPJ the text passed in is 43 characters long
                                ' (2+2+2+14+5+9+1+8), so the result must be longer than its input
                                ' or Substring throws.
                                sqlGerOBs = sqlGerOBs + "         <cDV>" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + "1" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text).Substring(43, 1) + "</cDV>" + vbNewLine
                            Else
                                sqlGerOBs = sqlGerOBs + "         <cDV>" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + "9" + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text).Substring(43, 1) + "</cDV>" + vbNewLine
                            End If

                            ' Only the exact text "2 - Homologação" selects tpAmb 2; anything else
                            ' is written as 1. The product names further down test lblCondNFe
                            ' instead of wModoNFe.
                            If Login.wModoNFe = "2 - Homologação" Then
                                sqlGerOBs = sqlGerOBs + "         <tpAmb>2</tpAmb>" + vbNewLine
                            Else
                                sqlGerOBs = sqlGerOBs + "         <tpAmb>1</tpAmb>" + vbNewLine
                            End If
                            sqlGerOBs = sqlGerOBs + "         <finNFe>1</finNFe>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <indFinal>1</indFinal>" + vbNewLine 'Consumidor Final
                            sqlGerOBs = sqlGerOBs + "         <indPres>1</indPres>" + vbNewLine 'Presencial
                            sqlGerOBs = sqlGerOBs + "         <procEmi>0</procEmi>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <verProc>4.05.19</verProc>" + vbNewLine

                            ' In contingency, dhCont and xJust record the entry time and a fixed
                            ' justification.
                            If Login.wContinNFe <> "N" Then
                                sqlGerOBs = sqlGerOBs + "         <dhCont>" + Date.Now.ToString("yyyy-MM-ddTHH:mm:ss") + "-03:00</dhCont>" + vbNewLine
                                sqlGerOBs = sqlGerOBs + "         <xJust>FALHA DE COMUNICACAO</xJust>" + vbNewLine
                            End If

                            sqlGerOBs = sqlGerOBs + "      </ide>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "      <emit>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <CNPJ>" + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CNPJ>" + vbNewLine
                            ' The ampersand is dropped from the legal name only; the trade name
                            ' and address fields are written as they are.
                            sqlGerOBs = sqlGerOBs + "         <xNome>" + Trim(Login.wEmpreRazao).Replace("&", "") + "</xNome>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <xFant>" + Trim(Login.wEmpreNome) + "</xFant>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <enderEmit>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <xLgr>" + Trim(Login.wEmpEnder) + "</xLgr>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <nro>0</nro>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <xBairro>" + Login.wEmpBairro + "</xBairro>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <cMun>" + Login.wEmpcMuniFG + "</cMun>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <xMun>" + Login.wEmpMunicipio + "</xMun>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <UF>SP</UF>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <CEP>" + Login.wEmpCEP + "</CEP>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <cPais>1058</cPais>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <xPais>Brasil</xPais>" + vbNewLine

                            ' The phone and IM are written only when longer than six characters,
                            ' after their punctuation is stripped.
                            If Login.wEmpTel.Length > 6 Then
                                sqlGerOBs = sqlGerOBs + "            <fone>" + Login.wEmpTel.Replace(")", "").Replace("(", "").Replace("-", "").Replace(" ", "") + "</fone>" + vbNewLine
                            End If

                            sqlGerOBs = sqlGerOBs + "         </enderEmit>" + vbNewLine

                            sqlGerOBs = sqlGerOBs + "         <IE>" + Login.wEmpreIE.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</IE>" + vbNewLine

                            If Login.wEmpreIM.Length > 6 Then
                                sqlGerOBs = sqlGerOBs + "         <IM>" + Login.wEmpreIM.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</IM>" + vbNewLine
                            End If

                            sqlGerOBs = sqlGerOBs + "         <CRT>" + Login.wCRT + "</CRT>" + vbNewLine
                            ' aqui grava cpf ou cnpj
                            sqlGerOBs = sqlGerOBs + "      </emit>" + vbNewLine

                            ' No dest is written when fewer than nine characters remain after
                            ' stripping, or for the all-zero CPF with either separator.
                            If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length < 9 Then
                                ' não gravo nada
                            ElseIf mskCPF.Text = "000.000.000-00" Or mskCPF.Text = "000,000,000-00" Then
                                ' não gravo nada
                            Else
                                sqlGerOBs = sqlGerOBs + "      <dest>" + vbNewLine

                                ' More than twelve digits means CNPJ, otherwise CPF:
                                ' "123.456.789-09" strips to eleven characters and is written as a
                                ' CPF. Both cases carry indIEDest 9.
                                If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length > 12 Then
                                    sqlGerOBs = sqlGerOBs + "         <CNPJ>" + mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CNPJ>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "         <indIEDest>9</indIEDest>" + vbNewLine
                                Else
                                    sqlGerOBs = sqlGerOBs + "         <CPF>" + mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CPF>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "         <indIEDest>9</indIEDest>" + vbNewLine
                                End If

                                sqlGerOBs = sqlGerOBs + "      </dest>" + vbNewLine
                            End If

                            wdados = 0
                            wVImposto = CStr(0.0)

                            ' contaOutrasSaidas numbers only the written items, starting at 1, so
                            ' nItem has no gaps when rows are skipped, unlike in the SAT path.
                            contaOutrasSaidas = 1

                            Do While wdados <= dgvItens.RowCount - 1

                                ' The NCM lookup here runs only for written items, so only those
                                ' add to wTotTrib.
                                If dgvItens.Rows(wdados).Cells(3).Value > 0 Then

                                    Dim PesqNcm = New ClnProduto
                                    Dim drNCM As SqlDataReader = PesqNcm.PesqNCM(dgvItens.Rows(wdados).Cells(12).Value)

                                    If drNCM.Read Then

                                        Try
                                            wVImposto = Format(CDbl(dgvItens.Rows(wdados).Cells(6).Value) * CDbl(drNCM("impost1") / 100), "####0.00")
                                            wTotTrib = wTotTrib + dgvItens.Rows(wdados).Cells(6).Value * CDbl(drNCM("impost1") / 100)

                                        Catch ex As Exception
                                            wVImposto = "0.00"
                                        End Try

                                    End If
                                    drNCM.Close()
                                    If wVImposto = 0 Then
                                        wVImposto = "0.00"
                                    End If

                                    If wVImposto = 0 Then
                                        wVImposto = "0.00"
                                    End If

                                    sqlGerOBs = sqlGerOBs + "      <det nItem='" + CStr(contaOutrasSaidas) + "'>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "         <prod>" + vbNewLine
                                    ' The product code gets the same ampersand and quote handling
                                    ' as the name.
                                    sqlGerOBs = sqlGerOBs + "            <cProd>" + Trim(CStr(dgvItens.Rows(wdados).Cells(10).Value).Replace("&", "e").Replace("'", "").Replace("""", "")) + "</cProd>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <cEAN>SEM GTIN</cEAN>" + vbNewLine
                                    ' When lblCondNFe shows the test environment, every item name
                                    ' is replaced by the fixed no-fiscal-value text.
                                    If Me.lblCondNFe.Text = "2 - Homologação" Then
                                        sqlGerOBs = sqlGerOBs + "            <xProd>NOTA FISCAL EMITIDA EM AMBIENTE DE HOMOLOGACAO - SEM VALOR FISCAL</xProd>" + vbNewLine
                                    Else
                                        sqlGerOBs = sqlGerOBs + "            <xProd>" + CStr(dgvItens.Rows(wdados).Cells(1).Value).Replace("&", "e").Replace("ê", "e").Replace("ç", "c").Replace("á", "a").Replace("ã", "a").Replace("""", "") + "</xProd>" + vbNewLine
                                    End If
                                    sqlGerOBs = sqlGerOBs + "            <NCM>" + CStr(dgvItens.Rows(wdados).Cells(12).Value) + "</NCM>" + vbNewLine

                                    ' The CFOP is fixed here instead of being read from cell 14 as
                                    ' the SAT path does.
                                    sqlGerOBs = sqlGerOBs + "            <CFOP>5102</CFOP>" + vbNewLine

                                    sqlGerOBs = sqlGerOBs + "            <uCom>" + CStr(dgvItens.Rows(wdados).Cells(2).Value) + "</uCom>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <qCom>" + CStr(dgvItens.Rows(wdados).Cells(3).Value).Replace(",", ".") + "00</qCom>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <vUnCom>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "</vUnCom>" + vbNewLine
                                    ' vProd is the unit price times the quantity, rounded to
                                    ' cents: 4 units at 2.50 give 10.00.
                                    sqlGerOBs = sqlGerOBs + "            <vProd>" + Format(dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value, "####0.00").Replace(",", ".") + "</vProd>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <cEANTrib>SEM GTIN</cEANTrib>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <uTrib>" + CStr(dgvItens.Rows(wdados).Cells(2).Value) + "</uTrib>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <qTrib>" + CStr(dgvItens.Rows(wdados).Cells(3).Value).Replace(",", ".") + "00</qTrib>" + vbNewLine

                                    sqlGerOBs = sqlGerOBs + "            <vUnTrib>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "00</vUnTrib>" + vbNewLine
                                    ' vDesc uses the share placed in cell 16 by the distribution
                                    ' loop and is left out when it rounds to 0.00.
                                    If dgvItens.Rows(wdados).Cells(16).Value > 0 Then

                                        If Not Format(dgvItens.Rows(wdados).Cells(16).Value, "####0.00").Replace(",", ".") = "0.00" Then
                                            sqlGerOBs = sqlGerOBs + "            <vDesc>" + Format(dgvItens.Rows(wdados).Cells(16).Value, "####0.00").Replace(",", ".") + "</vDesc>" + vbNewLine
                                        End If

                                    End If

                                    ' With freight, each item gets freight in proportion to its
                                    ' price times quantity over the gross total: an item worth 10,
                                    ' with freight 5 and a gross of 200, gets 0.25.
                                    If txtPFrete.Text > 0 Then


                                        sqlGerOBs = sqlGerOBs + "            <vOutro>" + Format(dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value * (txtPFrete.Text / txtTotBruto.Text), "####0.00").Replace(",", ".") + "</vOutro>" + vbNewLine

                                    End If

                                    sqlGerOBs = sqlGerOBs + "            <indTot>1</indTot>" + vbNewLine

                                    sqlGerOBs = sqlGerOBs + "         </prod>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "         <imposto>" + vbNewLine

                                    ' CRT "1" writes ICMSSN102 with wEmpICMSNFe as CSOSN, plus PIS
                                    ' and COFINS groups chosen by their NFe codes. Any other CRT
                                    ' writes ICMS00 with zero amounts and a COFINSNT group, with
                                    ' no PIS group.
                                    If Login.wCRT = "1" Then
                                        sqlGerOBs = sqlGerOBs + "            <ICMS>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "               <ICMSSN102>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <orig>0</orig>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <CSOSN>" + Trim(Login.wEmpICMSNFe) + "</CSOSN>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "               </ICMSSN102>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "            </ICMS>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "            <PIS>" + vbNewLine
                                        ' Code "01" writes PISAliq and "49" writes PISOutr. Both
                                        ' use cell 4 as the base, with vPIS equal to the base
                                        ' times the rate: 20 at 1.65 gives 0.33. Any other code
                                        ' writes PISNT with the CST only. COFINS below uses the
                                        ' same three cases.
                                        If Trim(Login.wEmpPISNFe) = "01" Then
                                            sqlGerOBs = sqlGerOBs + "               <PISAliq>" + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <CST>" + Trim(Login.wEmpPISNFe) + "</CST> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <vBC>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "</vBC> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <pPIS>" + Trim(Login.wEmpPISAliqNFe).Replace(",", ".") + "</pPIS> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <vPIS>" + Format(dgvItens.Rows(wdados).Cells(4).Value * Login.wEmpPISAliqNFe / 100, "####0.00").Replace(",", ".") + "</vPIS> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "               </PISAliq>" + vbNewLine
                                        ElseIf Trim(Login.wEmpPISNFe) = "49" Then 'Lucro Presumido - Sem Aliquota e sem Valor
                                            sqlGerOBs = sqlGerOBs + "               <PISOutr>" + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <CST>" + Trim(Login.wEmpPISNFe) + "</CST> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <vBC>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "</vBC> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <pPIS>" + Trim(Login.wEmpPISAliqNFe).Replace(",", ".") + "</pPIS> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <vPIS>" + Format(dgvItens.Rows(wdados).Cells(4).Value * Login.wEmpPISAliqNFe / 100, "####0.00").Replace(",", ".") + "</vPIS> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "               </PISOutr>" + vbNewLine
                                        Else
                                            sqlGerOBs = sqlGerOBs + "               <PISNT>" + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <CST>" + Trim(Login.wEmpPISNFe) + "</CST> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "               </PISNT>" + vbNewLine
                                        End If

                                        sqlGerOBs = sqlGerOBs + "            </PIS>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "            <COFINS>" + vbNewLine
                                        If Trim(Login.wEmpCOFINSNFe) = "01" Then
                                            sqlGerOBs = sqlGerOBs + "               <COFINSAliq>" + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <CST>" + Trim(Login.wEmpCOFINSNFe) + "</CST> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <vBC>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "</vBC> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <pCOFINS>" + Trim(Login.wEmpCOFINSAliqNFe).Replace(",", ".") + "</pCOFINS> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <vCOFINS>" + Format(dgvItens.Rows(wdados).Cells(4).Value * Login.wEmpCOFINSAliqNFe / 100, "####0.00").Replace(",", ".") + "</vCOFINS> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "               </COFINSAliq>" + vbNewLine
                                        ElseIf Trim(Login.wEmpCOFINSNFe) = "49" Then
                                            sqlGerOBs = sqlGerOBs + "               <COFINSOutr>" + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <CST>" + Trim(Login.wEmpCOFINSNFe) + "</CST> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <vBC>" + CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") + "</vBC> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <pCOFINS>" + Trim(Login.wEmpCOFINSAliqNFe).Replace(",", ".") + "</pCOFINS> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <vCOFINS>" + Format(dgvItens.Rows(wdados).Cells(4).Value * Login.wEmpCOFINSAliqNFe / 100, "####0.00").Replace(",", ".") + "</vCOFINS> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "               </COFINSOutr>" + vbNewLine

                                        Else
                                            sqlGerOBs = sqlGerOBs + "               <COFINSNT>" + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "                  <CST>" + Trim(Login.wEmpCOFINSNFe) + "</CST> " + vbNewLine
                                            sqlGerOBs = sqlGerOBs + "               </COFINSNT>" + vbNewLine
                                        End If

                                        sqlGerOBs = sqlGerOBs + "            </COFINS>" + vbNewLine
                                    Else
                                        sqlGerOBs = sqlGerOBs + "            <ICMS>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "               <ICMS00>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <orig>0</orig>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <CST>" + Trim(Login.wEmpICMS) + "</CST>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <modBC>3</modBC>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <vBC>0.00</vBC>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <pICMS>0.00</pICMS>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <vICMS>0.00</vICMS>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "               </ICMS00>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "            </ICMS>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "            <COFINS>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "               <COFINSNT>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "                  <CST>" + Trim(Login.wEmpCOFINS) + "</CST> " + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "               </COFINSNT>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "            </COFINS>" + vbNewLine
                                    End If


                                    sqlGerOBs = sqlGerOBs + "         </imposto>" + vbNewLine

                                    sqlGerOBs = sqlGerOBs + "      </det>" + vbNewLine
                                    contaOutrasSaidas = contaOutrasSaidas + 1
                                Else
                                    ' A row whose quantity is not above zero is not written; its
                                    ' unit price is added to txtDesconto instead, so a discount of
                                    ' 10 and a 5.00 row make 15. The larger discount then feeds
                                    ' vProd and vDesc in the totals.
                                    txtDesconto.Text = CDbl(txtDesconto.Text) + CDbl(dgvItens.Rows(wdados).Cells(4).Value)
                                End If

                                wdados = wdados + 1

                            Loop

                            ' The ICMS and other tax totals are written as fixed zeros.
                            sqlGerOBs = sqlGerOBs + "      <total>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <ICMSTot>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vBC>0.00</vBC>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vICMS>0.00</vICMS>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vICMSDeson>0.00</vICMSDeson>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vFCP>0.00</vFCP>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vBCST>0.00</vBCST>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vST>0.00</vST>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vFCPST>0.00</vFCPST>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vFCPSTRet>0.00</vFCPSTRet>" + vbNewLine

                            ' With wTotDesconto and contabon2 at zero, a positive discount makes
                            ' vProd the total plus the discount, so a total of 190 and a discount
                            ' of 10 give 200.00. Otherwise txtTotal is written with points removed
                            ' and commas turned into points, so "1.234,56" becomes "1234.56".
                            If CDbl(wTotDesconto) > 0 Then
                                sqlGerOBs = sqlGerOBs + "            <vProd>" + Format(Convert.ToDouble(vTotProd), "####0.00").Replace(".", "").Replace(",", ".") + "</vProd>" + vbNewLine
                            ElseIf txtDesconto.Text > 0 Or CDbl(contabon2) > 0 Then
                                sqlGerOBs = sqlGerOBs + "            <vProd>" + Format(Convert.ToDouble(txtTotal.Text + CDbl(txtDesconto.Text)) + CDbl(contabon2), "####0.00").Replace(",", ".") + "</vProd>" + vbNewLine
                            Else
                                sqlGerOBs = sqlGerOBs + "            <vProd>" + txtTotal.Text.Replace(".", "").Replace(",", ".") + "</vProd>" + vbNewLine
                            End If
                            sqlGerOBs = sqlGerOBs + "            <vFrete>0.00</vFrete>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vSeg>0.00</vSeg>" + vbNewLine

                            ' vDesc follows the same order. The txtDesconto branch only replaces
                            ' commas, so it is not forced to two decimals.
                            If CDbl(contabon2) > 0 Then
                                sqlGerOBs = sqlGerOBs + "            <vDesc>" + Format(Convert.ToDouble(contabon2), "####0.00").Replace(".", "").Replace(",", ".") + "</vDesc>" + vbNewLine
                            ElseIf CDbl(wTotDesconto) > 0 Then
                                sqlGerOBs = sqlGerOBs + "            <vDesc>" + Format(Convert.ToDouble(wTotDesconto), "####0.00").Replace(".", "").Replace(",", ".") + "</vDesc>" + vbNewLine
                            ElseIf txtDesconto.Text > 0 Then
                                sqlGerOBs = sqlGerOBs + "            <vDesc>" + txtDesconto.Text.Replace(",", ".") + "</vDesc>" + vbNewLine
                            Else
                                sqlGerOBs = sqlGerOBs + "            <vDesc>0.00</vDesc>" + vbNewLine
                            End If

                            sqlGerOBs = sqlGerOBs + "            <vII>0.00</vII>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vIPI>0.00</vIPI>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vIPIDevol>0.00</vIPIDevol>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vPIS>0.00</vPIS>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "            <vCOFINS>0.00</vCOFINS>" + vbNewLine

                            ' vOutro carries the whole freight, and vNF is the total plus the
                            ' freight. Without freight, vNF is txtTotal converted the same way as
                            ' for vProd.
                            If txtPFrete.Text > 0 Then
                                sqlGerOBs = sqlGerOBs + "            <vOutro>" + Format(CDbl(txtPFrete.Text), "####0.00").Replace(".", "").Replace(",", ".") + "</vOutro>" + vbNewLine
                            Else
                                sqlGerOBs = sqlGerOBs + "            <vOutro>0.00</vOutro>" + vbNewLine
                            End If

                            If txtPFrete.Text > 0 Then
                                sqlGerOBs = sqlGerOBs + "            <vNF>" + Format(CDbl(txtTotal.Text + CDbl(txtPFrete.Text)), "####0.00").Replace(".", "").Replace(",", ".") + "</vNF>" + vbNewLine
                            Else
                                sqlGerOBs = sqlGerOBs + "            <vNF>" + txtTotal.Text.Replace(".", "").Replace(",", ".") + "</vNF>" + vbNewLine

                            End If
                            sqlGerOBs = sqlGerOBs + "         </ICMSTot>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "      </total>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "      <transp>" + vbNewLine
                            ' The transport mode is fixed at 9.
                            sqlGerOBs = sqlGerOBs + "         <modFrete>9</modFrete>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "      </transp>" + vbNewLine
                            'tag pag - pagamento

                            sqlGerOBs = sqlGerOBs + "      <pag>" + vbNewLine

                            wdados = 0

                            Do While wdados <= dgvPgto.RowCount - 1

                                ' A payment whose name in cell 1 starts with DIN or PIX is written
                                ' as tPag 01 with the amount from cell 2. A trimmed name shorter
                                ' than three characters makes Substring throw. Other rows use the
                                ' code in cell 4 and add a card group with tpIntegra 2 unless the
                                ' code is 04 or 05.
                                If Trim(CStr(dgvPgto.Rows(wdados).Cells(1).Value)).Substring(0, 3) = "DIN" Or Trim(CStr(dgvPgto.Rows(wdados).Cells(1).Value)).Substring(0, 3) = "PIX" Then

                                    sqlGerOBs = sqlGerOBs + "         <detPag>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <tPag>01</tPag>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <vPag>" + CStr(dgvPgto.Rows(wdados).Cells(2).Value).Replace(",", ".") + "</vPag>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "         </detPag>" + vbNewLine
                                Else

                                    sqlGerOBs = sqlGerOBs + "         <detPag>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <tPag>" + CStr(dgvPgto.Rows(wdados).Cells(4).Value) + "</tPag>" + vbNewLine
                                    sqlGerOBs = sqlGerOBs + "            <vPag>" + CStr(dgvPgto.Rows(wdados).Cells(2).Value).Replace(",", ".") + "</vPag>" + vbNewLine

                                    If Not CStr(dgvPgto.Rows(wdados).Cells(4).Value) = "04" And Not CStr(dgvPgto.Rows(wdados).Cells(4).Value) = "05" Then
                                        sqlGerOBs = sqlGerOBs + "            <card>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "               <tpIntegra>2</tpIntegra>" + vbNewLine
                                        sqlGerOBs = sqlGerOBs + "            </card>" + vbNewLine
                                    End If


                                    sqlGerOBs = sqlGerOBs + "         </detPag>" + vbNewLine
                                End If

                                wdados = wdados + 1

                            Loop

                            ' The change is tested on txtTroco but taken from Label25, with R, $
                            ' and spaces removed and the comma turned into a point, so "R$ 5,00"
                            ' becomes "5.00".
                            If txtTroco.Text > 0 Then
                                sqlGerOBs = sqlGerOBs + "         <vTroco>" + Label25.Text.Replace(",", ".").Replace("R", "").Replace(" ", "").Replace("$", "") + "</vTroco>" + vbNewLine
                            End If

                            sqlGerOBs = sqlGerOBs + "      </pag>" + vbNewLine

                            sqlGerOBs = sqlGerOBs + "      <infAdic>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <obsCont xCampo='Venda'>" + vbNewLine
                            ' The observation carries the operator name and the accumulated
                            ' wTotTrib.
                            sqlGerOBs = sqlGerOBs + "            <xTexto>Oper.:" + Login.UsernameTextBox.Text + " Tributos Aprox. R$ " + wTotTrib + "</xTexto>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         </obsCont>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "      </infAdic>" + vbNewLine

                            '' dados da Responsavel Técnico
                            sqlGerOBs = sqlGerOBs + "      <infRespTec>" + vbNewLine
                            ' The technical-contact block is fixed; hashCSRT is added only when
                            ' wCSRT is longer than ten characters.
                            sqlGerOBs = sqlGerOBs + "         <CNPJ>11222333000181</CNPJ>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <xContato>Suporte</xContato>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <email>suporte@sistema.example</email>" + vbNewLine
                            sqlGerOBs = sqlGerOBs + "         <fone>11900000000</fone>" + vbNewLine
                            If Login.wCSRT.Length > 10 Then
                                sqlGerOBs = sqlGerOBs + "         <hashCSRT>" + Login.wCSRT + "</hashCSRT>" + vbNewLine
                            End If
                            sqlGerOBs = sqlGerOBs + "      </infRespTec>" + vbNewLine

                            sqlGerOBs = sqlGerOBs + "   </infNFe>" + vbNewLine
                            ' As in the SAT path, wwwSTFin "N" leaves out the closing NFe tag.
                            If Not Login.wwwSTFin = "N" Then
                                sqlGerOBs = sqlGerOBs + "</NFe>" + vbNewLine
                            End If

                            ' The quote conversion runs over the whole text, including the XML
                            ' declaration and the namespace attribute.
                            sqlGerOBs = Replace(sqlGerOBs, "'", ControlChars.Quote)

                            ' The same text goes to both writers; their names and folders were
                            ' chosen by the reachability check above.
                            arquivo_DPEC_NFe.Write(sqlGerOBs)
                            arquivo_DPEC_NFe.Close()

                            arquivo_Contin_NFe.Write(sqlGerOBs)
                            arquivo_Contin_NFe.Close()

                            Princi.ToolStripStatusLabel4.Text = "Enviando NFC-e para SEFAZ"
                            Princi.StatusStrip1.Refresh()
                            ' The pause holds the UI thread for four seconds before Emitindo is
                            ' closed.
                            Thread.Sleep(4000)

                            Emitindo.Close()

                            'Gravar Contador do NFe
                            Dim vendasPedComu = New ClnVendas

                            Try
                                ' The counter is advanced only after both files have been written.
                                ' An error here leaves NumNFce unchanged, so the next issue would
                                ' compute the same seq; it is shown.
                                vendasPedComu.AtuNumeracaoNFCe("").Close()
                            Catch ex As Exception
                                MessageBox.Show("Numeração da NFC-e não atualizada: " & ex.Message)
                            End Try

                            ' nota and txtCupom receive the same key text, with the emission digit
                            ' matching wContinNFe.
                            nota = "NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + If(Login.wContinNFe = "N", "1", "9") + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text) + "-nfe.xml"


                            ' txtCupom keeps "NFe" plus the key. The print command below reads the
                            ' year at index 5 and the month at index 7 of this text.
                            txtCupom.Text = "NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + If(Login.wContinNFe = "N", "1", "9") + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text)

                            'GRAVAÇÃO DO LOG DE NFCe
                            Dim vendas_ocor2 = New ClnLogin
                            With vendas_ocor2
                                .Usuario = Login.UsernameTextBox.Text
                                ' The log line names the number padded to nine digits, so seq
                                ' "123" gives "NFe 000000123 Gerada por" followed by the user.
                                .Ocorrencia = "NFe " + "000000000".Substring(0, 9 - (seq.Length)) + seq + " Gerada por " + Login.UsernameTextBox.Text
                            End With

                            vendas_ocor2.GravOcorrencia()

                            Dim vendasS = New ClnVendas

                            Dim verifica_c As SqlDataReader
                            verifica_c = vendasS.VerifiEmp("")
                            verifica_c.Close()

                            wdados = 0

                            ' The update runs once per item row with the same key, "V" and seq for
                            ' the same order number. Each failure shows "Acesso negado.." and the
                            ' loop continues.
                            Do Until wdados > dgvItens.RowCount - 1

                                With vendasS
                                    .NCFe = "NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "65578" + "000000000".Substring(0, 9 - (seq.Length)) + seq + If(Login.wContinNFe = "N", "1", "9") + "00000000".Substring(0, 8 - (txtPedido.Text.Length)) + txtPedido.Text)
                                    .TipoPedido = "V"
                                    .Sequencia = seq

                                End With

                                ''Sequencia já esta sendo gravada no NFCe - mais o pedido é zerado quando da emissão - ai gravo nele a inutilzação da nota

                                Try
                                    vendasS.AtunCFePedido(txtPedido.Text).Close()

                                Catch ex As Exception
                                    MessageBox.Show("Acesso negado..")
                                End Try

                                wdados = wdados + 1
                            Loop


                            ' The operator confirms before the print request is written, and the
                            ' handler then waits three more seconds.
                            MessageBox.Show("NFCe enviada para Autorização. Tecle Ok p/Imprimir", "Envio e Pedido de Autorização")
                            Thread.Sleep(3000)

                            Dim x_Impr_NFe As StreamWriter
                            ' ENT.Txt in wLocalACBr is overwritten with an ImprimirDanfe command
                            ' for the authorized file. Its path is a fixed base folder on drive C,
                            ' the stripped CNPJ, Enviado\Autorizados, a 20yyMM folder built from
                            ' txtCupom, and the key with "-procNFe.xml". Unlike the SAT path, this
                            ' runs without checking the length of wLocalACBr.
                            x_Impr_NFe = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
                            x_Impr_NFe.WriteLine("NFE.ImprimirDanfe(C:\Unimake\UniNFe\" + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "\Enviado\Autorizados\20" + txtCupom.Text.Substring(5, 2) + txtCupom.Text.Substring(7, 2) + "\" + txtCupom.Text + "-procNFe.xml)")
                            x_Impr_NFe.Close()


                            ''''''''' FIM DO NFC-e

                        End If
                    End If

                    ' Every path that passes validation without exiting early clears the order,
                    ' customer and totals and reloads the grids, whether or not a document was
                    ' generated. txtPedido then gets the focus for the next sale.
                    txtPedido.Text = CStr(0)

                    txtPedido.Enabled = True
                    mskCPF.Clear()
                    txtNome.Clear()
                    txtTotal.Text = CStr(0.0)

                    txtTroco.Text = CStr(0.0)
                    txtDesconto.Text = CStr(0.0)
                    Emitindo.Close()
                    CarregaGrid()
                    CarregaGrid2()
                    txtPedido.Focus()
                Else

                    ' An invalid document shows the combo's type followed by "Inválido", puts back
                    ' the empty mask for that type with commas, and returns the focus to mskCPF;
                    ' nothing is recorded.
                    MsgBox(cmbCPF_CNPJ.Text + " Inválido")
                    If cmbCPF_CNPJ.Text = "CNPJ" Then
                        mskCPF.Text = "  ,   ,   /    -"
                    Else
                        mskCPF.Text = "   ,   ,   -"
                    End If
                    mskCPF.Focus()

                End If


            End If

        End If

        ' CarregaGrid3 runs after every path except the SAT communication failure, which exits
        ' before reaching it.
        CarregaGrid3()


    End Sub

End Class
