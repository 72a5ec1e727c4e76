' Builds and prints an order receipt when the print button is clicked, after two Yes/No prompts.
' Answering yes to the reduced-form prompt assembles the whole receipt as one string from the
' form's item, payment and payment-history grids and the Login settings. It writes that string to
' Texto.txt and hands it to the configured printer path. Answering no prints the order through a
' PrintDocument instead. The grid row index wdados and the line counter L are form-level fields
' shared by all three grid loops, so they are reset at the start of each click.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.SqlClient


Partial Public Class Pedido
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles the print click for the current order. Nothing is printed unless the user confirms
    ''' the first prompt.
    ''' </summary>
    Private Sub btnImpPEnt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImpPEnt.Click

        wdados = 0
        L = 0

        ' Sets the page counter back to 1 so every new print job starts from the first page.
        paginaAtual = 1


        ' An empty condition text is not a delivery order. A value starting with "E"
        ' marks a delivery order.
        If cmbCond_ped.Text.StartsWith("E", StringComparison.Ordinal) Then
            ' Only warns when the delivery address or neighbourhood is empty; printing still goes
            ' ahead. Or evaluates every operand, and all of them are simple length checks.
            If txtEndEntre.Text.Length < 1 Or txtBaiEntre.Text.Length < 1 Or txtEndEntre.Text.Length < 1 Then

                MessageBox.Show("Endereço: " & txtEndEntre.Text & vbNewLine & "Bairro: " & txtBaiEntre.Text, "Dados para Entrega não Informado...")

            End If
        End If


        Dim a As Integer

        ' MessageBox returns a DialogResult, and Yes has the same numeric value as vbYes, so the
        ' comparison below works.
        a = CStr(MessageBox.Show("Deseja Imprimir o Pedido? " & txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo))
        If a = vbYes Then

            wPedidoEntr = 0

            Dim b As Integer = CStr(MessageBox.Show("Emitir em Formulario Reduzido ? ", txtNome.Text, MessageBoxButtons.YesNo))

            If b = vbYes Then



                Emitindo.Show()
                Emitindo.Refresh()

                Dim save As New SaveFileDialog

                Dim sw As System.IO.StreamWriter
                Dim treg As String

                Dim wnegr, wItalic As String

                treg = ""
                ' The receipt text is first written to Texto.txt in the folder from
                ' Login.wLocalImp, and the Finally block closes this writer.
                sw = New System.IO.StreamWriter(Login.wLocalImp & "\Texto.txt")
                Try
                Dim bufftipo As String
                Dim nomeposto As String

                nomeposto = " "
                bufftipo = " "

                Dim cn, ce, ceb, cen, adl, adlb, adn As String

                ' Every markup variable starts empty, so printer models other than 5 get plain
                ' text with no tags.
                cn = ""
                ce = ""
                ceb = ""
                cen = ""
                adlb = ""
                adl = ""
                adn = ""

                wnegr = ""
                wItalic = ""

                ' Model 5 wraps lines in tags for centring, bold and the ad block, which its
                ' printing interface reads from the string.
                If Val(Login.wModeloImpressora) = 5 Then
                    ce = "<ce>"
                    ceb = "</ce>"
                    cen = "<b>"
                    adlb = "</b>"
                    adl = "<ad>"
                    adn = "</ad>"
                    wnegr = "<n>"
                    wItalic = "</n>"
                End If

                treg = treg & ce & cen & cn & Login.wEmpreNome & adlb & ceb & vbNewLine

                treg = treg & ce & cn & Login.wEmpEnder & ceb & vbNewLine
                treg = treg & ce & cn & Login.wEmpTel & " / " & Login.wEmpCel & ceb & vbNewLine
                treg = treg & ce & "------------------------------------------" & ceb & vbNewLine
                treg = treg & ce & cen & "CUPOM NAO FISCAL" & adlb & ceb & vbNewLine
                treg = treg & ce & "------------------------------------------" & ceb & vbNewLine


                treg = treg & ce & cn & "Nome." & ceb & vbNewLine
                treg = treg & ce & cn & txtNome.Text & "  " & mskTelefone.Text & ceb & vbNewLine
                treg = treg & ce & "------------------------------------------" & ceb & vbNewLine

                ' The delivery block is printed only for delivery conditions, using the same "E"
                ' test as the warning above.
                If cmbCond_ped.Text.StartsWith("E", StringComparison.Ordinal) Then
                    treg = treg & ce & "*--------- LOCAL DE ENTREGA ---------*" & ceb & vbNewLine
                    treg = treg & wnegr & "...." & cmbTipoPed.Text.ToUpper & wItalic & vbNewLine

                    treg = treg & wnegr & " " & wItalic & vbNewLine
                    treg = treg & wnegr & cn & mskCPF.Text & wItalic & vbNewLine

                    treg = treg & wnegr & cn & txtEndEntre.Text & wItalic & vbNewLine

                    treg = treg & wnegr & cn & txtBaiEntre.Text & " CEP: " & mskCEPEntre.Text & wItalic & vbNewLine
                    treg = treg & wnegr & " " & wItalic & vbNewLine

                    treg = treg & wnegr & cn & txtObs.Text & wItalic & vbNewLine
                    ' A reference point of zero or one character is left out.
                    If txtPontoDeRefer.Text.Length > 1 Then
                        treg = treg & wnegr & "--- Ponto de Referencia" & wItalic & vbNewLine
                        treg = treg & wnegr & cn & txtPontoDeRefer.Text & wItalic & vbNewLine
                    End If
                    treg = treg & ce & "*------ PERIODO DA " & cmbTipoPed.Text.ToUpper & ceb & vbNewLine
                    treg = treg & ce & "*========================================*" & ceb & vbNewLine
                End If

                ' Users with access level 5 or higher see the number from txtNumAlt instead of
                ' txtPedido.
                If Val(Login.wAcesso) >= 5 Then

                    treg = treg & wnegr & cn & " PEDIDO: " & txtNumAlt.Text & " " & DtpData.Text & wItalic & vbNewLine

                Else

                    treg = treg & wnegr & cn & " PEDIDO: " & txtPedido.Text & " " & DtpData.Text & wItalic & vbNewLine

                End If


                treg = treg & wnegr & " Qtd Unid Produto         PUnit     PTotal" & wItalic & vbNewLine
                treg = treg & ce & "------------------------------------------" & ceb & vbNewLine


                ' Walks every item row by index. Each row gives a name line, a quantity and price
                ' line, and optional discount, note, delivery and balance lines.
                While wdados <= dgvItens.RowCount - 1

                    L = L + 1

                    Dim wproduto, wnome, wunidade, wqtd, wpunit, wsaldo, wobs, wsituacao As String

                    wproduto = dgvItens.Rows(wdados).Cells(0).Value
                    wnome = dgvItens.Rows(wdados).Cells(1).Value
                    wunidade = dgvItens.Rows(wdados).Cells(2).Value
                    wqtd = dgvItens.Rows(wdados).Cells(3).Value
                    wpunit = dgvItens.Rows(wdados).Cells(4).Value
                    Dim wdesconto, wptotal As String

                    ' When wTDescItemCup is "S", column 5 holds a per-unit discount and is
                    ' multiplied by the quantity. For example, 0.50 × 3 gives 1.50. Otherwise the
                    ' column value is used as it is.
                    If Login.wTDescItemCup = "S" Then
                        wdesconto = dgvItens.Rows(wdados).Cells(5).Value * dgvItens.Rows(wdados).Cells(3).Value
                    Else
                        wdesconto = dgvItens.Rows(wdados).Cells(5).Value
                    End If
                    wptotal = dgvItens.Rows(wdados).Cells(6).Value
                    wobs = dgvItens.Rows(wdados).Cells(9).Value

                    wsaldo = dgvItens.Rows(wdados).Cells(7).Value
                    wsituacao = dgvItens.Rows(wdados).Cells(8).Value

                    Dim wnomei As String

                    wnomei = wnome
                    ' Item names are cut to 54 characters.
                    If wnomei.Length > 54 Then
                        wnomei = wnomei.Substring(0, 54)
                    End If

                    ' A negative quantity marks the line as a return or exchange.
                    If wqtd < 0 Then

                        treg = treg & wnegr & cn & wnomei & " Dev./Troca" & wItalic & vbNewLine
                    Else

                        treg = treg & wnegr & cn & wnomei & wItalic & vbNewLine

                    End If

                    treg = treg & wnegr & wqtd & " " & wunidade & " " & FormatCurrency(CDbl(wpunit), 2) & " " & FormatCurrency(CDbl(wptotal), 2) & wItalic & vbNewLine

                    If wdesconto > 0 Then
                        treg = treg & cn & "Desc. " & FormatCurrency(CDbl(wdesconto), 2) & vbNewLine
                    End If

                    ' Notes longer than 35 characters are cut to 35. Notes of zero or one
                    ' character are left out.
                    If wobs.Length > 35 Then
                        treg = treg & wnegr & cn & wobs.Substring(0, 35) & wItalic & vbNewLine

                    Else
                        If wobs.Length > 1 Then
                            treg = treg & wnegr & cn & wobs & wItalic & vbNewLine
                        End If
                    End If


                    ' Situation "E" adds a line saying the balance is waiting.
                    If wsituacao = "E" Then

                        treg = treg & wnegr & cn & "...Saldo em Espera **** " & wItalic & vbNewLine

                    End If

                    Dim wlocal As New ClnEntregas
                    Dim WResultado As SqlDataReader

                    ' The delivery list for the whole order is queried again for each item row.
                    ' Only records whose seqped equals the item's column 0 value are printed for
                    ' that item.
                    WResultado = wlocal.ListEntregas((txtPedido.Text))

                    While WResultado.Read
                        If WResultado("seqped") = wproduto Then
                            ' Delivery lines are printed only when the unit text is longer than
                            ' one character.
                            If wunidade.Length > 1 Then
                                treg = treg & wnegr & cn & "     * " & WResultado("qtd") & " " & wunidade & " " & WResultado("motorista") & " -> " & WResultado("data") & wItalic & vbNewLine
                            End If
                        End If

                    End While
                    ' Closes the reader before the next row opens a new one.
                    WResultado.Close()


                    ' A positive column 7 value is treated as the quantity already handled. When
                    ' it differs from the ordered quantity, the rest is printed: quantity 10 with
                    ' 4 handled prints "Resta.. 6". When they are equal, "Retirado Total" is
                    ' printed.
                    If wsaldo > 0 Then
                        treg = treg & adl & "            ------------------------------" & adn & vbNewLine
                        If CDbl(wsaldo) <> CDbl(wqtd) Then

                            treg = treg & adl & cn & "            Resta.. " & (wqtd - wsaldo).ToString() & "  " & wunidade & adn & vbNewLine

                        Else
                            treg = treg & adl & cn & "            Retirado Total  " & adn & vbNewLine

                        End If
                    End If

                    wdados = wdados + 1
                End While


                Dim tt, ts As String

                tt = Label16.Text
                ' Converting to Double and back turns the label text into a number and throws if
                ' the text is not numeric.
                tt = CStr(CDbl(tt))
                ts = Label10.Text
                ts = CStr(CDbl(ts))

                treg = treg & ce & "------------------------------------------" & ceb & vbNewLine
                ' Freight is printed only when it is greater than zero.
                If CDbl(lblFrete.Text) > 0 Then
                    treg = treg & wnegr & cn & "Frete.. " & FormatCurrency(CDbl(lblFrete.Text), 2) & wItalic & vbNewLine

                End If

                ' The order-level discount from Label10 appears next to the total only when it is
                ' positive.
                If CDbl(ts) > 0 Then
                    treg = treg & wnegr & cn & "TOTAL.." & FormatCurrency(CDbl(tt), 2) & " Desc. S/Pedido." & FormatCurrency(CDbl(ts), 2) & wItalic & vbNewLine

                Else
                    treg = treg & wnegr & cn & "TOTAL.." & FormatCurrency(CDbl(tt), 2) & wItalic & vbNewLine

                End If
                treg = treg & ce & "------------------------------------------" & ceb & vbNewLine

                ''''' Formas de Pagamentos

                wdados = 0

                ' Payment methods come from columns 1 and 5 of dgvPgto. nomeposto is overwritten
                ' on every row, so the attendant line in the footer shows the last row's column 3.
                While wdados <= dgvPgto.RowCount - 1

                    L = L + 1

                    Dim wpgto, wvpgto As String

                    wpgto = dgvPgto.Rows(wdados).Cells(1).Value
                    wvpgto = dgvPgto.Rows(wdados).Cells(5).Value
                    nomeposto = dgvPgto.Rows(wdados).Cells(3).Value

                    treg = treg & wnegr & cn & wpgto & "  " & FormatCurrency(CDbl(wvpgto), 2) & wItalic & vbNewLine

                    wdados = wdados + 1
                End While

                treg = treg & wnegr & "------------------------------" & wItalic & vbNewLine
                treg = treg & wnegr & cn & "Troco... " & Label4.Text & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & ce & "------------------------------------------" & ceb & vbNewLine
                treg = treg & ce & "* H I S T O R I C O DE P A G A M E N T O *" & ceb & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine

                wdados = 0

                ' The payment history prints each entry's description, value and column 2 text,
                ' centred.
                While wdados <= dgvPagamentos.RowCount - 1

                    L = L + 1

                    Dim wpagmto, wvpagmto As String

                    wpagmto = dgvPagamentos.Rows(wdados).Cells(0).Value
                    wvpagmto = dgvPagamentos.Rows(wdados).Cells(1).Value
                    bufftipo = dgvPagamentos.Rows(wdados).Cells(2).Value

                    treg = treg & ce & cn & wpagmto & "  " & FormatCurrency(CDbl(wvpagmto), 2) & " em " & bufftipo & ceb & vbNewLine

                    wdados = wdados + 1
                End While

                treg = treg & ce & "******************************************" & ceb & vbNewLine
                treg = treg & ce & "*        OBRIGADO PELA PREFERENCIA       *" & ceb & vbNewLine
                treg = treg & ce & "*              VOLTE SEMPRE              *" & ceb & vbNewLine
                treg = treg & ce & "******************************************" & ceb & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & ce & "__________________________________________" & ceb & vbNewLine
                treg = treg & ce & "Assinatura do Cliente" & ceb & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                ' The footer stamps the local time, the attendant and logged-in user, and the
                ' machine's host name.
                treg = treg & ce & DateTime.Now.ToString() & ceb & vbNewLine
                treg = treg & ce & "Atendido/Impresso : " & nomeposto & "/" & Trim(Login.UsernameTextBox.Text) & ceb & vbNewLine
                treg = treg & ce & " Terminal.." & System.Net.Dns.GetHostName() & ceb & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine
                treg = treg & wnegr & " " & wItalic & vbNewLine

                ' Model 7 gets an escape-sequence trailer. Models other than 5 and 7 get a "w"
                ' line, and model 5 gets no trailer.
                If Val(Login.wModeloImpressora) = 7 Then
                    treg = treg & Chr(27) & "i" & vbNewLine
                ElseIf Val(Login.wModeloImpressora) <> 5 Then
                    treg = treg & "w" & vbNewLine
                End If

                ' Only the accented letters listed here are changed to plain ASCII. Other accented
                ' characters, such as Ê or Ú, are left in the text.
                treg = Replace(treg, "Ç", "C")
                treg = Replace(treg, "Á", "A")
                treg = Replace(treg, "Ã", "A")
                treg = Replace(treg, "Õ", "O")
                treg = Replace(treg, "É", "E")
                treg = Replace(treg, "Í", "I")
                treg = Replace(treg, "ç", "c")
                treg = Replace(treg, "á", "a")
                treg = Replace(treg, "ã", "a")
                treg = Replace(treg, "õ", "o")
                treg = Replace(treg, "é", "e")
                treg = Replace(treg, "í", "i")

                ' The file is written and closed before any printer is called, so its contents are
                ' complete when impre.bat runs.
                sw.Write(treg)
                sw.Close()

                ' Order types other than "P" print as text. Model 5 sends the tagged string
                ' straight to the interface, while other models run impre.bat.
                If Login.wTipoPedido <> "P" Then
                    If Login.wModeloImpressora = "5" Then
                        ' The tagged print and the AcionaGuilhotina(1) call happen only when the
                        ' form field ret equals 1.
                        If ret = 1 Then
                            InterfaceEpsonNF.ImprimeTextoTag(treg)
                            InterfaceEpsonNF.AcionaGuilhotina(1)
                        End If
                    Else
                        Shell("impre.bat", AppWinStyle.MinimizedFocus)
                    End If
                Else
                    ' Type "P" orders print through a PrintDocument. The document is aimed at the
                    ' receipt printer named in Login when that name has at least two characters.
                    m_PrintDocument4 = New PrintDocument
                    PrintPreviewDialog1.Text = "Vizualizando Impressão"
                    m_PrintDocument4.PrinterSettings.DefaultPageSettings.Landscape = True
                    If Login.wNomeImpressoraCupom.Length >= 2 Then
                        m_PrintDocument4.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
                    End If
                    PrintPreviewDialog1.Document = m_PrintDocument4
                    PageSetupDialog1.Document = m_PrintDocument4
                    PageSetupDialog1.PageSettings.Landscape = False
                    ' Print is called directly, and only when wwwSTFin is not "N". The preview
                    ' dialog receives the document but is not shown here.
                    If Login.wwwSTFin <> "N" Then
                        m_PrintDocument4.Print()
                    End If
                End If

                Finally
                    ' Runs even if building or printing the receipt throws, so the file writer is
                    ' released and the Emitindo form is closed.
                    sw.Close()
                    Emitindo.Close()
                End Try

            Else

                ' The full form creates its own PrintDocument. It is printed only when wwwSTFin is
                ' not "N", the same rule as the reduced "P" path.
                m_PrintDocument1 = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = True
                PrintPreviewDialog1.Document = m_PrintDocument1
                PageSetupDialog1.Document = m_PrintDocument1
                PageSetupDialog1.PageSettings.Landscape = False
                If Login.wwwSTFin <> "N" Then
                    m_PrintDocument1.Print()
                End If

            End If
        End If

    End Sub

End Class
