' Collects a cash-withdrawal amount and prints its slip, restricts freight, volume, weight and
' extra-expense boxes to decimal input, and drives an external fiscal monitor through a command
' file. Each monitor command is written alone into ENT.Txt under Login.wLocalACBr, and every new
' StreamWriter opened with append False empties that file first. The email handler therefore
' writes one command per file, waits between writes, and keeps this order: generate PDF, Novo,
' recipients, subject, body, attachments, Enviar. WModeloFiscal picks between the "2" path and the
' other path.
Imports System.Drawing.Printing
Imports System.IO
Imports BemaFiscal

Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

#Region "Sangria de Recolhimento de Valores do Caixa"

    ''' <summary>
    ''' wSangria is reset to 0 before the prompt, so it holds a nonzero amount only after a numeric
    ''' reply. The preview and page-setup dialogs are bound to the new document but never shown.
    ''' Print sends it straight to the printer.
    ''' </summary>
    Private Sub btnSangria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSangria.Click
        Dim Valor2 As String, wRecolher
        Valor2 = "0"
        wSangria = 0
        wRecolher = InputBox("Informe o valor da Sangria", "Sangria de Valores", Valor2, 30, 500)
        ' An empty reply (including Cancel) prints no slip.
        If wRecolher <> "" Then
        Else
            Exit Sub
        End If

        ' IsNumeric and the implicit conversion into wSangria follow the current culture. On a
        ' comma-decimal system "150,50" passes, while text such as "abc" prints nothing.
        If IsNumeric(wRecolher) = True Then
            wSangria = wRecolher

            Me.m_PrintDocument3 = New PrintDocument

            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            Me.m_PrintDocument3.PrinterSettings.DefaultPageSettings.Landscape = True
            PrintPreviewDialog1.Document = Me.m_PrintDocument3
            PageSetupDialog1.Document = Me.m_PrintDocument3
            PageSetupDialog1.PageSettings.Landscape = False
            Me.m_PrintDocument3.Print()
        Else
            wRecolher = 0
        End If


    End Sub

#End Region

#Region "Maquina Fiscal"

    Private Sub btnCEP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCEP.Click
        LocCEP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Enter is swallowed, a blank box becomes "0", and a TAB moves focus on. A period is turned
    ''' into a comma. A second comma, or any key other than a digit, Backspace or comma, is replaced
    ''' by NullChar, which the box drops. Typing "12.5." leaves "12,5". The Enter key itself also
    ''' becomes NullChar, which is harmless since it is already handled.
    ''' </summary>
    Private Sub txtFrete_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrete.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If txtFrete.Text = "" Then
                Me.txtFrete.Text = 0
            End If
            SendKeys.Send("{TAB}")
        End If

        If e.KeyChar = Chr(46) Then
            e.KeyChar = Chr(44)
        End If

        If e.KeyChar = Chr(44) And (InStr(txtFrete.Text, ",") <> 0) Then
            e.KeyChar = ControlChars.NullChar
        ElseIf (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> ControlChars.Back And e.KeyChar <> Chr(44) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtFrete, applied to txtVolumeTransp: Enter fills a blank with "0" and tabs
    ''' on, a period becomes a comma, and only digits, one comma and Backspace are kept.
    ''' </summary>
    Private Sub txtVolumeTransp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVolumeTransp.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If txtVolumeTransp.Text = "" Then
                Me.txtVolumeTransp.Text = 0
            End If
            SendKeys.Send("{TAB}")
        End If

        If e.KeyChar = Chr(46) Then
            e.KeyChar = Chr(44)
        End If

        If e.KeyChar = Chr(44) And (InStr(txtVolumeTransp.Text, ",") <> 0) Then
            e.KeyChar = ControlChars.NullChar
        ElseIf (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> ControlChars.Back And e.KeyChar <> Chr(44) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtFrete, applied to txtPesoTransp.
    ''' </summary>
    Private Sub txtPesoTransp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPesoTransp.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If txtPesoTransp.Text = "" Then
                Me.txtPesoTransp.Text = 0
            End If
            SendKeys.Send("{TAB}")
        End If

        If e.KeyChar = Chr(46) Then
            e.KeyChar = Chr(44)
        End If

        If e.KeyChar = Chr(44) And (InStr(txtPesoTransp.Text, ",") <> 0) Then
            e.KeyChar = ControlChars.NullChar
        ElseIf (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> ControlChars.Back And e.KeyChar <> Chr(44) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtFrete, applied to txtDespAdic.
    ''' </summary>
    Private Sub txtDespAdic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDespAdic.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If txtDespAdic.Text = "" Then
                Me.txtDespAdic.Text = 0

            End If
            SendKeys.Send("{TAB}")
        End If

        If e.KeyChar = Chr(46) Then
            e.KeyChar = Chr(44)
        End If

        If e.KeyChar = Chr(44) And (InStr(txtDespAdic.Text, ",") <> 0) Then
            e.KeyChar = ControlChars.NullChar
        ElseIf (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> ControlChars.Back And e.KeyChar <> Chr(44) Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Label71 needs at least 9 characters so that Substring(5,2) and Substring(7,2) exist. Those
    ''' four characters, after "20", name the monthly folder: characters 5 to 8 "AABB" give
    ''' "\20AABB". Label74 supplies the event file name.
    ''' </summary>
    Private Sub btnUltEvento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUltEvento.Click

        If Label71.Text.Length < 9 Then
            Exit Sub
        End If
        Dim w5 As StreamWriter = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        w5.WriteLine("NFe.ImprimirEvento(" & Login.wLocalNFeXML & "\20" & Label71.Text.Substring(5, 2) & Label71.Text.Substring(7, 2) & "\" & Label74.Text & "-procEventoNFe.xml,,,1,true)")
        w5.Close()

    End Sub

    ''' <summary>
    ''' The key is the 44 characters after the first three of txtChavNFe, so the text needs at least
    ''' 47 characters, which the length &gt; 46 test ensures. Process.Start opens the built query
    ''' address in the default handler.
    ''' </summary>
    Private Sub btnConSefaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConSefaz.Click

        If txtChavNFe.Text.Length > 46 Then
            System.Diagnostics.Process.Start("http://www.nfe.fazenda.gov.br/portal/consultaRecaptcha.aspx?tipoConteudo=XbSeqxE8pl8=&tipoConsulta=completa&nfe=" & txtChavNFe.Text.Substring(3, 44) & "&")
        End If

    End Sub

    ''' <summary>
    ''' Any text longer than 30 characters passes for model "2". Every other model needs at least 47
    ''' characters, because that path later reads Substring(3,44).
    ''' </summary>
    Private Sub btnEnviaSat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviaSat.Click

        If txtCupom.Text.Length > 30 Then
            If WModeloFiscal <> "2" AndAlso txtCupom.Text.Length < 47 Then
                Exit Sub
            End If

            Dim sEmail, xEmail As String, wEmail
            sEmail = "Email do Cliente"
            xEmail = "Confirme o email do Cliente"

            ' The prompt is prefilled with a default address. An empty reply, including Cancel,
            ' sends nothing.
            wEmail = InputBox(sEmail, xEmail, "suporte@empresa.example", 350, 250)

            If wEmail <> "" Then

                ' This writer is opened before the branch, so its first command (the PDF
                ' generation) goes into the file it just truncated in both paths.
                Dim w5 As StreamWriter = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                If WModeloFiscal = "2" Then
                    ' Model "2" uses the whole txtCupom text as the file name under CFes, for both
                    ' the source XML and the PDF to create.
                    w5.WriteLine("SAT.GerarPDFExtratoVenda(" & Application.StartupPath & "\CFes\" & txtCupom.Text & ".xml," & Application.StartupPath & "\CFes\" & txtCupom.Text & ".pdf)")
                    w5.Close()
                    ' The 7-second pause gives the monitor time to build the PDF before the email
                    ' commands start. The later 1-second pauses keep each rewrite of ENT.Txt from
                    ' overwriting a command the monitor has not yet read.
                    System.Threading.Thread.Sleep(7000)

                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.Novo()")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.AdicionaPara(" & Trim(wEmail) & "," & Trim(txtNome.Text) & ")")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.Assunto(Cupom Fiscal Emitido Referente ao Pedido: " & txtPedido.Text & ")")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.TextoAlternativo(Em Anexo segue os Arquivos)")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    ' Each attachment is added only if its file exists. If the PDF was not
                    ' finished within the wait, the email goes out with the XML alone.
                    If System.IO.File.Exists(Application.StartupPath & "\CFes\" & txtCupom.Text & ".xml") = True Then
                        System.Threading.Thread.Sleep(1000)
                        w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                        w5.WriteLine("EMAIL.AdicionaAnexo(" & Application.StartupPath & "\CFes\" & txtCupom.Text & ".xml)")
                        w5.Close()
                    End If
                    System.Threading.Thread.Sleep(1000)
                    If System.IO.File.Exists(Application.StartupPath & "\CFes\" & txtCupom.Text & ".pdf") = True Then
                        System.Threading.Thread.Sleep(1000)
                        w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                        w5.WriteLine("EMAIL.AdicionaAnexo(" & Application.StartupPath & "\CFes\" & txtCupom.Text & ".pdf)")
                        w5.Close()
                    End If
                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.Enviar()")
                    w5.Close()

                    ' The message appears once Enviar has been written to the file; nothing here
                    ' checks the monitor's result.
                    MessageBox.Show("Arquivo Enviado com sucesso")
                Else


                    ' The company CNPJ with ".", "/" and "-" removed names the folder. "20" plus
                    ' characters 5 to 8 of txtCupom names the monthly subfolder, and the full text
                    ' plus "-procNFe.xml" is the file.
                    w5.WriteLine("NFE.ImprimirDanfePDF(" & "C:\Unimake\UniNFe\" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "") & "\Enviado\Autorizados\20" & txtCupom.Text.Substring(5, 2) & "" & txtCupom.Text.Substring(7, 2) & "\" & txtCupom.Text & "-procNFe.xml)")
                    w5.Close()
                    System.Threading.Thread.Sleep(7000)

                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.Novo()")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.AdicionaPara(" & Trim(wEmail) & "," & Trim(txtNome.Text) & ")")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    ' Only this path also adds the company's own address, from Login.wwwtxtEmail
                    ' with Login.wEmpreRazao as the name, as a second recipient.
                    w5.WriteLine("EMAIL.AdicionaPara(" & Trim(Login.wwwtxtEmail) & "," & Trim(Login.wEmpreRazao) & ")")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.Assunto(Cupom Fiscal Emitido Referente ao Pedido: " & txtPedido.Text & ")")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.TextoAlternativo(Em Anexo segue os Arquivos)")
                    w5.Close()

                    System.Threading.Thread.Sleep(1000)
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    ' The authorized XML is attached by the same path used to generate the PDF,
                    ' without the existence test applied to the PDF below.
                    w5.WriteLine("EMAIL.AdicionaAnexo(C:\Unimake\UniNFe\" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "") & "\Enviado\Autorizados\20" & txtCupom.Text.Substring(5, 2) & "" & txtCupom.Text.Substring(7, 2) & "\" & txtCupom.Text & "-procNFe.xml)")
                    w5.Close()


                    ' The PDF name uses the 44-character key (txtCupom from index 3) plus
                    ' "-nfe.pdf", inside the CNPJ folder's NFCe and monthly subfolders.
                    If System.IO.File.Exists("C:\ACBrMonitorPLUS\PDF\" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "") & "\NFCe\20" & txtCupom.Text.Substring(5, 2) & txtCupom.Text.Substring(7, 2) & "\NFCe\" & txtCupom.Text.Substring(3, 44) & "-nfe.pdf") = True Then
                        System.Threading.Thread.Sleep(1000)
                        w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                        w5.WriteLine("EMAIL.AdicionaAnexo(" & "C:\ACBrMonitorPLUS\PDF\" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "") & "\NFCe\20" & txtCupom.Text.Substring(5, 2) & txtCupom.Text.Substring(7, 2) & "\NFCe\" & txtCupom.Text.Substring(3, 44) & "-nfe.pdf)")
                        w5.Close()
                    End If

                    System.Threading.Thread.Sleep(1000)
                    ' Enviar is written last, after all attachments, so the monitor sends the
                    ' message with everything queued.
                    w5 = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    w5.WriteLine("EMAIL.Enviar()")
                    w5.Close()

                    MessageBox.Show("Arquivo Enviado com sucesso")
                End If
            End If
        End If

    End Sub
#End Region

End Class
