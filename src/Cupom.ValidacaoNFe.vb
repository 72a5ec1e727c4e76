' Handles the validation button of the Cupom form in one of two modes, chosen by the shared flag
' wvisualizaPDF. In the first mode the form drives an outside command reader. It overwrites the
' single file ENT.Txt under Login.wLocalACBr once per command and pauses between writes, to render
' the note as a PDF, build an email, attach the XML and the PDF, and send it. In the second mode
' it checks the form fields and rewrites the CFOP and discount columns of dgvItens. It then builds
' the NF-e XML as a string from form fields, grid rows and Login settings, with help from digito
' and FreteDosItens. It saves that XML under Login.wLocalNFeVali, writes a print command for the
' validated copy, and reloads through CarregaGrid3. The fields wdados (row index), wTotTrib and
' wvisualizaPDF are shared with the rest of the class.
Imports System.Drawing.Printing
Imports BemaFiscal
Imports System.Data.SqlClient
Imports System.IO
Imports System.Math

Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both modes depend on txtChavNFe. The email mode uses it to locate the XML and PDF files,
    ''' while the NF-e mode refuses to run when it already holds more than one character. Nothing
    ''' here runs inside a transaction, so any step that throws leaves the earlier steps already
    ''' done.
    ''' </summary>
    Private Sub btnValidar_Click(sender As Object, e As EventArgs) Handles btnValidar.Click
        ' The flag is cleared right away, so the next click falls through to the NF-e branch
        ' unless something else sets it back to 1.
        If wvisualizaPDF = 1 Then
            'Envia Email com Nfe
            wvisualizaPDF = 0
            ' The button goes back to red with the "Validar NF-e" caption, matching the mode the
            ' next click will run in.
            btnValidar.ForeColor = Color.Red
            btnValidar.Text = "Validar NF-e"

            'Criando o arquivo texto Ini
            Dim ArquivoI As StreamWriter = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
            ' The XML path is Login.wLocalNFeXML\20YYMM\<txtChavNFe>-procNFe.xml. YYMM is the four
            ' characters at zero-based positions 5 to 8 of the key text. If those characters are
            ' "2403", the folder is "202403". Every write opens ENT.Txt with append False, so it
            ' replaces whatever command was there before.
            ArquivoI.WriteLine("NFE.ImprimirDanfePDF(" + Login.wLocalNFeXML + "\" + "20" + txtChavNFe.Text.Substring(5, 2) + txtChavNFe.Text.Substring(7, 2) + "\" + txtChavNFe.Text + "-procNFe.xml)")
            ArquivoI.Close()
            'Tempo para Gerar nota em PDF
            System.Threading.Thread.Sleep(7000)
            ' Timer1 stays off for the whole email sequence and is turned back on only at the end.
            ' If any write throws first, it stays off.
            Timer1.Enabled = False
            'Criando o arquivo texto Ini
            ArquivoI = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
            ' This starts the email sequence. Recipient, subject, text and attachments must follow
            ' in this order, and EMAIL.Enviar ends it. The one-second pauses keep each command in
            ' the file long enough before the next write overwrites it.
            ArquivoI.WriteLine("EMAIL.Novo()")
            ArquivoI.Close()
            'Tempo para Validar arquivo XML
            System.Threading.Thread.Sleep(1000)
            'Criando o arquivo texto Ini
            ArquivoI = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
            ' The email address and name are trimmed but not quoted or escaped, so they go into
            ' the command exactly as typed, separated by a single comma.
            ArquivoI.WriteLine("EMAIL.AdicionaPara(" + Trim(txtEmailCli.Text) + "," + Trim(txtNome.Text) + ")")
            ArquivoI.Close()
            'Tempo para Validar arquivo XML
            System.Threading.Thread.Sleep(1000)
            'Criando o arquivo texto Ini
            ArquivoI = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
            ' The subject carries the order number from txtPedido, not the note number.
            ArquivoI.WriteLine("EMAIL.Assunto(Nota Fiscal Emitida Referente ao Pedido: " + txtPedido.Text + ")")
            ArquivoI.Close()
            'Tempo para Validar arquivo XML
            System.Threading.Thread.Sleep(1000)
            'Criando o arquivo texto Ini
            ArquivoI = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
            ArquivoI.WriteLine("EMAIL.TextoAlternativo(Em Anexo segue os Arquivos)")
            ArquivoI.Close()
            'Tempo para Validar arquivo XML 
            System.Threading.Thread.Sleep(1000)
            'Criando o arquivo texto Ini
            ArquivoI = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
            ' This attachment uses the same procNFe path as the PDF render command above. It is
            ' built from the full txtChavNFe text, while the PDF path below uses only its 44
            ' characters after the prefix.
            ArquivoI.WriteLine("EMAIL.AdicionaAnexo(" + Login.wLocalNFeXML + "\" + "20" + txtChavNFe.Text.Substring(5, 2) + txtChavNFe.Text.Substring(7, 2) + "\" + txtChavNFe.Text + "-procNFe.xml)")
            ArquivoI.Close()
            ' Substring(3, 44) drops a three-character prefix, so txtChavNFe must hold at least 47
            ' characters. The PDF is attached only when the key is that long and the file already
            ' exists; the XML is attached without a check.
            If txtChavNFe.Text.Length > 46 AndAlso System.IO.File.Exists(Login.wLocalNFePDF + "\" + "20" + txtChavNFe.Text.Substring(5, 2) + txtChavNFe.Text.Substring(7, 2) + "\" + "NFe" + "\" + txtChavNFe.Text.Substring(3, 44) + "-nfe.pdf") = True Then
                ' The extra pause sits inside the branch, so the PDF attachment command is spaced
                ' from the XML one just as the other commands are.
                System.Threading.Thread.Sleep(1000)
                'Criando o arquivo texto Ini
                ArquivoI = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
                ArquivoI.WriteLine("EMAIL.AdicionaAnexo(" + Login.wLocalNFePDF + "\" + "20" + txtChavNFe.Text.Substring(5, 2) + txtChavNFe.Text.Substring(7, 2) + "\" + "NFe" + "\" + txtChavNFe.Text.Substring(3, 44) + "-nfe.pdf)")
                ArquivoI.Close()
            End If

            'Espera 1 segundo para enviar
            System.Threading.Thread.Sleep(1000)
            'Criando o arquivo texto Ini
            ArquivoI = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
            ' The success message and the "Ok.." label are shown as soon as the send command file
            ' is closed. Nothing here waits for any result from the reader.
            ArquivoI.WriteLine("EMAIL.Enviar()")
            ArquivoI.Close()
            Label5.Text = "Ok.."
            MessageBox.Show("Arquivo Enviado com sucesso")
            Timer1.Enabled = True
        Else 'Nfe
            'verificar escolha do tipo de contribuinte
            If cmbTipCont.Text.Substring(0, 1) = "1" And txtNFeIE.Text.Length < 6 Then
                MessageBox.Show("Verifique o Tipo de Identificação do Cliente", "Insc. Estadual do Cliente")
                Exit Sub
            End If
            'verificar se é tipo de nf-e requer que seja referênciada uma nf-e
            If cmbNatOper.Text <> "Venda de Mercadorias" And Trim(txtNFRef1.Text).Length < 40 Then
                MessageBox.Show("Este tipo de NF-e precisa ser Referenciada", "Falta indentificação da NF-e Referenciada")
                Exit Sub
            End If
            ' A note issued from a receipt (ECF/NFCe) must name it in the complement text, with at
            ' least 10 characters.
            If cmbNatOper.Text = "Nota Fiscal decorrente de Cupom ECF/NFCe" And Trim(txtComplemento.Text).Length < 10 Then
                MessageBox.Show("Este tipo de NF-e precisa informar o numero do ECF/NFCe", "Falta Preencher Mensagem Complementar")
                Exit Sub
            End If
            'verificar se tem dados de cep do destinatario
            If (txtNFeCEP.Text.Length < 8) Then
                MessageBox.Show("CEP errado", "Verifique a Aba Destinatário")
                Exit Sub
            End If
            'da transportadora
            If Trim(txtCNPJTransp.Text).Length > 10 Then
                If (txtEndTransp.Text.Length < 3 Or txtIETransp.Text.Length < 6 Or txtMunTransp.Text.Length < 2 Or txtNomeTransp.Text.Length < 2) Then
                    MessageBox.Show("Dados da Trasportadora Incompletos", "Falta Preencher dados da Transportadora")
                    Exit Sub
                End If
            End If
            'Ajustar CFOP
            wdados = 0
            ' Each row's column 18 is set from the first four characters of column 14. For
            ' customers outside SP, codes 1102, 2102, 5102 and 6102 become 6202, and codes 1403,
            ' 5403, 5405, 6403 and 6405 become 6411. Any other code also becomes 6202. A row whose
            ' column 14 has fewer than four characters throws, because there is no Try around this
            ' loop.
            If txtNFeUF.Text <> "SP" Then
                Do While wdados <= dgvItens.RowCount - 1
                    ' Column 18 is read back only for "Devolução de Mercadorias", at the CFOP
                    ' element further down. Other natures use fixed codes there.
                    If CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "1102" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "2102" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "5102" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "6102" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "1403" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "5403" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "5405" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "6403" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "6405" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    Else
                        dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    End If
                    wdados = wdados + 1
                Loop
            Else
                ' This is the same mapping for customers in SP, using the 5-series results 5202
                ' and 5411. For example, a row whose column 14 starts with "6403" becomes 5411.
                Do While wdados <= dgvItens.RowCount - 1
                    If CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "1102" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "2102" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "5102" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "6102" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "1403" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "5403" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "5405" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "6403" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    ElseIf CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) = "6405" Then
                        dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    Else
                        dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    End If
                    wdados = wdados + 1
                Loop
            End If
            'Desconto valor
            wdados = 0
            Dim ValDesc As String
            ' A non-numeric discount or total throws here; the user is told and no note is
            ' built.
            Try
                ValDesc = txtDesconto.Text
                Do While wdados <= dgvItens.RowCount - 1
                    ' With a total of 300, a discount of 30 and two rows worth 100 and 200, the
                    ' first row gets 100/300 × 30 = 10. ValDesc drops to 20, and the last row gets
                    ' that 20. A one-row grid gives the whole discount to that row.
                    If wdados = dgvItens.RowCount - 1 Then
                        dgvItens.Rows(wdados).Cells(16).Value = ValDesc
                    Else
                        dgvItens.Rows(wdados).Cells(16).Value = (dgvItens.Rows(wdados).Cells(6).Value / txtTotal.Text) * txtDesconto.Text
                        ValDesc = (ValDesc) - ((dgvItens.Rows(wdados).Cells(6).Value / txtTotal.Text) * txtDesconto.Text)
                    End If
                    wdados = wdados + 1
                Loop
            Catch ex As Exception
                MessageBox.Show("Verifique os valores de Desconto e Total", "Desconto")
                Exit Sub
            End Try
            ' This check comes after the CFOP and discount rewrites, so those grid changes remain
            ' even when the click stops here.
            If txtChavNFe.Text.Length > 1 Then
                MessageBox.Show("Não será possível gerar esta NFe, pois consta sua existência", "Atenção")
                Exit Sub
            End If
            'Verificar se destinatario contem endereço
            If (txtNome.Text.Length > 1 And Login.wTermImpNFe = "S" And Trim(txtNFeEnd.Text).Length > 5 And Trim(txtNFeBai.Text).Length > 2 And Trim(txtNFeCEP.Text).Length > 4 And Trim(txtNFeCMu.Text).Length > 2 And Trim(mskCPF.Text).Length > 12) Then

                Dim wsoma As Integer = 1
                Dim wcpf As New valida_CNPJ_CPF
                Dim wCnpj As New valida_CNPJ_CPF
                ' Each validator gets the same raw masked text, with its punctuation still in
                ' place.
                wcpf.cpf = mskCPF.Text
                wCnpj.cnpj = mskCPF.Text
                ' The same text is checked both as a CPF (through wcpf) and as a CNPJ (through
                ' wCnpj); either one passing is enough, whatever cmbCPF_CNPJ says.
                If wcpf.isCpfValido = True Or mskCPF.Text = "   .   .   -" Or mskCPF.Text = "   ,   ,   -" Or wCnpj.isCnpjValido = True Then
                    ' wVTribItem is declared once, outside the item loop, which is why a row can
                    ' inherit the previous row's value. wTotTrib is a class field, reset here so
                    ' it holds only this note's estimated tax.
                    Dim wVTribItem As String = 0
                    wTotTrib = 0
                    Dim wvTotProd As String = 0
                    wvTotProd = 0.0
                    Dim wnProtCan As String = ""
                    Dim wxml As String = ""
                    Dim wArquivo As String = "NFe"

                    ' The 43-character key base is "35", then yy, then MM, then the emitter CNPJ
                    ' digits, then "55001", then the note number padded to 9, then "1", then the
                    ' order number padded to 8. Note "123" becomes "000000123" and order "4567"
                    ' becomes "00004567". A note number longer than 9 characters or an order
                    ' longer than 8 makes the padding Substring throw. The same expression is
                    ' rebuilt from Date.Now for the Id, cDV and output file name.
                    Dim NomeXml As String = wArquivo + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "55001" + "000000000".Substring(0, 9 - txtNumNota.Text.Length) + txtNumNota.Text + "1" + "00000000".Substring(0, 8 - txtPedido.Text.Length) + txtPedido.Text) + "-nfe.xml"
                    Dim ArquivoE As StreamWriter
                    ' Attributes are written with single quotes while the string is built. All of
                    ' them become double quotes at the end, which is why apostrophes are removed
                    ' or escaped in user text.
                    wxml += "<?xml version='1.0' encoding='UTF-8' ?>" + vbCrLf
                    wxml += "<NFe xmlns='http://www.portalfiscal.inf.br/nfe'>" + vbCrLf
                    ' The Id attribute is "NFe" plus the same digito result used in the file name,
                    ' so the document Id and the file name match.
                    wxml += "   <infNFe Id = '" + "NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "55001" + "000000000".Substring(0, 9 - txtNumNota.Text.Length) + txtNumNota.Text + "1" + "00000000".Substring(0, 8 - txtPedido.Text.Length) + txtPedido.Text) + "' versao='" + Login.wLayoutNFe + "'>" + vbCrLf
                    wxml += "      <ide>" + vbCrLf
                    wxml += "         <cUF>35</cUF>" + vbCrLf
                    ' cNF repeats the padded order number, which is also the last 8 digits of the
                    ' key base.
                    wxml += "         <cNF>" + "00000000".Substring(0, 8 - txtPedido.Text.Length) + txtPedido.Text + "</cNF>" + vbCrLf
                    wxml += "         <natOp>" + Trim(cmbNatOper.Text) + "</natOp>" + vbCrLf
                    wxml += "         <mod>55</mod>" + vbCrLf
                    wxml += "         <serie>1</serie>" + vbCrLf
                    wxml += "         <nNF>" + Trim(txtNumNota.Text) + "</nNF>" + vbCrLf
                    ' Both the issue and exit dates are the current local time with its UTC
                    ' offset, for example 2024-03-15T10:20:30-03:00.
                    wxml += "         <dhEmi>" + Date.Now.ToString("yyyy-MM-ddTHH:mm:sszzz") + "</dhEmi>" + vbCrLf
                    wxml += "         <dhSaiEnt>" + Date.Now.ToString("yyyy-MM-ddTHH:mm:sszzz") + "</dhSaiEnt>" + vbCrLf
                    wxml += "         <tpNF>1</tpNF>" + vbCrLf
                    ' The destination indicator follows the same SP test used for the CFOP
                    ' mapping.
                    If txtNFeUF.Text <> "SP" Then
                        wxml += "         <idDest>2</idDest>" + vbCrLf
                    Else
                        wxml += "         <idDest>1</idDest>" + vbCrLf
                    End If
                    wxml += "         <cMunFG>" + Login.wEmpcMuniFG + "</cMunFG>" + vbCrLf
                    wxml += "         <tpImp>1</tpImp>" + vbCrLf
                    wxml += "         <tpEmis>1</tpEmis>" + vbCrLf
                    ' The check digit is the character at index 43 of digito's result, which
                    ' assumes that result is at least 44 characters long.
                    wxml += "         <cDV>" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "55001" + "000000000".Substring(0, 9 - txtNumNota.Text.Length) + txtNumNota.Text + "1" + "00000000".Substring(0, 8 - txtPedido.Text.Length) + txtPedido.Text).Substring(43, 1) + "</cDV>" + vbCrLf
                    ' The first character of lblCondNFe is written as the environment code, so the
                    ' label text must start with it.
                    wxml += "         <tpAmb>" + lblCondNFe.Text.Substring(0, 1) + "</tpAmb>" + vbCrLf

                    ' Only returns and warranty exchange shipments get purpose 4. Every other
                    ' nature gets 1.
                    If cmbNatOper.Text = "Devolução de Mercadorias" Or cmbNatOper.Text = "Remessa para troca em Garantia" Then
                        wxml += "         <finNFe>4</finNFe>" + vbCrLf
                    Else
                        wxml += "         <finNFe>1</finNFe>" + vbCrLf
                    End If
                    wxml += "         <indFinal>0</indFinal>" + vbCrLf '1 Consumidor Final 0 normal
                    wxml += "         <indPres>" + cmbIndPres.Text.Substring(0, 1) + "</indPres>" + vbCrLf
                    wxml += "         <procEmi>0</procEmi>" + vbCrLf
                    wxml += "         <verProc>3.10.86</verProc>" + vbCrLf
                    ' References are written only for these four natures, and only for keys longer
                    ' than 40 characters after trimming. A key of exactly 40 characters passes the
                    ' earlier check but is not written here.
                    If cmbNatOper.Text = "Devolução de Mercadorias" Or cmbNatOper.Text = "Remessa para troca em Garantia" Or cmbNatOper.Text = "Simples Remessa" Or cmbNatOper.Text = "Nota Fiscal decorrente de Cupom ECF/NFCe" Then
                        If Trim(txtNFRef1.Text).Length > 40 Then
                            wxml += "            <NFref>" + vbCrLf
                            wxml += "               <refNFe>" + txtNFRef1.Text + "</refNFe>" + vbCrLf '< !--Chave de acesso com 44 digitos-- >
                            wxml += "            </NFref>" + vbCrLf
                        End If
                        If Trim(txtNFRef2.Text).Length > 40 Then
                            wxml += "            <NFref>" + vbCrLf
                            wxml += "               <refNFe>" + txtNFRef2.Text + "</refNFe>" + vbCrLf '< !--Chave de acesso com 44 digitos-- >
                            wxml += "            </NFref>" + vbCrLf
                        End If
                    End If
                    wxml += "      </ide>" + vbCrLf
                    wxml += "      <emit>" + vbCrLf
                    ' The emitter CNPJ is stripped of dots, slashes, hyphens and spaces, the same
                    ' way it is stripped inside the access key.
                    wxml += "         <CNPJ>" + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CNPJ>" + vbCrLf
                    wxml += "         <xNome>" + Trim(Login.wEmpreRazao) + "</xNome>" + vbCrLf
                    wxml += "         <xFant>" + Trim(Login.wEmpreNome) + "</xFant>" + vbCrLf
                    wxml += "         <enderEmit>" + vbCrLf
                    wxml += "            <xLgr>" + Trim(Login.wEmpEnder) + "</xLgr>" + vbCrLf
                    wxml += "            <nro>0</nro>" + vbCrLf
                    wxml += "            <xCpl>0</xCpl>" + vbCrLf
                    wxml += "            <xBairro>" + Login.wEmpBairro + "</xBairro>" + vbCrLf
                    wxml += "            <cMun>" + Login.wEmpcMuniFG + "</cMun>" + vbCrLf
                    wxml += "            <xMun>" + Login.wEmpMunicipio + "</xMun>" + vbCrLf '<! --O nome do munic pio deve ser o mesmo associado ao c digo do IBGE-->
                    wxml += "            <UF>SP</UF>" + vbCrLf
                    wxml += "            <CEP>" + Login.wEmpCEP + "</CEP>" + vbCrLf
                    wxml += "            <cPais>1058</cPais>" + vbCrLf
                    wxml += "            <xPais>Brasil</xPais>" + vbCrLf
                    wxml += "            <fone>" + Login.wEmpTel.Replace(")", "").Replace("(", "").Replace("-", "").Replace(" ", "") + "</fone>" + vbCrLf
                    wxml += "         </enderEmit>" + vbCrLf
                    wxml += "         <IE>" + Login.wEmpreIE.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</IE>" + vbCrLf
                    ' The municipal registration and the CNAE are written together, and only when
                    ' the IM has more than three characters after trimming.
                    If Trim(Login.wEmpreIM).Length > 3 Then
                        wxml += "         <IM>" + Login.wEmpreIM.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</IM>" + vbCrLf
                        wxml += "         <CNAE>" + Login.wEmpCNAE + "</CNAE>" + vbCrLf
                    End If
                    wxml += "         <CRT>" + Login.wCRT + "</CRT>" + vbCrLf
                    wxml += "      </emit>" + vbCrLf
                    ' Fewer than 9 digits after stripping writes an empty dest element. Otherwise
                    ' the CPF or CNPJ tag follows cmbCPF_CNPJ, not whichever validator accepted
                    ' the number.
                    If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length < 9 Then
                        wxml += "      <dest />" + vbCrLf
                    Else
                        wxml += "      <dest>" + vbCrLf
                        If cmbCPF_CNPJ.Text = "CNPJ" Then
                            wxml += "         <CNPJ>" + mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CNPJ>" + vbCrLf
                        Else
                            wxml += "         <CPF>" + mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</CPF>" + vbCrLf
                        End If
                        ' Double spaces are collapsed once, "&" becomes "e" and apostrophes are
                        ' dropped. A kept apostrophe would turn into a double quote at the final
                        ' quote replacement.
                        wxml += "         <xNome>" + Trim(txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "")) + "</xNome>" + vbCrLf

                        wxml += "         <enderDest>" + vbCrLf
                        wxml += "            <xLgr>" + Trim(txtNFeEnd.Text.Replace("&", "e").Replace("'", "")) + "</xLgr>" + vbCrLf 'verificar se tem o caracter &
                        wxml += "            <nro>0</nro>" + vbCrLf
                        wxml += "            <xCpl>0</xCpl>" + vbCrLf
                        ' SecurityElement.Escape turns &, <, >, quotes and apostrophes into
                        ' entities. Escaped fields therefore keep apostrophes safely, and the
                        ' final quote replacement cannot touch them.
                        wxml += "            <xBairro>" + System.Security.SecurityElement.Escape(Trim(txtNFeBai.Text.Replace("  ", " "))) + "</xBairro>" + vbCrLf
                        wxml += "            <cMun>" + txtNFeCMu.Text + "</cMun>" + vbCrLf
                        wxml += "            <xMun>" + System.Security.SecurityElement.Escape(Trim(txtNFeMun.Text.Replace("  ", " "))) + "</xMun>" + vbCrLf
                        wxml += "            <UF>" + Trim(txtNFeUF.Text) + "</UF>" + vbCrLf
                        wxml += "            <CEP>" + Trim(txtNFeCEP.Text.Replace("-", "")) + "</CEP>" + vbCrLf
                        wxml += "            <cPais>1058</cPais>" + vbCrLf
                        wxml += "            <xPais>Brasil</xPais>" + vbCrLf
                        If txtNFeTel.Text.Length > 5 Then
                            wxml += "            <fone>" + txtNFeTel.Text.Replace(" ", "").Replace("-", "").Replace("(", "").Replace(")", "") + "</fone>" + vbCrLf
                        End If
                        wxml += "         </enderDest>" + vbCrLf
                        ' A state registration shorter than 5 characters writes indicator 2 with
                        ' no IE element. Otherwise the indicator is 1 and the IE text is written
                        ' exactly as typed.
                        If txtNFeIE.Text.Length < 5 Then
                            wxml += "         <indIEDest>2</indIEDest>" + vbCrLf
                        Else
                            wxml += "         <indIEDest>1</indIEDest>" + vbCrLf
                            wxml += "         <IE>" + txtNFeIE.Text + "</IE>" + vbCrLf
                        End If
                        wxml += "      </dest>" + vbCrLf
                    End If
                    'Produtos e Servicos
                    wdados = 0
                    ' FreteDosItens returns freight shares indexed by grid row, and the loop reads
                    ' them with the same wdados index.
                    Dim VFrete() As Decimal = FreteDosItens()
                    Dim clsP As ClnProduto
                    Dim DRProd As SqlDataReader
                    Do While wdados <= dgvItens.RowCount - 1
                        clsP = New ClnProduto
                        ' The product lookup runs on the NCM in column 12 for every row, including
                        ' rows skipped below. Each reader is closed before the next row so a fresh
                        ' one can open.
                        DRProd = clsP.PesqNCM(CStr(dgvItens.Rows(wdados).Cells(12).Value))
                        'Ler linhas
                        If DRProd.Read Then
                            Try
                                ' Approximate tax for a row is its value times impost1 percent.
                                ' For example, 200 × 12.5 / 100 = 25.00. A row with no NCM match
                                ' keeps the previous row's wVTribItem.
                                wVTribItem = Format(CDbl(dgvItens.Rows(wdados).Cells(6).Value) * CDbl(DRProd("impost1") / 100), "##,##0.00")
                                wTotTrib = wTotTrib + (dgvItens.Rows(wdados).Cells(6).Value * (CDbl(DRProd("impost1") / 100)))
                            Catch ex As Exception
                                wVTribItem = "0.00"
                            End Try
                        End If
                        DRProd.Close()
                        If CDbl(wVTribItem) = 0 Then
                            wVTribItem = "0.00"
                        End If
                        ' Rows with a quantity of zero or less are left out of the XML and of
                        ' wvTotProd. nItem is wdados + 1, so skipped rows leave gaps in the item
                        ' numbers.
                        If dgvItens.Rows(wdados).Cells(3).Value > 0 Then

                            wxml += "      <det nItem='" & wdados + 1 & "'>" + vbCrLf
                            wxml += "         <prod>" + vbCrLf
                            wxml += "            <cProd>" + Trim(CStr(dgvItens.Rows(wdados).Cells(10).Value).Replace(" ", "").Replace("&", "e").Replace("'", "")) + "</cProd>" + vbCrLf
                            ' The EAN is written only when column 15 has exactly 13 characters.
                            ' Any other length writes an empty cEAN.
                            If CStr(dgvItens.Rows(wdados).Cells(15).Value).Length = 13 Then
                                wxml += "            <cEAN>" + CStr(dgvItens.Rows(wdados).Cells(15).Value) + "</cEAN>" + vbCrLf
                            Else
                                wxml += "            <cEAN/>" + vbCrLf
                            End If
                            wxml += "            <xProd>" + System.Security.SecurityElement.Escape(CStr(dgvItens.Rows(wdados).Cells(1).Value).Replace("  ", " ")) + "</xProd>" + vbCrLf
                            wxml += "            <NCM>" + CStr(dgvItens.Rows(wdados).Cells(12).Value) + "</NCM>" + vbCrLf
                            ' Only returns use the CFOP from column 18. Warranty exchange and
                            ' receipt-based notes use fixed codes, and every other nature uses
                            ' 6102 or 5102 depending on the customer's state.
                            If cmbNatOper.Text = "Devolução de Mercadorias" Then
                                wxml += "            <CFOP>" + CStr(dgvItens.Rows(wdados).Cells(18).Value).Substring(0, 4) + "</CFOP>" + vbCrLf
                            ElseIf cmbNatOper.Text = "Remessa para troca em Garantia" Or cmbNatOper.Text = "Nota Fiscal decorrente de Cupom ECF/NFCe" Then
                                If txtNFeUF.Text <> "SP" Then
                                    wxml += "            <CFOP>6949</CFOP>" + vbCrLf
                                Else
                                    wxml += "            <CFOP>5949</CFOP>" + vbCrLf
                                End If
                            Else
                                If txtNFeUF.Text <> "SP" Then
                                    wxml += "            <CFOP>6102</CFOP>" + vbCrLf
                                Else
                                    wxml += "            <CFOP>5102</CFOP>" + vbCrLf
                                End If
                            End If
                            wxml += "            <uCom>" + CStr(dgvItens.Rows(wdados).Cells(2).Value) + "</uCom>" + vbCrLf
                            'Slq Decimal 10,2
                            wxml += "            <qCom>" + CStr(dgvItens.Rows(wdados).Cells(3).Value).Replace(",", ".") + "00</qCom>" + vbCrLf
                            wxml += "            <vUnCom>" + Format(dgvItens.Rows(wdados).Cells(4).Value, "####0.00").Replace(",", ".") + "</vUnCom>" + vbCrLf
                            ' The item value is quantity × unit price, formatted with a thousands
                            ' separator and then cleaned up. 1234.5 becomes "1.234,50", then
                            ' "1234,50", then "1234.50". This only works when the current culture
                            ' uses "." for thousands and "," for decimals.
                            wxml += "            <vProd>" + Format(dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value, "##,##0.00").Replace(".", "").Replace(",", ".") + "</vProd>" + vbCrLf
                            wxml += "            <cEANTrib/>" + vbCrLf
                            wxml += "            <uTrib>UN</uTrib>" + vbCrLf
                            wxml += "            <qTrib>" + CStr(dgvItens.Rows(wdados).Cells(3).Value).Replace(",", ".") + "00</qTrib>" + vbCrLf
                            wxml += "            <vUnTrib>" + Format(dgvItens.Rows(wdados).Cells(4).Value, "####0.00").Replace(",", ".") + "</vUnTrib>" + vbCrLf
                            ' A per-item discount is written only when the row's share in column
                            ' 16 is positive.
                            If dgvItens.Rows(wdados).Cells(16).Value > 0 Then
                                wxml += "            <vDesc>" + Format(dgvItens.Rows(wdados).Cells(16).Value, "####0.00").Replace(",", ".") + "</vDesc>" + vbCrLf
                            End If
                            ' Extra expenses are spread by each row's share of the gross total. A
                            ' row worth 100, with expenses of 15 and a gross total of 300, gets
                            ' 100 × 15 / 300 = 5.00.
                            If CDbl(txtDespAdic.Text) > 0 Then
                                wxml += "            <vOutro>" + Format((dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value) * (CDbl(txtDespAdic.Text) / CDbl(txtTotBruto.Text)), "####0.00").Replace(",", ".") + "</vOutro>" + vbCrLf
                            End If
                            ' Per-item freight is written only for freight mode "2", each row
                            ' with its share from FreteDosItens.
                            If cmbFrete.Text.Substring(0, 1) = "2" Then
                                If CDbl(txtFrete.Text) > 0 Then
                                    wxml += "            <vFrete>" + Format(VFrete(wdados), "####0.00").Replace(",", ".") + "</vFrete>" + vbCrLf
                                End If
                            End If
                            wxml += "            <indTot>1</indTot>" + vbCrLf

                            wxml += "         </prod>" + vbCrLf
                            wxml += "         <imposto>" + vbCrLf

                            wxml += "            <ICMS>" + vbCrLf
                            ' CSOSN 900 with a base, rate and amount is used only for returns with
                            ' chkICM checked and a positive rate in column 13. The base is
                            ' quantity × unit price, the rate comes from column 13 and the amount
                            ' from column 19. Every other row gets the CSOSN configured in Login.
                            If cmbNatOper.Text = "Devolução de Mercadorias" And chkICM.Checked = True And dgvItens.Rows(wdados).Cells(13).Value > 0 Then
                                wxml += "               <ICMSSN900>" + vbCrLf
                                wxml += "                  <orig>0</orig>" + vbCrLf
                                wxml += "                  <CSOSN>900</CSOSN>" + vbCrLf
                                wxml += "                  <modBC>3</modBC>" + vbCrLf
                                wxml += "                  <vBC>" + Format(dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value, "##,##0.00").Replace(".", "").Replace(",", ".") + "</vBC>" + vbCrLf
                                wxml += "                  <pICMS>" + Format(dgvItens.Rows(wdados).Cells(13).Value, "####0.00").Replace(",", ".") + "</pICMS>" + vbCrLf
                                wxml += "                  <vICMS>" + Format(dgvItens.Rows(wdados).Cells(19).Value, "####0.00").Replace(",", ".") + "</vICMS>" + vbCrLf
                                wxml += "               </ICMSSN900>" + vbCrLf
                            Else
                                wxml += "               <ICMSSN102>" + vbCrLf
                                wxml += "                  <orig>0</orig>" + vbCrLf
                                wxml += "                  <CSOSN>" + Trim(Login.wEmpICMSNFe) + "</CSOSN>" + vbCrLf
                                wxml += "               </ICMSSN102>" + vbCrLf
                            End If
                            wxml += "            </ICMS>" + vbCrLf
                            'Cod con EnqIPI
                            wxml += "            <IPI>" + vbCrLf
                            wxml += "               <cEnq>999</cEnq>" + vbCrLf
                            wxml += "               <IPINT>" + vbCrLf
                            wxml += "                  <CST>" + Trim(Login.wEmpIPINFe) + "</CST>" + vbCrLf
                            wxml += "               </IPINT>" + vbCrLf
                            wxml += "            </IPI>" + vbCrLf
                            wxml += "            <PIS>" + vbCrLf
                            wxml += "               <PISNT>" + vbCrLf
                            wxml += "                  <CST>" + Trim(Login.wEmpPISNFe) + "</CST> " + vbCrLf
                            wxml += "               </PISNT>" + vbCrLf
                            wxml += "            </PIS>" + vbCrLf
                            wxml += "            <COFINS>" + vbCrLf
                            wxml += "               <COFINSNT>" + vbCrLf
                            wxml += "                  <CST>" + Trim(Login.wEmpCOFINSNFe) + "</CST> " + vbCrLf
                            wxml += "               </COFINSNT>" + vbCrLf
                            wxml += "            </COFINS>" + vbCrLf
                            wxml += "         </imposto>" + vbCrLf
                            wxml += "      </det>" + vbCrLf
                            ' wvTotProd adds quantity × unit price only for rows written above,
                            ' and it becomes the product total in the totals block.
                            wvTotProd = wvTotProd + (dgvItens.Rows(wdados).Cells(3).Value * dgvItens.Rows(wdados).Cells(4).Value)
                        End If
                        wdados = wdados + 1
                    Loop
                    'Totalizador NFe
                    wxml += "      <total>" + vbCrLf
                    wxml += "         <ICMSTot>" + vbCrLf
                    wxml += "            <vBC>0.00</vBC>" + vbCrLf
                    wxml += "            <vICMS>0.00</vICMS>" + vbCrLf
                    wxml += "            <vICMSDeson>0.00</vICMSDeson>" + vbCrLf
                    wxml += "            <vFCPUFDest>0.00</vFCPUFDest>" + vbCrLf
                    wxml += "            <vICMSUFDest>0.00</vICMSUFDest>" + vbCrLf
                    wxml += "            <vICMSUFRemet>0.00</vICMSUFRemet>" + vbCrLf
                    wxml += "            <vFCP>0.00</vFCP>" + vbCrLf
                    wxml += "            <vBCST>0.00</vBCST>" + vbCrLf
                    wxml += "            <vST>0.00</vST>" + vbCrLf
                    wxml += "            <vFCPST>0.00</vFCPST>" + vbCrLf
                    wxml += "            <vFCPSTRet>0.00</vFCPSTRet>" + vbCrLf
                    'Totalizador sem frete
                    wxml += "            <vProd>" + Format(CDbl(wvTotProd), "####0.00").Replace(",", ".") + "</vProd>" + vbCrLf
                    wxml += "            <vFrete>" + Format(CDbl(txtFrete.Text), "####0.00").Replace(",", ".") + "</vFrete>" + vbCrLf
                    wxml += "            <vSeg>0.00</vSeg>" + vbCrLf
                    ' The discount total is the raw text with its comma changed to a dot, without
                    ' formatting, so "10" is written as "10".
                    wxml += "            <vDesc>" + txtDesconto.Text.Replace(",", ".") + "</vDesc>" + vbCrLf
                    wxml += "            <vII>0.00</vII>" + vbCrLf
                    wxml += "            <vIPI>0.00</vIPI>" + vbCrLf
                    wxml += "            <vIPIDevol>0.00</vIPIDevol>" + vbCrLf
                    wxml += "            <vPIS>0.00</vPIS>" + vbCrLf
                    wxml += "            <vCOFINS>0.00</vCOFINS>" + vbCrLf
                    wxml += "            <vOutro>" + Format(CDbl(txtDespAdic.Text), "####0.00").Replace(",", ".") + "</vOutro>" + vbCrLf
                    'Valor Total geral (Frete + Produtos + Despesas)
                    wxml += "            <vNF>" + Format((CDbl(txtFrete.Text)) + (CDbl(txtTotal.Text)) + (CDbl(txtDespAdic.Text)), "####0.00").Replace(",", ".") + "</vNF>" + vbCrLf
                    wxml += "         </ICMSTot>" + vbCrLf
                    wxml += "      </total>" + vbCrLf
                    'Transportador Frete por conta 0- Emitente 1 -Cleinte 9-Sem Frete
                    wxml += "      <transp>" + vbCrLf
                    ' The first character of cmbFrete is the freight mode. The same character
                    ' decides whether per-item freight was written above.
                    wxml += "         <modFrete>" + cmbFrete.Text.Substring(0, 1) + "</modFrete>" + vbCrLf
                    wxml += "         <transporta>" + vbCrLf
                    If Trim(txtCNPJTransp.Text).Length > 10 Then
                        ' CNPJ or CPF is chosen by the trimmed length including punctuation: more
                        ' than 12 characters writes CNPJ.
                        If Trim(txtCNPJTransp.Text).Length > 12 Then
                            wxml += "            <CNPJ>" + Trim(txtCNPJTransp.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) + "</CNPJ>" + vbCrLf
                        Else
                            wxml += "            <CPF>" + Trim(txtCNPJTransp.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) + "</CPF>" + vbCrLf
                        End If
                        wxml += "            <xNome>" + Trim(txtNomeTransp.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "")) + "</xNome>" + vbCrLf
                        wxml += "            <IE>" + txtIETransp.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "</IE>" + vbCrLf
                        wxml += "            <xEnder>" + System.Security.SecurityElement.Escape(Trim(txtEndTransp.Text)) + "</xEnder>" + vbCrLf
                        wxml += "            <xMun>" + System.Security.SecurityElement.Escape(Trim(txtMunTransp.Text)) + "</xMun>" + vbCrLf
                        wxml += "            <UF>" + Trim(txtUFTransp.Text) + "</UF>" + vbCrLf
                    Else
                        ' With no carrier, the transporta element holds only a fixed UF of SP.
                        wxml += "            <UF>SP</UF>" + vbCrLf
                    End If
                    wxml += "         </transporta>" + vbCrLf
                    'Volume
                    If Trim(txtCNPJTransp.Text).Length > 10 Then
                        wxml += "         <vol>" + vbCrLf
                        wxml += "            <qVol>" + Trim(txtVolumeTransp.Text) + "</qVol>" + vbCrLf
                        wxml += "            <esp>Volume</esp>" + vbCrLf
                        ' The net and gross weights are both taken from txtPesoTransp, with three
                        ' decimals. A non-numeric weight makes CDbl throw.
                        wxml += "            <pesoL>" + Format(CDbl(txtPesoTransp.Text), "####0.000").Replace(",", ".") + "</pesoL>" + vbCrLf
                        wxml += "            <pesoB>" + Format(CDbl(txtPesoTransp.Text), "####0.000").Replace(",", ".") + "</pesoB>" + vbCrLf
                        wxml += "         </vol>" + vbCrLf
                    End If
                    wxml += "      </transp>" + vbCrLf
                    wxml += "      <cobr>" + vbCrLf
                    wxml += "         <fat>" + vbCrLf
                    ' The invoice uses the note number, and its original and net values both equal
                    ' the note total, with a zero discount.
                    wxml += "            <nFat>" + txtNumNota.Text + "</nFat>" + vbCrLf
                    wxml += "            <vOrig>" + Format((CDbl(txtFrete.Text)) + (CDbl(txtTotal.Text)) + (CDbl(txtDespAdic.Text)), "####0.00").Replace(",", ".") + "</vOrig>" + vbCrLf
                    wxml += "            <vDesc>0.00</vDesc>" + vbCrLf
                    wxml += "            <vLiq>" + Format((CDbl(txtFrete.Text)) + (CDbl(txtTotal.Text)) + (CDbl(txtDespAdic.Text)), "####0.00").Replace(",", ".") + "</vLiq>" + vbCrLf
                    wxml += "         </fat>" + vbCrLf
                    wxml += "      </cobr>" + vbCrLf
                    wxml += "      <pag>" + vbCrLf
                    wxml += "         <detPag>" + vbCrLf
                    ' These three natures are written as payment type 90 with zero value.
                    ' Receipt-based notes are not in this list, so they get indPag, type 01 and
                    ' the full total.
                    If cmbNatOper.Text = "Devolução de Mercadorias" Or cmbNatOper.Text = "Remessa para troca em Garantia" Or cmbNatOper.Text = "Simples Remessa" Then
                        wxml += "            <tPag>90</tPag>" + vbCrLf
                        wxml += "            <vPag>0.00</vPag>" + vbCrLf
                    Else
                        wxml += "            <indPag>" + cmbIndPag.Text.Substring(0, 1) + "</indPag>" + vbCrLf
                        wxml += "            <tPag>01</tPag>" + vbCrLf
                        wxml += "            <vPag>" + Format((CDbl(txtFrete.Text)) + (CDbl(txtTotal.Text)) + (CDbl(txtDespAdic.Text)), "####0.00").Replace(",", ".") + "</vPag>" + vbCrLf
                    End If
                    wxml += "         </detPag>" + vbCrLf
                    wxml += "      </pag>" + vbCrLf
                    wxml += "      <infAdic>" + vbCrLf
                    ' The additional info joins the observation and the complement with one space,
                    ' with "&" changed to "e" and apostrophes dropped before the quote
                    ' replacement.
                    wxml += "         <infCpl>" + Trim(txtNFeObs.Text.Replace("&", "e").Replace("'", "") + " " + Trim(txtComplemento.Text.Replace("&", "e").Replace("'", ""))) + "</infCpl>" + vbCrLf
                    wxml += "      </infAdic>" + vbCrLf
                    ' Responsavel Tecnico 
                    If Login.wCSRT.Length > 10 Then
                        wxml += "      <infRespTec>" + vbCrLf
                        wxml += "         <CNPJ>11222333000181</CNPJ>" + vbCrLf
                        wxml += "         <xContato>Suporte</xContato>" + vbCrLf
                        wxml += "         <email>suporte@suporte.example</email>" + vbCrLf
                        wxml += "         <fone>11900000000</fone>" + vbCrLf
                        wxml += "         <hashCSRT>" + Login.wCSRT + "</hashCSRT>" + vbCrLf
                        wxml += "      </infRespTec>" + vbCrLf
                    End If
                    wxml += "   </infNFe>" + vbCrLf
                    wxml += "</NFe>" + vbCrLf
                    ' Every remaining single quote becomes a double quote, which turns the
                    ' attribute quoting used above into standard XML quoting.
                    wxml = Replace(wxml, "'", ControlChars.Quote)
                    ' The file name is rebuilt the same way as NomeXml. The StreamWriter path
                    ' constructor creates or overwrites the file and writes UTF-8.
                    ArquivoE = New StreamWriter(Login.wLocalNFeVali + "\NFe" + digito("35" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") + "55001" + "000000000".Substring(0, 9 - txtNumNota.Text.Length) + txtNumNota.Text + "1" + "00000000".Substring(0, 8 - txtPedido.Text.Length) + txtPedido.Text) + "-" + "nfe.xml")
                    ArquivoE.Write(wxml)
                    ArquivoE.Close()

                    'Espera 7 segundos para validar
                    System.Threading.Thread.Sleep(7000)
                    'Criando o arquivo texto Ini Validar Xml ParamArray Emiter Retorno XmL e Pdf
                    Dim Arquivo As StreamWriter = New StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
                    ' The print command points to NomeXml inside a "Validado" subfolder of
                    ' Login.wLocalNFeVali, so the validated copy is expected there after the
                    ' seven-second wait.
                    Arquivo.WriteLine("NFE.ImprimirDanfe(" + Login.wLocalNFeVali + "\" + "Validado" + "\" + NomeXml + ", , , ,1)")
                    Arquivo.Close()
                Else
                    ' The message names whichever type cmbCPF_CNPJ shows. The mask is then cleared
                    ' with the blank pattern for that type, and focus returns to it for
                    ' correction.
                    MsgBox(cmbCPF_CNPJ.Text + " Inválido")
                    If cmbCPF_CNPJ.Text = "CNPJ" Then
                        mskCPF.Text = "  ,   ,   /    -"
                    Else
                        mskCPF.Text = "   ,   ,   -"
                    End If
                    mskCPF.Focus()
                End If
                ' The grid reload runs after both a valid and an invalid document, but not when
                ' the requirement check above failed.
                CarregaGrid3()
            Else    'Fim do teste para validar Nota para envio Destinatario e Outros
                ' This message covers every failure of the combined requirement test, without
                ' saying which condition failed.
                MessageBox.Show("Este pedido não atende as exigência para Emissão da NFe", "NFe não Gerada")
            End If
        End If
    End Sub
End Class
