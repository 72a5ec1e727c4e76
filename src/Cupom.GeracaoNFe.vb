' Builds an NF-e XML document from the order loaded on the Cupom form, writes it to two files,
' stores the resulting key and moves the form on to the next note. The button handler first checks
' terminal, customer, reference, address, certificate and carrier fields. It then rewrites each
' grid row's CFOP column and spreads the order discount over the rows, and only after that
' assembles the XML as one string, taking per-row freight shares from FreteDosItens. One key
' expression feeds the file names, the Id attribute, cDV, the confirmation message and the stored
' key; it is built from "35", year, month, issuer CNPJ digits, "55001", the zero-padded note
' number, "1" and the zero-padded order number. After writing, it updates numbering and the order
' through ClnVendas, logs through ClnLogin, reads the next note number and resets the form and its
' grids.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole generation for the current order. Every early Exit Sub leaves the files, grid
    ''' and database untouched up to that point. Grid columns are read by index throughout: 1
    ''' description, 2 unit, 3 quantity, 4 unit price, 6 value used for discount sharing, 10 product
    ''' code, 12 NCM, 13 ICMS percent, 14 source CFOP, 16 discount, 18 derived CFOP, 19 ICMS value,
    ''' plus the column named "IPI".
    ''' </summary>
    Private Sub btnGerNFe_Click(sender As System.Object, e As System.EventArgs) Handles btnGerNFe.Click
        ' Only a terminal whose Login.wTermImpNFe flag is exactly "S" may go on; any other value,
        ' including lower case "s", stops here.
        If Login.wTermImpNFe <> "S" Then
            MessageBox.Show("Este Terminal não esta Habilitado para Emissão da NFe", "Terminal Não Habilitado")
            Exit Sub
        End If
        ' When the contributor type combo starts with "1", an IE of at least 6 characters is
        ' required. Substring(0, 1) throws if the combo text is empty, so a type must be selected
        ' before this button works.
        If cmbTipCont.Text.Substring(0, 1) = "1" And txtNFeIE.Text.Length < 6 Then
            MessageBox.Show("Verifique o Tipo de Identificação do Cliente", "Insc. Estadual do Cliente")
            Exit Sub
        End If
        ' A return note needs the first reference key with at least 40 characters after trimming;
        ' the second and third references are not checked here.
        If cmbNatOper.Text = "Devolução de Mercadorias" And Trim(txtNFRef1.Text).Length < 40 Then
            MessageBox.Show("Este tipo de NF-e precisa ser Referenciada", "Falta indentificação da NF-e Referenciada")
            Exit Sub
        End If
        If txtNFeUF.Text.Length < 2 Then
            MessageBox.Show("Faltam Dados do Destinatário", "Verifique a Aba Destinatário")
            Exit Sub
        End If
        ' The CEP must have exactly 8 characters once spaces and hyphens are dropped, so
        ' "01234-567" passes as "01234567" while "1234-567" is rejected.
        If Len(txtNFeCEP.Text.Replace(" ", "").Replace("-", "")) <> 8 Then
            MessageBox.Show("CEP errado", "Verifique a Aba Destinatário")
            Exit Sub
        End If
        ' For this nature of operation the complement text must hold at least 10 characters after
        ' trimming, since it carries the ECF/NFCe reference into infCpl.
        If cmbNatOper.Text = "Lançamento efetuado em decorrência de emissão de documento fiscal ECF/NFCe" And Trim(txtComplemento.Text).Length < 10 Then
            MessageBox.Show("Este tipo de NF-e precisa informar o numerod do ECF/NFCe", "Falta Preencher Mensagem Complementar")
            Exit Sub
        End If
        ' The certificate expiry is compared with local DateTime.Now, so a certificate expiring
        ' earlier today is already refused.
        If Login.wVencCertificado <= DateTime.Now Then
            MessageBox.Show("Seu Certificado Digital esta Vencido", "* * A T E N Ç Ã O * *")
            Exit Sub
        End If
        ' Carrier data is checked only when the trimmed carrier document has more than 10
        ' characters; then address needs 3, IE 6, municipality 2 and name 2 characters. The same
        ' length test later decides whether the transporta block gets full carrier data.
        If Trim(txtCNPJTransp.Text).Length > 10 Then

            If txtEndTransp.Text.Length < 3 Or txtIETransp.Text.Length < 6 Or txtMunTransp.Text.Length < 2 Or txtNomeTransp.Text.Length < 2 Then
                MessageBox.Show("Dados da Trasportadora Incompletos", "Falta Preencher dados da Transportadora")
                Exit Sub
            End If
        End If

        btnGerNFe.Enabled = False
        ' wdados is a form-level counter reused as the row index by every loop below, so it is set
        ' back to 0 before each of them.
        wvisualizaPDF = 0
        wdados = 0
        ' Column 18 is rewritten from the first four characters of column 14 for every row.
        ' Outside SP, the source codes listed map to "6202" or "6411" and anything else falls to
        ' "6202", so "5405" gives "6411". Column 18 is later read only for a return note's CFOP. A
        ' column 14 value shorter than four characters makes Substring throw.
        If txtNFeUF.Text <> "SP" Then
            While wdados <= dgvItens.RowCount - 1

                Select Case dgvItens.Rows(wdados).Cells(14).Value.ToString.Substring(0, 4)
                    Case Is = "1102" : dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    Case Is = "2102" : dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    Case Is = "5102" : dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    Case Is = "6102" : dgvItens.Rows(wdados).Cells(18).Value = "6202"
                    Case Is = "1403" : dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    Case Is = "5403" : dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    Case Is = "5405" : dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    Case Is = "6403" : dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    Case Is = "6405" : dgvItens.Rows(wdados).Cells(18).Value = "6411"
                    Case Else
                        dgvItens.Rows(wdados).Cells(18).Value = "6202"
                End Select
                wdados = wdados + 1
            End While
        Else
            ' Inside SP the same source codes map to "5202" or "5411" instead, with "5202" as the
            ' fallback, so "5405" here gives "5411".
            While wdados <= dgvItens.RowCount - 1

                Select Case dgvItens.Rows(wdados).Cells(14).Value.ToString.Substring(0, 4)
                    Case Is = "1102" : dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    Case Is = "1403" : dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    Case Is = "2102" : dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    Case Is = "5102" : dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    Case Is = "6102" : dgvItens.Rows(wdados).Cells(18).Value = "5202"
                    Case Is = "5403" : dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    Case Is = "5405" : dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    Case Is = "6403" : dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    Case Is = "6405" : dgvItens.Rows(wdados).Cells(18).Value = "5411"
                    Case Else
                        dgvItens.Rows(wdados).Cells(18).Value = "5202"
                End Select
                wdados = wdados + 1
            End While
        End If

        wdados = 0
        Dim Perc As Double
        Dim VDesc As String
        ' Perc is the share of the gross total given as discount, computed from the two text boxes
        ' converted to Double. With discount 10.00 over gross 30.00 and three rows whose column 6
        ' is 10.00, Perc is 0.3333, the first two rows get 3.33 each, the remainder goes 10.00,
        ' 6.67, 3.34, and the last row receives 3.34, so the shares add up to 10.00.
        Perc = txtDesconto.Text / txtTotBruto.Text
        VDesc = FormatNumber(txtDesconto.Text, 2)
        ' Any exception while spreading the discount ends the loop without a message; rows not yet
        ' reached keep whatever column 16 already held.
        Try
            While wdados <= dgvItens.RowCount - 1
                ' The last grid row takes the whole remainder in VDesc instead of its own
                ' proportional share, which absorbs the rounding of the rows before it.
                If wdados = dgvItens.RowCount - 1 Then
                    dgvItens.Rows(wdados).Cells(16).Value = CDbl(VDesc)
                Else
                    ' Once VDesc has reached zero, the remaining rows before the last are skipped,
                    ' so their column 16 is left unchanged.
                    If VDesc > 0 Then
                        VDesc = FormatNumber(VDesc - FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * Perc, 2), 2)
                        ' When rounding makes the remainder go below zero, this row gets what
                        ' remained of the discount before it, and the remainder is raised in 0.01
                        ' steps until it is no longer negative.
                        If VDesc < 0 Then
                            dgvItens.Rows(wdados).Cells(16).Value = CDec(FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * Perc, 2)) + CDec(VDesc)
                            While VDesc < 0
                                VDesc = VDesc + 0.01
                            End While
                        Else
                            ' Normal case: the row gets its value times Perc rounded to two
                            ' places, which was already subtracted from VDesc above.
                            dgvItens.Rows(wdados).Cells(16).Value = FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * Perc, 2)
                        End If
                    End If
                End If
                wdados = wdados + 1
            End While
        Catch ex As Exception

        End Try
        ' A key already shown in txtChavNFe means this order produced a note; this field is filled
        ' with "NFe" plus the key at the end of a successful run.
        If txtChavNFe.Text.Length > 1 Then
            MessageBox.Show("Não será possível gerar esta NFe, pois consta sua existência", "Atenção")
            Exit Sub
        End If
        ' Second gate: a customer name other than "CONSUMIDOR", an address over 5 characters, a
        ' district over 2, a CEP over 4 without spaces and a document field over 12 characters
        ' after trimming.
        If txtNome.Text.Length > 1 And Login.wTermImpNFe = "S" And Trim(txtNFeEnd.Text).Length > 5 And txtNFeBai.Text.Length > 2 And Trim(txtNFeCEP.Text.Replace(" ", "")).Length > 4 And Trim(mskCPF.Text).Length > 12 And txtNome.Text <> "CONSUMIDOR" Then
            Dim wpos As Integer = 1
            ' The Emitindo form is refreshed right away so it paints before the long run; only the
            ' valid-document path closes it again.
            Emitindo.Show()
            Emitindo.Refresh()
            ' The same text is checked both as CPF and as CNPJ, and either one passing is enough,
            ' whatever cmbCPF_CNPJ says.
            Dim validaCPF As New valida_CNPJ_CPF
            Dim validaCNPJ As New valida_CNPJ_CPF
            validaCPF.cpf = mskCPF.Text
            validaCNPJ.cnpj = mskCPF.Text

            If validaCPF.isCpfValido Or mskCPF.Text = "   .   .   -" Or mskCPF.Text = "   ,   ,   -" Or validaCNPJ.isCnpjValido Then

                ' Vendas carries the order number with the "I" flag, and its ExisteConexaoInternet
                ' result decides the suffix of the second output file.
                Dim Vendas As New ClnVendas
                With Vendas
                    .NumPedido = Trim(txtPedido.Text)
                    .Impresso = "I"
                End With
                ' These running totals are declared as String and grow through implicit numeric
                ' conversion; CDbl turns them back into numbers when they are formatted.
                Dim VTotalProd As String
                Dim VTotalIPI As String
                Dim VTotalBaseICMS As String
                Dim PercMedia As String
                Dim VProd As String
                VProd = 0
                wTotTrib = 0
                VTotalProd = 0
                VTotalIPI = 0
                VTotalBaseICMS = 0
                VTotalProd = 0.00
                VTotalBaseICMS = 0.00
                VTotalIPI = 0.00
                PercMedia = ""

                Princi.ToolStripStatusLabel4.Text = "Criando XML da NF-e"
                Princi.StatusStrip1.Refresh()


                Dim strLine As String

                strLine = ""
                ' The first copy goes under Application.StartupPath as "NFe" plus the key plus
                ' ".xml". The padding Substring calls throw when the note number is longer than 9
                ' characters or the order number longer than 8.
                Dim archive As New System.IO.StreamWriter(Application.StartupPath & "\NFe" & digito("35" & Format(DateTime.Now, "yy") & Format(DateTime.Now, "MM") & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "55001" & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtNumNota.Text & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & ".xml")
                Dim archive2 As System.IO.StreamWriter

                ' The second copy goes under Login.wLocalNFe, named with "-nfe.xml" when the
                ' connectivity check passes and "-env-dpec.xml" when it fails; both files later
                ' receive identical text.
                If Vendas.ExisteConexaoInternet("http://www.google.com") Then
                    archive2 = New System.IO.StreamWriter(Login.wLocalNFe & "\NFe" & digito("35" & Format(DateTime.Now, "yy") & Format(DateTime.Now, "MM") & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "55001" & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtNumNota.Text & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-nfe.xml")
                Else
                    archive2 = New System.IO.StreamWriter(Login.wLocalNFe & "\NFe" & digito("35" & Format(DateTime.Now, "yy") & Format(DateTime.Now, "MM") & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "55001" & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtNumNota.Text & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-env-dpec.xml")
                End If
                ' Attributes in this template use single quotes; the final Replace turns every
                ' apostrophe in the string into a double quote before writing.
                strLine += "<?xml version='1.0' encoding='UTF-8' ?>" & vbCrLf
                strLine += "<NFe xmlns='http://www.portalfiscal.inf.br/nfe'>" & vbCrLf
                ' The Id attribute is "NFe" plus the key, and versao comes from Login.wLayoutNFe.
                strLine += "   <infNFe Id = 'NFe" & digito("35" & Format(DateTime.Now, "yy") & Format(DateTime.Now, "MM") & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "55001" & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtNumNota.Text & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "' versao='" & Login.wLayoutNFe & "'>" & vbCrLf
                strLine += "      <ide>" & vbCrLf
                strLine += "         <cUF>35</cUF>" & vbCrLf
                ' cNF is the order number zero-padded to 8 digits, the same value that closes the
                ' key, so order 45 gives 00000045.
                strLine += "         <cNF>" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text & "</cNF>" & vbCrLf
                strLine += "         <natOp>" & Trim(cmbNatOper.Text) & "</natOp>" & vbCrLf
                strLine += "         <mod>55</mod>" & vbCrLf
                strLine += "         <serie>1</serie>" & vbCrLf
                strLine += "         <nNF>" & Trim(txtNumNota.Text) & "</nNF>" & vbCrLf
                ' Both timestamps use the "T" literal and the zzz offset, giving local time with a
                ' signed hours:minutes offset; each is read from its own DateTime.Now call.
                strLine += "         <dhEmi>" & DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz") & "</dhEmi>" & vbCrLf
                strLine += "         <dhSaiEnt>" & DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz") & "</dhSaiEnt>" & vbCrLf
                strLine += "         <tpNF>1</tpNF>" & vbCrLf
                ' idDest depends only on whether the destination UF text equals "SP"; the same
                ' test picks the 5xxx or 6xxx CFOPs below.
                If txtNFeUF.Text <> "SP" Then
                    strLine += "         <idDest>2</idDest>" & vbCrLf
                Else
                    strLine += "         <idDest>1</idDest>" & vbCrLf
                End If
                strLine += "         <cMunFG>" & Login.wEmpcMuniFG & "</cMunFG>" & vbCrLf
                strLine += "         <tpImp>1</tpImp>" & vbCrLf
                strLine += "         <tpEmis>1</tpEmis>" & vbCrLf
                ' cDV is the character at index 43 of what digito returns. With a 14-digit CNPJ
                ' the key input is 2+2+2+14+5+9+1+8 = 43 characters, so index 43 is the character
                ' right after them.
                strLine += "         <cDV>" & digito("35" & Format(DateTime.Now, "yy") & Format(DateTime.Now, "MM") & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "55001" & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtNumNota.Text & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text).Substring(43, 1) & "</cDV>" & vbCrLf
                ' tpAmb takes the first character of lblCondNFe, which is reloaded from the
                ' modonfe column after each successful run.
                strLine += "         <tpAmb>" & lblCondNFe.Text.Substring(0, 1) & "</tpAmb>" & vbCrLf
                ' finNFe is 4 for a return, 3 for the five remittance-like natures listed, and 1
                ' for every other nature text, which must match the combo wording exactly.
                If cmbNatOper.Text = "Devolução de Mercadorias" Then
                    strLine += "         <finNFe>4</finNFe>" & vbCrLf

                ElseIf cmbNatOper.Text = "Remessa para troca em Garantia" Or cmbNatOper.Text = "Simples Remessa" Or cmbNatOper.Text = "Baixa de Estoque" Or cmbNatOper.Text = "Compra de Material para Uso ou Consumo" Or cmbNatOper.Text = "Retorno de Demonstração" Then
                    strLine += "         <finNFe>3</finNFe>" & vbCrLf
                Else
                    strLine += "         <finNFe>1</finNFe>" & vbCrLf
                End If
                ' indFinal is 0 when the contributor type starts with "1" and 1 otherwise; the
                ' same first character also drives indIEDest and the 6102/6108 choice.
                If cmbTipCont.Text.Substring(0, 1) = "1" Then
                    strLine += "         <indFinal>0</indFinal>" & vbCrLf
                Else
                    strLine += "         <indFinal>1</indFinal>" & vbCrLf
                End If
                ' indPres is just the first character of the presence combo's text.
                strLine += "         <indPres>" & cmbIndPres.Text.Substring(0, 1) & "</indPres>" & vbCrLf
                strLine += "         <procEmi>0</procEmi>" & vbCrLf
                strLine += "         <verProc>3.10.86</verProc>" & vbCrLf
                ' Up to three referenced keys are written, each one only when its trimmed text
                ' exceeds 40 characters; spaces inside the key are removed.
                If cmbNatOper.Text = "Devolução de Mercadorias" Or cmbNatOper.Text = "Remessa para troca em Garantia" Or cmbNatOper.Text = "Simples Remessa" Or cmbNatOper.Text = "Nota Fiscal decorrente de Cupom ECF/NFCe" Then
                    If Trim(txtNFRef1.Text).Length > 40 Then
                        strLine += "            <NFref>" & vbCrLf
                        strLine += "               <refNFe>" & txtNFRef1.Text.Replace(" ", "") & "</refNFe>" & vbCrLf
                        strLine += "            </NFref>" & vbCrLf
                    End If
                    If Trim(txtNFRef2.Text).Length > 40 Then
                        strLine += "            <NFref>" & vbCrLf
                        strLine += "               <refNFe>" & txtNFRef2.Text.Replace(" ", "") & "</refNFe>" & vbCrLf
                        strLine += "            </NFref>" & vbCrLf
                    End If
                    If Trim(txtNFRef3.Text).Length > 40 Then
                        strLine += "            <NFref>" & vbCrLf
                        strLine += "               <refNFe>" & txtNFRef3.Text.Replace(" ", "") & "</refNFe>" & vbCrLf
                        strLine += "            </NFref>" & vbCrLf
                    End If

                End If
                strLine += "      </ide>" & vbCrLf
                strLine += "      <emit>" & vbCrLf
                ' The issuer CNPJ is stripped of dots, slashes, hyphens and spaces, the same
                ' stripping used inside the key.
                strLine += "         <CNPJ>" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CNPJ>" & vbCrLf
                strLine += "         <xNome>" & Trim(Login.wEmpreRazao) & "</xNome>" & vbCrLf
                strLine += "         <xFant>" & Trim(Login.wEmpreRazao) & "</xFant>" & vbCrLf
                strLine += "         <enderEmit>" & vbCrLf
                strLine += "            <xLgr>" & Trim(Login.wEmpEnder) & "</xLgr>" & vbCrLf
                ' Street number and complement are written as a single dot, both for the issuer
                ' and the recipient.
                strLine += "            <nro>.</nro>" & vbCrLf
                strLine += "            <xCpl>.</xCpl>" & vbCrLf
                strLine += "            <xBairro>" & Login.wEmpBairro & "</xBairro>" & vbCrLf
                strLine += "            <cMun>" & Login.wEmpcMuniFG & "</cMun>" & vbCrLf
                strLine += "            <xMun>" & Login.wEmpMunicipio & "</xMun>" & vbCrLf
                strLine += "            <UF>SP</UF>" & vbCrLf
                strLine += "            <CEP>" & Login.wEmpCEP.Replace(" ", "") & "</CEP>" & vbCrLf
                strLine += "            <cPais>1058</cPais>" & vbCrLf
                strLine += "            <xPais>Brasil</xPais>" & vbCrLf
                ' Parentheses, hyphens and spaces are removed from the issuer phone, so "(11)
                ' 1234-5678" becomes "1112345678".
                strLine += "            <fone>" & Login.wEmpTel.Replace(")", "").Replace("(", "").Replace("-", "").Replace(" ", "").Replace("-", "") & "</fone>" & vbCrLf
                strLine += "         </enderEmit>" & vbCrLf
                strLine += "         <IE>" & Login.wEmpreIE.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</IE>" & vbCrLf
                ' IM and CNAE are written together, only when the trimmed municipal registration
                ' has more than 3 characters.
                If Trim(Login.wEmpreIM).Length > 3 Then
                    strLine += "         <IM>" & Login.wEmpreIM.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</IM>" & vbCrLf
                    strLine += "         <CNAE>" & Login.wEmpCNAE & "</CNAE>" & vbCrLf
                End If
                strLine += "         <CRT>" & Login.wCRT & "</CRT>" & vbCrLf
                strLine += "      </emit>" & vbCrLf
                ' With fewer than 9 digits left after stripping punctuation, an empty dest element
                ' is written; otherwise the combo picks the CNPJ or CPF tag.
                If Trim(mskCPF.Text).Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length < 9 Then
                    strLine += "      <dest />" & vbCrLf
                Else
                    strLine += "      <dest>" & vbCrLf
                    If cmbCPF_CNPJ.Text = "CNPJ" Then
                        strLine += "         <CNPJ>" & mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CNPJ>" & vbCrLf
                    Else
                        strLine += "         <CPF>" & mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CPF>" & vbCrLf
                    End If
                    ' Double spaces become single in one pass, "&" becomes "e", and quote and
                    ' accent marks are dropped; apostrophes must go because the final Replace
                    ' would turn them into double quotes.
                    strLine += "         <xNome>" & Trim(txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")) & "</xNome>" & vbCrLf
                    strLine += "         <enderDest>" & vbCrLf
                    strLine += "            <xLgr>" & Trim(txtNFeEnd.Text.Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")) & "</xLgr>" & vbCrLf
                    strLine += "            <nro>.</nro>" & vbCrLf
                    strLine += "            <xCpl>.</xCpl>" & vbCrLf
                    ' SecurityElement.Escape turns an apostrophe into an entity, so text escaped
                    ' this way is not touched by the final quote replacement.
                    strLine += "            <xBairro>" & System.Security.SecurityElement.Escape(Trim(txtNFeBai.Text.Replace("  ", " ").Replace("""", "").Replace("´", "").Replace("`", ""))) & "</xBairro>" & vbCrLf
                    strLine += "            <cMun>" & txtNFeCMu.Text & "</cMun>" & vbCrLf
                    strLine += "            <xMun>" & System.Security.SecurityElement.Escape(Trim(txtNFeMun.Text.Replace("  ", " "))) & "</xMun>" & vbCrLf
                    strLine += "            <UF>" & Trim(txtNFeUF.Text.Replace("  ", " ")) & "</UF>" & vbCrLf
                    ' Only hyphens are removed from the CEP here; the earlier length check also
                    ' ignored spaces.
                    strLine += "            <CEP>" & Trim(txtNFeCEP.Text.Replace("-", "")) & "</CEP>" & vbCrLf
                    strLine += "            <cPais>1058</cPais>" & vbCrLf
                    strLine += "            <xPais>Brasil</xPais>" & vbCrLf
                    If Trim(txtNFeTel.Text).Length > 5 Then
                        strLine += "            <fone>" & Trim(txtNFeTel.Text).Replace(" ", "").Replace("-", "").Replace("(", "").Replace(")", "") & "</fone>" & vbCrLf
                    End If
                    strLine += "         </enderDest>" & vbCrLf
                    ' Type "1" writes indIEDest 1 with the IE field as typed; any other type
                    ' writes its first character and no IE.
                    If cmbTipCont.Text.Substring(0, 1) = "1" Then
                        strLine += "         <indIEDest>1</indIEDest>" & vbCrLf
                        strLine += "         <IE>" & txtNFeIE.Text & "</IE>" & vbCrLf
                    Else
                        strLine += "         <indIEDest>" & cmbTipCont.Text.Substring(0, 1) & "</indIEDest>" & vbCrLf
                    End If
                    strLine += "      </dest>" & vbCrLf
                End If
                wdados = 0
                ' VFrete has one entry per grid row, indexed like the grid, so VFrete(wdados)
                ' matches the row being written.
                Dim VFrete() As Decimal = FreteDosItens()

                While wdados <= dgvItens.RowCount - 1
                    Dim wprod As New ClnProduto
                    ' The NCM in column 12 is looked up through ClnProduto, and impost1 is read as
                    ' a percentage of column 6 to build VProd and accumulate wTotTrib; a
                    ' conversion failure sets VProd to "0.00".
                    Dim dadosp As SqlClient.SqlDataReader = wprod.PesqNCM(dgvItens.Rows(wdados).Cells(12).Value)
                    If dadosp.Read Then
                        Try
                            VProd = Format(CDbl(dgvItens.Rows(wdados).Cells(6).Value) * CDbl(dadosp("impost1") / 100), "##,##0.00")
                            wTotTrib = wTotTrib + (dgvItens.Rows(wdados).Cells(6).Value * CDbl(dadosp("impost1") / 100))
                        Catch ex As Exception
                            VProd = "0.00"
                        End Try
                    End If
                    ' VProd is a String compared with 0 through numeric conversion, so "0,00" and
                    ' "0.00" both count as zero.
                    If VProd = 0 Then
                        VProd = "0.00"
                    End If
                    ' Only rows with quantity above zero produce a det, and nItem is the grid row
                    ' index plus one.
                    If dgvItens.Rows(wdados).Cells(3).Value > 0 Then
                        strLine += "      <det nItem='" & wdados + 1 & "'>" & vbCrLf
                        strLine += "         <prod>" & vbCrLf
                        ' The product code has spaces, apostrophes and double quotes removed and
                        ' "&" turned into "e".
                        strLine += "            <cProd>" & Trim(dgvItens.Rows(wdados).Cells(10).Value.ToString.Replace(" ", "").Replace("&", "e").Replace("'", "").Replace("""", "")) & "</cProd>" & vbCrLf
                        If dgvItens.Rows(wdados).Cells(15).Value.ToString.Length = 13 Then
                            strLine += "            <cEAN/>" & vbCrLf
                        Else
                            strLine += "            <cEAN/>" & vbCrLf
                        End If
                        ' The description replaces a few accented lowercase letters and "&" and
                        ' collapses one level of double spaces; other characters pass through
                        ' unchanged.
                        strLine += "            <xProd>" & dgvItens.Rows(wdados).Cells(1).Value.ToString.Replace("  ", " ").Replace("&", "e").Replace("ê", "e").Replace("ç", "c").Replace("á", "a").Replace("ã", "a").Replace("""", "") & "</xProd>" & vbCrLf
                        strLine += "            <NCM>" & dgvItens.Rows(wdados).Cells(12).Value & "</NCM>" & vbCrLf


                        ' A return note reuses the first four characters of column 18 derived
                        ' above; other natures get fixed codes, most of them chosen by whether the
                        ' UF is SP.
                        If cmbNatOper.Text = "Devolução de Mercadorias" Then
                            strLine += "            <CFOP>" & dgvItens.Rows(wdados).Cells(18).Value.ToString.Substring(0, 4) & "</CFOP>" & vbCrLf
                        Else
                            If cmbNatOper.Text = "Remessa para troca em Garantia" Or cmbNatOper.Text = "Simples Remessa" Then
                                If txtNFeUF.Text <> "SP" Then
                                    strLine += "            <CFOP>6949</CFOP>" & vbCrLf
                                Else
                                    strLine += "            <CFOP>5949</CFOP>" & vbCrLf
                                End If
                            ElseIf cmbNatOper.Text = "Venda de Ativo Imobilizado" Then
                                If txtNFeUF.Text <> "SP" Then
                                    strLine += "            <CFOP>6551</CFOP>" & vbCrLf
                                Else
                                    strLine += "            <CFOP>5551</CFOP>" & vbCrLf
                                End If
                            ElseIf cmbNatOper.Text = "Nota Fiscal decorrente de Cupom ECF/NFCe" Then
                                If txtNFeUF.Text <> "SP" Then
                                    strLine += "            <CFOP>6929</CFOP>" & vbCrLf
                                Else
                                    strLine += "            <CFOP>5929</CFOP>" & vbCrLf
                                End If
                            ElseIf cmbNatOper.Text = "Remessa de Mercadoria" Then
                                If txtNFeUF.Text <> "SP" Then
                                    strLine += "            <CFOP>6915</CFOP>" & vbCrLf
                                Else
                                    strLine += "            <CFOP>5915</CFOP>" & vbCrLf
                                End If
                            ElseIf cmbNatOper.Text = "Baixa de Estoque" Then
                                strLine += "            <CFOP>5927</CFOP>" & vbCrLf
                            ElseIf cmbNatOper.Text = "Compra de Material para Uso ou Consumo" Then
                                strLine += "            <CFOP>2556</CFOP>" & vbCrLf
                            ElseIf cmbNatOper.Text = "Retorno de Demonstração" Then
                                If txtNFeUF.Text <> "SP" Then
                                    strLine += "            <CFOP>6913</CFOP>" & vbCrLf
                                Else
                                    strLine += "            <CFOP>5913</CFOP>" & vbCrLf
                                End If
                            Else
                                ' For any nature not named above, outside SP the contributor type
                                ' decides between 6108 (not type "1") and 6102 (type "1"); inside
                                ' SP it is 5102.
                                If txtNFeUF.Text <> "SP" Then
                                    If cmbTipCont.Text.Substring(0, 1) <> "1" Then
                                        strLine += "            <CFOP>6108</CFOP>" & vbCrLf
                                    Else
                                        strLine += "            <CFOP>6102</CFOP>" & vbCrLf
                                    End If
                                Else
                                    strLine += "            <CFOP>5102</CFOP>" & vbCrLf
                                End If
                            End If
                        End If
                        ' uCom is column 2 as stored, while the taxable unit below is fixed to
                        ' "UN".
                        strLine += "            <uCom>" & dgvItens.Rows(wdados).Cells(2).Value & "</uCom>" & vbCrLf
                        ' The quantity's text gets its comma turned into a dot and "00" appended,
                        ' so a cell showing "2,50" becomes "2.5000".
                        strLine += "            <qCom>" & dgvItens.Rows(wdados).Cells(3).Value.ToString.Replace(",", ".") & "00</qCom>" & vbCrLf
                        ' Format with "####0.00" follows the current culture, so 12.5 gives
                        ' "12,50" and the Replace makes it "12.50".
                        strLine += "            <vUnCom>" & Format(dgvItens.Rows(wdados).Cells(4).Value, "####0.00").Replace(",", ".") & "</vUnCom>" & vbCrLf
                        ' Price times quantity is formatted with a group separator first; in a
                        ' culture writing "1.234,50", removing dots and then turning the comma
                        ' into a dot gives "1234.50".
                        strLine += "            <vProd>" & Format(dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value, "##,##0.00").Replace(".", "").Replace(",", ".") & "</vProd>" & vbCrLf
                        strLine += "            <cEANTrib/>" & vbCrLf
                        strLine += "            <uTrib>UN</uTrib>" & vbCrLf
                        strLine += "            <qTrib>" & dgvItens.Rows(wdados).Cells(3).Value.ToString.Replace(",", ".") & "00</qTrib>" & vbCrLf
                        strLine += "            <vUnTrib>" & Format(dgvItens.Rows(wdados).Cells(4).Value, "####0.00").Replace(",", ".") & "</vUnTrib>" & vbCrLf

                        ' Per-item freight appears only when the total freight box is above zero,
                        ' taken from this row's share in VFrete.
                        If CDec(txtFrete.Text) > 0 Then
                            strLine += "            <vFrete>" & Format(VFrete(wdados), "####0.00").Replace(",", ".") & "</vFrete>" & vbCrLf
                        End If

                        ' The discount tag is skipped for values that round to "0.00", so 0.004
                        ' writes nothing.
                        If dgvItens.Rows(wdados).Cells(16).Value > 0 Then
                            If Format(dgvItens.Rows(wdados).Cells(16).Value, "####0.00").Replace(",", ".") <> "0.00" Then
                                strLine += "            <vDesc>" & Format(dgvItens.Rows(wdados).Cells(16).Value, "####0.00").Replace(",", ".") & "</vDesc>" & vbCrLf
                            End If
                        End If
                        ' Extra expenses are spread by value share of the gross total; an item
                        ' worth 50.00 with expenses of 5.00 over a gross of 200.00 gets 1.25.
                        If txtDespAdic.Text > 0 Then
                            strLine += "            <vOutro>" & Format(dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value * (txtDespAdic.Text / txtTotBruto.Text), "####0.00").Replace(",", ".") & "</vOutro>" & vbCrLf
                        End If
                        strLine += "            <indTot>1</indTot>" & vbCrLf
                        strLine += "         </prod>" & vbCrLf
                        strLine += "         <imposto>" & vbCrLf
                        strLine += "            <ICMS>" & vbCrLf
                        ' With the ICMS box checked and a rate in column 13, ICMSSN900 is written
                        ' with price times quantity as base and column 19 as the tax, and that
                        ' base is added to VTotalBaseICMS; otherwise ICMSSN102 uses the CSOSN from
                        ' Login.
                        If chkICM.Checked And dgvItens.Rows(wdados).Cells(13).Value > 0 Then
                            strLine += "               <ICMSSN900>" & vbCrLf
                            strLine += "                  <orig>0</orig>" & vbCrLf
                            strLine += "                  <CSOSN>900</CSOSN>" & vbCrLf
                            strLine += "                  <modBC>3</modBC>" & vbCrLf
                            strLine += "                  <vBC>" & Format(dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value, "##,##0.00").Replace(".", "").Replace(",", ".") & "</vBC>" & vbCrLf
                            strLine += "                  <pICMS>" & Format(dgvItens.Rows(wdados).Cells(13).Value, "####0.00").Replace(",", ".") & "</pICMS>" & vbCrLf
                            strLine += "                  <vICMS>" & Format(dgvItens.Rows(wdados).Cells(19).Value, "####0.00").Replace(",", ".") & "</vICMS>" & vbCrLf
                            strLine += "               </ICMSSN900>" & vbCrLf
                            VTotalBaseICMS = VTotalBaseICMS + (dgvItens.Rows(wdados).Cells(3).Value * dgvItens.Rows(wdados).Cells(4).Value)
                        Else
                            strLine += "               <ICMSSN102>" & vbCrLf
                            strLine += "                  <orig>0</orig>" & vbCrLf
                            strLine += "                  <CSOSN>" & Trim(Login.wEmpICMSNFe) & "</CSOSN>" & vbCrLf
                            strLine += "               </ICMSSN102>" & vbCrLf
                        End If
                        strLine += "            </ICMS>" & vbCrLf
                        strLine += "            <IPI>" & vbCrLf
                        strLine += "               <cEnq>999</cEnq>" & vbCrLf
                        ' A positive value in the "IPI" column writes IPITrib with CST 50 and adds
                        ' to VTotalIPI; otherwise IPINT takes its CST from Login.wEmpIPINFe.
                        If dgvItens.Rows(wdados).Cells("IPI").Value > 0 Then
                            strLine += "               <IPITrib>"
                            strLine += "                  <CST>50</CST>" & vbCrLf
                            strLine += "                  <vBC>" & Format(CDbl(VTotalProd) + CDbl(txtFrete.Text), "####0.00").Replace(",", ".") & "</vBC>" & vbCrLf
                            strLine += "                  <pIPI>" & Format(dgvItens.Rows(wdados).Cells("IPI").Value, "####0.00").Replace(",", ".") & "</pIPI>" & vbCrLf
                            strLine += "                  <vIPI>" & Format((CDbl(VTotalProd) + CDbl(txtFrete.Text)) * (dgvItens.Rows(wdados).Cells("IPI").Value / 100), "####0.00").Replace(",", ".") & "</vIPI>" & vbCrLf
                            strLine += "               </IPITrib>" & vbCrLf
                            VTotalIPI = VTotalIPI + ((CDbl(VTotalProd) + CDbl(txtFrete.Text)) * (dgvItens.Rows(wdados).Cells("IPI").Value / 100))
                        Else
                            strLine += "               <IPINT>" & vbCrLf
                            strLine += "                  <CST>" & Trim(Login.wEmpIPINFe) & "</CST>" & vbCrLf
                            strLine += "               </IPINT>" & vbCrLf
                        End If
                        strLine += "            </IPI>" & vbCrLf
                        ' PIS and COFINS are written as non-taxed groups whose CSTs come from the
                        ' login settings.
                        strLine += "            <PIS>" & vbCrLf
                        strLine += "               <PISNT>" & vbCrLf
                        strLine += "                  <CST>" & Trim(Login.wEmpPISNFe) & "</CST> " & vbCrLf
                        strLine += "               </PISNT>" & vbCrLf
                        strLine += "            </PIS>" & vbCrLf
                        strLine += "            <COFINS>" & vbCrLf
                        strLine += "               <COFINSNT>" & vbCrLf
                        strLine += "                  <CST>" & Trim(Login.wEmpCOFINSNFe) & "</CST> " & vbCrLf
                        strLine += "               </COFINSNT>" & vbCrLf
                        strLine += "            </COFINS>" & vbCrLf
                        strLine += "         </imposto>" & vbCrLf
                        strLine += "      </det>" & vbCrLf
                        ' VTotalProd grows by quantity times price only for rows that produced a
                        ' det.
                        VTotalProd = VTotalProd + (dgvItens.Rows(wdados).Cells(3).Value * dgvItens.Rows(wdados).Cells(4).Value)
                    End If

                    wdados = wdados + 1

                End While
                strLine += "      <total>" & vbCrLf
                strLine += "         <ICMSTot>" & vbCrLf
                ' The total ICMS base is the accumulated SN900 bases plus the whole freight, and
                ' the ICMS value comes from txtVlICMS; without the box both are 0.00.
                If chkICM.Checked Then
                    strLine += "            <vBC>" & Format(CDbl(VTotalBaseICMS) + CDbl(txtFrete.Text), "####0.00").Replace(",", ".") & "</vBC>" & vbCrLf
                    strLine += "            <vICMS>" & Format(CDbl(txtVlICMS.Text), "####0.00").Replace(",", ".") & "</vICMS>" & vbCrLf
                Else
                    strLine += "            <vBC>0.00</vBC>" & vbCrLf
                    strLine += "            <vICMS>0.00</vICMS>" & vbCrLf
                End If
                strLine += "            <vICMSDeson>0.00</vICMSDeson>" & vbCrLf
                strLine += "            <vFCPUFDest>0.00</vFCPUFDest>" & vbCrLf
                strLine += "            <vICMSUFDest>0.00</vICMSUFDest>" & vbCrLf
                strLine += "            <vICMSUFRemet>0.00</vICMSUFRemet>" & vbCrLf
                strLine += "            <vFCP>0.00</vFCP>" & vbCrLf
                strLine += "            <vBCST>0.00</vBCST>" & vbCrLf
                strLine += "            <vST>0.00</vST>" & vbCrLf
                strLine += "            <vFCPST>0.00</vFCPST>" & vbCrLf
                strLine += "            <vFCPSTRet>0.00</vFCPSTRet>" & vbCrLf
                ' The header product total is the VTotalProd accumulated over the written items.
                strLine += "            <vProd>" & Format(CDbl(VTotalProd), "####0.00").Replace(",", ".") & "</vProd>" & vbCrLf
                strLine += "            <vFrete>" & Format(CDbl(txtFrete.Text), "####0.00").Replace(",", ".") & "</vFrete>" & vbCrLf
                strLine += "            <vSeg>0.00</vSeg>" & vbCrLf
                ' The total discount is the discount box text with its comma turned into a dot,
                ' without reformatting.
                strLine += "            <vDesc>" & txtDesconto.Text.Replace(",", ".") & "</vDesc>" & vbCrLf
                strLine += "            <vII>0.00</vII>" & vbCrLf
                If VTotalIPI > 0 Then
                    strLine += "            <vIPI>" & Format(CDbl(VTotalIPI), "####0.00").Replace(",", ".") & "</vIPI>" & vbCrLf
                Else
                    strLine += "            <vIPI>0.00</vIPI>" & vbCrLf
                End If
                strLine += "            <vIPIDevol>0.00</vIPIDevol>" & vbCrLf
                strLine += "            <vPIS>0.00</vPIS>" & vbCrLf
                strLine += "            <vCOFINS>0.00</vCOFINS>" & vbCrLf
                strLine += "            <vOutro>" & Format(CDbl(txtDespAdic.Text), "####0.00").Replace(",", ".") & "</vOutro>" & vbCrLf
                ' vNF is freight plus net total plus extra expenses; the same sum is repeated in
                ' vOrig, vLiq and vPag.
                strLine += "            <vNF>" & Format(CDbl(txtFrete.Text) + CDbl(txtTotal.Text) + CDbl(txtDespAdic.Text), "####0.00").Replace(",", ".") & "</vNF>" & vbCrLf
                strLine += "            <vTotTrib>0.00</vTotTrib>" & vbCrLf
                strLine += "         </ICMSTot>" & vbCrLf
                strLine += "      </total>" & vbCrLf
                strLine += "      <transp>" & vbCrLf
                ' modFrete is the first character of the freight combo's text.
                strLine += "         <modFrete>" & cmbFrete.Text.Substring(0, 1) & "</modFrete>" & vbCrLf
                strLine += "         <transporta>" & vbCrLf
                ' The CNPJ/CPF choice is made on the length before punctuation is stripped. Without
                ' a carrier, only the UF is written, as SP.
                If Trim(txtCNPJTransp.Text).Length > 10 Then
                    If Trim(txtCNPJTransp.Text).Length > 12 Then
                        strLine += "            <CNPJ>" & Trim(txtCNPJTransp.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) & "</CNPJ>" & vbCrLf
                    Else
                        strLine += "            <CPF>" & Trim(txtCNPJTransp.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) & "</CPF>" & vbCrLf
                    End If
                    strLine += "            <xNome>" & Trim(txtNomeTransp.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "")) & "</xNome>" & vbCrLf
                    strLine += "            <IE>" & txtIETransp.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</IE>" & vbCrLf
                    strLine += "            <xEnder>" & System.Security.SecurityElement.Escape(Trim(txtEndTransp.Text)) & "</xEnder>" & vbCrLf
                    strLine += "            <xMun>" & System.Security.SecurityElement.Escape(Trim(txtMunTransp.Text)) & "</xMun>" & vbCrLf
                    strLine += "            <UF>" & Trim(txtUFTransp.Text) & "</UF>" & vbCrLf
                Else
                    strLine += "            <UF>SP</UF>" & vbCrLf
                End If
                strLine += "         </transporta>" & vbCrLf
                ' The volume block is written only for a weight above zero, with net and gross
                ' weight both set to that weight at three decimals.
                If txtPesoTransp.Text > 0 Then
                    strLine += "         <vol>" & vbCrLf
                    strLine += "            <qVol>" & Trim(txtVolumeTransp.Text) & "</qVol>" & vbCrLf
                    strLine += "            <esp>Volume</esp>" & vbCrLf
                    strLine += "            <pesoL>" & Format(CDbl(txtPesoTransp.Text), "####0.000").Replace(",", ".") & "</pesoL>" & vbCrLf
                    strLine += "            <pesoB>" & Format(CDbl(txtPesoTransp.Text), "####0.000").Replace(",", ".") & "</pesoB>" & vbCrLf
                    strLine += "         </vol>" & vbCrLf
                End If
                strLine += "      </transp>" & vbCrLf
                ' The invoice block numbers the bill with the note number and shows no discount,
                ' so original and net values are equal.
                strLine += "      <cobr>" & vbCrLf
                strLine += "         <fat>" & vbCrLf
                strLine += "            <nFat>" & txtNumNota.Text & "</nFat>" & vbCrLf
                strLine += "            <vOrig>" & Format(CDbl(txtFrete.Text) + CDbl(txtTotal.Text) + CDbl(txtDespAdic.Text), "####0.00").Replace(",", ".") & "</vOrig>" & vbCrLf
                strLine += "            <vDesc>0.00</vDesc>" & vbCrLf
                strLine += "            <vLiq>" & Format(CDbl(txtFrete.Text) + CDbl(txtTotal.Text) + CDbl(txtDespAdic.Text), "####0.00").Replace(",", ".") & "</vLiq>" & vbCrLf
                strLine += "         </fat>" & vbCrLf
                strLine += "      </cobr>" & vbCrLf
                strLine += "      <pag>" & vbCrLf
                strLine += "         <detPag>" & vbCrLf
                ' The six natures that get finNFe 4 or 3 above write tPag 90 with zero value;
                ' every other nature writes tPag 01 with indPag from the payment combo and the
                ' full note value.
                If cmbNatOper.Text = "Devolução de Mercadorias" Or cmbNatOper.Text = "Remessa para troca em Garantia" Or cmbNatOper.Text = "Simples Remessa" Or cmbNatOper.Text = "Baixa de Estoque" Or cmbNatOper.Text = "Compra de Material para Uso ou Consumo" Or cmbNatOper.Text = "Retorno de Demonstração" Then
                    strLine += "            <tPag>90</tPag>" & vbCrLf
                    strLine += "            <vPag>0.00</vPag>" & vbCrLf
                Else
                    strLine += "            <indPag>" & cmbIndPag.Text.Substring(0, 1) & "</indPag>" & vbCrLf
                    strLine += "            <tPag>01</tPag>" & vbCrLf
                    strLine += "            <vPag>" & Format(CDbl(txtFrete.Text) + CDbl(txtTotal.Text) + CDbl(txtDespAdic.Text), "####0.00").Replace(",", ".") & "</vPag>" & vbCrLf
                End If
                strLine += "         </detPag>" & vbCrLf
                strLine += "      </pag>" & vbCrLf
                strLine += "      <infAdic>" & vbCrLf
                ' infCpl joins the observation and complement texts with one space, trimmed, with
                ' "&" made "e" and apostrophes removed.
                strLine += "         <infCpl>" & Trim(txtNFeObs.Text.Replace("&", "e").Replace("'", "") & " " & Trim(txtComplemento.Text.Replace("&", "e").Replace("'", ""))) & "</infCpl>" & vbCrLf
                strLine += "      </infAdic>" & vbCrLf
                ' With a CSRT configured, infRespTec follows infAdic.
                If Login.wCSRT.Length > 10 Then
                    strLine += "      <infRespTec>" & vbCrLf
                    strLine += "         <CNPJ>11222333000181</CNPJ>" & vbCrLf
                    strLine += "         <xContato>Suporte</xContato>" & vbCrLf
                    strLine += "         <email>suporte@softhouse.example</email>" & vbCrLf
                    strLine += "         <fone>11900000000</fone>" & vbCrLf
                    strLine += "         <hashCSRT>" & Login.wCSRT & "</hashCSRT>" & vbCrLf
                    strLine += "      </infRespTec>" & vbCrLf
                End If
                strLine += "   </infNFe>" & vbCrLf
                strLine += "</NFe>" & vbCrLf
                ' This turns the single-quoted attributes into double-quoted ones; it also hits
                ' any apostrophe left in unescaped text.
                strLine = Replace(strLine, "'", """")
                ' The same string goes to both files, and each writer is closed right after so the
                ' file is flushed.
                archive.Write(strLine)
                archive.Close()

                archive2.Write(strLine)
                archive2.Close()

                Princi.ToolStripStatusLabel4.Text = "Enviando NF-e para SEFAZ"
                Princi.StatusStrip1.Refresh()

                Dim ClnNFe As New ClnVendas
                ' The numbering update returns an object that is closed at once; only its side
                ' effect is used here.
                ClnNFe.AtuNumeracaoNfe("").Close()
                Princi.ToolStripStatusLabel4.Text = "Atualizando Numeração"
                Princi.StatusStrip1.Refresh()

                ' The log entry records the user name from the login form with the note
                ' description.
                Dim ClnLog As New ClnLogin
                With ClnLog
                    .Usuario = Login.UsernameTextBox.Text
                    .Ocorrencia = "NFe " & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtPedido.Text & " Gerada por " & Login.UsernameTextBox.Text
                End With
                ClnLog.GravOcorrencia()

                ' Storing the key here makes the check at the top of this handler refuse another
                ' generation while this text stays filled.
                txtChavNFe.Text = "NFe" & digito("35" & Format(DateTime.Now, "yy") & Format(DateTime.Now, "MM") & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "55001" & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtNumNota.Text & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text)

                ' The validate button's caption changes so that the next step for this note is
                ' sending it.
                btnValidar.Text = "Enviar NF-e"
                MessageBox.Show("NFe " & digito("35" & Format(DateTime.Now, "yy") & Format(DateTime.Now, "MM") & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "55001" & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtNumNota.Text & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & " Confirmada", "NFe", MessageBoxButtons.OK, MessageBoxIcon.Information)


                Dim VendaNFe As New ClnVendas
                Dim dados As SqlDataReader

                ' The company record reader is opened and closed without reading any field.
                dados = VendaNFe.VerifiEmp("")
                dados.Close()

                Try

                    ' The order is tied to this note through NNFe, the first character of the
                    ' nature text as TipoPedido and the note number; a failure shows "Acesso
                    ' negado.." and the run continues.
                    With VendaNFe
                        .NNFe = "NFe" & digito("35" & Format(DateTime.Now, "yy") & Format(DateTime.Now, "MM") & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "55001" & "000000000".Substring(0, 9 - txtNumNota.Text.Length) & txtNumNota.Text & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text)
                        .TipoPedido = cmbNatOper.Text.Substring(0, 1)
                        .Sequencia = txtNumNota.Text
                    End With
                    VendaNFe.AtunNFePedido(txtPedido.Text).Close()
                Catch ex As Exception
                    MessageBox.Show("Acesso negado..")
                End Try

                ' The next note number is NumNFe plus one from the company record, and lblCondNFe
                ' gets modonfe for the next tpAmb; a failure shows the same message.
                Try
                    Dim wNumNota As New ClnVendas
                    Dim dad As SqlDataReader = VendaNFe.VerifiEmp("")
                    If dad.Read Then
                        txtNumNota.Text = dad("NumNFe") + 1
                        lblCondNFe.Text = dad("modonfe")
                    End If
                    dad.Close()
                Catch ex3 As Exception
                    MessageBox.Show("Acesso negado..")
                End Try

                ' The order and customer fields are cleared for the next sale; txtPedido is reset
                ' to 0 and enabled again.
                txtPedido.Text = 0
                txtPedido.Enabled = True
                mskCPF.Clear()
                txtNome.Clear()
                txtTotal.Text = 0.0
                txtTroco.Text = 0.0
                txtDesconto.Text = 0.0

                ' After the progress form closes, the grids are reloaded so they show the
                ' post-generation state.
                Emitindo.Close()
                CarregaGrid()
                CarregaGrid2()
                txtPedido.Focus()
            Else

                ' On an invalid document, the text is reset to an empty pattern and focus
                ' returns to the field. No files are written.
                MsgBox(cmbCPF_CNPJ.Text & " Inválido")
                ' The mask text is refilled with a blank pattern for the selected document type
                ' before focus returns.
                If cmbCPF_CNPJ.Text = "CNPJ" Then
                    mskCPF.Text = "  ,   ,   /    -"
                Else
                    mskCPF.Text = "   ,   ,   -"
                End If

                mskCPF.Focus()
            End If
            ' CarregaGrid3 runs after both a valid and an invalid document.
            CarregaGrid3()

        Else
            ' Reached when the customer or address data fails the gate above; the grid columns
            ' changed earlier stay as they are.
            MessageBox.Show("Este pedido não atende as exigência para Emissão da NFe", "NFe não Gerada")


        End If
    End Sub

    ''' <summary>
    ''' The freight of each grid row. It is shared over the rows that make a det (quantity above
    ''' 0), each taking what is left over the rows still to come, so the shares add up to txtFrete:
    ''' 10.00 over 3 items gives 3.33, 3.34 and 3.33. Rows without quantity get 0.
    ''' </summary>
    Private Function FreteDosItens() As Decimal()
        ' The array has one slot per grid row, and rows without quantity stay at 0.
        Dim fretes(dgvItens.RowCount - 1) As Decimal
        Dim resto As Decimal = CDec(txtFrete.Text)
        ' With no qualifying rows the loop never divides, so no division by zero happens and every
        ' share stays 0.
        Dim itens As Integer = dgvItens.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(3).Value > 0)
        For i = 0 To dgvItens.RowCount - 1
            If dgvItens.Rows(i).Cells(3).Value > 0 Then
                ' Math.Round here uses banker's rounding, so the 3.335 step of the 10.00 example
                ' becomes 3.34, which the later shares still balance out.
                fretes(i) = Math.Round(resto / itens, 2)
                resto -= fretes(i) : itens -= 1
            End If
        Next
        ' The shares line up with grid row indices rather than det numbers, as the writer indexes
        ' VFrete by row.
        Return fretes
    End Function

End Class
