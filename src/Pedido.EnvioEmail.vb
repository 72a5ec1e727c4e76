' Turns the order on screen into a customer document and passes it on for e-mailing or printing.
' The send button builds an HTML quote or order summary from the header fields, the item and
' payment grids and the total labels. It saves that summary next to the program, then drives
' e-mail sending by writing one-line commands, one after another, into ENT.Txt in the folder named
' by Login.wLocalACBr. The voucher button prints the current delivery row, either as a plain-text
' slip or through a PrintDocument, depending on Login.wTipoPedido. The field wdados is the row
' index for both grid loops, and the field wdesconto receives the cash discount.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Convert
Imports System.Threading

Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    'Impressao do Vale

    Private Sub btnEnviaPed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviaPed.Click
        ' The prompt is pre-filled with ww_EmaildoCiente and placed at 350,250. InputBox returns
        ' an empty string on Cancel, so cancelling or clearing the box skips the whole procedure.
        Dim Email As Object = InputBox("Email do Cliente", _
               "Confirme o email do Cliente", ww_EmaildoCiente, 350, 250)
        'Validacao de E-mail. feita apenas quando preenchido

        If Email <> "" Then

            Dim wPedido As String = ""
            Dim oData As StreamWriter
            Dim arqComandoACBr As StreamWriter
            Dim msg As Net.Mail.MailMessage
            Dim mensagem As String
            Dim Conta As String
            Dim Prod As String
            Dim Descr As String
            Dim unid As String
            Dim qtd As String
            Dim Valor_Unitario As String
            Dim desconto As String
            Dim Total As String
            Dim Desconto_do_Item As String
            Dim Obs As String
            Dim Vl_Pago As String
            Dim Cond_Ped As String
            Dim Cond_Ent As String

            Dim caerror As String

            wPedido = ""
            ' This path is rebuilt when the attachment command is written, so both places must
            ' keep the same name, StartupPath\<order number>-Orc.html. The writer is opened before
            ' the Try block, and the Finally block closes it even if building the HTML throws.
            oData = New StreamWriter(Application.StartupPath & "\" & txtPedido.Text & "-Orc" & ".html")
            Try
            Cond_Ped = " " 'pegar a condicao do pedido
            Cond_Ent = " "

            'Inicio do processamento INICIO PROCESSAMENTO

            Princi.ToolStripStatusLabel4.Text = "Preparando Arquivo para Envio"
            Princi.StatusStrip1.Refresh()

            ' Conta, caerror and msg are set up here, but nothing below in this method reads them.
            Conta = CStr(0)
            Prod = ""
            caerror = ""
            msg = New System.Net.Mail.MailMessage()

            ' wdados is a field, not a local, and serves as the row index for both the item loop
            ' and the payment loop. Each loop resets it to 0 before starting.
            wdados = 0
            Dim Arquivo As Integer = 0


            'CABECALHO CABECALHO CABECALHO

            mensagem = "<!DOCTYPE html>"
            mensagem = mensagem & "<html>"
            mensagem = mensagem & "<head>"
            mensagem = mensagem & "<meta charset='UTF-8'/>"
            mensagem = mensagem & "<title>Detalhamento do Pedido/Orçamento</title>"
            mensagem = mensagem & "</head>"
            mensagem = mensagem & "<body>"
            mensagem = mensagem & "<h3><i><center> " & Login.wEmpreNome & " <center></i></h3>"
            mensagem = mensagem & "<h4><i><center> " & Login.wEmpEnder & " <center></i></h4>"
            mensagem = mensagem & "<h4><i><center> " & Login.wEmpreCnpj & " / " & Login.wEmpTel & " <center></i></h4>"

            ' A status of "Pedido em Aberto" or "*" is headed as a quote (Orçamento). Every other
            ' status, including "Pedido Fechado", is headed as an order.
            If lblEstatus.Text = "Pedido em Aberto" Or lblEstatus.Text = "*" Then
                mensagem = mensagem & "<h1><i><center>Orçamento: " & txtPedido.Text & "<center></i></h1>"
                mensagem = mensagem & "<h3><center> Data do Orçamento: " & DtpData.Text & " <center></h3>"
            Else
                mensagem = mensagem & "<h1><i><center>Pedido: " & txtPedido.Text & "<center></i></h1>"
                mensagem = mensagem & "<h3><center> Data do Pedido: " & DtpData.Text & " <center></h3>"
            End If

            mensagem = mensagem & " <br />"
            mensagem = mensagem & "<h4> Cliente: " & txtNome.Text & " </h4>"

            ' Delivery orders show the expected period in upper case, the delivery address, the
            ' neighbourhood with CEP, and the notes. Any other condition shows only the address
            ' line.
            If cmbCond_ped.Text = "Entrega" Then
                mensagem = mensagem & "<h4> Entregar Prevista para o periodo: " & cmbTipoPed.Text.ToUpper & " </h4>"
                mensagem = mensagem & "<h4>  </h4>"
                mensagem = mensagem & "<h4><i>** LOCAL DE ENTREGA **</i></h4>"
                mensagem = mensagem & "<h4>  </h4>"
                mensagem = mensagem & "<h4> " & txtEndEntre.Text & " </h4>"
                mensagem = mensagem & "<h4>  </h4>"
                mensagem = mensagem & "<h4> " & txtBaiEntre.Text & " CEP: " & mskCEPEntre.Text & " </h4>"
                mensagem = mensagem & "<h4>  </h4>"
                mensagem = mensagem & "<h4> " & txtObs.Text & " </h4>"
                mensagem = mensagem & "<h4>  </h4>"
            Else
                mensagem = mensagem & "<h4> " & txtEndEntre.Text & " </h4>"

            End If

            mensagem = mensagem & "<br>"

            mensagem = mensagem & "<table border=0>"
            ' The header order is Qtd, Descr, Und, Valor, Desconto, Total. This differs from the
            ' grid's column order, so each data row below picks cells 3, 1, 2, 4, 5, 6 to match.
            mensagem = mensagem & "<tr><td bgcolor=LightGreen> Qtd <td bgcolor=LightGreen> Descrição/Produto <td bgcolor=LightGreen> Und <td bgcolor=LightGreen> Valor  <td bgcolor=LightGreen> Desconto <td bgcolor=LightGreen> Total  </tr>"

            Conta = CStr(0)
            ' The bound is RowCount - 1 inclusive, so every row the grid reports is emitted.
            While wdados <= dgvItens.RowCount - 1
                ' Cell 0 holds the item sequence that is matched against each delivery record's
                ' seqped.
                Prod = CStr(dgvItens.Rows(wdados).Cells(0).Value)
                Descr = CStr(dgvItens.Rows(wdados).Cells(1).Value)
                unid = CStr(dgvItens.Rows(wdados).Cells(2).Value)
                qtd = CStr(dgvItens.Rows(wdados).Cells(3).Value)
                Valor_Unitario = CStr(dgvItens.Rows(wdados).Cells(4).Value)
                desconto = CStr(dgvItens.Rows(wdados).Cells(5).Value)
                Total = CStr(dgvItens.Rows(wdados).Cells(6).Value)
                Obs = CStr(dgvItens.Rows(wdados).Cells(9).Value)
                Desconto_do_Item = CStr(dgvItens.Rows(wdados).Cells(7).Value)
                Vl_Pago = CStr(dgvItens.Rows(wdados).Cells(8).Value)
                ' FormatCurrency uses the current culture with two decimals, e.g. 12.5 becomes the
                ' local form of 12,50.
                mensagem = mensagem & "<tr><td style='text-align: center;'>" & CStr(dgvItens.Rows(wdados).Cells(3).Value) & "<td style='text-align: left;'>" & CStr(dgvItens.Rows(wdados).Cells(1).Value) & "<td style='text-align: center;'>" & CStr(dgvItens.Rows(wdados).Cells(2).Value) & "<td style='text-align: right;'>" & FormatCurrency(dgvItens.Rows(wdados).Cells(4).Value, 2) & "<td style='text-align: right;'><font color='green'>" & FormatCurrency(dgvItens.Rows(wdados).Cells(5).Value, 2) & "<td style='text-align: right;'>" & FormatCurrency(dgvItens.Rows(wdados).Cells(6).Value, 2) & "</tr>"

                ' A note row is added only when cell 9 has non-blank text.
                If Trim(CStr(dgvItens.Rows(wdados).Cells(9).Value)) <> "" Then
                    mensagem = mensagem & "<tr><td coldpsn='2'><i><font color='orange'>" & CStr(dgvItens.Rows(wdados).Cells(9).Value) & "</i></td></tr>"
                End If

                ' BUSCANDO ENTREGAS PARCIAIS JA REALIZADAS

                Dim Entregas = New ClnEntregas
                ' The delivery list is fetched again for every item row, always for the whole
                ' order. Only records whose seqped equals this item's cell 0 are printed under it.
                Dim RegEntregas = Entregas.ListEntregas(txtPedido.Text)

                While RegEntregas.Read()
                    If RegEntregas.Item("seqped") = Prod Then
                        ' Partial deliveries are listed only when the unit text is longer than one
                        ' character. Each line shows quantity, unit, driver and date.
                        If unid.Length > 1 Then
                            mensagem = mensagem & "<tr>" & _
                                                "<td coldpsn='2'><i><font color='green'>" & _
                                                "     * " & RegEntregas.Item("qtd") & " " & unid & " " & RegEntregas.Item("motorista") & " -> " & RegEntregas.Item("data") & _
                                                "</i></td></tr>"
                        End If
                    End If
                End While
                ' The reader is closed before the next item opens a new one through ClnEntregas.
                RegEntregas.Close()
                'FIM BUSCA ENTREGAS PRCIAIS JA REALIZADAS

                ' BUSCA SE ITEM FOI ENTREGUE OU RETIRADO PARCIAL POR BALANCA

                If CDbl(Desconto_do_Item) > 0 Then
                    ' Cell 7 holds the quantity already taken. When its amount differs from the
                    ' quantity, the remainder is shown, e.g. 10 ordered and 4 taken gives "Resta..
                    ' 6"; equal amounts show "Retirado Total".
                    mensagem = mensagem & "<tr><td coldpsn='2'><i><font color='black'>            ------------------------------</i></td></tr>"

                    ' Example: qtd 10 and cell 7 holding 4 gives "Resta.. 6".
                    If CDbl(Desconto_do_Item) <> CDbl(qtd) Then
                        mensagem = mensagem & "<tr><td coldpsn='2'><i><font color='orange'>            Resta.. " & (CDbl(qtd) - CDbl(Desconto_do_Item)).ToString & "  " & unid & "</i></td></tr>"
                    Else
                        mensagem = mensagem & "<tr><td coldpsn='2'><i><font color='red'>            Retirado Total  </i></td></tr>"
                    End If
                End If

                wdados = wdados + 1
            End While

            mensagem = mensagem & "</table>"
            mensagem = mensagem & " <br />"

            ' Only a closed order gets the payment table and the total, discount and change
            ' labels. Any other status gets the cash and card prices.
            If lblEstatus.Text = "Pedido Fechado" Then
                mensagem = mensagem & "<table border=1>"
                mensagem = mensagem & "<tr><td bgcolor=LightSkyBlue> Forma Pgto <td bgcolor=LightSkyBlue> Valor Pago </tr>"

                wdados = 0
                ' Payment grid cell 1 holds the payment form and cell 2 the amount paid.
                While wdados <= dgvPgto.RowCount - 1
                    mensagem = mensagem & "<tr><td style='text-align: center;'><font color='blue'>" & CStr(dgvPgto.Rows(wdados).Cells(1).Value) & "<td style='text-align: right;'><font color='blue'>" & FormatCurrency(dgvPgto.Rows(wdados).Cells(2).Value, 2) & "</tr>"
                    wdados = wdados + 1
                End While

                mensagem = mensagem & "</table>"

                mensagem = mensagem & " <br />"

                mensagem = mensagem & "<h3><font color='black'> Total do Pedido: " & Label16.Text & " </h3>"
                mensagem = mensagem & "<h3><font color='green'> Desconto S/Pedido: " & Label10.Text & " </h3>"
                mensagem = mensagem & "<h3><font color='black'><i> Total + (Desconto S/Pedido): " & lblTotalNota.Text & "</i></h3>"
                mensagem = mensagem & "<h3><font color='red'> Troco: " & Label4.Text & " </h3>"

                mensagem = mensagem & " <br />"

                mensagem = mensagem & " <br />"

                mensagem = mensagem & " <br />"

                mensagem = mensagem & "<font color='black'>Enviado por.." & Login.UsernameTextBox.Text & "<br />"
                mensagem = mensagem & "_________________________________________<br />"
                mensagem = mensagem & Login.wwwtxtEmail & "<br />"
            Else
                mensagem = mensagem & " <br />"

                'Desconto sobre o valor
                Dim Net_pgto = New ClnFormaPgt
                ' Payment form "1" supplies the percentage discount. When no record is found,
                ' wdesconto is set to 0 and only the plain total is shown.
                Dim LeNet_pgto = Net_pgto.PesqForma("1")

                If LeNet_pgto.Read Then
                    wdesconto = CStr(LeNet_pgto.Item("desconto"))
                Else
                    wdesconto = CStr(0)
                End If
                LeNet_pgto.Close()

                If CDbl(wdesconto) <> 0 Then
                    ' Example: Label16 showing 200 and a discount of 5 gives 200 - 200 × 0.05 =
                    ' 190 for payment on the spot, while the card price stays 200. CDbl needs
                    ' Label16 to hold a number in the current culture.
                    mensagem = mensagem & "<h3><font color='black'>Vl. Pgto Ato.. " & FormatCurrency(CDbl(Label16.Text) - CDbl(Label16.Text) * (CDbl(wdesconto) / 100), 2) & " </h3>"
                    mensagem = mensagem & " <br />"
                    mensagem = mensagem & "<h3><font color='black'>Vl. Pgto Cartão.. " & FormatCurrency(CDbl(Label16.Text), 2) & " </h3>"
                Else
                    mensagem = mensagem & "<h3><font color='black'>Vl. Total.. " & FormatCurrency(CDbl(Label16.Text), 2) & " </h3>"
                End If

                mensagem = mensagem & " <br />"

                mensagem = mensagem & " <br />"

                mensagem = mensagem & " <br />"

                mensagem = mensagem & "<font color='black'>Atendido por.. " & Login.UsernameTextBox.Text & "<br />"
                mensagem = mensagem & "_____________________________________________________<br />"
                mensagem = mensagem & "Validade 3 dias ou enquanto durar nosso Estoque<br />"
                mensagem = mensagem & "</body>"
                mensagem = mensagem & "</html>"

            End If
            ' The finished document is written in one call.
            oData.Write(mensagem)
            Finally
            oData.Close()
            End Try
            ' The status text is updated only after the Finally block has closed the HTML file, so
            ' the file is complete before any e-mail command refers to it.
            Princi.ToolStripStatusLabel4.Text = "Arquivo preparado"

            'Apresentacao do cabecalho do E-mail
            arqComandoACBr = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' Each command replaces ENT.Txt (append is False) rather than adding to it. The
            ' one-second pauses stand between consecutive commands, so the previous one is not
            ' overwritten immediately. EMAIL.Novo must come first, and EMAIL.Enviar last.
            arqComandoACBr.WriteLine("EMAIL.Novo()")
            arqComandoACBr.Close()
            Princi.ToolStripStatusLabel4.Text = "Gerando E-Mail"
            Princi.StatusStrip1.Refresh()
            Thread.Sleep(1000)

            arqComandoACBr = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            arqComandoACBr.WriteLine("EMAIL.USARHTML(TRUE)")
            arqComandoACBr.Close()
            Thread.Sleep(1000)

            arqComandoACBr = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' The recipient is passed as the confirmed address followed by the customer name,
            ' separated by a comma.
            arqComandoACBr.WriteLine("EMAIL.AdicionaPara(" & Email & "," & txtNome.Text & ")")
            arqComandoACBr.Close()
            Thread.Sleep(1000)

            arqComandoACBr = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' Only "Pedido em Aberto" gives the quote subject. A "*" status, which the HTML
            ' heading treats as a quote, gets the order subject here.
            If lblEstatus.Text = "Pedido em Aberto" Then
                arqComandoACBr.WriteLine("EMAIL.Assunto(Orçamento " & txtPedido.Text & ")")
            Else
                arqComandoACBr.WriteLine("EMAIL.Assunto(Pedido " & txtPedido.Text & ")")

            End If
            arqComandoACBr.Close()

            Princi.ToolStripStatusLabel4.Text = "Anexando Arquivo(s)"
            Princi.StatusStrip1.Refresh()
            Thread.Sleep(1000)

            arqComandoACBr = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' Attaches the HTML file written above, using the same path.
            arqComandoACBr.WriteLine("EMAIL.AdicionaAnexo(" & Application.StartupPath & "\" & txtPedido.Text & "-Orc" & ".html)")
            arqComandoACBr.Close()
            Thread.Sleep(1000)

            arqComandoACBr = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            arqComandoACBr.WriteLine("EMAIL.Enviar()")
            arqComandoACBr.Close()
            Princi.ToolStripStatusLabel4.Text = "Pedido/Orçamento Enviado"

            ' The message appears once the send command has been written. The code does not wait
            ' for or read any result of the sending.
            MessageBox.Show("Mensagem Enviada")


        End If

    End Sub

    ''' <summary>
    ''' Flips the top bit of each character: codes below 128 are raised by 128 and codes above 128
    ''' are lowered by 128. For example, "A" (65) becomes code 193, and applying Crypt again turns
    ''' 193 back into 65. The string is changed in place through the Mid statement and returned.
    ''' </summary>
    Public Function Crypt(ByVal Text As String) As String
        Dim i As Integer
        Dim Value_Ascii As String = ""
        For i = 1 To Len(Text)
            If Asc(Mid(Text, i, 1)) < 128 Then
                Value_Ascii = CStr(Asc(Mid(Text, i, 1)) + 128)
            ElseIf Asc(Mid(Text, i, 1)) > 128 Then
                Value_Ascii = CStr(Asc(Mid(Text, i, 1)) - 128)
            End If

            Mid(Text, i, 1) = Chr(CInt(Value_Ascii))
        Next
        Crypt = Text
    End Function

    Private Sub btnImpVale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpVale.Click
        ' With no delivery rows there is nothing to print, so the handler returns at once.
        If dgvEntrega.RowCount - 1 < 0 Then
            Exit Sub
        End If

        Dim setTexto As String
        Dim arquivo As StreamWriter
        Dim wTextoVale As String
        Dim Nome As String
        Dim RetornoSAT As Integer

        ' Any order type other than "P" is printed as a plain-text slip. Type "P" goes through
        ' PrintDocument instead.
        If Login.wTipoPedido <> "P" Then
            Dim timpVale As New SaveFileDialog
            ''limpo a string wTextoVale
            wTextoVale = ""
            '' crio o arquivo texto
            arquivo = New StreamWriter(Login.wLocalImp & "\Texto.txt")
            Nome = ""

            ' '' //Inicio dos dados do relatório
            wTextoVale = wTextoVale & Login.wEmpreNome & vbCrLf
            wTextoVale = wTextoVale & Login.wEmpEnder & vbCrLf
            wTextoVale = wTextoVale & "   " & Login.wEmpTel & " / " & Login.wEmpCel & vbCrLf
            wTextoVale = wTextoVale & "----------------------------------------------" & vbCrLf

            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & "            * VALE MERCADORIA *" & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf

            wTextoVale = wTextoVale & "----------------------------------------------" & vbCrLf
            wTextoVale = wTextoVale & " PEDIDO Num.: " & Label18.Text & vbCrLf
            wTextoVale = wTextoVale & "  " & DtpData.Text & vbCrLf

            wTextoVale = wTextoVale & "----------------------------------------------" & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf

            Try
                wTextoVale = wTextoVale & " Qtd:" & vbCrLf
                ' The slip uses the grid's current row: cell 3 for quantity, cell 2 for goods and
                ' cell 4 for notes. If there is no current row, the exception is swallowed and
                ' these lines are left out.
                wTextoVale = wTextoVale & " " & dgvEntrega.CurrentRow.Cells(3).Value & vbCrLf
                wTextoVale = wTextoVale & " Mercadoria:" & vbCrLf
                wTextoVale = wTextoVale & " " & dgvEntrega.CurrentRow.Cells(2).Value & vbCrLf
                wTextoVale = wTextoVale & " Observações: " & vbCrLf
                wTextoVale = wTextoVale & " " & dgvEntrega.CurrentRow.Cells(4).Value & vbCrLf
            Catch ex As Exception
            End Try

            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & "**********************************************" & vbCrLf
            wTextoVale = wTextoVale & "* ESTE VALE DEVE ESTAR RUBRICADO PARA ATESTAR*" & vbCrLf
            wTextoVale = wTextoVale & "*                  SUA VALIDADE              *" & vbCrLf
            wTextoVale = wTextoVale & "*                                            *" & vbCrLf
            wTextoVale = wTextoVale & "* O ITEM INFORMADO FOI PROGRAMADO PARA SER   *" & vbCrLf
            wTextoVale = wTextoVale & "* ENTREGUE PARA O CLIENTE EM:                *" & vbCrLf
            wTextoVale = wTextoVale & "*                                            *" & vbCrLf
            Try
                ' Cell 0 of the current row holds the scheduled delivery shown inside the box. A
                ' failure here is also swallowed.
                wTextoVale = wTextoVale & "* " & dgvEntrega.CurrentRow.Cells(0).Value & vbCrLf
            Catch ex As Exception
            End Try
            wTextoVale = wTextoVale & "**********************************************" & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf

            wTextoVale = wTextoVale & "Emitido por : " & Login.UsernameTextBox.Text & vbCrLf
            wTextoVale = wTextoVale & " " & Date.Now.ToString & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf

            ' The host name of the machine that printed the slip is added to it.
            wTextoVale = wTextoVale & " " & Dns.GetHostName & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf
            wTextoVale = wTextoVale & " " & vbCrLf

            wTextoVale = wTextoVale & "----------------------------------------------" & vbCrLf

            ' The whole text is upper-cased, and only Ç, Ã and Õ are replaced with plain letters.
            ' For example, "Observações" ends up as "OBSERVACOES", while other accented letters
            ' such as É remain.
            wTextoVale = Replace(wTextoVale.ToUpper, "Ç", "C")
            wTextoVale = Replace(wTextoVale.ToUpper, "Ã", "A")
            wTextoVale = Replace(wTextoVale.ToUpper, "Õ", "O")

            ' Val turns the model text into a number, so "7" and " 7" both select this branch.
            If Val(Login.wModeloImpressora) = 7 Then
                '' Parametros para impressora FTP Espaço de 6 LPP
                wTextoVale = wTextoVale & ChrW(27) & "i" & vbCrLf
            Else
                '' Parametros para impressora Bematech Espaço de 0,3333LPP
                wTextoVale = wTextoVale & "w" & vbCrLf
            End If

            arquivo.Write(wTextoVale)
            ' The file is closed before printing starts, so the batch file sees the complete text.
            arquivo.Close()

            ' Model "5" prints directly through SI300_iImprimirTexto with the same text, including
            ' the trailer. Every other model runs impre.bat minimized.
            If Login.wModeloImpressora = "5" Then
                RetornoSAT = Declaracao_Func_SAT.SI300_iImprimirTexto(wTextoVale, 0)
            Else
                Shell("impre.bat", AppWinStyle.MinimizedFocus)
            End If

        Else
            ' A fresh document is created on each click and kept in the m_PrintDocument5 field.
            m_PrintDocument5 = New PrintDocument

            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument5.PrinterSettings.DefaultPageSettings.Landscape = True

            'PropiedadesImp Preparacao de impresssao BOBINA
            If Login.wNomeImpressoraCupom.Length >= 2 Then
                m_PrintDocument5.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
            End If

            ' The preview and page-setup dialogs are only attached to the document here. Print()
            ' on the next line sends it straight to the printer without showing either dialog.
            PrintPreviewDialog1.Document = m_PrintDocument5
            PageSetupDialog1.Document = m_PrintDocument5
            PageSetupDialog1.PageSettings.Landscape = False

            m_PrintDocument5.Print()

        End If
    End Sub

    Private Sub PicSTCLi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSTCLi.Click
        ' Opens the ApresentaOco form modally and returns only when it is closed.
        ApresentaOco.ShowDialog()
    End Sub

    Private Sub btnRota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRota.Click
        ' Opens the Rota form modally.
        Rota.ShowDialog()
    End Sub

End Class
