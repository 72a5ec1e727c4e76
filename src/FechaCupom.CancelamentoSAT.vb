' Cancels a sale on the SAT fiscal device (or on a Bematech printer) and manages the order shown
' on this checkout form. The cancel button writes a cancellation XML, passes it to the SAT library
' and reads fields out of the pipe-delimited reply. On success it clears the order's printed flag,
' saves the returned XML and prints the cancellation receipt. On failure it can email the request
' file. Two helpers reformat a key and a date/time pair for display.
Imports BemaFiscal
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Ionic.Zip
Imports System.Xml
Imports System.Net
Imports System.Net.Mail
Partial Public Class FechaCupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level counter; DivideChave's For loop uses this field, while btnCanCupom_Click declares
    ''' its own local i.
    ''' </summary>
    Dim i As Integer

    Private Sub btnCanCupom_Click(sender As Object, e As EventArgs) Handles btnCanCupom.Click
        Dim i As Integer
        Dim ImpCanc As StreamWriter
        Dim chave, wtxtGerar, retCS As String
        Dim ex As Exception
        Dim ImpUlt As StreamWriter
        Dim PUlt As String
        Dim xmlUlt As XmlDocument
        Dim exc As Exception
        ' Runs only in fiscal mode "I" and when the order number is positive; otherwise the click
        ' does nothing.
        If Login.wCupomFisc = "I" And Val(txtPedido.Text) > 0 Then
            ' A model above 1 and a key longer than 30 characters take the SAT path; anything else
            ' falls through to the Bematech cancel of the last receipt.
            If Val(Login.wModeloImpressora) > 1 And txtCupom.Text.Length > 30 Then
                i = MessageBox.Show("Deseja Cancelar Fiscalmente este Cupom? " & txtPedido.Text, txtCupom.Text, MessageBoxButtons.YesNo)
                If i = DialogResult.Yes Then
                    wtxtGerar = ""
                    ' SUCFeCan.xml in the startup folder is overwritten on every cancel; it is
                    ' read back as the request and is also the file attached to the failure email.
                    ImpCanc = New StreamWriter(Application.StartupPath & "\SUCFeCan.xml")
                    wtxtGerar = wtxtGerar & "<CFeCanc>" & vbNewLine
                    wtxtGerar = wtxtGerar & "   <infCFe chCanc='" & Trim(txtCupom.Text) & "'>" & vbNewLine
                    wtxtGerar = wtxtGerar & "      <ide>" & vbNewLine
                    wtxtGerar = wtxtGerar & "         <CNPJ>00000000000000</CNPJ>" & vbNewLine
                    wtxtGerar = wtxtGerar & "            <signAC>" & Login.wEmpreCVSAT & "</signAC>" & vbNewLine
                    wtxtGerar = wtxtGerar & "         <numeroCaixa>123</numeroCaixa>" & vbNewLine
                    wtxtGerar = wtxtGerar & "      </ide>" & vbNewLine
                    wtxtGerar = wtxtGerar & "      <emit />" & vbNewLine
                    ' Mask separators are stripped so only the digits are counted; 9 or more
                    ' digits add a dest element whose tag name is the combo text (CPF or CNPJ).
                    If mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length >= 9 Then
                        wtxtGerar = wtxtGerar & "      <dest>" & vbNewLine
                        wtxtGerar = wtxtGerar & "         <" & cmbCPF_CNPJ.Text & ">" & mskCPF.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</" & cmbCPF_CNPJ.Text & ">" & vbNewLine
                        wtxtGerar = wtxtGerar & "      </dest>" & vbNewLine
                    Else
                        wtxtGerar = wtxtGerar & "      <dest />" & vbNewLine
                    End If
                    wtxtGerar = wtxtGerar & "      <total />" & vbNewLine
                    wtxtGerar = wtxtGerar & "   </infCFe>" & vbNewLine
                    wtxtGerar = wtxtGerar & "</CFeCanc>" & vbNewLine
                    ' Every single quote becomes a double quote, so chCanc ends up as a normally
                    ' quoted attribute; an apostrophe in any inserted value is converted too.
                    wtxtGerar = Replace(wtxtGerar, "'", ControlChars.Quote)
                    ImpCanc.Write(wtxtGerar)
                    ImpCanc.Close()
                    retCS = ""
                    chave = LerArqTxt(Application.StartupPath & "\SUCFeCan.xml")
                    Try
                        ' The session number is the order number minus 5000 (order 5123 gives
                        ' 123), and the request is the XML text just written.
                        ret = Marshal.PtrToStringAnsi(Declaracao_Func_SAT.CancelarUltimaVenda(txtPedido.Text - 5000, ConverterToUTF8("12345678"), txtCupom.Text, chave))
                    Catch ex
                        ' A failed native call leaves ret empty, which is shorter than 300
                        ' characters and so leads to the failure prompt below.
                        ret = ""
                    End Try
                    MessageBox.Show(Sep_Delimitador("|", 3, ret), "Retorno do SAT")
                    ' A reply of 300 or more characters counts as accepted, and its eighth field
                    ' becomes the key used to name the saved XML; shorter replies leave retCS
                    ' empty.
                    If ret.Length >= 300 Then
                        retCS = Sep_Delimitador("|", 8, ret)
                    Else
                        i = MessageBox.Show("Deseja enviar para Peltebex Up ", "Cupom de Cancelamento Fiscal Não Gerado", MessageBoxButtons.YesNo)
                        If i = DialogResult.Yes Then
                            Dim wtxtEmail, wtxtsubject As String
                            Dim textFile As Attachment
                            wtxtsubject = "Falha de Arquivos SAT (Cancelamento) : " & Login.wEmpreNome
                            wtxtEmail = "SAT Não Processado " & System.DateTime.Now & "" & vbNewLine & _
                             "Operação Realizada por: " & Login.UsernameTextBox.Text & Login.wEmpreNome & vbNewLine & _
                             vbNewLine & "-----------------------------------------"
                            ' Attaches the request file written above, not the SAT reply.
                            textFile = New Attachment(Application.StartupPath & "\SUCFeCan.xml")
                            Dim msg As New MailMessage()
                            msg.Attachments.Add(textFile)
                            msg.From = New MailAddress(Login.wwwtxtEmail)
                            msg.Bcc.Add("suporte@suporte.example")
                            msg.Subject = wtxtsubject
                            msg.Body = wtxtEmail

                            Dim clienteSMTP As New SmtpClient(Login.wwwSerSMTP)
                            clienteSMTP.Credentials = New NetworkCredential(Login.wwwtxtEmail, Login.Crypt(Login.wwwSenhaEmail))
                            clienteSMTP.EnableSsl = True
                            clienteSMTP.Port = (Login.wwwtxtPorta)
                            clienteSMTP.Timeout = 200000
                            Try
                                clienteSMTP.Send(msg)
                                MessageBox.Show("Arquivo Enviado com sucesso")
                            Catch ex
                                MessageBox.Show("Falha ao enviar o arquivo: " & ex.Message, "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Finally
                                msg.Dispose()
                                clienteSMTP.Dispose()
                            End Try
                        End If
                    End If

                    ' Runs only when a key was taken from an accepted reply.
                    If retCS.Length > 3 Then
                        Dim Dv As New ClnVendas
                        With Dv
                            .NumPedido = Trim(txtPedido.Text)
                            .Impresso = ""
                        End With
                        ' Clears the order's Impresso value through ClnVendas.AltCupomPed.
                        Dv.AltCupomPed()
                        ImpCanc = New StreamWriter(Application.StartupPath & "\CFesCancelados\" & retCS & ".xml")
                        ' The sixth reply field is decoded from Base64 and stored as
                        ' CFesCancelados\<key>.xml, the file that all three print paths use.
                        ImpCanc.Write(Base64ToString(Sep_Delimitador("|", 6, ret)))
                        ImpCanc.Close()
                        ' When an ACBr folder longer than 5 characters is configured, printing is
                        ' handed over by overwriting ENT.Txt there with a single command line.
                        If Login.wLocalACBr.Length > 5 Then
                            ImpUlt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                            With ImpUlt
                                .WriteLine("SAT.ImprimirExtratoCancelamento(" & Application.StartupPath & "\CFesCancelados\" & retCS & ".xml)")
                            End With
                            ImpUlt.Close()
                        Else
                            If Val(Login.wModeloImpressora) = 2 Or Val(Login.wModeloImpressora) = 5 Then
                                xmlUlt = New XmlDocument()
                                xmlUlt.Load(Application.StartupPath & "\CFesCancelados\" & retCS & ".xml")
                                ' The Epson call gets the key without its CFeCanc prefix, a pipe,
                                ' and the assinaturaQRCODE text read from the saved XML.
                                PUlt = retCS.Replace("CFeCanc", "")
                                PUlt = PUlt & "|" & xmlUlt.Item("CFeCanc").Item("infCFe").Item("ide").Item("assinaturaQRCODE").InnerText

                                Try
                                    InterfaceEpsonNF.EPSON_SAT_Imprimir_Cancelamento(Application.StartupPath & "\CFesCancelados\" & retCS & ".xml", PUlt, "N")
                                    ' ret is reused here as a success flag: 1 if the Epson call
                                    ' returned without throwing, else 0.
                                    ret = 1
                                Catch exc
                                    ret = 0
                                End Try
                                If ret = 1 Then
                                    MessageBox.Show("Reimpressão de Extrato do Sat OK.", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("Erro ao imprimir o Extrato do Sat.", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            Else
                                ' Models other than 2 and 5 print the saved XML through the SI300
                                ' routine.
                                i = Declaracao_Func_SAT.SI300_iImprimirXML(Application.StartupPath & "\CFesCancelados\" & retCS & ".xml", Nothing, Nothing, 0, "000001", "5348521520150001", 1, True)
                            End If
                        End If
                    End If
                End If
            Else
                i = MessageBox.Show("Confirma o Cancelamento do Último Cupom? ", "Cancelamento de Cupom", MessageBoxButtons.YesNo)
                If i = DialogResult.Yes Then
                    ' Non-SAT path: asks the Bematech printer to cancel its last receipt.
                    Bematech.FiscalPrinter.Bematech_FI_CancelaCupom()
                End If
            End If
        End If
    End Sub

    Private Sub btnLibera_Click(sender As Object, e As EventArgs) Handles btnLPedido.Click
        ' Only an order with item rows is unlocked and its open-order marker reset; the form is
        ' cleared and the grids reloaded in either case.
        If dgvItens.RowCount > 0 Then
            Login.wPedOrcAbe = 0
            Dim Bj As New ClnVendas
            With Bj
                .NumPedido = txtPedido.Text
            End With
            Bj.DesbloqueiaPed()
        End If
        txtPedido.Text = 0
        mskCPF.Clear()
        txtPedido.Enabled = True
        txtPedido.Focus()
        CarregaGrid2()
        CarregaGrid3()
    End Sub

    Private Sub cmbCPF_CNPJ_TextChanged(sender As Object, e As EventArgs) Handles cmbCPF_CNPJ.TextChanged
        mskCPF.Clear()
        If cmbCPF_CNPJ.Text = "CNPJ" Then
            ' Masks are swapped with the document type and the field is cleared, so digits typed
            ' under the old mask are discarded.
            mskCPF.Mask = "00,000,000/0000-00"
            cmbCPF_CNPJ.SelectedIndex = 1
        Else
            mskCPF.Mask = "000,000,000-00"
            cmbCPF_CNPJ.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Drops every "CFe" and joins the rest in groups of 4 separated by spaces, e.g. "CFe" plus 44
    ''' digits gives 11 groups; a length that is not a multiple of 4 makes Substring throw on the
    ''' last group.
    ''' </summary>
    Private Function DivideChave(chave As String) As String
        chave = chave.Replace("CFe", "")
        Dim wchave As String = ""
        For i = 0 To chave.Length - 1 Step 4
            ' Only the group ending exactly at the string's end gets no trailing space.
            If i + 4 = chave.Length Then
                wchave = wchave & chave.Substring(i, 4)
            Else
                wchave = wchave & chave.Substring(i, 4) & " "
            End If
        Next
        Return wchave
    End Function
    ''' <summary>
    ''' Expects data as yyyyMMdd and hora as HHmmss, e.g. "12345678" and "102030" give "78/56/1234 -
    ''' 10:20:30"; shorter inputs make Substring throw.
    ''' </summary>
    Private Function DataHora(data As String, hora As String) As String
        Dim wData As String = ""
        wData = data.Substring(6, 2) & "/" & data.Substring(4, 2) & "/" & data.Substring(0, 4)
        wData = wData & " - " & hora.Substring(0, 2) & ":" & hora.Substring(2, 2) & ":" & hora.Substring(4, 2)
        Return wData
    End Function

End Class
