' Emits the fiscal document for the order loaded in the FechaCupom form when the emit button is
' clicked. After a value limit and a CPF/CNPJ check, WModeloFiscal picks one of two paths. "2"
' builds a SAT CF-e XML, sends it through Declaracao_Func_SAT, and saves and prints the returned
' document. "3" spreads the discount over the items, builds an NFC-e XML, writes it to a local
' file and to the Login.wLocalNFe folder, and requests printing through a command file. Both paths
' read the dgvItens and dgvPgto grids and the total labels, take issuer data and tax codes from
' Login's fields, sum the approximate tax in the class field wTotTrib, and store the document
' number on the order through ClnVendas before the form is cleared and reloaded.
Imports BemaFiscal
Imports BemaFiscal.Classes
Imports System.IO
Imports System.Threading
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports Ionic.Zip
Imports System.Data.SqlClient

Partial Public Class FechaCupom
    Inherits Form

    ''' <summary>
    ''' Runs the whole emission synchronously on the UI thread, so the Emitindo form, the SMTP send
    ''' and the Thread.Sleep calls hold the window until it ends.
    ''' </summary>
    Private Sub btnEmitir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmitir.Click


        ' lblTotalNota.Text is compared as a number through Visual Basic's late string-to-Double
        ' conversion, which follows the current culture. This check only warns. The block below
        ' skips the same totals because it also requires a value under 10000, so a total of
        ' exactly 10000.00 gets the warning and no document.
        If lblTotalNota.Text >= 10000.0 Then
            MessageBox.Show("O Sefaz não autoriza a emissão de um Cupom neste valor. Utilize uma NF-e", "* Atenção *")
        End If


        ' And does not short-circuit, so lblTotalNota.Text must convert to a number even when
        ' wCupomFisc is not "I". With any other wCupomFisc value nothing is emitted and only
        ' CarregaGrid3 runs.
        If Login.wCupomFisc = "I" And lblTotalNota.Text < 10000.0 Then

            ' The button is disabled before any work starts, so further clicks raise no event
            ' while this emission runs.
            btnEmitir.Enabled = False
            ' An order whose label already reads "Cupom Impresso" is not emitted again; only
            ' btnLPedido is enabled.
            If lblImpresso.Text = "Cupom Impresso" Then
                MessageBox.Show("Este cupom já foi Impresso", "Opa")
                btnLPedido.Enabled = True
            Else

                ' Show followed by Refresh paints the progress form at once, because everything
                ' after this holds the UI thread until the method ends.
                Emitindo.Show()
                Emitindo.Refresh()

                ' Two validator instances receive the same text, one as a CPF and one as a CNPJ,
                ' so either kind of document passes without looking at cmbCPF_CNPJ.
                Dim valida As New valida_CNPJ_CPF

                Dim valida2 As New valida_CNPJ_CPF

                valida.cpf = mskCPF.Text
                valida2.cnpj = mskCPF.Text

                ' The empty mask is accepted in two forms, with dots or with commas as separators,
                ' and means a sale with no identified customer. Any other text that is neither a
                ' valid CPF nor a valid CNPJ goes to the message in the Else at the end.
                If valida.isCpfValido = True Or mskCPF.Text = "   .   .   -" Or mskCPF.Text = "   ,   ,   -" Or valida2.isCnpjValido = True Then


                    ' retPdVDAO carries the order number and the Impresso flag set here. Both
                    ' paths later call its AltCupomPed, so these two properties must be set before
                    ' that call.
                    Dim retPdVDAO As ClnVendas
                    retPdVDAO = New ClnVendas
                    'LE NUMERO DO PEDIDO PARA O CUPOM
                    With retPdVDAO
                        .NumPedido = Trim(txtPedido.Text)
                        ' wGerenImp "S" marks the order "E" and any other value marks it "I". Only
                        ' "N" leads to a fiscal document below, so a value other than "S" or "N"
                        ' marks the order and emits nothing.
                        If Login.wGerenImp = "S" Then
                            .Impresso = "E"
                        Else : .Impresso = "I" 'GERENCIAL
                        End If
                    End With

                    ' These are Strings given the number 0, which Visual Basic stores as the text
                    ' "0". Later tests such as Pis2 > 0 convert them back to numbers. Pis2 and
                    ' vLimp are not changed again in this method.
                    Dim vIcmsISS As String = 0
                    Dim dir3 As String = ""
                    Dim conts As Integer = 0
                    Dim vTrib As String = 0
                    Dim Pis2 As String = 0
                    Dim vLimp As String = 0
                    Dim arqNFe As String = ""

                    ' Only "N" produces a fiscal document. With "S" the order is marked and the
                    ' form is reset below without any XML.
                    If Login.wGerenImp = "N" Then


                        ' WModeloFiscal "2" takes the SAT path and "3" takes the NFC-e path. Any
                        ' other value emits nothing but still reaches the reset of the form.
                        If WModeloFiscal = "2" Then
                            ' wTotTrib is a class-level total that the item loops add to, so it is
                            ' zeroed before each emission.
                            wTotTrib = 0
                            'Declaração Variável XML
                            Dim notaReceb As String = ""

                            ' Opening a StreamWriter on a path replaces the file, so SUCFeRet.xml
                            ' loses the previous SAT return even when this send later fails. The
                            ' XML is built with single quotes around attribute values, which are
                            ' all turned into double quotes just before writing.
                            Dim streamWriter As StreamWriter = New StreamWriter(Application.StartupPath & "\SUCFe.xml")
                            Dim streamWriter2 As StreamWriter = New StreamWriter(Application.StartupPath & "\SUCFeRet.xml")
                            'Cabeçario de Inicio do Arquivo XML
                            notaReceb &= "<CFe>" & vbNewLine
                            'informações do CFE
                            notaReceb &= "   <infCFe versaoDadosEnt='" & Login.wLayoutSAT & "'>" & vbNewLine
                            'identificação
                            notaReceb &= "      <ide>" & vbNewLine
                            ' The ide block carries a fixed CNPJ literal, the signAC value from
                            ' Login.wEmpreCVSAT and a fixed cash register number of 100.
                            notaReceb &= "         <CNPJ>11222333000181</CNPJ>" & vbNewLine
                            notaReceb &= "            <signAC>" & Login.wEmpreCVSAT & "</signAC>" & vbNewLine
                            notaReceb &= "         <numeroCaixa>100</numeroCaixa>" & vbNewLine
                            notaReceb &= "      </ide>" & vbNewLine
                            'informações do Emitente
                            notaReceb &= "      <emit>" & vbNewLine
                            ' The issuer's CNPJ and IE are sent as digits only, after dots,
                            ' slashes, dashes and spaces are removed from the stored masked
                            ' values.
                            notaReceb &= "         <CNPJ>" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CNPJ>" & vbNewLine
                            notaReceb &= "         <IE>" & Login.wEmpreIE.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</IE>" & vbNewLine
                            notaReceb &= "         <indRatISSQN>N</indRatISSQN>" & vbNewLine
                            notaReceb &= "      </emit>" & vbNewLine
                            'Informações do Destinatário
                            If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length < 9 Then
                                ' A customer document with fewer than 9 digits after removing
                                ' punctuation, such as the empty mask, gives an empty dest
                                ' element. Otherwise cmbCPF_CNPJ, not the digit count, chooses
                                ' between the CNPJ and CPF tags.
                                notaReceb &= "      <dest/>" & vbNewLine
                            Else
                                notaReceb &= "      <dest>" & vbNewLine
                                If cmbCPF_CNPJ.Text = "CNPJ" Then
                                    notaReceb &= "         <CNPJ>" & mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CNPJ>" & vbNewLine
                                Else
                                    notaReceb &= "         <CPF>" & mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CPF>" & vbNewLine
                                End If
                                notaReceb &= "      </dest>" & vbNewLine
                            End If

                            'Informações dos Itens a serem consultados decrição por NCM
                            For wdados = 0 To dgvItens.RowCount - 1
                                ' Each grid row is looked up by the NCM in cell 12 to get its
                                ' approximate tax rate impost1, with a new ClnProduto created for
                                ' each row.
                                Dim PrecoUnico As String
                                Dim DPrecoUnico As ClnProduto
                                DPrecoUnico = New ClnProduto
                                Dim TRegPreco As SqlClient.SqlDataReader
                                TRegPreco = DPrecoUnico.PesqNCM(dgvItens.Rows(wdados).Cells(12).Value)
                                ' An item with no NCM row has no approximate tax of its own.
                                vIcmsISS = "0.00"
                                ' impost1 is a percentage applied to the row total in cell 6. For
                                ' a row total of 80.00 and impost1 of 12.5, vIcmsISS is 80 × 0.125
                                ' = 10.00, and 10 is added to wTotTrib. A conversion failure
                                ' leaves the row at 0.00 and adds nothing.
                                If TRegPreco.Read = True Then
                                    Try
                                        ' Format follows the current culture, so under a
                                        ' comma-decimal culture this gives "10,00". The comma is
                                        ' turned into a dot when the value is written into the
                                        ' XML.
                                        vIcmsISS = Format(CDbl(dgvItens.Rows(wdados).Cells(6).Value) * CDbl(TRegPreco("impost1") / 100), "####0.00")
                                        wTotTrib += dgvItens.Rows(wdados).Cells(6).Value * CDbl(TRegPreco("impost1") / 100)
                                    Catch ex As Exception
                                        vIcmsISS = "0.00"
                                    End Try
                                End If
                                ' The reader is closed on every row, matched or not, before the
                                ' next PesqNCM call.
                                TRegPreco.Close()
                                ' A tax that converts to zero, such as "0,00", is set to the dot
                                ' form "0.00" used in the XML.
                                If vIcmsISS = 0 Then
                                    vIcmsISS = "0.00"
                                End If

                                ' Only rows with a quantity above zero in cell 3 become det
                                ' elements. nItem is the row index plus one, so a skipped row
                                ' leaves a gap: rows 0 and 2 give items 1 and 3. The skipped row's
                                ' tax has already been added to wTotTrib above.
                                If dgvItens.Rows(wdados).Cells(3).Value > 0 Then
                                    notaReceb &= "      <det nItem='" & wdados + 1 & "'>" & vbNewLine
                                    notaReceb &= "         <prod>" & vbNewLine
                                    notaReceb &= "            <cProd>" & dgvItens.Rows(wdados).Cells(10).Value & "</cProd>" & vbNewLine
                                    ' Ampersands become "e", a few accented letters lose their
                                    ' accents, and both quote characters are removed. Single
                                    ' quotes must go because every single quote in the finished
                                    ' text is later turned into a double quote, which would change
                                    ' the description.
                                    notaReceb &= "            <xProd>" & Trim(CStr(dgvItens.Rows(wdados).Cells(1).Value).Replace("&", "e").Replace("ê", "e").Replace("ç", "c").Replace("á", "a").Replace("ã", "a").Replace("'", "").Replace(ControlChars.Quote, "")) & "</xProd>" & vbNewLine
                                    ' An NCM shorter than 8 characters is replaced by 00000000.
                                    ' Longer values are written as they are.
                                    If CStr(dgvItens.Rows(wdados).Cells(12).Value).Length < 8 Then
                                        notaReceb &= "            <NCM>00000000</NCM>" & vbNewLine
                                    Else
                                        notaReceb &= "            <NCM>" & dgvItens.Rows(wdados).Cells(12).Value & "</NCM>" & vbNewLine
                                    End If
                                    ' CFOP is the first four characters of cell 14. A value
                                    ' shorter than four characters raises an exception that is not
                                    ' caught in this method.
                                    notaReceb &= "            <CFOP>" & CStr(dgvItens.Rows(wdados).Cells(14).Value).Substring(0, 4) & "</CFOP>" & vbNewLine
                                    notaReceb &= "            <uCom>" & dgvItens.Rows(wdados).Cells(2).Value & "</uCom>" & vbNewLine
                                    ' The quantity text gets its comma turned into a dot and two
                                    ' zeros appended. A cell showing 1,500 is therefore sent as
                                    ' 1.50000, so the result depends on the cell text already
                                    ' carrying its decimals.
                                    notaReceb &= "            <qCom>" & CStr(dgvItens.Rows(wdados).Cells(3).Value).Replace(",", ".") & "00</qCom>" & vbNewLine
                                    notaReceb &= "            <vUnCom>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "</vUnCom>" & vbNewLine
                                    notaReceb &= "            <indRegra>A</indRegra>" & vbNewLine
                                    notaReceb &= "         </prod>" & vbNewLine
                                    'INFORMAÇÕES DO IMPOSTO
                                    notaReceb &= "         <imposto>" & vbNewLine
                                    ' vItem12741 holds this row's approximate tax computed above.
                                    notaReceb &= "            <vItem12741>" & vIcmsISS.Replace(",", ".") & "</vItem12741>" & vbNewLine
                                    notaReceb &= "            <ICMS>" & vbNewLine
                                    ' Login.wEmpICMS "102" selects the ICMSSN102 group with that
                                    ' code as CSOSN. Any other code is sent as ICMS00 with the
                                    ' code as CST and the rate from cell 13.
                                    If Trim(Login.wEmpICMS) = "102" Then
                                        notaReceb &= "               <ICMSSN102>" & vbNewLine
                                        notaReceb &= "                  <Orig>0</Orig>" & vbNewLine
                                        notaReceb &= "                  <CSOSN>" & Trim(Login.wEmpICMS) & "</CSOSN>" & vbNewLine
                                        notaReceb &= "               </ICMSSN102>" & vbNewLine
                                    Else
                                        notaReceb &= "               <ICMS00>" & vbNewLine
                                        notaReceb &= "                  <Orig>0</Orig>" & vbNewLine
                                        notaReceb &= "                  <CST>" & Trim(Login.wEmpICMS) & "</CST>" & vbNewLine
                                        notaReceb &= "                  <pICMS>" & CStr(dgvItens.Rows(wdados).Cells(13).Value).Replace(",", ".") & "</pICMS>" & vbNewLine
                                        notaReceb &= "               </ICMS00>" & vbNewLine
                                    End If
                                    notaReceb &= "            </ICMS>" & vbNewLine
                                    notaReceb &= "            <PIS>" & vbNewLine
                                    ' PIS CST "01" writes the rate group, with vBC taken from the
                                    ' unit price in cell 4 and pPIS from Login.wEmpPISAliq. Any
                                    ' other CST writes only the code in PISNT. COFINS below
                                    ' follows the same rule with its own Login fields.
                                    If Trim(Login.wEmpPIS) = "01" Then
                                        notaReceb &= "               <PISAliq>" & vbNewLine
                                        notaReceb &= "                  <CST>" & Trim(Login.wEmpPIS) & "</CST> " & vbNewLine
                                        notaReceb &= "                  <vBC>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "</vBC> " & vbNewLine
                                        notaReceb &= "                  <pPIS>" & Trim(Login.wEmpPISAliq) & "</pPIS> " & vbNewLine
                                        notaReceb &= "               </PISAliq>" & vbNewLine
                                    Else
                                        notaReceb &= "               <PISNT>" & vbNewLine
                                        notaReceb &= "                  <CST>" & Trim(Login.wEmpPIS) & "</CST> " & vbNewLine
                                        notaReceb &= "               </PISNT>" & vbNewLine
                                    End If
                                    notaReceb &= "            </PIS>" & vbNewLine
                                    notaReceb &= "            <COFINS>" & vbNewLine
                                    If Trim(Login.wEmpCOFINS) = "01" Then
                                        notaReceb &= "               <COFINSAliq>" & vbNewLine
                                        notaReceb &= "                  <CST>" & Trim(Login.wEmpCOFINS) & "</CST> " & vbNewLine
                                        notaReceb &= "                  <vBC>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "</vBC> " & vbNewLine
                                        notaReceb &= "                  <pCOFINS>" & Trim(Login.wEmpCOFINSAliq) & "</pCOFINS> " & vbNewLine
                                        notaReceb &= "               </COFINSAliq>" & vbNewLine
                                    Else
                                        notaReceb &= "               <COFINSNT>" & vbNewLine
                                        notaReceb &= "                  <CST>" & Trim(Login.wEmpCOFINS) & "</CST> " & vbNewLine
                                        notaReceb &= "               </COFINSNT>" & vbNewLine
                                    End If
                                    notaReceb &= "            </COFINS>" & vbNewLine
                                    notaReceb &= "         </imposto>" & vbNewLine
                                    notaReceb &= "      </det>" & vbNewLine
                                End If
                            Next
                            'Resumo do Cupom
                            If lblDesconto.Text > 0 Then
                                ' The discount label is compared as a number, and a positive
                                ' discount is sent as vDescSubtot. Either way, vCFeLei12741 holds
                                ' wTotTrib formatted to two places with a dot, so 10.004 becomes
                                ' 10.00.
                                notaReceb &= "      <total>" & vbNewLine
                                notaReceb &= "         <DescAcrEntr>" & vbNewLine
                                notaReceb &= "            <vDescSubtot>" & lblDesconto.Text.Replace(",", ".") & "</vDescSubtot> " & vbNewLine
                                notaReceb &= "         </DescAcrEntr>" & vbNewLine
                                notaReceb &= "         <vCFeLei12741>" & CDbl(wTotTrib).ToString("##0.00").Replace(",", ".") & "</vCFeLei12741>" & vbNewLine
                                notaReceb &= "      </total>" & vbNewLine
                            Else
                                notaReceb &= "      <total>" & vbNewLine
                                notaReceb &= "         <vCFeLei12741>" & CDbl(wTotTrib).ToString("##0.00").Replace(",", ".") & "</vCFeLei12741>" & vbNewLine
                                notaReceb &= "      </total>" & vbNewLine
                            End If
                            'Forma de Pagamento

                            notaReceb &= "      <pgto>" & vbNewLine
                            ' Each payment row becomes one MP element, with its amount from cell
                            ' 5, while the NFC-e path reads amounts from cell 2. The code in cell
                            ' 4 is used only when it has exactly two characters. Empty codes and
                            ' codes of other lengths fall back to 01.
                            For wdados = 0 To dgvPgto.RowCount - 1
                                If CStr(dgvPgto.Rows(wdados).Cells(4).Value) = "" Or CStr(dgvPgto.Rows(wdados).Cells(4).Value).Length <> 2 Then
                                    notaReceb &= "         <MP>" & vbNewLine
                                    notaReceb &= "            <cMP>01</cMP>" & vbNewLine
                                    notaReceb &= "            <vMP>" & CStr(dgvPgto.Rows(wdados).Cells(5).Value).Replace(",", ".") & "</vMP>" & vbNewLine
                                    notaReceb &= "         </MP>" & vbNewLine
                                Else
                                    notaReceb &= "         <MP>" & vbNewLine
                                    notaReceb &= "            <cMP>" & dgvPgto.Rows(wdados).Cells(4).Value & "</cMP>" & vbNewLine
                                    notaReceb &= "            <vMP>" & CStr(dgvPgto.Rows(wdados).Cells(5).Value).Replace(",", ".") & "</vMP>" & vbNewLine
                                    notaReceb &= "         </MP>" & vbNewLine
                                End If
                            Next
                            notaReceb &= "      </pgto>" & vbNewLine
                            ''informações adicionais
                            notaReceb &= "      <infAdic>" & vbNewLine
                            ' infCpl carries the trimmed order number, the user name from the
                            ' login form and a fixed thank-you text.
                            notaReceb &= "         <infCpl>" & "Pedido: " & Trim(txtPedido.Text) & " Operador: " & Login.UsernameTextBox.Text & " Obrigado, volte sempre!!!" & "</infCpl>" & vbNewLine
                            notaReceb &= "      </infAdic>" & vbNewLine
                            'informações do CFe
                            notaReceb &= "   </infCFe>" & vbNewLine
                            If Login.wwwSTFin <> "N" Then
                                notaReceb &= "</CFe>" & vbNewLine
                            End If
                            ' From here on every attribute uses double quotes. Any single quote
                            ' left in the text, such as one in the user name, is converted as
                            ' well.
                            notaReceb = Replace(notaReceb, "'", ControlChars.Quote)
                            Dim val As String
                            'PASSA O DADO SUBSTITUIDO PARA A VARIÁVEL VAL
                            val = notaReceb.ToString
                            '        'GRAVA NO ARQUIVO
                            streamWriter.Write(val)
                            '        'FECHA O ARQUIVO STREAMWRITER
                            streamWriter.Close()
                            Dim conexaoSAT As String
                            Dim arqGrav As String
                            ' The XML is read back from SUCFe.xml through LerArqTxt, so what is
                            ' sent is exactly what was written to disk. The writer is closed first
                            ' so that its buffer reaches the file.
                            arqGrav = LerArqTxt(Application.StartupPath & "\SUCFe.xml")

                            Try

                                ' EnviarDadosVenda gets the order number as an integer, the code
                                ' in Login.wEmpreCASAT after ConverterToUTF8, and the XML. Its
                                ' pointer result is read as an ANSI string into the class field
                                ' ret. Any exception here, including a non-numeric order number in
                                ' CInt, shows the USB message, closes the return file and the
                                ' progress form, and leaves without clearing the form.
                                ret = Marshal.PtrToStringAnsi(Declaracao_Func_SAT.EnviarDadosVenda(CInt(txtPedido.Text), ConverterToUTF8(Login.wEmpreCASAT), arqGrav))
                            Catch ex As Exception
                                MessageBox.Show("Verifique se a porta USB esta em ordem..", "Falha de comunicação com o SAT!")
                                streamWriter2.Close()
                                Emitindo.Close()
                                Exit Sub
                            End Try

                            ' The raw return is saved to SUCFeRet.xml whatever it contains.
                            streamWriter2.Write(ret)
                            streamWriter2.Close()

                            ' The return is a pipe-separated list. The field at position 3, as
                            ' Sep_Delimitador counts, is shown whenever the text has at least
                            ' three characters.
                            If ret.Length >= 3 Then
                                Dim resultado As String
                                resultado = Sep_Delimitador("|"c, 3, ret)
                                MessageBox.Show(resultado, "Retorno do SAT")
                            End If

                            Dim nCFe As String = ""
                            ' A return of 300 characters or more is taken as an accepted sale, and
                            ' the field at position 8 becomes the document number. A shorter
                            ' return leaves nCFe empty, so nothing is saved or printed below, and
                            ' the user is offered to email the sent XML.
                            If ret.Length >= 300 Then
                                nCFe = Sep_Delimitador("|"c, 8, ret)
                            Else
                                Dim opp As Integer
                                Dim smtp As SmtpClient
                                Dim email As MailMessage
                                Dim conteudo As String
                                Dim reader4 As SqlDataReader

                                ' MessageBox.Show returns a DialogResult, which is kept here as an
                                ' Integer and compared with DialogResult.Yes.
                                opp = MessageBox.Show("Deseja enviar para Suporte Técnico ", "SAT não Gerado", MessageBoxButtons.YesNo)
                                If opp = DialogResult.Yes Then
                                    'Prepara email
                                    email = New MailMessage
                                    conteudo = "Cópia de Arquivos SAT Não Processado " _
                                      & Date.Now _
                                      & ControlChars.NewLine _
                                      & "Transmitidos por: " & Login.UsernameTextBox.Text _
                                      & ControlChars.NewLine _
                                      & "-----------------------------------------" _
                                      & ControlChars.NewLine _
                                      & Login.wEmpreNome _
                                      & ControlChars.NewLine _
                                      & "---------------"

                                    ' The attachment is the SUCFe.xml file written above, which is
                                    ' the XML that did not produce a document number.
                                    email.Attachments.Add(New System.Net.Mail.Attachment(Application.StartupPath & "\SUCFe.xml"))

                                    email.From = New MailAddress(Login.wwwtxtEmail)
                                    ' The configured address is the sender and a fixed support
                                    ' address is added only as Bcc. No To recipient is added.
                                    email.Bcc.Add("suporte@softhouse.example")


                                    email.Subject = "Falha no Arq. SAT: " & Login.wEmpreNome
                                    email.Body = conteudo
                                    'Servidor SMTP
                                    smtp = New SmtpClient(Login.wwwSerSMTP)
                                    ' Login.wwwSenhaEmail is passed through Login.Crypt before
                                    ' being used as the SMTP password. SSL is on and the port
                                    ' comes from Login.wwwtxtPorta.
                                    smtp.Credentials = New System.Net.NetworkCredential(Login.wwwtxtEmail, Login.Crypt(Login.wwwSenhaEmail))
                                    smtp.EnableSsl = True
                                    smtp.Port = Login.wwwtxtPorta
                                    ' The timeout is in milliseconds, so 250000 is 250 seconds,
                                    ' during which the UI thread waits.
                                    smtp.Timeout = 250000
                                    'Envio do Email
                                    Try
                                        smtp.Send(email)
                                        MessageBox.Show("Arquivo Enviado com sucesso")
                                    Catch ex As Exception
                                        MessageBox.Show("Falha ao enviar o arquivo: " & ex.Message, "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Finally
                                        ' Disposing the MailMessage also disposes its attachment,
                                        ' releasing SUCFe.xml so the next sale can overwrite it.
                                        ' Finally runs whether or not the send worked.
                                        email.Dispose()
                                    End Try
                                End If

                            End If
                            ' A document number longer than three characters counts as success.
                            ' The base64 field at position 6 is decoded and saved as
                            ' CFes\<number>.xml, which the print calls below read. The CFes folder
                            ' must already exist, because StreamWriter does not create folders.
                            If nCFe.Length > 3 Then
                                'CRIA UM ARQUIVO XML COM O NUMERO DO CUPOM
                                streamWriter2 = New StreamWriter(Application.StartupPath & "\CFes\" & nCFe & ".xml")
                                'RECEBE A CHAVE XML DO RETORNO SAT
                                streamWriter2.Write(Base64ToString(Sep_Delimitador("|"c, 6, ret)))
                                'GRAVA O ARQUIVO
                                streamWriter2.Close()
                                ' When Login.wLocalACBr holds a path longer than five characters,
                                ' printing is requested by writing one command line to ENT.Txt in
                                ' that folder, replacing its earlier contents. Otherwise
                                ' Login.wModeloImpressora picks the printing call.
                                If Login.wLocalACBr.Length > 5 Then
                                    Dim stream As StreamWriter = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                                    stream.WriteLine("SAT.ImprimirExtratoVenda(" & Application.StartupPath & "\CFes\" & nCFe & ".xml)")
                                    stream.Close()
                                Else
                                    ' Models 2 and 5 print the saved XML through InterfaceEpsonNF
                                    ' with type "C". Model 3 does nothing, and any other model
                                    ' goes to SI300_iImprimirXML with the saved path and fixed
                                    ' arguments.
                                    If Login.wModeloImpressora = 2 Then
                                        Dim Arquivo As String
                                        Dim TipoP As String
                                        Arquivo = Application.StartupPath & "\CFes\" & nCFe & ".xml"
                                        TipoP = "C"
                                        InterfaceEpsonNF.EPSON_SAT_Imprimir(Arquivo, TipoP)

                                    ElseIf Login.wModeloImpressora = 3 Then

                                    ElseIf Login.wLocalACBr.Length > 5 Then
                                        Dim stream As StreamWriter = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                                        stream.WriteLine("SAT.ImprimirExtratoVenda(" & Application.StartupPath & "\CFes\" & nCFe & ".xml)")
                                        stream.Close()

                                    ElseIf Login.wModeloImpressora = 5 Then
                                        Dim Arquivo As String
                                        Dim TipoP As String
                                        Arquivo = Application.StartupPath & "\CFes\" & nCFe & ".xml"
                                        TipoP = "C"
                                        InterfaceEpsonNF.EPSON_SAT_Imprimir(Arquivo, TipoP)

                                    Else
                                        Dim iRetImprimirXML As Integer
                                        iRetImprimirXML = Declaracao_Func_SAT.SI300_iImprimirXML(Application.StartupPath & "\CFes\" & nCFe & ".xml", Nothing, Nothing, 0, "000001", "5348521520150001", 1, True)
                                    End If

                                End If
                                'ALTERANDO PEDIDO BALCÃO PARA TIPO CUPOM

                                retPdVDAO.AltCupomPed()

                                ' With a number in hand, the order is first switched by
                                ' AltCupomPed, using the NumPedido and Impresso set at the start.
                                ' It then receives the CF-e number through AtunCFePedido.
                                Dim retVDAO As ClnVendas
                                retVDAO = New ClnVendas
                                Dim rsetEMP As SqlDataReader
                                ' The VerifiEmp reader is closed at once, before AtunCFePedido
                                ' opens its own.
                                rsetEMP = retVDAO.VerifiEmp("")
                                rsetEMP.Close()

                                'ALTERANDO DADOS EM VENDAS
                                Try
                                    With retVDAO
                                        .NCFe = nCFe
                                    End With
                                    ' AtunCFePedido stores NCFe for the order in txtPedido and its
                                    ' reader is closed. Any exception is caught and ignored, so
                                    ' the method goes on to clear the form either way.
                                    retVDAO.AtunCFePedido(txtPedido.Text).Close()
                                Catch ex As Exception

                                End Try

                            End If

                        ElseIf WModeloFiscal = "3" Then


                            'CÁLCULO DESCONTO NO ITEM
                            wdados = 0
                            ' Perc_dif is the discount as a fraction of lblTotal. It is applied to
                            ' each row total in cell 6 to fill the per-row discount in cell 16.
                            Dim Perc_dif As Double = 0
                            Dim DescItem As String = 0
                            ' With a discount of 3,00 and a total of 60,00, Perc_dif is 0.05, so
                            ' three rows of 20,00 each have a share of 1,00. DescItem starts at
                            ' the whole discount, 3,00, and goes down by each share given out.
                            Perc_dif = lblDesconto.Text / lblTotal.Text
                            DescItem = FormatNumber(lblDesconto.Text, 2)

                            ' Any exception during the spread, such as a non-numeric cell, is
                            ' caught and ignored, leaving cell 16 of the remaining rows as it was.
                            Try
                                For wdados = 0 To dgvItens.RowCount - 1
                                    ' The last row takes whatever DescItem still holds instead of
                                    ' its own share, so rounding leftovers land there. In the
                                    ' example above, rows 0 and 1 take 1,00 each and row 2 gets
                                    ' the remaining 1,00.
                                    If wdados = dgvItens.RowCount - 1 Then
                                        dgvItens.Rows(wdados).Cells(16).Value = CDbl(DescItem)
                                    Else
                                        ' Once DescItem reaches zero, rows other than the last are
                                        ' not written and keep the value cell 16 already had.
                                        If DescItem > 0 Then
                                            ' DescItem is the discount still to hand out. When a
                                            ' share would push it below zero, this row gets what
                                            ' was left before its share, and DescItem is raised
                                            ' back to zero in 0.01 steps.
                                            DescItem = FormatNumber(DescItem - FormatNumber((dgvItens.Rows(wdados).Cells(6).Value * Perc_dif), 2), 2)
                                            ' With a discount of 10,00 and lblTotal 90,00,
                                            ' Perc_dif is about 0.1111, and a first row of 95,00
                                            ' has a share of 10,56. DescItem drops to -0,56, so
                                            ' the row gets 10,56 - 0,56 = 10,00. The loop brings
                                            ' DescItem back to about zero, and the last row gets
                                            ' about 0.
                                            If DescItem < 0 Then
                                                dgvItens.Rows(wdados).Cells(16).Value = CDbl(FormatNumber(CDbl(FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * Perc_dif, 2)) + CDbl(DescItem), 2))
                                                While DescItem < 0
                                                    DescItem = DescItem + 0.01
                                                End While
                                            Else
                                                ' A share that fits is written rounded to two
                                                ' places, and DescItem has already been reduced by
                                                ' the same rounded amount.
                                                dgvItens.Rows(wdados).Cells(16).Value = FormatNumber(dgvItens.Rows(wdados).Cells(6).Value * Perc_dif, 2)
                                            End If

                                        End If
                                    End If
                                Next
                            Catch ex As Exception

                            End Try

                            ''ALTERA DESCONTO ITEM EM PEDIDO
                            retPdVDAO.AltCupomPed()

                            ' wNumNFCe starts as the text "0" and becomes the stored NumNFce plus
                            ' one when the company row can be read. It is written unpadded in nNF
                            ' and padded to nine digits in the key.
                            Dim wNumNFCe As String = 0
                            Dim pd2VDAO As ClnVendas
                            pd2VDAO = New ClnVendas
                            ' The NFC-e path zeroes wTotTrib again. Only its item loop below adds
                            ' to it.
                            wTotTrib = 0
                            Dim wTotBase As String = 0
                            Dim vDescPer As String = 0
                            wTotBase = 0.0
                            Dim numPedido As String
                            Dim notaRecebuUni As String = ""
                            Dim retMedVDAO As ClnVendas
                            retMedVDAO = New ClnVendas
                            Dim rsetEMPA As SqlDataReader


                            ''Seleciona Empresa
                            rsetEMPA = retMedVDAO.VerifiEmp("")
                            rsetEMPA.Close()

                            'ACHA NUM NOTA COMPLETO
                            Try
                                Dim pedido2VDAO As ClnVendas
                                Dim rsetEMPA2 As SqlDataReader
                                pedido2VDAO = New ClnVendas

                                ' The numbering is read through retMedVDAO. If the read fails, the
                                ' message is shown and wNumNFCe stays "0".
                                rsetEMPA2 = retMedVDAO.VerifiEmp("")

                                If rsetEMPA2.Read = True Then
                                    ' A stored NumNFce of 56 gives 57, which is padded to
                                    ' 000000057 in the key by taking 9 − 2 = 7 zeros from the
                                    ' nine-zero string. A number longer than nine digits makes
                                    ' Substring throw.
                                    wNumNFCe = rsetEMPA2("NumNFce") + 1
                                End If
                                rsetEMPA2.Close()
                            Catch ex As Exception
                                MessageBox.Show("Acesso negado..")
                            End Try

                            'Nome do xml
                            Dim streamWriter As StreamWriter
                            Dim streamWriter2 As StreamWriter

                            ' The connection test and wContinNFe together choose the file names.
                            ' Online and not in contingency uses digit 1 and -nfe.xml. Online in
                            ' contingency uses digit 9, with the transmitter copy named
                            ' -env-dpec.xml. Offline gives -env-dpec.xml with the same digit as the Id.
                            If pd2VDAO.ExisteConexaoInternet("http://www.google.com") = True Then
                                ' The connection check changes only the file names. The Id,
                                ' tpEmis, cDV and contingency fields below follow wContinNFe
                                ' alone.
                                If Login.wContinNFe = "N" Then

                                    ' The text passed to digito is 43 digits. It is made of 35,
                                    ' the two-digit year and month, the 14 CNPJ digits, and 65578,
                                    ' which is model 65 and series 578 matching mod and serie
                                    ' below. Then come the nine-digit number, the emission digit,
                                    ' and the order number padded to eight digits, so order 1234
                                    ' gives 00001234. The same expression is repeated for the file
                                    ' names, Id, cDV, arqNFe, txtCupom and NCFe, so all copies
                                    ' must stay identical.
                                    streamWriter = New StreamWriter(Application.StartupPath & "\NFe" & digito("35" _
                                    & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                    & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                    & "65578" _
                                    & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                    & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-nfe.xml")


                                    ' The second copy goes to the Login.wLocalNFe folder under the
                                    ' same name and receives the same content at the end.
                                    streamWriter2 = New StreamWriter(Login.wLocalNFe & "\NFe" & digito("35" _
                                    & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                    & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                    & "65578" _
                                    & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                    & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-nfe.xml")

                                Else

                                    ' In contingency the local copy keeps the -nfe.xml suffix
                                    ' while the Login.wLocalNFe copy is named -env-dpec.xml. Both
                                    ' use emission digit 9.
                                    streamWriter = New StreamWriter(Application.StartupPath & "\NFe" & digito("35" _
                                    & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                    & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                    & "65578" _
                                    & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                    & "9" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-nfe.xml")


                                    streamWriter2 = New StreamWriter(Login.wLocalNFe & "\NFe" & digito("35" _
                                    & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                    & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                    & "65578" _
                                    & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                    & "9" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-env-dpec.xml")
                                End If

                            Else

                                ' Without a connection, both copies use -env-dpec.xml while the
                                ' digit still follows wContinNFe. An offline sale outside
                                ' contingency therefore gets digit 1 and tpEmis 1.
                                streamWriter = New StreamWriter(Application.StartupPath & "\NFe" & digito("35" _
                                & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                & "65578" _
                                & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                & If(Login.wContinNFe = "N", "1", "9") & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-env-dpec.xml")


                                streamWriter2 = New StreamWriter(Login.wLocalNFe & "\NFe" & digito("35" _
                                & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                & "65578" _
                                & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                & If(Login.wContinNFe = "N", "1", "9") & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-env-dpec.xml")
                            End If
                            'DECLARAÇÃO DO XmlNota.
                            notaRecebuUni &= "<?xml version='1.0' encoding='UTF-8' ?>" & vbNewLine
                            'INFORMAÇÕES DA NF


                            notaRecebuUni &= "<NFe xmlns='http://www.portalfiscal.inf.br/nfe'>" & vbNewLine


                            'CHAVE DE ACESSO A NOTA
                            If Login.wContinNFe = "N" Then
                                ' The Id is "NFe" plus the same key used in the file names, and
                                ' its emission digit, 1 or 9, matches tpEmis below.
                                notaRecebuUni &= "   <infNFe Id = 'NFe" & digito("35" _
                              & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                              & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                              & "65578" _
                              & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                              & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "' versao='" & Login.wLayoutNFe & "'>" & vbNewLine
                            Else
                                notaRecebuUni &= "   <infNFe Id = 'NFe" & digito("35" _
                               & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                               & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                               & "65578" _
                               & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                               & "9" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "' versao='" & Login.wLayoutNFe & "'>" & vbNewLine
                            End If
                            'INFORMAÇÕES DE IDENTIFICAÇÃO DA NF
                            notaRecebuUni &= "      <ide>" & vbNewLine
                            'Cod UF Habilitado de acordo com a tabela de Chaves UF e municípios do IBGE

                            notaRecebuUni &= "         <cUF>35</cUF>" & vbNewLine
                            ' cNF repeats the order number padded to eight digits, the same value
                            ' as the key's last segment. An order number longer than eight
                            ' characters makes Substring throw.
                            notaRecebuUni &= "         <cNF>" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text & "</cNF>" & vbNewLine
                            notaRecebuUni &= "         <natOp>Venda de Mercadorias</natOp>" & vbNewLine
                            notaRecebuUni &= "         <mod>65</mod>" & vbNewLine
                            notaRecebuUni &= "         <serie>578</serie>" & vbNewLine
                            notaRecebuUni &= "         <nNF>" & wNumNFCe & "</nNF>" & vbNewLine
                            ' The emission time is the local clock time with a fixed -03:00 offset
                            ' appended, whatever the machine's time zone.
                            notaRecebuUni &= "         <dhEmi>" & Date.Now.ToString("yyyy-MM-ddTHH:mm:ss") & "-03:00" & "</dhEmi>" & vbNewLine
                            notaRecebuUni &= "         <tpNF>1</tpNF>" & vbNewLine
                            notaRecebuUni &= "         <idDest>1</idDest>" & vbNewLine
                            notaRecebuUni &= "         <cMunFG>" & Login.wEmpcMuniFG & "</cMunFG>" & vbNewLine
                            notaRecebuUni &= "         <tpImp>4</tpImp>" & vbNewLine
                            If Login.wContinNFe = "N" Then
                                notaRecebuUni &= "         <tpEmis>1</tpEmis>" & vbNewLine
                            Else
                                notaRecebuUni &= "         <tpEmis>9</tpEmis>" & vbNewLine
                            End If
                            ' cDV is the character at index 43 of digito's result, which comes
                            ' right after the 43 digits of the key. digito's result must therefore
                            ' have at least 44 characters.
                            If Login.wContinNFe = "N" Then
                                ''Dígito de chave de acesso da NF-e (ver Manual de Integração ? item 5.12.4)
                                notaRecebuUni &= "         <cDV>" & digito("35" _
                               & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                               & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                               & "65578" _
                               & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                               & "1" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text).Substring(43, 1) & "</cDV>" & vbNewLine
                            Else
                                ''Dígito de chave de acesso da NF-e (ver Manual de Integração ? item 5.12.4)
                                notaRecebuUni &= "         <cDV>" & digito("35" _
                               & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                               & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                               & "65578" _
                               & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                               & "9" & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text).Substring(43, 1) & "</cDV>" & vbNewLine
                            End If

                            ' Only the exact text "2 - Homologação" selects environment 2. Any
                            ' other value of Login.wModoNFe, including an empty one, sends 1.
                            If Login.wModoNFe = "2 - Homologação" Then
                                'Seleciona o ambiente de emissão da NF-e ==>1=Produção;2=Homologação
                                notaRecebuUni &= "         <tpAmb>2</tpAmb>" & vbNewLine
                            Else
                                notaRecebuUni &= "         <tpAmb>1</tpAmb>" & vbNewLine
                            End If

                            notaRecebuUni &= "         <finNFe>1</finNFe>" & vbNewLine
                            notaRecebuUni &= "         <indFinal>1</indFinal>" & vbNewLine
                            notaRecebuUni &= "         <indPres>1</indPres>" & vbNewLine
                            notaRecebuUni &= "         <procEmi>0</procEmi>" & vbNewLine
                            notaRecebuUni &= "         <verProc>4.05.19</verProc>" & vbNewLine
                            ' In contingency the ide block also gets the contingency time, with
                            ' the same fixed offset, and a fixed justification text.
                            If Login.wContinNFe <> "N" Then
                                notaRecebuUni &= "         <dhCont>" & Date.Now.ToString("yyyy-MM-ddTHH:mm:ss") & "-03:00" & "</dhCont>" & vbNewLine
                                notaRecebuUni &= "         <xJust>" & "FALHA DE COMUNICACAO" & "</xJust>" & vbNewLine
                            End If
                            notaRecebuUni &= "      </ide>" & vbNewLine
                            'emit
                            notaRecebuUni &= "      <emit>" & vbNewLine
                            notaRecebuUni &= "         <CNPJ>" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CNPJ>" & vbNewLine
                            ' Only the ampersand is removed from the legal name. The trade name
                            ' and address fields are written trimmed or as stored.
                            notaRecebuUni &= "         <xNome>" & Trim(Login.wEmpreRazao).Replace("&", "") & "</xNome>" & vbNewLine
                            notaRecebuUni &= "         <xFant>" & Trim(Login.wEmpreNome) & "</xFant>" & vbNewLine
                            notaRecebuUni &= "         <enderEmit>" & vbNewLine
                            notaRecebuUni &= "            <xLgr>" & Trim(Login.wEmpEnder) & "</xLgr>" & vbNewLine
                            notaRecebuUni &= "            <nro>0</nro>" & vbNewLine
                            notaRecebuUni &= "            <xBairro>" & Login.wEmpBairro & "</xBairro>" & vbNewLine
                            notaRecebuUni &= "            <cMun>" & Login.wEmpcMuniFG & "</cMun>" & vbNewLine
                            notaRecebuUni &= "            <xMun>" & Login.wEmpMunicipio & "</xMun>" & vbNewLine
                            notaRecebuUni &= "            <UF>SP</UF>" & vbNewLine
                            notaRecebuUni &= "            <CEP>" & Login.wEmpCEP & "</CEP>" & vbNewLine
                            notaRecebuUni &= "            <cPais>1058</cPais>" & vbNewLine
                            notaRecebuUni &= "            <xPais>Brasil</xPais>" & vbNewLine
                            ' The phone and the municipal registration are written only when their
                            ' stored text is longer than six characters. The phone loses
                            ' parentheses, dashes and spaces.
                            If Login.wEmpTel.Length > 6 Then
                                notaRecebuUni &= "            <fone>" & Login.wEmpTel.Replace(")", "").Replace("(", "").Replace("-", "").Replace(" ", "") & "</fone>" & vbNewLine
                            End If
                            notaRecebuUni &= "         </enderEmit>" & vbNewLine
                            notaRecebuUni &= "         <IE>" & Login.wEmpreIE.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</IE>" & vbNewLine
                            If Login.wEmpreIM.Length > 6 Then
                                notaRecebuUni &= "         <IM>" & Login.wEmpreIM.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</IM>" & vbNewLine
                            End If
                            ' CRT comes straight from Login.wCRT, and the value "1" also decides
                            ' the tax groups of every item written below.
                            notaRecebuUni &= "         <CRT>" & Login.wCRT & "</CRT>" & vbNewLine
                            notaRecebuUni &= "      </emit>" & vbNewLine

                            'DESTINATÁRIO
                            If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length < 9 Then
                            Else
                                'Sem CNPJ/CPF do consumidor
                                If mskCPF.Text = "000.000.000-00" Or mskCPF.Text = "000,000,000-00" Then
                                    ' Não preenche destinatário.
                                Else
                                    ' No dest element is written for fewer than 9 digits or for
                                    ' the all-zero CPF in either separator form. More than 12
                                    ' digits is sent as CNPJ and anything else as CPF, each with
                                    ' indIEDest 9. Unlike the SAT path, the digit count, not
                                    ' cmbCPF_CNPJ, picks the tag.
                                    notaRecebuUni &= "      <dest>" & vbNewLine
                                    If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length > 12 Then
                                        notaRecebuUni &= "         <CNPJ>" & mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CNPJ>" & vbNewLine
                                        notaRecebuUni &= "         <indIEDest>9</indIEDest>" & vbNewLine
                                    Else
                                        notaRecebuUni &= "         <CPF>" & mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CPF>" & vbNewLine
                                        notaRecebuUni &= "         <indIEDest>9</indIEDest>" & vbNewLine
                                    End If
                                    notaRecebuUni &= "      </dest>" & vbNewLine
                                End If


                            End If


                            'INFORMAÇÕES DO PRODUTOS A SEREM CONSULTADOS ATRAVÉS DOS CÓDIGO
                            Dim vIcmsISS2 As String

                            ' conts numbers the det elements from 1 and grows only after a row is
                            ' written. NFC-e item numbers therefore have no gaps even when rows
                            ' are skipped.
                            wdados = 0
                            vIcmsISS2 = 0
                            conts = 1
                            For wdados = 0 To dgvItens.RowCount - 1
                                ' A row with a quantity of zero or less is left out, and its unit
                                ' price from cell 4 is added to lblDesconto, which raises vProd
                                ' and vDesc in the totals. A discount of 5,00 plus an excluded row
                                ' priced 2,00 leaves the label at 7,00.
                                If dgvItens.Rows(wdados).Cells(3).Value > 0 Then
                                    Dim PrecoUnico2 As String
                                    Dim DPrecoUnico2 As ClnProduto
                                    DPrecoUnico2 = New ClnProduto
                                    Dim TRegPreco3 As SqlClient.SqlDataReader
                                    ' As in the SAT path, impost1 from the NCM lookup is applied
                                    ' to the row total. The sum in wTotTrib is written in the
                                    ' xTexto note near the end.
                                    TRegPreco3 = DPrecoUnico2.PesqNCM(dgvItens.Rows(wdados).Cells(12).Value)
                                    If TRegPreco3.Read = True Then
                                        Try
                                            vIcmsISS2 = Format(CDbl(dgvItens.Rows(wdados).Cells(6).Value) * CDbl(TRegPreco3("impost1") / 100), "####0.00")
                                            wTotTrib += dgvItens.Rows(wdados).Cells(6).Value * CDbl(TRegPreco3("impost1") / 100)
                                        Catch ex As Exception
                                            vIcmsISS2 = "0.00"
                                        End Try
                                    End If
                                    TRegPreco3.Close()
                                    If vIcmsISS2 = 0 Then
                                        vIcmsISS2 = "0.00"
                                    End If

                                    'INFORMAÇÕES DO PRODUTO
                                    If vIcmsISS2 = 0 Then
                                        vIcmsISS2 = "0.00"
                                    End If
                                    notaRecebuUni &= "      <det nItem='" & conts & "'>" & vbNewLine
                                    notaRecebuUni &= "         <prod>" & vbNewLine
                                    ' cProd has ampersands replaced and quotes removed. xProd
                                    ' below loses accents on a few letters and its double quotes,
                                    ' while any single quote in it becomes a double quote at the
                                    ' final replacement.
                                    notaRecebuUni &= "            <cProd>" & Trim(CStr(dgvItens.Rows(wdados).Cells(10).Value).Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "")) & "</cProd>" & vbNewLine
                                    notaRecebuUni &= "            <cEAN>SEM GTIN</cEAN>" & vbNewLine
                                    notaRecebuUni &= "            <xProd>" & CStr(dgvItens.Rows(wdados).Cells(1).Value).Replace("&", "e").Replace("ê", "e").Replace("ç", "c").Replace("á", "a").Replace("ã", "a").Replace(ControlChars.Quote, "") & "</xProd>" & vbNewLine
                                    ' NCM is written as stored, without the 8-digit fallback of
                                    ' the SAT path. CFOP is fixed at 5102 for every item.
                                    notaRecebuUni &= "            <NCM>" & dgvItens.Rows(wdados).Cells(12).Value & "</NCM>" & vbNewLine
                                    notaRecebuUni &= "            <CFOP>5102</CFOP>" & vbNewLine
                                    notaRecebuUni &= "            <uCom>" & dgvItens.Rows(wdados).Cells(2).Value & "</uCom>" & vbNewLine
                                    notaRecebuUni &= "            <qCom>" & CStr(dgvItens.Rows(wdados).Cells(3).Value).Replace(",", ".") & "00</qCom>" & vbNewLine
                                    notaRecebuUni &= "            <vUnCom>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "</vUnCom>" & vbNewLine
                                    ' vProd is unit price times quantity, so 12,50 × 2 = 25,00 is
                                    ' written as 25.00.
                                    notaRecebuUni &= "            <vProd>" & Format(dgvItens.Rows(wdados).Cells(4).Value * dgvItens.Rows(wdados).Cells(3).Value, "####0.00").Replace(",", ".") & "</vProd>" & vbNewLine
                                    notaRecebuUni &= "            <cEANTrib>SEM GTIN</cEANTrib>" & vbNewLine
                                    notaRecebuUni &= "            <uTrib>" & dgvItens.Rows(wdados).Cells(2).Value & "</uTrib>" & vbNewLine
                                    notaRecebuUni &= "            <qTrib>" & CStr(dgvItens.Rows(wdados).Cells(3).Value).Replace(",", ".") & "00</qTrib>" & vbNewLine
                                    ' The tax quantity and tax unit price both get two zeros
                                    ' appended to their text, as qCom does.
                                    notaRecebuUni &= "            <vUnTrib>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "00</vUnTrib>" & vbNewLine
                                    ' vDesc appears only when cell 16, filled by the discount
                                    ' spread, is positive and still shows more than 0.00 after
                                    ' formatting. A value of 0,004, for example, is left out.
                                    If dgvItens.Rows(wdados).Cells(16).Value > 0 Then
                                        If Format(dgvItens.Rows(wdados).Cells(16).Value, "####0.00").Replace(",", ".") <> "0.00" Then
                                            notaRecebuUni &= "            <vDesc>" & Format(dgvItens.Rows(wdados).Cells(16).Value, "####0.00").Replace(",", ".") & "</vDesc>" & vbNewLine
                                        End If
                                    End If
                                    notaRecebuUni &= "            <indTot>1</indTot>" & vbNewLine
                                    notaRecebuUni &= "         </prod>" & vbNewLine

                                    'INFORMAÇÕES DO IMPOSTO DO ITEM DA NF
                                    notaRecebuUni &= "         <imposto>" & vbNewLine

                                    ' Login.wCRT "1" writes ICMSSN102 with the CSOSN from
                                    ' Login.wEmpICMSNFe, plus PIS and COFINS groups. Any other CRT
                                    ' writes ICMS00 with zero base, rate and value, a COFINSNT
                                    ' group, and no PIS group.
                                    If Login.wCRT = "1" Then
                                        'totalizadores parciais de ICMS
                                        notaRecebuUni &= "            <ICMS>" & vbNewLine
                                        notaRecebuUni &= "               <ICMSSN102>" & vbNewLine
                                        'tipo da origem ==> 0=Nacional; 1=Estrangeira; 2=Estrangeira adq no mercado interno
                                        notaRecebuUni &= "                  <orig>0</orig>" & vbNewLine
                                        'codigo da situação tributária
                                        notaRecebuUni &= "                  <CSOSN>" & Trim(Login.wEmpICMSNFe) & "</CSOSN>" & vbNewLine
                                        notaRecebuUni &= "               </ICMSSN102>" & vbNewLine
                                        notaRecebuUni &= "            </ICMS>" & vbNewLine

                                        notaRecebuUni &= "            <PIS>" & vbNewLine
                                        ' PIS CST "01" and "49" both send base, rate and value,
                                        ' under PISAliq and PISOutr. Other codes send only the
                                        ' CST. COFINS below has the same three cases with its own
                                        ' Login fields.
                                        If Trim(Login.wEmpPISNFe) = "01" Then
                                            notaRecebuUni &= "               <PISAliq>" & vbNewLine
                                            notaRecebuUni &= "                  <CST>" & Trim(Login.wEmpPISNFe) & "</CST> " & vbNewLine
                                            notaRecebuUni &= "                  <vBC>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "</vBC> " & vbNewLine
                                            notaRecebuUni &= "                  <pPIS>" & Trim(Login.wEmpPISAliqNFe).Replace(",", ".") & "</pPIS> " & vbNewLine
                                            ' vPIS uses the unit price in cell 4 as its base,
                                            ' times the configured rate over 100. For example,
                                            ' 20,00 × 1,65 / 100 = 0,33 is sent as 0.33.
                                            notaRecebuUni &= "                  <vPIS>" & Format(dgvItens.Rows(wdados).Cells(4).Value * Login.wEmpPISAliqNFe / 100, "####0.00").Replace(",", ".") & "</vPIS> " & vbNewLine
                                            notaRecebuUni &= "               </PISAliq>" & vbNewLine
                                        ElseIf Trim(Login.wEmpPISNFe) = "49" Then
                                            notaRecebuUni &= "               <PISOutr>" & vbNewLine
                                            notaRecebuUni &= "                  <CST>" & Trim(Login.wEmpPISNFe) & "</CST> " & vbNewLine
                                            notaRecebuUni &= "                  <vBC>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "</vBC> " & vbNewLine
                                            notaRecebuUni &= "                  <pPIS>" & Trim(Login.wEmpPISAliqNFe).Replace(",", ".") & "</pPIS> " & vbNewLine
                                            notaRecebuUni &= "                  <vPIS>" & Format(dgvItens.Rows(wdados).Cells(4).Value * Login.wEmpPISAliqNFe / 100, "####0.00").Replace(",", ".") & "</vPIS> " & vbNewLine
                                            notaRecebuUni &= "               </PISOutr>" & vbNewLine
                                        Else
                                            notaRecebuUni &= "               <PISNT>" & vbNewLine
                                            notaRecebuUni &= "                  <CST>" & Trim(Login.wEmpPISNFe) & "</CST> " & vbNewLine
                                            notaRecebuUni &= "               </PISNT>" & vbNewLine
                                        End If
                                        notaRecebuUni &= "            </PIS>" & vbNewLine
                                        notaRecebuUni &= "            <COFINS>" & vbNewLine
                                        If Trim(Login.wEmpCOFINSNFe) = "01" Then
                                            notaRecebuUni &= "               <COFINSAliq>" & vbNewLine
                                            notaRecebuUni &= "                  <CST>" & Trim(Login.wEmpCOFINSNFe) & "</CST> " & vbNewLine
                                            notaRecebuUni &= "                  <vBC>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "</vBC> " & vbNewLine
                                            notaRecebuUni &= "                  <pCOFINS>" & Trim(Login.wEmpCOFINSAliqNFe).Replace(",", ".") & "</pCOFINS> " & vbNewLine
                                            notaRecebuUni &= "                  <vCOFINS>" & Format(dgvItens.Rows(wdados).Cells(4).Value * Login.wEmpCOFINSAliqNFe / 100, "####0.00").Replace(",", ".") & "</vCOFINS> " & vbNewLine
                                            notaRecebuUni &= "               </COFINSAliq>" & vbNewLine
                                        ElseIf Trim(Login.wEmpCOFINSNFe) = "49" Then
                                            notaRecebuUni &= "               <COFINSOutr>" & vbNewLine
                                            notaRecebuUni &= "                  <CST>" & Trim(Login.wEmpCOFINSNFe) & "</CST> " & vbNewLine
                                            notaRecebuUni &= "                  <vBC>" & CStr(dgvItens.Rows(wdados).Cells(4).Value).Replace(",", ".") & "</vBC> " & vbNewLine
                                            notaRecebuUni &= "                  <pCOFINS>" & Trim(Login.wEmpCOFINSAliqNFe).Replace(",", ".") & "</pCOFINS> " & vbNewLine
                                            notaRecebuUni &= "                  <vCOFINS>" & Format(dgvItens.Rows(wdados).Cells(4).Value * Login.wEmpCOFINSAliqNFe / 100, "####0.00").Replace(",", ".") & "</vCOFINS> " & vbNewLine
                                            notaRecebuUni &= "               </COFINSOutr>" & vbNewLine
                                        Else
                                            notaRecebuUni &= "               <COFINSNT>" & vbNewLine
                                            notaRecebuUni &= "                  <CST>" & Trim(Login.wEmpCOFINSNFe) & "</CST> " & vbNewLine
                                            notaRecebuUni &= "               </COFINSNT>" & vbNewLine
                                        End If
                                        notaRecebuUni &= "            </COFINS>" & vbNewLine
                                    Else
                                        'totalizadores parciais de ICMS
                                        notaRecebuUni &= "            <ICMS>" & vbNewLine
                                        ' This group sends modBC 3 and fixed zeros for base, rate
                                        ' and value. Its CST comes from Login.wEmpICMS, the same
                                        ' field the SAT path uses.
                                        notaRecebuUni &= "               <ICMS00>" & vbNewLine
                                        'tipo da origem ==> 0=Nacional; 1=Estrangeira; 2=Estrangeira adq no mercado interno
                                        notaRecebuUni &= "                  <orig>0</orig>" & vbNewLine
                                        'codigo da situação tributária
                                        notaRecebuUni &= "                  <CST>" & Trim(Login.wEmpICMS) & "</CST>" & vbNewLine
                                        'modalidade da determinação da BC do ICMS-> 0=Margem Valor Agregado(%);1=Pauta(valor); 2=Preço Tabelado Máx.(valor); 3=Valor da operação
                                        notaRecebuUni &= "                  <modBC>3</modBC>" & vbNewLine
                                        'valor da BC do ICMS
                                        notaRecebuUni &= "                  <vBC>0.00</vBC>" & vbNewLine
                                        'aliquota do ICMS
                                        notaRecebuUni &= "                  <pICMS>0.00</pICMS>" & vbNewLine
                                        'valor do ICMS
                                        notaRecebuUni &= "                  <vICMS>0.00</vICMS>" & vbNewLine
                                        notaRecebuUni &= "               </ICMS00>" & vbNewLine
                                        notaRecebuUni &= "            </ICMS>" & vbNewLine
                                        ' This COFINSNT uses Login.wEmpCOFINS, not the
                                        ' Login.wEmpCOFINSNFe field used in the CRT "1" case.
                                        notaRecebuUni &= "            <COFINS>" & vbNewLine
                                        notaRecebuUni &= "               <COFINSNT>" & vbNewLine
                                        notaRecebuUni &= "                  <CST>" & Trim(Login.wEmpCOFINS) & "</CST> " & vbNewLine
                                        notaRecebuUni &= "               </COFINSNT>" & vbNewLine
                                        notaRecebuUni &= "            </COFINS>" & vbNewLine
                                    End If
                                    notaRecebuUni &= "         </imposto>" & vbNewLine
                                    notaRecebuUni &= "      </det>" & vbNewLine
                                    conts = conts + 1
                                Else : lblDesconto.Text = CDbl(lblDesconto.Text) + CDbl(dgvItens.Rows(wdados).Cells(4).Value)
                                End If
                            Next

                            'informações totais
                            notaRecebuUni &= "      <total>" & vbNewLine
                            ' The ICMS, ST, IPI, PIS and COFINS totals are fixed zeros. Only
                            ' vProd, vDesc and vNF come from the form.
                            notaRecebuUni &= "         <ICMSTot>" & vbNewLine
                            'BC do ICMS
                            notaRecebuUni &= "            <vBC>0.00</vBC>" & vbNewLine
                            'valor do total do ICMS
                            notaRecebuUni &= "            <vICMS>0.00</vICMS>" & vbNewLine
                            notaRecebuUni &= "            <vICMSDeson>0.00</vICMSDeson>" & vbNewLine
                            notaRecebuUni &= "            <vFCP>0.00</vFCP>" & vbNewLine
                            notaRecebuUni &= "            <vBCST>0.00</vBCST>" & vbNewLine
                            notaRecebuUni &= "            <vST>0.00</vST>" & vbNewLine
                            notaRecebuUni &= "            <vFCPST>0.00</vFCPST>" & vbNewLine
                            notaRecebuUni &= "            <vFCPSTRet>0.00</vFCPSTRet>" & vbNewLine

                            ' Pis2 and vDescPer are still "0" here. vProd is therefore lblTotal
                            ' plus lblDesconto when the label holds a discount, and lblTotal alone
                            ' otherwise. lblTotal 90,00 with lblDesconto 10,00 gives 100.00. With
                            ' no discount, a total of 1.234,56 is sent as 1234.56 after the
                            ' thousands dot is removed.
                            If Pis2 > 0 Then
                                notaRecebuUni &= "            <vProd>" & Format(Convert.ToDouble(vLimp), "####0.00").Replace(".", "").Replace(",", ".") & "</vProd>" & vbNewLine
                            ElseIf lblDesconto.Text > 0 Or vDescPer > 0 Then
                                notaRecebuUni &= "            <vProd>" & Format(Convert.ToDouble(CDbl(lblTotal.Text) + CDbl(lblDesconto.Text)) + CDbl(vDescPer), "####0.00").Replace(",", ".") & "</vProd>" & vbNewLine
                            Else
                                notaRecebuUni &= "            <vProd>" & lblTotal.Text.Replace(".", "").Replace(",", ".") & "</vProd>" & vbNewLine
                            End If

                            notaRecebuUni &= "            <vFrete>0.00</vFrete>" & vbNewLine
                            notaRecebuUni &= "            <vSeg>0.00</vSeg>" & vbNewLine                     'Valor total do SEG
                            ' With the same two values at "0", vDesc is the label's discount with
                            ' its comma made a dot, or 0.00 when there is none.
                            If vDescPer > 0 Then
                                notaRecebuUni &= "            <vDesc>" & Format(Convert.ToDouble(vDescPer), "####0.00").Replace(".", "").Replace(",", ".") & "</vDesc>" & vbNewLine
                            ElseIf Pis2 > 0 Then
                                notaRecebuUni &= "            <vDesc>" & Format(Convert.ToDouble(Pis2), "####0.00").Replace(".", "").Replace(",", ".") & "</vDesc>" & vbNewLine
                            ElseIf lblDesconto.Text > 0 Then
                                notaRecebuUni &= "            <vDesc>" & lblDesconto.Text.Replace(",", ".") & "</vDesc>" & vbNewLine
                            Else
                                notaRecebuUni &= "            <vDesc>" & "0.00" & "</vDesc>" & vbNewLine
                            End If

                            notaRecebuUni &= "            <vII>0.00</vII>" & vbNewLine
                            notaRecebuUni &= "            <vIPI>0.00</vIPI>" & vbNewLine
                            notaRecebuUni &= "            <vIPIDevol>0.00</vIPIDevol>" & vbNewLine
                            notaRecebuUni &= "            <vPIS>0.00</vPIS>" & vbNewLine
                            notaRecebuUni &= "            <vCOFINS>0.00</vCOFINS>" & vbNewLine
                            notaRecebuUni &= "            <vOutro>0.00</vOutro>" & vbNewLine
                            ' vNF is lblTotal read the same way as vProd in the no-discount case.
                            notaRecebuUni &= "            <vNF>" & lblTotal.Text.Replace(".", "").Replace(",", ".") & "</vNF>" & vbNewLine

                            notaRecebuUni &= "         </ICMSTot>" & vbNewLine
                            notaRecebuUni &= "      </total>" & vbNewLine

                            'transporte
                            notaRecebuUni &= "      <transp>" & vbNewLine
                            'modalidade do frete ==> 0=Por conta do emitente; 1=Cont o destinatário/remetente; 2=Cont de terceiros;9=Sem frete(v2.0)
                            notaRecebuUni &= "         <modFrete>9</modFrete>" & vbNewLine

                            notaRecebuUni &= "      </transp>" & vbNewLine

                            'Informações de pagamento na NF-e
                            notaRecebuUni &= "      <pag>" & vbNewLine
                            ' Each payment row becomes a detPag whose amount comes from cell 2.
                            For wdados = 0 To dgvPgto.RowCount - 1
                                ' Rows whose description in cell 1 starts with DIN are sent as
                                ' tPag 01 without card data. Other rows use the code in cell 4 and
                                ' a card group with tpIntegra 2. A description shorter than three
                                ' characters after Trim makes Substring throw.
                                If Trim(dgvPgto.Rows(wdados).Cells(1).Value).Substring(0, 3) = "DIN" Then
                                    notaRecebuUni &= "         <detPag>" & vbNewLine
                                    notaRecebuUni &= "            <tPag>01</tPag>" & vbNewLine
                                    notaRecebuUni &= "            <vPag>" & CStr(dgvPgto.Rows(wdados).Cells(2).Value).Replace(",", ".") & "</vPag>" & vbNewLine
                                    notaRecebuUni &= "         </detPag>" & vbNewLine
                                Else
                                    notaRecebuUni &= "         <detPag>" & vbNewLine
                                    notaRecebuUni &= "            <tPag>" & dgvPgto.Rows(wdados).Cells(4).Value & "</tPag>" & vbNewLine
                                    notaRecebuUni &= "            <vPag>" & CStr(dgvPgto.Rows(wdados).Cells(2).Value).Replace(",", ".") & "</vPag>" & vbNewLine
                                    notaRecebuUni &= "            <card>" & vbNewLine
                                    notaRecebuUni &= "               <tpIntegra>2</tpIntegra>" & vbNewLine
                                    notaRecebuUni &= "            </card>" & vbNewLine
                                    notaRecebuUni &= "         </detPag>" & vbNewLine
                                End If
                            Next
                            notaRecebuUni &= "      </pag>" & vbNewLine

                            'informações adicionais
                            notaRecebuUni &= "      <infAdic>" & vbNewLine

                            'Informações adicionais de interesse do Fisco
                            notaRecebuUni &= "         <obsCont xCampo='Venda'>" & vbNewLine

                            'Informa variável obsFisco
                            notaRecebuUni &= "            <xTexto>Oper.:" & Login.UsernameTextBox.Text & " Tributos Aprox. R$ " & wTotTrib & "</xTexto>" & vbNewLine
                            ' The xTexto above writes wTotTrib through the default number-to-text
                            ' conversion rather than Format. Its decimals are therefore not fixed
                            ' at two, and its separator follows the current culture.
                            notaRecebuUni &= "         </obsCont>" & vbNewLine

                            notaRecebuUni &= "      </infAdic>" & vbNewLine

                            'informações do responsável pelo desenvolvimento do sistema
                            notaRecebuUni &= "      <infRespTec>" & vbNewLine

                            ' infRespTec carries fixed contact data. hashCSRT is added only when
                            ' Login.wCSRT is longer than ten characters.
                            notaRecebuUni &= "         <CNPJ>11222333000181</CNPJ>" & vbNewLine
                            notaRecebuUni &= "         <xContato>Suporte</xContato>" & vbNewLine
                            notaRecebuUni &= "         <email>suporte@softhouse.example</email>" & vbNewLine
                            notaRecebuUni &= "         <fone>11900000000</fone>" & vbNewLine

                            If Login.wCSRT.Length > 10 Then
                                notaRecebuUni &= "         <hashCSRT>" & Login.wCSRT & "</hashCSRT>" & vbNewLine
                            End If

                            notaRecebuUni &= "      </infRespTec>" & vbNewLine
                            notaRecebuUni &= "   </infNFe>" & vbNewLine
                            If Login.wwwSTFin <> "N" Then
                                notaRecebuUni &= "</NFe>" & vbNewLine
                            End If

                            ' As in the SAT path, every single quote becomes a double quote,
                            ' including those in the XML declaration and the xmlns attribute.
                            notaRecebuUni = Replace(notaRecebuUni, "'", ControlChars.Quote)
                            ' The same text is written to both files opened earlier, whose names
                            ' were chosen by the connection check.
                            streamWriter.Write(notaRecebuUni)
                            streamWriter.Close()
                            streamWriter2.Write(notaRecebuUni)
                            streamWriter2.Close()
                            ' The UI thread sleeps four seconds after the files are written, then
                            ' the progress form is closed.
                            Thread.Sleep(4000)

                            Emitindo.Close()

                            Dim pedido3VDAO As ClnVendas
                            pedido3VDAO = New ClnVendas
                            Try
                                ' The files are already written; a failure to advance the stored
                                ' number is shown, as the next issue would take the same number.
                                pedido3VDAO.AtuNumeracaoNFCe("").Close()

                            Catch ex As Exception
                                MessageBox.Show("Numeração da NFC-e não atualizada: " & ex.Message)
                            End Try

                            ' arqNFe and txtCupom use the same emission digit as the key
                            ' written in the file names and the Id above, following
                            ' wContinNFe.
                            arqNFe = "NFe" & digito("35" _
                                    & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                    & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                    & "65578" _
                                    & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                    & If(Login.wContinNFe = "N", "1", "9") & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text) & "-nfe.xml"

                            ' txtCupom holds "NFe" plus the key without a suffix. The print
                            ' command below reads its characters at indexes 5 and 6 and at 7 and
                            ' 8, which are the year and month digits that follow "NFe35".
                            txtCupom.Text = "NFe" & digito("35" _
                                    & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                    & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                    & "65578" _
                                    & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                    & If(Login.wContinNFe = "N", "1", "9") & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text)


                            'GRAVAR OCORRENCIA PRESSUPOSTO
                            Dim verOcorVDAO As ClnLogin
                            verOcorVDAO = New ClnLogin
                            With verOcorVDAO
                                .Usuario = Login.UsernameTextBox.Text
                                ' The occurrence text holds the number padded to nine digits and
                                ' the user name.
                                .Ocorrencia = "NFe " & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe & " Gerada por " & Login.UsernameTextBox.Text
                            End With
                            verOcorVDAO.GravOcorrencia()

                            Dim retPd2VDAO As ClnVendas
                            retPd2VDAO = New ClnVendas
                            Dim rsetEMPA3 As SqlDataReader
                            rsetEMPA3 = retPd2VDAO.VerifiEmp("")
                            rsetEMPA3.Close()

                            ' Each pass of this loop sends the same NCFe, TipoPedido and Sequencia
                            ' for the order in txtPedido, once per row of dgvItens.
                            For wdados = 0 To dgvItens.RowCount - 1
                                ''LE NUMERO DO PEDIDO PARA O CUPOM
                                With retPd2VDAO
                                    .NCFe = "NFe" & digito("35" _
                                    & Format(Date.Now, "yy") & Format(Date.Now, "MM") _
                                    & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") _
                                    & "65578" _
                                    & "000000000".Substring(0, 9 - wNumNFCe.Length) & wNumNFCe _
                                    & If(Login.wContinNFe = "N", "1", "9") & "00000000".Substring(0, 8 - txtPedido.Text.Length) & txtPedido.Text)
                                    .TipoPedido = "V"      'NFC-e
                                    .Sequencia = wNumNFCe
                                End With


                                Try
                                    ' A failure shows a message on that pass and the loop
                                    ' continues with the next row.
                                    retPd2VDAO.AtunCFePedido(txtPedido.Text).Close()
                                Catch ex As Exception
                                    MessageBox.Show("Acesso negado..")
                                End Try
                            Next

                            ' The message waits for OK, then there is a three-second pause before
                            ' the print command is written.
                            MessageBox.Show("NFCe enviada para Autorização. Tecle Ok p/Imprimir", "Envio e Pedido de Autorização")
                            Thread.Sleep(3000)
                            ' ENT.Txt in the Login.wLocalACBr folder is overwritten with one
                            ' command. The command names the authorized XML under a fixed base
                            ' path, the CNPJ digits, Enviado\Autorizados and a folder made of "20"
                            ' plus txtCupom's year and month digits, and ends in -procNFe.xml.
                            ' This happens whatever length Login.wLocalACBr has.
                            Dim strmWriter As StreamWriter = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                            strmWriter.WriteLine("NFE.ImprimirDanfe(C:\Unimake\UniNFe\" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "\Enviado\Autorizados\20" & txtCupom.Text.Substring(5, 2) & txtCupom.Text.Substring(7, 2) & "\" & txtCupom.Text & "-procNFe.xml)")
                            strmWriter.Close()

                        End If

                    End If

                    ' The reset runs after either path, including a SAT send that returned no
                    ' document number, but not after the Exit Sub on a communication error.
                    ' txtPedido goes back to 0 and is re-enabled, and the total labels are zeroed.
                    txtPedido.Text = 0
                    txtPedido.Enabled = True

                    mskCPF.Clear()
                    txtNome.Clear()
                    lblTotal.Text = 0.0
                    lblDesconto.Text = 0.0
                    Emitindo.Close()
                    CarregaGrid2()
                    txtPedido.Focus()
                Else
                    ' An invalid document keeps the order on screen, and the message names the
                    ' type chosen in cmbCPF_CNPJ.
                    MsgBox(cmbCPF_CNPJ.Text & " Inválido")
                    ' For CNPJ the field gets a new comma-separated mask. For CPF its text is set
                    ' to the empty comma form that the check above accepts.
                    If cmbCPF_CNPJ.Text = "CNPJ" Then mskCPF.Mask = "  ,   ,   /    -" Else mskCPF.Text = "   ,   ,   -"
                    mskCPF.Focus()
                End If
            End If
        End If
        ' CarregaGrid3 runs on every path that reaches the end, including the value warning, an
        ' already printed order and an invalid document.
        CarregaGrid3()
    End Sub

End Class
