' Cancels and reprints fiscal receipts from this coupon form. The cancel button builds a
' cancellation XML from the coupon key and an optional buyer document, writes it beside the
' executable, reads it back and passes it to the SAT library. A long pipe-delimited reply gives a
' returned key in field 8 and a Base64 cancellation XML in field 6. That XML is saved under
' CFesCancelados and printed by writing a command into the ACBr folder's ENT.Txt or through the
' Epson or SI300 calls. A short reply instead offers to email the built XML. The shared field ret
' holds the SAT reply text and, later, printer status codes.
Imports System.Net.Mail
Imports System.Xml
Imports System.Runtime.InteropServices

Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing runs unless the coupon flag is "I", the model is "2", the order number is positive
    ''' and the coupon key is longer than 30 characters. Each later step uses the output of the one
    ''' before, so writing, reading, calling, saving and printing must stay in this order.
    ''' </summary>
    Private Sub btnCanCupom_Click(sender As System.Object, e As System.EventArgs) Handles btnCanCupom.Click


        ' txtPedido.Text is read with Val, so an empty order number counts as 0.
        If Login.wCupomFisc = "I" And Val(txtPedido.Text) > 0 And WModeloFiscal = "2" Then

            If txtCupom.Text.Length > 30 Then
                Dim respostacan As Integer
                respostacan = MessageBox.Show("Deseja Cancelar Fiscalmente este Cupom? " & txtPedido.Text, txtCupom.Text, MessageBoxButtons.YesNo)

                If respostacan = DialogResult.Yes Then


                    Dim cpfdest As String
                    cpfdest = ""
                    Dim arq As System.IO.StreamWriter


                    ' The XML is first written to disk and then read back with LerArqTxt. The same
                    ' file is the SAT input and the later email attachment, and each cancel
                    ' overwrites it.
                    arq = New System.IO.StreamWriter(Application.StartupPath & "\SUCFeCan.xml")

                    cpfdest = cpfdest & "<CFeCanc>" & vbNewLine
                    cpfdest = cpfdest & "   <infCFe chCanc='" & Trim(txtCupom.Text) & "'>" & vbNewLine
                    cpfdest = cpfdest & "      <ide>" & vbNewLine
                    cpfdest = cpfdest & "         <CNPJ>11222333000181</CNPJ>" & vbNewLine
                    cpfdest = cpfdest & "            <signAC>" & Login.wEmpreCVSAT & "</signAC>" & vbNewLine
                    cpfdest = cpfdest & "         <numeroCaixa>" & "100" & "</numeroCaixa>" & vbNewLine
                    cpfdest = cpfdest & "      </ide>" & vbNewLine
                    cpfdest = cpfdest & "      <emit/>" & vbNewLine
                    ' Dots, slashes, dashes and spaces are stripped from the masked document.
                    ' Fewer than 9 remaining characters gives an empty dest element. Otherwise the
                    ' combo text becomes the element name around the digits, so "CPF" yields
                    ' <CPF>digits</CPF>.
                    If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length < 9 Then
                        cpfdest = cpfdest & "      <dest/>" & vbNewLine
                    Else
                        cpfdest = cpfdest & "      <dest>" & vbNewLine
                        cpfdest = cpfdest & "         <" & cmbCPF_CNPJ.Text & ">" & mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</" & cmbCPF_CNPJ.Text & ">" & vbNewLine
                        cpfdest = cpfdest & "      </dest>" & vbNewLine
                    End If

                    cpfdest = cpfdest & "      <total/>" & vbNewLine
                    cpfdest = cpfdest & "   <infAdic/>" & vbNewLine
                    cpfdest = cpfdest & "   </infCFe>" & vbNewLine
                    cpfdest = cpfdest & "</CFeCanc>" & vbNewLine

                    ' Attributes are built with single quotes, and every apostrophe is then turned
                    ' into a double quote. This also changes any apostrophe inside the key or
                    ' combo text.
                    cpfdest = Replace(cpfdest, "'", ControlChars.Quote)

                    arq.Write(cpfdest)
                    arq.Close()

                    Dim retQR As String
                    retQR = ""
                    Dim DadosSAT As String

                    DadosSAT = LerArqTxt(Application.StartupPath & "\SUCFeCan.xml")

                    Try
                        ' If the native call throws, ret is left empty, which sends control to the
                        ' short-reply branch.
                        ret = Marshal.PtrToStringAnsi(Declaracao_Func_SAT.CancelarUltimaVenda(txtPedido.Text - 5000, ConverterToUTF8("12345678"), txtCupom.Text, DadosSAT))

                    Catch ex As Exception
                        ret = ""

                    End Try

                    ' A reply of 300 or more characters counts as success. Fields are zero-based,
                    ' so field 3 is the fourth "|" piece and is shown to the user, and field 8
                    ' becomes retQR. A shorter reply leaves retQR empty, so the save-and-print
                    ' block below is skipped.
                    If ret.Length >= 300 Then
                        MessageBox.Show(Sep_Delimitador("|", 3, ret), "Retorno do SAT")
                        retQR = Sep_Delimitador("|", 8, ret)
                    Else
                        Dim respostacCan As Integer
                        respostacCan = MessageBox.Show("Deseja enviar para Nortesys ", "Cupom de Cancelamento Fiscal Não Gerado", MessageBoxButtons.YesNo)
                        If respostacCan = DialogResult.Yes Then
                            Dim SmtpServer As SmtpClient
                            Dim mail As New MailMessage
                            Dim body As String
                            body = "SAT Não Processado " & CStr(Date.Now) & vbNewLine & "Operação Realizada por: " & Login.UsernameTextBox.Text & Login.wEmpreNome & vbNewLine & vbNewLine & "-----------------------------------------"


                            mail.Attachments.Add(New Attachment(Application.StartupPath & "\SUCFeCan.xml"))

                            ' Email do remetente
                            mail.From = New MailAddress(Login.wwwtxtEmail)
                            mail.Bcc.Add("suporte@nortesys.example")


                            ' Assunto do email
                            mail.Subject = "Falha de Arquivos SAT (Cancelamento) : " & Login.wEmpreNome


                            ' Mensagem de email
                            mail.Body = body

                            ' Servidor de email SMTP
                            SmtpServer = New SmtpClient(Login.wwwSerSMTP)
                            ' Email do remetente e senha
                            SmtpServer.Credentials = New System.Net.NetworkCredential(Login.wwwtxtEmail, Login.Crypt(Login.wwwSenhaEmail))

                            SmtpServer.EnableSsl = True
                            SmtpServer.Port = Login.wwwtxtPorta

                            ' Timeout is in milliseconds, so sending may wait up to 200 seconds.
                            SmtpServer.Timeout = 200000

                            Try
                                SmtpServer.Send(mail)
                                MessageBox.Show("Arquivo Enviado com sucesso")
                            Catch ex As Exception
                                MessageBox.Show("Falha ao enviar o arquivo: " & ex.Message, "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Finally
                                ' The Finally block disposes the message and the client whether
                                ' the send succeeded or failed. Disposing the message also
                                ' releases the attachment's handle on SUCFeCan.xml.
                                mail.Dispose()
                                SmtpServer.Dispose()
                            End Try

                        End If

                    End If


                    ' A retQR longer than 3 characters is the success marker for saving, updating
                    ' the order and printing.
                    If retQR.Length > 3 Then

                        Dim clnvendedor As New ClnVendas


                        With clnvendedor
                            .NumPedido = Trim(txtPedido.Text)
                            .Impresso = ""
                        End With

                        ' Before the save, the order is passed to AltCupomPed with Impresso set to
                        ' an empty string.
                        clnvendedor.AltCupomPed()

                        Dim arq1 As System.IO.StreamWriter
                        ' Field 6 of the reply is decoded from Base64 as ASCII and saved as the
                        ' cancellation XML, named after retQR. The CFesCancelados folder must
                        ' already exist, or the writer throws.
                        arq1 = New System.IO.StreamWriter(Application.StartupPath & "\CFesCancelados\" & retQR & ".xml")
                        arq1.Write(Base64ToString(Sep_Delimitador("|", 6, ret)))
                        arq1.Close()

                        ' A path longer than 5 characters selects ACBr mode. ENT.Txt is
                        ' overwritten with one command that names the original sale XML under CFes
                        ' and the new cancellation XML.
                        If Login.wLocalACBr.Length > 5 Then
                            Dim arq2 As System.IO.StreamWriter
                            arq2 = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                            arq2.WriteLine("SAT.ImprimirExtratoCancelamento(" & Application.StartupPath & "\CFes\" & txtCupom.Text & ".xml," & Application.StartupPath & "\CFesCancelados\" & retQR & ".xml)")
                            arq2.Close()


                        Else

                            If Val(Login.wModeloImpressora) = 2 Or Val(Login.wModeloImpressora) = 5 Then

                                Dim xmlCanc As New XmlDocument
                                Dim dadosQR As String
                                xmlCanc.Load(Application.StartupPath & "\CFesCancelados\" & retQR & ".xml")
                                ' dadosQR joins the key with the QR signature. For example, retQR
                                ' "CFeCancABC" becomes "ABC", and then "|" plus the
                                ' assinaturaQRCODE text read from the saved XML is appended.
                                dadosQR = retQR.Replace("CFeCanc", "")
                                dadosQR = dadosQR & "|" & xmlCanc("CFeCanc")("infCFe")("ide")("assinaturaQRCODE").InnerText

                                Try
                                    InterfaceEpsonNF.EPSON_SAT_Imprimir_Cancelamento(Application.StartupPath & "\CFesCancelados\" & retQR & ".xml", dadosQR, "N")
                                    ' ret becomes 1 when the print call returns without throwing
                                    ' and 0 when it throws; the call's own result is not examined.
                                    ret = 1
                                Catch ex As Exception
                                    ret = 0
                                End Try

                                If ret = 1 Then
                                    MessageBox.Show("Reimpressão de Extrato do Sat OK.", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("Erro ao imprimir o Extrato do Sat.", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                            Else

                                Dim ret1 As Integer
                                ret1 = Declaracao_Func_SAT.SI300_iImprimirXML(Application.StartupPath & "\CFesCancelados\" & retQR & ".xml", Nothing, Nothing, 0, "000001", "5348521520150001", 1, True)
                            End If


                        End If
                    End If
                End If


            End If
        End If
    End Sub

    Private Sub btnLPedido_Click(sender As System.Object, e As System.EventArgs) Handles btnLPedido.Click
        ' Resets the ICMS field to 0 and unlocks the order field for a new entry. This button
        ' disables itself.
        txtVlICMS.Text = 0
        txtPedido.Enabled = True
        btnLPedido.Enabled = False
        txtPedido.Focus()
    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Princi.ToolStripStatusLabel4.Text = "..."
        Princi.StatusStrip1.Refresh()

        ' Only printer models 2 and 5 close the Epson port. If closing fails a message is shown,
        ' but the form still closes.
        If Val(Login.wModeloImpressora) = 2 Or Val(Login.wModeloImpressora) = 5 Then
            ret = InterfaceEpsonNF.FechaPorta
            If ret = 1 Then

            Else
                MessageBox.Show("Erro ao fechar a porta de comunicação.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' The text is encoded as UTF-16, converted to UTF-8 bytes, and those bytes are read back with
    ''' the default code page. ASCII passes through unchanged, while a character such as "é" (two
    ''' UTF-8 bytes) becomes two characters under a single-byte code page.
    ''' </summary>
    Private Function ConverterToUTF8(ByVal dados As String) As String

        Dim bytesUnicode() As Byte = System.Text.Encoding.Unicode.GetBytes(dados)

        Dim bytesUtf8() As Byte = System.Text.Encoding.Convert(System.Text.Encoding.Unicode, System.Text.Encoding.UTF8, bytesUnicode)

        Return System.Text.Encoding.Default.GetString(bytesUtf8)

    End Function

    ''' <summary>
    ''' If the file cannot be read, the exception is shown and "" is returned. On success, the
    ''' parameter is reused to hold the file content.
    ''' </summary>
    Private Function LerArqTxt(ByVal NomeArq As String) As String
        Try
            Dim rdLeitor As New System.IO.StreamReader(NomeArq)
            NomeArq = rdLeitor.ReadToEnd
            rdLeitor.Close()
        Catch ex As Exception
            MessageBox.Show("ERRO: " & ex.ToString, "Erro")
            Return ""
        End Try

        Return ConverterToUTF8(NomeArq)
    End Function

    ''' <summary>
    ''' The index is zero-based: "a|b|c" with posicao 1 gives "b". An index past the last field
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private Function Sep_Delimitador(ByVal sep As Char, ByVal posicao As Integer, ByVal dados As String) As String
        Return dados.Split(New Char() {sep})(posicao)
    End Function

    ''' <summary>
    ''' The decoded bytes are read as ASCII, so any byte above 127 becomes "?".
    ''' </summary>
    Private Function Base64ToString(ByVal base64 As String) As String
        Dim decbuff As Byte() = System.Convert.FromBase64String(base64)
        Dim encoder As New System.Text.ASCIIEncoding
        Return encoder.GetString(decbuff)
    End Function

    ''' <summary>
    ''' Returns the chosen path, or the literal "Cancelado" when the dialog is dismissed. Callers
    ''' pass that result on unchanged. FilterIndex is one-based, so 2 preselects the xml filter.
    ''' </summary>
    Private Function PegarPathArq() As String
        Dim Abrir1 As New OpenFileDialog


        Abrir1.InitialDirectory = Application.StartupPath & "\CFes\"
        Abrir1.Filter = "txt (*.txt)|*.txt" & "| xml (*.xml)|*.xml"

        Abrir1.Title = "Selecione um Arquivo XML ou TXT"

        Abrir1.CheckFileExists = True
        Abrir1.CheckPathExists = True
        Abrir1.FilterIndex = 2
        If Abrir1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return Abrir1.FileName

        End If
        Return "Cancelado"

    End Function

    Private Sub btnBuscaSAT_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscaSAT.Click
        If Login.wCupomFisc = "I" Then

            ' ACBr mode needs both a long ACBr path and a coupon key longer than 30 characters.
            ' Otherwise the DANFE path is built from the company CNPJ digits and a year-month
            ' folder taken from key characters 5–8 (zero-based), so "2401" there gives folder
            ' "202401".
            If Login.wLocalACBr.Length > 5 And txtCupom.Text.Length > 30 Then
                Dim cfeOrig As System.IO.StreamWriter
                cfeOrig = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                If WModeloFiscal = "2" Then
                    cfeOrig.WriteLine("SAT.ImprimirExtratoVenda(" & Application.StartupPath & "\CFes\" & txtCupom.Text & ".xml)")
                Else
                    cfeOrig.WriteLine("NFE.ImprimirDanfe(C:\Unimake\UniNFe\" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "\Enviado\Autorizados\" & "20" & txtCupom.Text.Substring(5, 2) & txtCupom.Text.Substring(7, 2) & "\" & txtCupom.Text & "-procNFe.xml)")


                End If
                cfeOrig.Close()

            Else
                ' Epson models print a file picked by the user, passing "C". Other models write a
                ' sale-print command for the picked file into ENT.Txt.
                If Val(Login.wModeloImpressora) = 2 Or Val(Login.wModeloImpressora) = 5 Then
                    ret = InterfaceEpsonNF.EPSON_SAT_Imprimir(PegarPathArq(), "C")
                    If ret = 1 Then
                        MessageBox.Show("Reimpressão de Extrato do Sat OK.", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Erro ao imprimir o Extrato do Sat.", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else

                    Dim arq As System.IO.StreamWriter

                    arq = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    arq.WriteLine("SAT.ImprimirExtratoVenda(" & PegarPathArq() & ")")
                    arq.Close()

                End If
            End If
        End If
    End Sub

    Private Sub btnTCup_Click(sender As System.Object, e As System.EventArgs) Handles btnTCup.Click
        If Login.wCupomFisc = "I" Then

            ' CompactArq opens modally only when the coupon flag is "I".
            CompactArq.ShowDialog()
        End If
    End Sub
End Class
