' Reprints the SAT sale extract for the coupon on this form and picks one of three routes from the
' login settings. The first route writes a text command file for an external program. The second
' calls a printer library routine with a file path. The third reads the stored CFe XML and prints
' the extract line by line. In that third route the XML is read twice: the file from PegarPathArq
' yields the 44-character key, and the stored copy found by that key is then reloaded into the
' same XmlDocument. cnpjCPF carries the customer document from the printed header into the QR code
' text. Printing needs the port opened first, and the cutter and port close come last.
Imports BemaFiscal.Printer.Bematech
Imports BemaFiscal.Printer.EPSON
Imports BemaFiscal.Printer

Imports Ionic.Zip
Imports System.IO
Imports BemaFiscal
Imports SYREVEL.Declaracao_Func_SAT
Imports System.Xml

Partial Public Class FechaCupom
    Inherits Form

#Region "Sat American"
    ''' <summary>
    ''' The whole handler runs only when Login.wCupomFisc is "I"; for any other value a click does
    ''' nothing. The Else below pairs with the inner length test, so a short folder setting or a
    ''' short coupon name falls through to the printer-model dispatch.
    ''' </summary>
    Private Sub btnBuscaSAT_Click(sender As Object, e As EventArgs) Handles btnBuscaSAT.Click

        If Login.wCupomFisc = "I" Then

            ' Both lengths must pass: a folder setting longer than five characters, and coupon
            ' text longer than thirty characters, which is then used as the XML file name without
            ' its extension.
            If Login.wLocalACBr.Length > 5 And Me.txtCupom.Text.Length > 30 Then
                ' False opens ENT.Txt for overwrite, so each click replaces any earlier command
                ' file with exactly one line. Close flushes it to disk.
                Dim objEnvia As New IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)

                ' This path is absolute, built from Application.StartupPath. The model-3 route
                ' below opens CFes relative to the current working directory instead.
                objEnvia.WriteLine("SAT.ImprimirExtratoVenda(" & Application.StartupPath & "\CFes\" & Me.txtCupom.Text & ".xml" & ")")

                objEnvia.Close()


            Else
                ' Val reads the leading number of the setting, so text with no leading digits
                ' gives 0 and ends in the final Else branch.
                If Val(Login.wModeloImpressora) = 2 Then

                    ' The result is kept in the form field ret. Only 1 counts as success; any
                    ' other value shows the error box.
                    Me.ret = EPSON_SAT_Imprimir(PegarPathArq, ("C"))
                    If ret = 1 Then
                        MessageBox.Show("Reimpressão de Extrato do Sat OK.", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show("Erro ao imprimir o Extrato do Sat.", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                ElseIf Val(Login.wModeloImpressora) = 3 Then

                    ' The reader is closed right after Load, so the file from PegarPathArq is held
                    ' only while it is parsed.
                    Dim dadosNota As New StreamReader(PegarPathArq)

                    Dim cnpjCPF As String
                    Dim arquivo As String = ""
                    Dim doc As New XmlDocument

                    doc.Load(dadosNota)
                    dadosNota.Close()

                    cnpjCPF = ""

                    ' The presence of any CFeCanc element chooses the cancellation layout.
                    ' Otherwise the file is treated as a sale, and its key is cut with the sale
                    ' prefix length.
                    If doc.GetElementsByTagName("CFeCanc").Count > 0 Then

                        'Imprime o cupom cancelado
                        arquivo = doc.DocumentElement.OuterXml.Substring(0, 68).ToString().Substring(24, 44)

                        ' The key is cut from fixed positions of the root's outer XML: characters
                        ' 24 to 67 are the 44 characters after `<CFeCanc><infCFe Id="CFe`, a
                        ' prefix 24 characters long. Any namespace, whitespace or attribute before
                        ' Id moves the cut. Loading the file from CFesCancelados replaces doc, so
                        ' from here every read is on that file. The path is relative to the
                        ' current working directory.
                        doc.Load("CFesCancelados\CFe" & arquivo & ".xml")

                        Dim dadosEmpresa As XmlNode
                        dadosEmpresa = doc("CFeCanc")("infCFe")("emit")

                        Try
                            ' A failure to configure the model is swallowed, and printing still
                            ' goes on to open the USB port.
                            ConfiguraModeloImpressora(7)

                        Catch ex As Exception

                        End Try

                        IniciaPorta("USB")
                        ' ESC a 1 is the ESC/POS select-justification command set to centred; the
                        ' 3 is its byte count. Lines sent after it are centred.
                        ComandoTX(Chr(27) & Chr(97) & Chr(1), 3)

                        'Cabecalho

                        FormataTX(dadosEmpresa("xNome").InnerText & vbCrLf, 1, 0, 0, 0, 0)

                        ' The indexer returns Nothing for a missing child, so the trade name line
                        ' appears only when xFant exists.
                        If (Not (dadosEmpresa("xFant") Is Nothing)) Then
                            FormataTX(dadosEmpresa("xFant").InnerText & vbCrLf, 1, 0, 0, 0, 0)
                        End If

                        Dim enderecoEmp As String
                        enderecoEmp = dadosEmpresa("enderEmit")("xLgr").InnerText & ", "
                        enderecoEmp = enderecoEmp & dadosEmpresa("enderEmit")("nro").InnerText & " "

                        ' A missing xCpl still adds a single space, so the bairro never runs into
                        ' the street number.
                        enderecoEmp = enderecoEmp & If(dadosEmpresa("enderEmit")("xCpl") IsNot Nothing, dadosEmpresa("enderEmit")("xCpl").InnerText & " ", " ")

                        enderecoEmp = enderecoEmp & dadosEmpresa("enderEmit")("xBairro").InnerText & " "
                        enderecoEmp = enderecoEmp & dadosEmpresa("enderEmit")("xMun").InnerText & " "
                        enderecoEmp = enderecoEmp & dadosEmpresa("enderEmit")("CEP").InnerText & vbCrLf

                        FormataTX(enderecoEmp, 1, 0, 0, 0, 0)

                        FormataTX("Cnpj " & dadosEmpresa("CNPJ").InnerText & " IE " & dadosEmpresa("IE").InnerText & vbCrLf, 1, 0, 0, 0, 0)
                        ' Section rules are always 48 dashes; only the field lines are padded to
                        ' 63 characters.
                        BematechTX("".PadLeft(48, "-") & vbCrLf)
                        FormataTX("Extrato No. " & doc("CFeCanc")("infCFe")("ide")("nCFe").InnerText & vbCrLf, 1, 0, 0, 1, 1)
                        FormataTX("Cupom Fiscal Eletrônico - SAT" & vbCrLf, 1, 0, 0, 0, 1)
                        FormataTX("CANCELAMENTO" & vbCrLf, 1, 0, 0, 0, 1)
                        BematechTX("".PadLeft(48, "-") & vbCrLf)


                        FormataTX("DADOS DO CUPOM FISCAL ELETRÔNICO CANCELADO " & vbCrLf, 1, 0, 0, 0, 0)

                        ' The two Try blocks pick up a CPF or a CNPJ, whichever is present. If
                        ' dest holds a CPF, the CNPJ lookup returns Nothing, and the InnerText
                        ' access throws and is caught, so cnpjCPF keeps the CPF. If dest is
                        ' missing, the IsEmpty access throws, and nothing is printed.
                        Try
                            If Not doc("CFeCanc")("infCFe")("dest").IsEmpty Then
                                cnpjCPF = doc("CFeCanc")("infCFe")("dest")("CPF").InnerText

                                FormataTX("CPF/CNPJ Consumidor: " & cnpjCPF & vbCrLf, 1, 0, 0, 0, 0)
                            End If

                        Catch ex As Exception

                        End Try

                        Try
                            If Not doc("CFeCanc")("infCFe")("dest").IsEmpty Then
                                cnpjCPF = doc("CFeCanc")("infCFe")("dest")("CNPJ").InnerText

                                FormataTX("CPF/CNPJ Consumidor: " & cnpjCPF & vbCrLf, 1, 0, 0, 0, 0)
                            End If

                        Catch ex As Exception

                        End Try


                        ' "Total R$ " is 9 characters and the value is padded to 54, so a value
                        ' that fits ends at column 63. Longer values are not cut and push the line
                        ' wider.
                        FormataTX("Total R$ " & doc("CFeCanc")("infCFe")("total")("vCFe").InnerText.PadLeft(54, " ") & vbCrLf, 1, 0, 0, 0, 1)


                        Try
                            FormataTX("SAT No. " & doc("CFeCanc")("infCFe")("ide")("nserieSAT").InnerText, 1, 0, 0, 0, 1)
                        Catch ex As Exception

                        End Try

                        BematechTX(vbCrLf)


                        Try
                            FormataTX(DataHora(doc("CFeCanc")("infCFe")("ide")("dEmi").InnerText,
                                               doc("CFeCanc")("infCFe")("ide")("hEmi").InnerText), 1, 0, 0, 0, 0)
                        Catch ex As Exception

                        End Try

                        BematechTX(vbCrLf)


                        FormataTX(DivideChave(arquivo) & vbCrLf, 1, 0, 0, 0, 1)

                        'Imprime opcionalmente o codigo de barras
                        ConfiguraCodigoBarras(50, 0, 0, 0, 0)
                        ' Replace leaves a plain 44-character key unchanged, and Substring(0, 44)
                        ' throws if arquivo is shorter than 44 characters.
                        ImprimeCodigoBarrasCODE128(arquivo.Replace("CFeCanc", "").Substring(0, 44))

                        ' The QR text is five fields joined by "|": key, dEmi and hEmi run
                        ' together, vCFe, the customer document, and assinaturaQRCODE.
                        Dim codigoQrCodeExtrato As String = arquivo.Replace("CFeCanc", "")

                        codigoQrCodeExtrato &= "|" & doc("CFeCanc")("infCFe")("ide")("dEmi").InnerText & doc("CFeCanc")("infCFe")("ide")("hEmi").InnerText
                        codigoQrCodeExtrato &= "|" & doc("CFeCanc")("infCFe")("total")("vCFe").InnerText

                        ' With no customer document the empty field still gets its separator, so
                        ' the signature stays the fifth field.
                        If Not String.IsNullOrEmpty(cnpjCPF) Then
                            codigoQrCodeExtrato &= "|" & cnpjCPF
                        Else
                            codigoQrCodeExtrato &= "|"
                        End If


                        codigoQrCodeExtrato &= "|" & doc("CFeCanc")("infCFe")("ide")("assinaturaQRCODE").InnerText

                        BematechTX(vbCrLf)
                        ImprimeCodigoQRCODE(1, 5, 0, 2, 1, codigoQrCodeExtrato)


                        BematechTX("".PadLeft(48, "-") & vbCrLf)

                        ' This second block reads the cancellation's own CFeCanc data, as the
                        ' first block does.
                        FormataTX("DADOS DO CUPOM FISCAL ELETRÔNICO CANCELADO " & vbCrLf, 1, 0, 0, 0, 0)

                        Try
                            If Not doc("CFeCanc")("infCFe")("dest").IsEmpty Then
                                cnpjCPF = doc("CFeCanc")("infCFe")("dest")("CPF").InnerText

                                FormataTX("CPF/CNPJ Consumidor: " & cnpjCPF & vbCrLf, 1, 0, 0, 0, 0)
                            End If

                        Catch ex As Exception

                        End Try

                        FormataTX("Total R$ " & doc("CFeCanc")("infCFe")("total")("vCFe").InnerText.PadLeft(54, " ") & vbCrLf, 1, 0, 0, 0, 1)

                        Try
                            FormataTX("SAT No. " & doc("CFeCanc")("infCFe")("ide")("nserieSAT").InnerText, 1, 0, 0, 0, 1)
                        Catch ex As Exception

                        End Try

                        BematechTX(vbCrLf)


                        Try
                            FormataTX(DataHora(doc("CFeCanc")("infCFe")("ide")("dEmi").InnerText,
                                               doc("CFeCanc")("infCFe")("ide")("hEmi").InnerText), 1, 0, 0, 0, 0)
                        Catch ex As Exception

                        End Try

                        BematechTX(vbCrLf)

                        FormataTX(DivideChave(arquivo) & vbCrLf, 1, 0, 0, 0, 1)

                        'Imprime opcionalmente o codigo de barras
                        ConfiguraCodigoBarras(50, 0, 0, 0, 0)
                        ImprimeCodigoBarrasCODE128(arquivo.Replace("CFeCanc", "").Substring(0, 44))

                        BematechTX(vbCrLf)


                        ImprimeCodigoQRCODE(1, 5, 0, 2, 1, codigoQrCodeExtrato)


                    Else

                        'Imprime o cupom de venda
                        arquivo = doc.DocumentElement.OuterXml.Substring(0, 64).ToString().Substring(20, 44)
                        ' The sale root starts with `<CFe><infCFe Id="CFe`, which is 20
                        ' characters, so characters 20 to 63 give the 44-character key. From here
                        ' doc holds the copy in the CFes folder relative to the working directory,
                        ' not the file from PegarPathArq.
                        doc.Load("CFes\CFe" & arquivo & ".xml")


                        Dim dadosEmpresa As XmlNode
                        dadosEmpresa = doc("CFe")("infCFe")("emit")

                        Try
                            ConfiguraModeloImpressora(7)

                        Catch ex As Exception

                        End Try

                        IniciaPorta("USB")
                        ComandoTX(Chr(27) & Chr(97) & Chr(1), 3)


                        FormataTX(dadosEmpresa("xNome").InnerText & vbCrLf, 1, 0, 0, 0, 0)

                        If (Not (dadosEmpresa("xFant") Is Nothing)) Then
                            FormataTX(dadosEmpresa("xFant").InnerText & vbCrLf, 1, 0, 0, 0, 0)
                        End If


                        Dim enderecoEmp As String
                        enderecoEmp = dadosEmpresa("enderEmit")("xLgr").InnerText & ", "
                        enderecoEmp = enderecoEmp & dadosEmpresa("enderEmit")("nro").InnerText & " "

                        enderecoEmp = enderecoEmp & If(dadosEmpresa("enderEmit")("xCpl") IsNot Nothing, dadosEmpresa("enderEmit")("xCpl").InnerText & " ", " ")

                        enderecoEmp = enderecoEmp & dadosEmpresa("enderEmit")("xBairro").InnerText & " "
                        enderecoEmp = enderecoEmp & dadosEmpresa("enderEmit")("xMun").InnerText & " "
                        enderecoEmp = enderecoEmp & dadosEmpresa("enderEmit")("CEP").InnerText & vbCrLf

                        FormataTX(enderecoEmp, 1, 0, 0, 0, 0)

                        FormataTX("Cnpj " & dadosEmpresa("CNPJ").InnerText & " IE " & dadosEmpresa("IE").InnerText & vbCrLf, 1, 0, 0, 0, 0)


                        BematechTX("".PadLeft(48, "-") & vbCrLf)
                        FormataTX("Extrato No. " & doc("CFe")("infCFe")("ide")("nCFe").InnerText & vbCrLf, 1, 0, 0, 1, 1)
                        FormataTX("Cupom Fiscal Eletrônico - SAT" & vbCrLf, 1, 0, 0, 0, 1)

                        Try
                            If Not doc("CFe")("infCFe")("dest").IsEmpty Then
                                cnpjCPF = doc("CFe")("infCFe")("dest")("CPF").InnerText

                                FormataTX("CPF/CNPJ Consumidor: " & cnpjCPF & vbCrLf, 1, 0, 0, 0, 0)
                            End If

                        Catch ex As Exception

                        End Try


                        Try
                            If Not doc("CFe")("infCFe")("dest").IsEmpty Then
                                cnpjCPF = doc("CFe")("infCFe")("dest")("CNPJ").InnerText

                                FormataTX("CPF/CNPJ Consumidor: " & cnpjCPF & vbCrLf, 1, 0, 0, 0, 0)
                            End If

                        Catch ex As Exception

                        End Try


                        BematechTX("".PadLeft(48, "-") & vbCrLf)
                        ' This header names the columns that the item loop below fills: number,
                        ' code, description, quantity, unit, unit price, optional tax value in
                        ' parentheses, item value.
                        FormataTX("# | COD | DESC | QTD | UN | VL UN R$ | (VL TR R$)* | VL ITEM R$" & vbCrLf, 1, 0, 0, 0, 0)

                        Dim itensCupom As XmlNodeList

                        ' GetElementsByTagName searches the whole reloaded document, so every det
                        ' element is printed in document order.
                        itensCupom = doc.GetElementsByTagName("det")

                        Dim itemCupom As XmlNode

                        For Each itemCupom In itensCupom

                            Dim itemCoNome As String

                            ' The first attribute of det is printed as the item number, whatever
                            ' its name.
                            itemCoNome = itemCupom.Attributes(0).Value & " "

                            itemCoNome = itemCoNome & itemCupom("prod")("cProd").InnerText & " "
                            itemCoNome = itemCoNome & itemCupom("prod")("xProd").InnerText

                            ' The number, code and name line is cut to exactly 64 characters, or
                            ' padded to 64 if shorter.
                            itemCoNome = If(itemCoNome.Length > 64, itemCoNome.Substring(0, 64), itemCoNome.PadRight(64, " "))

                            FormataTX(itemCoNome & vbCrLf, 1, 0, 0, 0, 0)

                            Dim linhahItem As String
                            ' Example: qCom "2.0000", uCom "UN" and vUnCom "1.50" give "
                            ' 2.0000 X UN 1.50", 21 characters. That is padded right to 40, then
                            ' vProd "3.00" padded left to 24 is added, making a 64-character line.
                            linhahItem = "     " & itemCupom("prod")("qCom").InnerText & " X "
                            linhahItem = linhahItem & itemCupom("prod")("uCom").InnerText & " "
                            linhahItem = linhahItem & itemCupom("prod")("vUnCom").InnerText

                            ' vItem12741 is optional, and a missing node throws on InnerText; the
                            ' catch leaves the line without the parenthesised value.
                            Try
                                linhahItem = linhahItem & "(" & itemCupom("imposto")("vItem12741").InnerText & ")"
                            Catch ex As Exception
                            End Try

                            ' PadRight never shortens the text, so if the left part is over 40
                            ' characters, the item value shifts right by the excess.
                            linhahItem = linhahItem.PadRight(40, " ")
                            linhahItem = linhahItem & itemCupom("prod")("vProd").InnerText.PadLeft(24, " ")

                            FormataTX(linhahItem & vbCrLf, 1, 0, 0, 0, 0)


                        Next

                        BematechTX("".PadLeft(48, "-") & vbCrLf)

                        FormataTX("Total bruto dos itens: " & doc("CFe")("infCFe")("total")("ICMSTot")("vProd").InnerText.PadLeft(40, " ") & vbCrLf, 1, 0, 0, 0, 0)

                        Dim descontoAcrescimo As Double

                        ' The net value is vOutro minus vDesc, parsed with InvariantCulture so
                        ' "1.50" reads as one and a half. Example: vDesc "1.50" and vOutro "0.50"
                        ' give -1, printed through ToString in the current culture.
                        descontoAcrescimo = Convert.ToDouble(doc("CFe")("infCFe")("total")("ICMSTot")("vDesc").InnerText, Globalization.CultureInfo.InvariantCulture) * -1 + Convert.ToDouble(doc("CFe")("infCFe")("total")("ICMSTot")("vOutro").InnerText, Globalization.CultureInfo.InvariantCulture)

                        ' The line is printed only when the discount and surcharge do not cancel
                        ' out to zero.
                        If (descontoAcrescimo <> 0) Then
                            FormataTX("Total de desconto/acréscimo sobre item " & descontoAcrescimo.ToString.PadLeft(24, " ") & vbCrLf, 1, 0, 0, 0, 0)
                        End If

                        ' DescAcrEntr and each of its two children are checked for Nothing first,
                        ' so either, both or neither subtotal line can print.
                        If (Not (doc("CFe")("infCFe")("total")("DescAcrEntr") Is Nothing)) Then

                            If (Not (doc("CFe")("infCFe")("total")("DescAcrEntr")("vDescSubtot") Is Nothing)) Then

                                ' Each label and its pad width add up to 63 characters: 24 + 39
                                ' here and 25 + 38 for the surcharge. That right-aligns the values
                                ' with the totals.
                                Dim desconto As String = "-" & doc("CFe")("infCFe")("total")("DescAcrEntr")("vDescSubtot").InnerText

                                FormataTX("Desconto sobre subtotal " & desconto.PadLeft(39, " ") & vbCrLf, 1, 0, 0, 0, 0)

                            End If

                            If (Not (doc("CFe")("infCFe")("total")("DescAcrEntr")("vAcresSubtot") Is Nothing)) Then
                                FormataTX("Acréscimo sobre subtotal " & doc("CFe")("infCFe")("total")("DescAcrEntr")("vAcresSubtot").InnerText.PadLeft(38, " ") & vbCrLf, 1, 0, 0, 0, 0)

                            End If
                        End If


                        FormataTX("Total R$ " & doc("CFe")("infCFe")("total")("vCFe").InnerText.PadLeft(54, " ") & vbCrLf, 1, 0, 0, 0, 1)


                        Dim formaPagamento As String

                        ' itensCupom is reused for the pgto elements; the item list is no longer
                        ' needed at this point.
                        itensCupom = doc.GetElementsByTagName("pgto")

                        Dim itemCupomPgto As XmlNode


                        For Each itemCupomPgto In itensCupom

                            ' cMP picks the label. Every label length plus its PadLeft width is
                            ' 63. A code not in this chain prints nothing for that payment.
                            formaPagamento = itemCupomPgto("MP")("cMP").InnerText


                            If formaPagamento = "01" Then
                                FormataTX("Dinheiro " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(54, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "02" Then
                                FormataTX("Cheque " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(56, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "03" Then
                                FormataTX("Cartão de Crédito " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(45, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "04" Then
                                FormataTX("Cartão de Débito " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(46, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "05" Then
                                FormataTX("Crédito Loja " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(50, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "10" Then
                                FormataTX("Vale Alimentação " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(46, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "11" Then
                                FormataTX("Vale Refeição " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(49, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "12" Then
                                FormataTX("Vale Presente " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(49, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "13" Then
                                FormataTX("Vale Combustível " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(46, " "), 1, 0, 0, 0, 0)

                            ElseIf formaPagamento = "99" Then
                                FormataTX("Outros " & itemCupomPgto("MP")("vMP").InnerText.PadLeft(56, " "), 1, 0, 0, 0, 0)


                            End If

                        Next

                        BematechTX(vbCrLf)

                        FormataTX("Troco R$ " & doc("CFe")("infCFe")("pgto")("vTroco").InnerText.PadLeft(54, " ") & vbCrLf, 1, 0, 0, 0, 0)


                        BematechTX("".PadLeft(48, "-") & vbCrLf)

                        ' Any exception in the additional-info lookups, such as a missing infAdic,
                        ' is caught, and that block is skipped.
                        Try
                            If (Not (doc("CFe")("infCFe")("infAdic")("infCpl") Is Nothing)) Then
                                If (Not (doc("CFe")("infCFe")("infAdic")("infCpl") Is Nothing)) Then

                                    Dim infoAdd As String

                                    infoAdd = If(doc("CFe")("infCFe")("infAdic")("infCpl").InnerText.Length > 64, doc("CFe")("infCFe")("infAdic")("infCpl").InnerText.PadLeft(64, " "), doc("CFe")("infCFe")("infAdic")("infCpl").InnerText)

                                    FormataTX(infoAdd & vbCrLf, 1, 0, 0, 0, 0)

                                End If

                            End If

                        Catch ex As Exception

                        End Try


                        Try
                            If (Not (doc("CFe")("infCFe")("infAdic")("obsFisco") Is Nothing)) Then
                                If (Not (doc("CFe")("infCFe")("infAdic")("obsFisco")("xTexto") Is Nothing)) Then

                                    Dim infoAdd As String

                                    infoAdd = If(doc("CFe")("infCFe")("infAdic")("obsFisco")("xTexto").InnerText.Length > 64, doc("CFe")("infCFe")("infAdic")("obsFisco")("xTexto").InnerText.PadLeft(64, " "), doc("CFe")("infCFe")("infAdic")("obsFisco")("xTexto").InnerText)

                                    FormataTX(infoAdd & vbCrLf, 1, 0, 0, 0, 0)

                                End If

                            End If

                        Catch ex As Exception

                        End Try

                        ' vCFeLei12741 is optional in effect: a missing node throws inside the
                        ' Try, and the tax-estimate line is omitted.
                        Try
                            FormataTX("Valor aproximado dos tributos deste cupom (Conforme lei federal 12.741/2012) FONTE: IBPT R$" & doc("CFe")("infCFe")("total")("vCFeLei12741").InnerText & vbCrLf, 1, 0, 0, 0, 0)

                        Catch ex As Exception

                        End Try

                        BematechTX("".PadLeft(48, "-") & vbCrLf)

                        Try
                            FormataTX("SAT No. " & doc("CFe")("infCFe")("ide")("nserieSAT").InnerText, 1, 0, 0, 0, 1)
                        Catch ex As Exception

                        End Try

                        BematechTX(vbCrLf)

                        Try
                            FormataTX(DataHora(doc("CFe")("infCFe")("ide")("dEmi").InnerText,
                                               doc("CFe")("infCFe")("ide")("hEmi").InnerText), 1, 0, 0, 0, 0)
                        Catch ex As Exception

                        End Try

                        BematechTX(vbCrLf)

                        'Imprime opcionalmente o codigo de barras

                        Try
                            ' In the sale layout the key text and barcode share one Try, so a
                            ' short key skips both without stopping the QR code or the cutter.
                            FormataTX(DivideChave(arquivo) & vbCrLf, 1, 0, 0, 0, 1)

                            ConfiguraCodigoBarras(50, 0, 0, 0, 0)
                            ImprimeCodigoBarrasCODE128(arquivo.Replace("CFe", "").Substring(0, 44))

                        Catch ex As Exception

                        End Try


                        ' The QR code is built the same way as in the cancellation layout but from
                        ' CFe nodes, with cnpjCPF as set by the header lookups above.
                        Try

                            Dim codigoQrCodeExtrato As String = arquivo.Replace("CFe", "")

                            codigoQrCodeExtrato &= "|" & doc("CFe")("infCFe")("ide")("dEmi").InnerText & doc("CFe")("infCFe")("ide")("hEmi").InnerText
                            codigoQrCodeExtrato &= "|" & doc("CFe")("infCFe")("total")("vCFe").InnerText

                            If Not String.IsNullOrEmpty(cnpjCPF) Then
                                codigoQrCodeExtrato &= "|" & cnpjCPF
                            Else
                                codigoQrCodeExtrato &= "|"
                            End If

                            codigoQrCodeExtrato &= "|" & doc("CFe")("infCFe")("ide")("assinaturaQRCODE").InnerText
                            BematechTX(vbCrLf)
                            ImprimeCodigoQRCODE(1, 5, 0, 2, 1, codigoQrCodeExtrato)
                        Catch ex As Exception

                        End Try

                    End If

                    ' The cutter and the port close each have their own Try, so a failed cut still
                    ' lets the port be closed.
                    Try

                        AcionaGuilhotina(1)

                    Catch ex As Exception

                    End Try

                    Try
                        FechaPorta()

                    Catch ex As Exception

                    End Try

                ElseIf Val(Login.wModeloImpressora) = 5 Then

                    ' This gives the same call and messages as model 2, so both settings behave
                    ' the same here.
                    Me.ret = EPSON_SAT_Imprimir(PegarPathArq, ("C"))
                    If ret = 1 Then
                        MessageBox.Show("Reimpressão de Extrato do Sat OK.", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show("Erro ao imprimir o Extrato do Sat.", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                Else


                    Dim teste As Integer

                    ' All other model values reach this call, including 0 from non-numeric text.
                    ' It gets the PegarPathArq path and fixed arguments, and its return value is
                    ' held only in teste.
                    teste = SI300_iImprimirXML((PegarPathArq), Nothing, Nothing, 0, "000001", "5348521520150001", 1, True)

                End If
            End If

        End If
    End Sub
#End Region


End Class
