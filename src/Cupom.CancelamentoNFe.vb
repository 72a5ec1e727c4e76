' Handlers on the Cupom form cover NF-e cancellation and the exchange of NF-e XML files over FTP.
' Cancellation builds a pipe-delimited key|value request from the form fields and Login settings,
' then writes it to two folders. It then logs the occurrence, updates the order through ClnVendas,
' waits, and writes an ENT.Txt command asking for the event XML to be printed. Sending uploads a
' local XML named after the key, and receiving downloads a "-nfe.xml" file into Login.wLocalNFe
' through DownloadViaFTP.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The dialog is modal, so this handler resumes only after Municipios closes.
    ''' </summary>
    Private Sub btnMunicipio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMunicipio.Click
        Municipios.ShowDialog()
    End Sub

    ''' <summary>
    ''' Every change of the picker value reloads the grid through CarregaGrid3.
    ''' </summary>
    Private Sub dtpDataImpF_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataImpF.ValueChanged
        CarregaGrid3()
    End Sub

    Private Sub txtNFeCEP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNFeCEP.KeyPress
        ' Only digits, backspace and comma get through; any other key, such as a letter or "-", is
        ' replaced so it is not typed.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub btnCancNFe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancNFe.Click
        ' The key field must have at least 47 characters because the key is read later as
        ' Substring(3, 44), which needs index 46. Protocol and reason must each be longer than 10
        ' characters.
        If Len(Me.txtChavNFe.Text) >= 47 And Len(Me.txtProtAutorizacao.Text) > 10 And Len(Me.txtMotCancelamento.Text) > 10 Then
            ' Only a Yes answer goes on; any other answer leaves without writing anything.
            Dim Sn As Integer = Trim(MessageBox.Show("Deseja realmente realizar o Cancelamento desta NF-e? ", "Cancelamento de NF-e", MessageBoxButtons.YesNo))
            If Sn = vbYes Then
                Dim Cmd As String = ""
                ' The same request goes to two files with one name, one in the application folder
                ' and one in Login.wLocalNFe; spaces are stripped from the key, so "12 34" becomes
                ' "1234", and an existing file is overwritten.
                Dim arq As New StreamWriter(Application.StartupPath & "\" & Me.txtChavNFe.Text.Replace(" ", "") & "-ped-eve.txt")
                Dim arqUsuDados As New StreamWriter(Login.wLocalNFe & "\" & Me.txtChavNFe.Text.Replace(" ", "") & "-ped-eve.txt")
                Cmd = Cmd & "idLote|00" & Trim(Me.txtPedido.Text) & vbNewLine
                Cmd = Cmd & "evento|1" & vbNewLine
                ' Id joins the event type, the 44-character key taken from index 3, and "01",
                ' which matches nSeqEvento 1 below.
                Cmd = Cmd & "Id|ID110111" & Me.txtChavNFe.Text.Substring(3, 44) & "01" & vbNewLine
                Cmd = Cmd & "cOrgao|35" & vbNewLine
                ' tpAmb is only the first character of lblCondNFe.
                Cmd = Cmd & "tpAmb|" & Me.lblCondNFe.Text.Substring(0, 1) & vbNewLine
                ' Punctuation is stripped from the company number, so "11.222.333/0001-44" becomes
                ' "11222333000144".
                Cmd = Cmd & "CNPJ|" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & vbNewLine
                Cmd = Cmd & "chNFe|" & Me.txtChavNFe.Text.Substring(3, 44) & vbNewLine
                ' The "zzz" specifier appends the local UTC offset as +hh:mm or -hh:mm.
                Cmd = Cmd & "dhEvento|" & Date.Now.ToString("yyyy-MM-ddTHH:mm:sszzz") & vbNewLine
                Cmd = Cmd & "tpEvento|110111" & vbNewLine
                Cmd = Cmd & "nSeqEvento|1" & vbNewLine
                Cmd = Cmd & "verEvento|1.00" & vbNewLine
                Cmd = Cmd & "descEvento|Cancelamento" & vbNewLine
                Cmd = Cmd & "nProt|" & Trim(Me.txtProtAutorizacao.Text) & vbNewLine
                ' Only Ã and Ç are replaced in the reason; other accented letters pass through
                ' unchanged.
                Cmd = Cmd & "xJust|" & Trim(Me.txtMotCancelamento.Text).Replace("Ã", "A").Replace("Ç", "C") & vbNewLine
                ' Every single quote in the whole request, including any typed in the reason,
                ' becomes a double quote.
                Cmd = Replace(Cmd, "'", ControlChars.Quote)
                arq.Write(Cmd)
                arq.Close()
                arqUsuDados.Write(Cmd)
                arqUsuDados.Close()

                ' This message appears before the database update below runs, so it shows even if
                ' that update then fails.
                MessageBox.Show("NFe " & Me.txtNumNfe.Text & " Cancelada" & ControlChars.NewLine + ControlChars.NewLine + _
                                "O cancelamento sendo autorizado o mesmo será aberto ao clicar em Ok", "Cancelamento de NFe", MessageBoxButtons.OK, _
                MessageBoxIcon.Information)

                Dim log = New ClnLogin
                With log
                    .Usuario = Login.UsernameTextBox.Text
                    .Ocorrencia = "Cancelamento de NFe " & Me.txtNumNfe.Text
                End With
                log.GravOcorrencia()

                Dim Venda = New ClnVendas
                Dim Obj As SqlDataReader

                Obj = Venda.VerifiEmp("")
                Obj.Close()

                Try
                    ' Any failure here shows the error and stops before printing. The request files
                    ' and log entry already exist by this point.
                    Venda.AtunNFePedCanc(Me.txtPedido.Text).Close()
                Catch Erro As Exception
                    MessageBox.Show("Acesso negado.." & vbNewLine & Erro.Message)
                    Exit Sub
                End Try

                ' The UI thread is blocked for seven seconds before the print command is written.
                System.Threading.Thread.Sleep(7000)

                ' Passing False overwrites ENT.Txt, so it holds only this command.
                Dim arqnew As New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                ' Key characters 5-8 are the year and month digits that follow the two-digit state
                ' code. A key continuing "YYMM" therefore maps to folder "20YYMM", where the file
                ' named key + "_110111_01-procEventoNFe.xml" is expected.
                arqnew.WriteLine("NFE.ImprimirEvento(" & Login.wLocalNFeXML & "\20" & Me.txtChavNFe.Text.Substring(5, 2) & Me.txtChavNFe.Text.Substring(7, 2) & "\" & Me.txtChavNFe.Text.Substring(3, 44) & "_110111_01-procEventoNFe.xml,,,,1)")
                arqnew.Close()

            End If
        End If
    End Sub

    Private Sub btnEnvXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnvXML.Click
        ' Any key longer than two characters is accepted, and unlike in cancellation its spaces
        ' are kept in both file names.
        If Me.txtChavNFe.Text.Length > 2 Then
            ' The remote path joins Login.wChaveCli and the key with a backslash, plus ".xml".
            Dim FTPRequest As System.Net.FtpWebRequest = System.Net.FtpWebRequest.Create("ftp://ftp.nfe-review.example/NFe/" & Login.wChaveCli & "\" & Me.txtChavNFe.Text & ".xml")
            With FTPRequest
                .Credentials = New System.Net.NetworkCredential("FTP_USER", "FTP_PASSWORD")
                ' Setting Proxy to Nothing makes the request connect directly.
                .Proxy = Nothing
                .Method = Net.WebRequestMethods.Ftp.UploadFile
            End With
            Dim Stream As Stream = Nothing
            Try
                ' The whole file is read into memory before connecting, so a missing local file
                ' lands in the Catch block before any FTP traffic.
                Dim Buffer As Byte() = IO.File.ReadAllBytes(Application.StartupPath & "\" & Me.txtChavNFe.Text & ".xml")
                Stream = FTPRequest.GetRequestStream
                With Stream
                    .Write(Buffer, 0, Buffer.Length)
                    .Close()
                    .Dispose()
                End With
                ' The upload is only confirmed when GetResponse returns without an exception;
                ' closing it releases the connection.
                FTPRequest.GetResponse().Close()
            Catch Erro As Exception
                MessageBox.Show(Erro.Message, "Envio de NF-e para Verificação")
                Exit Sub
            Finally
                If Stream IsNot Nothing Then Stream.Dispose()
            End Try

            MessageBox.Show("NF-e Encaminhada", "Envio de NF-e para Verificação")
        End If
    End Sub

    Private Sub btnRecXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecXML.Click
        If Me.txtChavNFe.Text.Length > 2 Then
            Dim Sn As Integer = Trim(MessageBox.Show("Deseja Realmente Baixar a Correção desta NF-e? ", "Baixa de Correção de NF-e", MessageBoxButtons.YesNo))
            Select Case Sn
                Case DialogResult.Yes
                    ' The remote name is the key plus "-nfe.xml" under the Login.wChaveCli folder.
                    Dim srcFile As String = "ftp://ftp.nfe-review.example/NFe/" & Login.wChaveCli & "\" & Me.txtChavNFe.Text & "-nfe.xml"
                    If srcFile = "" Then
                        MsgBox("Informe a URL completa e o nome do arquivo para download via FTP...")
                    End If
                    ' The credentials are passed through unchanged to DownloadViaFTP.
                    DownloadViaFTP(srcFile, "FTP_USER", "FTP_PASSWORD")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The download is saved to Login.wLocalNFe under the name that GetName takes from the source
    ''' path.
    ''' </summary>
    Private Sub DownloadViaFTP(ByVal arquivoFonte As String, ByVal userName As String, ByVal password As String)
        Dim FTPRequest As System.Net.FtpWebRequest
        Dim FTPResponse As System.Net.FtpWebResponse = Nothing
        Dim FTPStream As IO.Stream = Nothing
        Dim FileStream As IO.FileStream = Nothing
        ' The buffer holds 4096 bytes, indices 0 to 4095, so the file is copied in chunks of that
        ' size.
        Dim buffer(4095) As Byte
        Dim bytesRead As Integer
        Dim ArquivoTmp As String = My.Computer.FileSystem.CombinePath(Login.wLocalNFe & "\", My.Computer.FileSystem.GetName(arquivoFonte))

        Try
            'cria uma requisição via FTP
            FTPRequest = System.Net.WebRequest.Create(New Uri(arquivoFonte))
            'define as credenciais de autenticação
            FTPRequest.Credentials = New System.Net.NetworkCredential(userName, password)
            'não mantém a conexão após envio do arquivo
            FTPRequest.KeepAlive = False
            'define arquivo de transferência como binário
            FTPRequest.UseBinary = True
            'define método de requisição
            FTPRequest.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
            'recupera o stream de resposta
            FTPResponse = FTPRequest.GetResponse
            FTPStream = FTPResponse.GetResponseStream()
            'cria o arquivo local para receber o download
            FileStream = New IO.FileStream(ArquivoTmp, IO.FileMode.Create)
            'loop para download arquivo via stream de bytes
            Do
                ' Read returns 0 only at the end of the stream; the final Write of 0 bytes adds
                ' nothing, and then the loop ends.
                bytesRead = FTPStream.Read(buffer, 0, buffer.Length)
                FileStream.Write(buffer, 0, bytesRead)
            Loop While bytesRead <> 0
            MsgBox("Download completo! " & vbNewLine & ArquivoTmp)
        Catch e As Exception
            ' On failure the opened streams are closed here before leaving; the local file may
            ' already exist, since FileMode.Create creates or truncates it before any bytes
            ' arrive.
            MsgBox("Erro durante a realização do FTP " & vbNewLine & e.Message)
            If FileStream IsNot Nothing Then FileStream.Close()
            If FTPStream IsNot Nothing Then FTPStream.Close()
            If FTPResponse IsNot Nothing Then FTPResponse.Close()
            Exit Sub
        End Try
        For i As Integer = 0 To 100 Step 1
        Next
        'fecha arquivo local e streams
        FTPStream.Close()
        ' Flush pushes any buffered bytes to disk before the file is closed.
        FileStream.Flush()
        FileStream.Close()
        FTPResponse.Close()
        MsgBox("Download completo! ")
    End Sub
End Class
