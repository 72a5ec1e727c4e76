' Prints a one-page employee time sheet and emails a generated record ("Ficha") or contract
' ("Contrato") document for the Funcionarios form. The PrintPage handler reads the employee's
' name, role and working and lunch hours from the form, then draws one table row per day from
' dtpInicio to dtpFinal. The two send buttons follow the same path: read a base folder from
' rcscx.txt beside the executable, build "<base>\Documento\<prefix><TextBox3>.doc", ask for a
' recipient and send the file as an attachment over SMTP. The form fields wdados and paginaAtual
' and the Login values wLinha1, wLinha4 and wFonteTipoPedido are shared state read or changed
' here.
Imports System.Drawing.Printing
Imports System.Drawing.StringFormat
Imports System.IO
Imports System.Math
Imports System.Environment
Imports System.Globalization.CultureInfo
Imports Microsoft.VisualBasic.DateAndTime
Imports Ionic.Zip


Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for each page that m_PrintDocument prints, and draws the whole sheet in a single call,
    ''' header first, then the day rows, then the column lines, whose length depends on how many
    ''' rows were drawn.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        'cria uma caneta para linhas
        Dim objCanetaLinha As New Pen(Color.Black, 1.0F)

        'cria um objeto de fonte
        Dim objFontePequena As System.Drawing.Font
        Dim objFonteNegrito As System.Drawing.Font
        Dim objFonteMaior As System.Drawing.Font
        Dim objFonteTComPedido As System.Drawing.Font
        Dim objFonteBotaoOK As System.Drawing.Font

        'cria variáveis para conversão em centímetros da área imprimivel
        Dim larguraImpressaoCM As Single = 0.0F
        Dim alturaImpressaoCM As Single
        Dim posAtualY As Single = 0.0F

        'cria a posição horizontal e vertical inicial de impressão
        Dim posXAtual As Single
        Dim posYAtual As Single
        Dim alturaAtual As Single

        Dim posFinalY As Single
        Dim posFinalX As Single

        Dim linhaAtual As Integer
        Dim contaLinhasImpressas As Integer

        'configura a área livre para impressão
        posXAtual = e.MarginBounds.Left
        posYAtual = e.MarginBounds.Top + 100
        posFinalX = e.MarginBounds.Right
        posFinalY = e.MarginBounds.Bottom

        ' Replaces the left margin with a fixed x of 20, so every column offset below (+90, +180,
        ' +600 and so on) is measured from 20. posFinalX keeps the right margin as the right end
        ' of every line.
        posXAtual = 20
        'imprime o texto na posição atual

        Dim wLinha2 As String
        Dim wLinha1 As String
        Dim wRua As String
        Dim wEndereco As String
        Dim dInicio As Date
        Dim dFinal As Date

        ' The font family comes from Login.wFonteTipoPedido. When Login.wLinha4 is "04", every
        ' font except the 12-point one is one point smaller, for example 7 instead of 8.
        If Login.wLinha4 <> "04" Then
            objFonteNegrito = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            objFonteMaior = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            objFontePequena = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            objFonteTComPedido = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            objFonteBotaoOK = New Font(Login.wFonteTipoPedido, 8)
        Else
            objFonteNegrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            objFonteMaior = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            objFontePequena = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            objFonteTComPedido = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            objFonteBotaoOK = New Font(Login.wFonteTipoPedido, 7)
        End If

        linhaAtual = 0
        contaLinhasImpressas = 0
        wRua = ""
        wEndereco = ""
        wLinha2 = ""
        wLinha1 = ""

        ' Header rows use fixed y positions from 35 to 135 in steps of 20, not posYAtual. wLinha1,
        ' wLinha2 and wRua are still empty here, so the CNPJ and address labels print with nothing
        ' after them.
        e.Graphics.DrawString(wLinha1, objFontePequena, Brushes.Black, posXAtual, 35, New StringFormat)
        e.Graphics.DrawString("Funcionário:", objFonteBotaoOK, Brushes.Black, posXAtual, 55, New StringFormat)
        e.Graphics.DrawString(txtNome.Text, objFonteBotaoOK, Brushes.Black, posXAtual + 90, 55, New StringFormat)
        e.Graphics.DrawString("CNPJ:" & wLinha2, objFonteBotaoOK, Brushes.Black, posXAtual + 370, 55, New StringFormat)

        e.Graphics.DrawString("Cargo:", objFonteBotaoOK, Brushes.Black, posXAtual, 75, New StringFormat)
        e.Graphics.DrawString(txtCargo.Text, objFonteBotaoOK, Brushes.Black, posXAtual + 60, 75, New StringFormat)
        e.Graphics.DrawString("Endereco:" & wRua, objFonteBotaoOK, Brushes.Black, posXAtual + 320, 75, New StringFormat)

        e.Graphics.DrawString("Seg. a Quinta:", objFonteBotaoOK, Brushes.Black, posXAtual, 95, New StringFormat)
        e.Graphics.DrawString(mskHorTrabSS.Text, objFonteBotaoOK, Brushes.Black, posXAtual + 90, 95, New StringFormat)
        e.Graphics.DrawString("Sexta:", objFonteBotaoOK, Brushes.Black, posXAtual + 250, 95, New StringFormat)
        e.Graphics.DrawString(mskHorTrabSe.Text, objFonteBotaoOK, Brushes.Black, posXAtual + 310, 95, New StringFormat)
        e.Graphics.DrawString("Sábado:", objFonteBotaoOK, Brushes.Black, posXAtual + 500, 95, New StringFormat)
        e.Graphics.DrawString(mskHorTrabSA.Text, objFonteBotaoOK, Brushes.Black, posXAtual + 560, 95, New StringFormat)

        e.Graphics.DrawString("Almoço:", objFonteBotaoOK, Brushes.Black, posXAtual, 115, New StringFormat)
        e.Graphics.DrawString(mskAlmSS.Text, objFonteBotaoOK, Brushes.Black, posXAtual + 90, 115, New StringFormat)
        e.Graphics.DrawString("Almoço:", objFonteBotaoOK, Brushes.Black, posXAtual + 250, 115, New StringFormat)
        e.Graphics.DrawString(mskAlmSE.Text, objFonteBotaoOK, Brushes.Black, posXAtual + 310, 115, New StringFormat)
        e.Graphics.DrawString("Almoço:", objFonteBotaoOK, Brushes.Black, posXAtual + 500, 115, New StringFormat)
        e.Graphics.DrawString(mskAlmSA.Text, objFonteBotaoOK, Brushes.Black, posXAtual + 560, 115, New StringFormat)

        e.Graphics.DrawString("Folha de Ponto Ref.: ", objFonteBotaoOK, Brushes.Black, posXAtual, 135, New StringFormat)
        ' The period is printed as the two date pickers show it, in their current display format.
        e.Graphics.DrawString(dtpInicio.Text & " a " & dtpFinal.Text, objFonteNegrito, Brushes.Black, posXAtual + 160, 135, New StringFormat)
        e.Graphics.DrawString("Intervalo p/Cafe: 15 Minutos", objFonteNegrito, Brushes.Black, posXAtual + 400, 135, New StringFormat)

        ' The rule at y = 150 is the top of the table, and the vertical column lines drawn after
        ' the loop also start at 150.
        e.Graphics.DrawLine(objCanetaLinha, posXAtual, 150, posFinalX, 150)

        e.Graphics.DrawString("DIA", objFonteBotaoOK, Brushes.Black, posXAtual, 165, New StringFormat)
        e.Graphics.DrawString("ENTRADA", objFonteBotaoOK, Brushes.Black, posXAtual + 90, 165, New StringFormat)
        e.Graphics.DrawString("INTERVALO", objFonteBotaoOK, Brushes.Black, posXAtual + 210, 165, New StringFormat)
        e.Graphics.DrawString("SAÍDA", objFonteBotaoOK, Brushes.Black, posXAtual + 400, 165, New StringFormat)
        e.Graphics.DrawString("VISTO", objFonteBotaoOK, Brushes.Black, posXAtual + 600, 165, New StringFormat)


        ' These sub-headings split the INTERVALO column into its entry and exit halves around x +
        ' 270, where a separate divider is drawn from y = 190.
        e.Graphics.DrawString("Entrada", objFonteTComPedido, Brushes.Black, posXAtual + 190, 185, New StringFormat)
        e.Graphics.DrawString("Saída", objFonteTComPedido, Brushes.Black, posXAtual + 280, 185, New StringFormat)

        ' The first day row starts at y = 205, just below the sub-headings at 185.
        posAtualY = 205
        Dim dInicio1, dFinal1 As String
        dInicio1 = dtpInicio.Text
        dFinal1 = dtpFinal.Text
        ' wdados is a form field that this loop reuses as the day offset from dtpInicio.Value.
        ' Resetting it to 0 makes every print start again from the first day.
        wdados = 0
        ' Each pass draws the day number and the short weekday name for dtpInicio.Value plus
        ' wdados days, then increments wdados. The end date is compared with the date string the
        ' previous pass stored in dInicio1.
        Do While CDate(dFinal1) >= CDate(dInicio1)
            linhaAtual = linhaAtual + 1
            dInicio1 = dtpInicio.Value.AddDays(wdados)
            e.Graphics.DrawString(Format(CDate(dInicio1), "dd"), objFonteTComPedido, Brushes.Black, posXAtual, posAtualY, New StringFormat)
            e.Graphics.DrawString(Format(CDate(dInicio1), "ddd"), objFonteTComPedido, Brushes.Black, posXAtual + 30, posAtualY, New StringFormat)
            contaLinhasImpressas = contaLinhasImpressas + 1
            ' Each row takes 25 units: the text, a rule 20 below it, then a 5-unit gap. Three rows
            ' move posAtualY from 205 to 280.
            posAtualY += 20
            e.Graphics.DrawLine(objCanetaLinha, posXAtual, posAtualY, posFinalX, posAtualY)
            posAtualY += 5
            contaLinhasImpressas = contaLinhasImpressas + 1
            wdados = wdados + 1
        Loop
        ' The vertical lines are drawn after the loop because they run down to the final
        ' posAtualY, the y of the last row's rule.
        e.Graphics.DrawLine(objCanetaLinha, posXAtual + 80, 150, posXAtual + 80, posAtualY)
        e.Graphics.DrawLine(objCanetaLinha, posXAtual + 180, 150, posXAtual + 180, posAtualY)
        ' This divider starts at 190, not 150, so the INTERVALO heading stays one cell wide while
        ' the rows below it are split into two.
        e.Graphics.DrawLine(objCanetaLinha, posXAtual + 270, 190, posXAtual + 270, posAtualY)
        e.Graphics.DrawLine(objCanetaLinha, posXAtual + 350, 150, posXAtual + 350, posAtualY)
        e.Graphics.DrawLine(objCanetaLinha, posXAtual + 500, 150, posXAtual + 500, posAtualY)
        e.Graphics.DrawLine(objCanetaLinha, posFinalX, 150, posFinalX, posAtualY)

        contaLinhasImpressas = contaLinhasImpressas + CInt(objFonteBotaoOK.GetHeight(e.Graphics))
        contaLinhasImpressas = contaLinhasImpressas + 1

        ' paginaAtual is a form field and goes up by one on each PrintPage call.
        paginaAtual = paginaAtual + 1

        ' No further PrintPage call follows, so all day rows go onto this one page, however many
        ' days the range covers.
        e.HasMorePages = False

        ' The pen and all five fonts are created on each call, so they are disposed here before
        ' the handler returns.
        objCanetaLinha.Dispose()
        objFonteNegrito.Dispose()
        objFonteMaior.Dispose()
        objFontePequena.Dispose()
        objFonteTComPedido.Dispose()
        objFonteBotaoOK.Dispose()

    End Sub

    ''' <summary>
    ''' Sends the Ficha document for the number in TextBox3 to an address the user types in. A
    ''' missing document, a short address or a failed send each ends with its own message box.
    ''' </summary>
    Private Sub btnEnvFicha_Click(sender As Object, e As EventArgs) Handles btnEnvFicha.Click

        Dim oEmail As Object
        Dim mensagem As String = "Ficha que será enviada para:"
        Dim titulo As String = "Envio  de Ficha"
        Dim wemail As String = "contador@escritorio.example "
        Dim nvez As String = 24
        ' InputBox returns an empty string when the user cancels. That fails the length test below
        ' and shows the "not registered" message.
        oEmail = InputBox(mensagem, titulo, wemail, 200, 200)
        Dim sr As StreamReader
        Dim sArquivo As String
        sArquivo = ""
        Dim wArquivoLido As String = ""
        Dim wLocalArquivoEnvio As String
        Dim wAnexo As String

        ' The file holds the base folder path. Without it the form closes and nothing is sent.
        If File.Exists(Application.StartupPath & "\rcscx.txt") Then
            sr = New StreamReader(Application.StartupPath & "\rcscx.txt")
            sArquivo = sr.ReadLine()
            Do While sArquivo <> Nothing
                ' Lines are joined with no separator, so a path split over two lines is read as
                ' one path.
                wArquivoLido = wArquivoLido & sArquivo
                sArquivo = sr.ReadLine
            Loop
            sr.Close()
        Else
            ' Close does not end this method, so it returns here explicitly.
            Me.Close()
            Exit Sub
        End If
        wLocalArquivoEnvio = wArquivoLido & "\Documento\"
        ' For TextBox3 " 12 ", this is <base>\Documento\Ficha12.doc.
        wAnexo = wLocalArquivoEnvio & "Ficha" & Trim(TextBox3.Text) & ".doc"
        If Trim(oEmail).Length > 10 Then
            ' The document must already exist under the Documento folder. This handler only sends
            ' it and does not create it.
            If File.Exists(wAnexo) Then
                Using client As New System.Net.Mail.SmtpClient() 'Instanciando a classe SmtpClient
                ' An address that passes the length test but is not a valid address shows the
                ' failure message.
                Dim recipient As System.Net.Mail.MailAddress = Nothing
                Try
                    recipient = New System.Net.Mail.MailAddress(oEmail) 'Instanciando
                Catch ex As FormatException
                    MessageBox.Show("Falha ao Enviar Ficha.. " & TextBox3.Text)
                    ' Leaving the method here still disposes client, because the exit happens
                    ' inside its Using block.
                    Exit Sub
                End Try
                Dim email As New System.Net.Mail.MailAddress("administracao@empresa.example") 'Informando o email
                Using message As New System.Net.Mail.MailMessage(email, recipient) 'Instanciando
                Dim mensagemHTML As String 'Declarando variável
                mensagemHTML = "Segue Ficha em anexo" & vbNewLine 'Mensagem recebida
                mensagemHTML = mensagemHTML & vbNewLine & "-----------------------------------------" & vbNewLine

                'Atribuindo algumas propriedades
                message.IsBodyHtml = True
                ' The subject carries both the document number from TextBox3 and the unit chosen
                ' in cmbEmpresa.
                message.Subject = "Ficha N. " & TextBox3.Text & " Ref. a Unidade: " & cmbEmpresa.Text
                message.Body = mensagemHTML
                message.Bcc.Add("suporte@fornecedor.example")
                ' The Attachment opens wAnexo. Disposing message at the end of its Using block
                ' releases the attachment and the file with it.
                message.Attachments.Add(New System.Net.Mail.Attachment(wAnexo))
                Dim smtpUserInfo As New System.Net.NetworkCredential("envio@fornecedor.example", "<SMTP_PASSWORD>") 'Dados do rementente

                ' Host, credentials and SSL must all be set before Send, because the SmtpClient
                ' was created with no settings.
                client.Host = "smtp.gmail.com" 'Servidor do Gmail
                client.UseDefaultCredentials = False
                client.Credentials = smtpUserInfo
                client.EnableSsl = True 'Habilitando SSL

                Try
                    client.Send(message) 'Enviando o email
                    MessageBox.Show("Ok...Ficha Enviada " & TextBox3.Text)
                Catch ex As Exception 'Caso o email não possa ser enviado
                    MessageBox.Show("Falha ao Enviar Ficha.. " & TextBox3.Text)
                End Try
                End Using
                End Using
            Else

                MessageBox.Show("Não foi gerado Ficha.. " & TextBox3.Text)

            End If

        Else
            MessageBox.Show("Email não cadastrado.. " & TextBox3.Text)

        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the Ficha sender, but with the "Contrato" file prefix and texts, and
    ''' with extra blind copies chosen by Login.wLinha1.
    ''' </summary>
    Private Sub btnEnvCont_Click(sender As Object, e As EventArgs) Handles btnEnvCont.Click

        Dim oEmail As Object
        Dim mensagem As String = "Contrato que será enviada para:"
        Dim titulo As String = "Envio  de Contrato"
        Dim wemail As String = "contador@escritorio.example "
        Dim nvez As String = 24
        oEmail = InputBox(mensagem, titulo, wemail, 200, 200)

        Dim sr As StreamReader
        Dim sArquivo As String
        sArquivo = ""
        Dim wArquivoLido As String = ""
        Dim wLocalArquivoEnvio As String
        Dim wAnexo As String

        If File.Exists(Application.StartupPath & "\rcscx.txt") Then
            sr = New StreamReader(Application.StartupPath & "\rcscx.txt")
            sArquivo = sr.ReadLine()
            Do While sArquivo <> Nothing
                wArquivoLido = wArquivoLido & sArquivo
                sArquivo = sr.ReadLine
            Loop
            sr.Close()
        Else
            Me.Close()
            Exit Sub
        End If
        wLocalArquivoEnvio = wArquivoLido & "\Documento\"
        ' For TextBox3 "7", the file sought is <base>\Documento\Contrato7.doc.
        wAnexo = wLocalArquivoEnvio & "Contrato" & Trim(TextBox3.Text) & ".doc"
        If Trim(oEmail).Length > 10 Then
            If File.Exists(wAnexo) Then
                Using client As New System.Net.Mail.SmtpClient() 'Instanciando a classe SmtpClient
                Dim recipient As System.Net.Mail.MailAddress = Nothing
                Try
                    recipient = New System.Net.Mail.MailAddress(oEmail) 'Instanciando
                Catch ex As FormatException
                    MessageBox.Show("Falha ao Enviar Contrato.. " & TextBox3.Text)
                    Exit Sub
                End Try
                Dim email As New System.Net.Mail.MailAddress("administracao@empresa.example") 'Informando o email
                Using message As New System.Net.Mail.MailMessage(email, recipient) 'Instanciando
                Dim mensagemHTML As String 'Declarando variável
                mensagemHTML = "Segue Contrato em anexo" & vbNewLine 'Mensagem recebida
                mensagemHTML = mensagemHTML & vbNewLine & "-----------------------------------------" & vbNewLine

                'Atribuindo algumas propriedades
                message.IsBodyHtml = True
                message.Subject = "Contrato N. " & TextBox3.Text & " Ref. a Unidade: " & cmbEmpresa.Text
                message.Body = mensagemHTML
                message.Bcc.Add("suporte@fornecedor.example")
                ' When Login.wLinha1 is "01", two more blind-copy addresses are added. Any other
                ' value adds a single, different one.
                If Login.wLinha1 = "01" Then
                    message.Bcc.Add("administracao@empresa.example")
                    message.Bcc.Add("diretoria@empresa.example")

                Else
                    message.Bcc.Add("gerencia@empresa.example")

                End If

                message.Attachments.Add(New System.Net.Mail.Attachment(wAnexo))
                Dim smtpUserInfo As New System.Net.NetworkCredential("envio@fornecedor.example", "<SMTP_PASSWORD>") 'Dados do rementente

                client.Host = "smtp.gmail.com" 'Servidor do Gmail
                client.UseDefaultCredentials = False
                client.Credentials = smtpUserInfo
                client.EnableSsl = True 'Habilitando SSL
                Try
                    client.Send(message) 'Enviando o email
                    MessageBox.Show("Ok...Contrato Enviada " & TextBox3.Text)
                Catch ex As Exception 'Caso o email não possa ser enviado
                    MessageBox.Show("Falha ao Enviar Contrato.. " & TextBox3.Text)
                End Try
                End Using
                End Using
            Else
                MessageBox.Show("Não foi gerado Contrato.. " & TextBox3.Text)

            End If
        Else
            MessageBox.Show("Email não Cadastrado.. " & TextBox3.Text)

        End If


    End Sub

    ''' <summary>
    ''' The grid is reloaded on every text change, which means on each keystroke typed into the
    ''' combo box.
    ''' </summary>
    Private Sub cmbPesEmp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPesEmp.TextChanged
        CarregaGrid()
    End Sub



    ''' <summary>
    ''' Stops the Enter key's default handling in this box, then lets through only digits, Backspace
    ''' and the comma.
    ''' </summary>
    Private Sub txtReferencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReferencia.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
        End If

        ' Any other character, such as "." or a letter, has its KeyChar overwritten, so it is not
        ' inserted. A value like "12,5" can still be typed.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Like cmbPesEmp, each change to the text reloads the grid through CarregaGrid.
    ''' </summary>
    Private Sub cmbEst_TextChanged(sender As Object, e As EventArgs) Handles cmbEst.TextChanged
        CarregaGrid()
    End Sub

End Class
