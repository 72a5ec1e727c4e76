' Lists delivery rows in a grid and lets the user confirm, partly confirm, cancel or reschedule
' them, and publish the grid as an HTML page. Every filter control (driver combo, date picker,
' order text box, pending checkbox) calls CarregaGrid, which rebuilds the grid through
' ClnVendas.LEntrega. The action handlers read fixed cell positions from the current or each grid
' row, pass them to ClnEntregas, and then reload the grid so it reflects the change. The
' form-level field wdados is the shared row counter for the loops, and westa carries the status
' filter between the checkbox and the grid load.
Imports System.IO
Imports System.Media
Imports System
Imports System.Drawing

Public Class ConsultaPed


    ''' <summary>
    ''' Row index shared by the whole-grid loops in btnAltTotal_Click, btnConfirma_Click and
    ''' btnProgWeb_Click; each resets it to 0 before looping, so it must not be relied on between
    ''' calls.
    ''' </summary>
    Dim wdados As Integer = 0
    Dim wprog As Integer = 0
    Dim wcanc As Integer = 0
    Dim wconf As Integer = 0
    ''' <summary>
    ''' Status filter sent as Estatus when loading the grid; chkPendente_Click switches it between a
    ''' single space and "/".
    ''' </summary>
    Dim westa As String = " "

    ''' <summary>
    ''' Reloads the grid from the current filters and reapplies widths and alignments, because
    ''' replacing DataSource rebuilds the columns. Any failure, such as a missing column name,
    ''' leaves the grid as the query left it.
    ''' </summary>
    Private Sub CarregaGrid()

        Dim cln As ClnVendas

        Try
            cln = New ClnVendas()

            With cln
                .Motorista = cmbPgmMotorista.Text
                ' Data gets the date seven days before the picker value, while LEntrega below gets
                ' the picker date itself; a picker on day 15 sends day 8 here and day 15 as the
                ' argument.
                .Data = Trim(Format(dtpData.Value.AddDays(-7), "dd/MM/yyyy"))
                .Ordem = txtOrdem.Text
                .Estatus = westa
            End With

            ' Only the first table of the returned data set is shown; the named columns below must
            ' exist in it.
            dgv.DataSource = cln.LEntrega(Trim(Format(dtpData.Value, "dd/MM/yyyy"))).Tables(0)


            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            dgv.Columns("Pedido").Width = 50
            dgv.Columns("Data").Width = 70
            dgv.Columns("Produto").Width = 250
            dgv.Columns("Und").Width = 30
            dgv.Columns("Qtd").Width = 50
            dgv.Columns("Observacao").Width = 180
            dgv.Columns("endereco").Width = 200
            dgv.Columns("ordem").Width = 20


            ' Column 3 holds the quantity that the confirm handlers read, so it is right-aligned;
            ' column 4 is centered.
            With dgv.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgv.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception

        End Try


    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' Builds the driver combo and loads the grid once. Setting txtOrdem below raises its
    ''' TextChanged, so the grid first loads before the combo is filled.
    ''' </summary>
    Private Sub ConsultaPed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The web publishing button appears only when Login.wLinha4 equals "01".
        If Login.wLinha4 = "01" Then
            btnProgWeb.Visible = True
        End If

        Dim cln As clnFuncionarios
        Dim dad As SqlClient.SqlDataReader

        ' Starts the order filter at 0, which also fires txtOrdem_TextChanged and reloads the
        ' grid.
        txtOrdem.Text = 0

        cln = New clnFuncionarios()

        dad = cln.ListarFuncionarios("")

        cmbPgmMotorista.Items.Add(" ")
        cmbPgmMotorista.Items.Add("PROGRAMADO")

        Do While dad.Read

            If CStr(dad.Item("cargo")) = "MOTORISTA" And CStr(dad.Item("estatus")) = "A" Then
                cmbPgmMotorista.Items.Add(dad.Item("apelido"))
            End If

        Loop

        dad.Close()

        cmbPgmMotorista.Items.Add("* Todos *")

        CarregaGrid()

    End Sub

    Private Sub dtpData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpData.ValueChanged

        CarregaGrid()

    End Sub
    Private Sub cmbOrdem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CarregaGrid()

    End Sub

    Private Sub cmbPgmMotorista_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPgmMotorista.TextChanged

        CarregaGrid()

    End Sub

    Private Sub btnAltItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltItem.Click

        ' Blocks rescheduling to a past day; today's date passes, because both sides are compared
        ' as dates without time.
        If CDate(Trim(dtpProgData.Text)) < CDate(Trim(Format(DateTime.Now, "dd/MM/yyyy"))) Then
            MessageBox.Show("Não é possível realizar a programação", "Programação com Data Retroativa")
            Exit Sub
        End If

        Dim wresp As Integer
        Dim wseq As String

        Dim ent As ClnEntregas

        Try

            ' MessageBox returns a DialogResult, and DialogResult.Yes has the same value as vbYes,
            ' so the conversion to Integer makes the comparison below work.
            wresp = CStr(MessageBox.Show("Confirma Reprogramação Parcial para --> " & dtpProgData.Text, dgv.CurrentRow.Cells(2).Value, MessageBoxButtons.YesNo))

            If wresp = vbYes Then
                ' Cell 8 holds the sequence that ReprogramarDat uses to find the row, here only
                ' for the selected row.
                wseq = dgv.CurrentRow.Cells(8).Value

                Try

                    ent = New ClnEntregas()

                    With ent
                        .Data = Trim(Format(dtpProgData.Value, "dd/MM/yyyy"))
                        .Sequencia = wseq
                    End With

                    ent.ReprogramarDat()

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Erro de Registro")
                End Try

                CarregaGrid()

            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Reschedules every row currently shown in the grid to the date in dtpProgData, one
    ''' ClnEntregas call per row.
    ''' </summary>
    Private Sub btnAltTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltTotal.Click

        If CDate(Trim(dtpProgData.Text)) < CDate(Trim(Format(DateTime.Now, "dd/MM/yyyy"))) Then
            MessageBox.Show("Não é possível realizar a programação", "Programação com Data Retroativa")
            Exit Sub
        End If

        Dim wresp As Integer
        Dim wseq As String

        Dim ent As ClnEntregas

        Try

            wresp = CStr(MessageBox.Show("Confirma Reprogramação Total para --> " & dtpProgData.Text, dgv.CurrentRow.Cells(2).Value, MessageBoxButtons.YesNo))

            If wresp = vbYes Then

                wdados = 0

                ' A failing row is skipped silently and the loop moves on, so the reload below
                ' shows which rows were changed.
                Do While wdados <= dgv.RowCount - 1

                    wseq = dgv.Rows(wdados).Cells(8).Value

                    Try

                        ent = New ClnEntregas()

                        With ent
                            .Data = Trim(Format(dtpProgData.Value, "dd/MM/yyyy"))
                            .Sequencia = wseq
                        End With

                        ent.ReprogramarDat()


                    Catch ex As Exception

                    End Try

                    wdados = wdados + 1

                Loop

                CarregaGrid()

            End If


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Confirms part of the selected row's quantity and records the rest as a new pending entry.
    ''' Entering more than the row quantity is refused; a blank answer counts as Cancel.
    ''' </summary>
    Private Sub btnConfParcial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfParcial.Click

        Dim wmsg As String
        Dim qtd As Object
        Dim wacrescimo As String = "N"

        wmsg = "Confirme a Qtd: "
        Dim QTDaconferir As String
        Dim zqtd As String = dgv.CurrentRow.Cells(3).Value
        QTDaconferir = dgv.CurrentRow.Cells(3).Value

        qtd = InputBox(wmsg, dgv.CurrentRow.Cells(2).Value, zqtd, 200, 200)

        ' InputBox returns an empty string when the user cancels or clears the box.
        If qtd = "" Then
            MsgBox("Clicou em Cancelar")
            Exit Sub
        End If

        Dim wqtd As String = qtd

        If CDbl(wqtd) > CDbl(QTDaconferir) Then
            MessageBox.Show("Quantidade Informada superior..", "Erro de Registro")
            Exit Sub
        End If

        ' With a row quantity of 10 and an answer of 4, QTDaconferir becomes 6 and the remainder
        ' flag is set; an answer of 10 leaves no remainder. The subtraction runs before the
        ' separator rewrite below, so it uses the local number format.
        If CDbl(wqtd) < CDbl(QTDaconferir) Then
            QTDaconferir = QTDaconferir - wqtd
            wacrescimo = "S"
        End If

        ' Strips thousands dots and turns the decimal comma into a dot before sending, so
        ' "1.250,5" becomes "1250.5".
        wqtd = Replace(wqtd, ".", "")
        wqtd = Replace(wqtd, ",", ".")
        QTDaconferir = Replace(QTDaconferir, ".", "")
        QTDaconferir = Replace(QTDaconferir, ",", ".")

        wconf = 0

        Dim ent1 As New ClnEntregas

        With ent1
            .Estatus = "/"
            .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            .NumPedido = dgv.CurrentRow.Cells(0).Value
            .Motorista = cmbPgmMotorista.Text
            .Obs = ""
            .cod_pro = dgv.CurrentRow.Cells(9).Value

            .ObsStatus = ""
            .Qtd = wqtd
            .Ordem = txtOrdem.Text
            .Sequencia = dgv.CurrentRow.Cells(8).Value
            .SeqPed = dgv.CurrentRow.Cells(11).Value

        End With

        ' The confirmed part is marked with status "/" through AltBaixa and then BxPedido2, in
        ' that order, using the sequence from cell 8 and the order item from cell 11.
        ent1.AltBaixa()

        ent1.BxPedido2()

        ' The remainder is written through Gravar with a blank status and order 0, so it appears
        ' as a separate row after the reload; in the example above that is a row of 6.
        If wacrescimo = "S" Then

            With ent1
                .Estatus = " "
                .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                .NumPedido = dgv.CurrentRow.Cells(0).Value
                .Qtd = QTDaconferir
                .cod_pro = dgv.CurrentRow.Cells(9).Value
                .Motorista = cmbPgmMotorista.Text
                .Obs = ""
                .ObsStatus = ""
                .SeqPed = dgv.CurrentRow.Cells(11).Value
                .Ordem = 0
            End With

            ent1.Gravar()

        End If

        CarregaGrid()

    End Sub

    ''' <summary>
    ''' Toggles between the blank status and "/", which is the status the confirm handlers write.
    ''' While "/" is selected, every action button except web publishing is disabled.
    ''' </summary>
    Private Sub chkPendente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPendente.Click

        If westa = " " Then
            westa = "/"
            btnConfirma.Enabled = False
            btnConfParcial.Enabled = False
            btnAltItem.Enabled = False
            btnAltTotal.Enabled = False
            btnOrdVoltou.Enabled = False
            btnCancela.Enabled = False

        Else
            westa = " "
            btnConfirma.Enabled = True
            btnConfParcial.Enabled = True
            btnAltTotal.Enabled = True
            btnAltItem.Enabled = True
            btnOrdVoltou.Enabled = True
            btnCancela.Enabled = True

        End If

        CarregaGrid()


    End Sub

    ''' <summary>
    ''' Starts a cancellation by showing the note box; the write happens only when Enter is pressed
    ''' in txtObservacao.
    ''' </summary>
    Private Sub btnCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancela.Click

        Label4.Visible = True
        txtObservacao.Visible = True
        txtObservacao.Focus()
        wcanc = 0

    End Sub

    ''' <summary>
    ''' On Enter, records the selected row with a blank status, its full quantity and the typed note
    ''' through AltBaixa2, then reloads and hides the note box.
    ''' </summary>
    Private Sub txtObservacao_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacao.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Marks the key as handled so the Enter character is not passed on to the text box.
            e.Handled = True

            Try

                Dim zqtd As String
                zqtd = dgv.CurrentRow.Cells(3).Value
                zqtd = Replace(zqtd, ".", "")
                zqtd = Replace(zqtd, ",", ".")

                wconf = 0

                Try

                    Dim ent As New ClnEntregas

                    With ent
                        .Estatus = " "
                        .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                        .NumPedido = dgv.CurrentRow.Cells(0).Value
                        .Motorista = cmbPgmMotorista.Text
                        .Obs = txtObservacao.Text
                        .cod_pro = dgv.CurrentRow.Cells(9).Value
                        .ObsStatus = ""
                        .Qtd = zqtd
                        .Ordem = txtOrdem.Text
                        .Sequencia = dgv.CurrentRow.Cells(8).Value
                        .SeqPed = dgv.CurrentRow.Cells(11).Value
                    End With

                    ent.AltBaixa2()

                    CarregaGrid()
                    Label4.Visible = False
                    txtObservacao.Visible = False

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Erro de Registro")
                End Try

            Catch ex As Exception

                Label4.Visible = False
                txtObservacao.Visible = False

            End Try

        End If


    End Sub

    ''' <summary>
    ''' Confirms every row in the grid with status "/" and its full quantity, calling AltBaixa and
    ''' then BxPedido2 per row, as the partial confirmation does for one row. An exception in any
    ''' row ends the handler, leaving earlier rows already written.
    ''' </summary>
    Private Sub btnConfirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirma.Click

        Dim wresp As Integer
        Dim zqtd As String

        wresp = CStr(MessageBox.Show("Confirma Entrega Total desta Ordem ", txtOrdem.Text, MessageBoxButtons.YesNo))

        If wresp = vbYes Then

            wdados = 0

            Do While wdados <= dgv.RowCount - 1

                zqtd = dgv.Rows(wdados).Cells(3).Value
                zqtd = Replace(zqtd, ".", "")
                zqtd = Replace(zqtd, ",", ".")

                wconf = 0

                Dim ent1 As New ClnEntregas

                With ent1
                    .Estatus = "/"
                    .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                    .NumPedido = dgv.Rows(wdados).Cells(0).Value
                    .Motorista = cmbPgmMotorista.Text
                    .Obs = ""
                    .cod_pro = dgv.Rows(wdados).Cells(9).Value
                    .ObsStatus = ""
                    .Qtd = zqtd
                    .Ordem = txtOrdem.Text
                    .Sequencia = dgv.Rows(wdados).Cells(8).Value
                    .SeqPed = dgv.Rows(wdados).Cells(11).Value

                End With

                ent1.AltBaixa()

                ent1.BxPedido2()

                wdados = wdados + 1

            Loop

            ' Resets the shared counter before the reload.
            wdados = 0

            CarregaGrid()

            MessageBox.Show("Procedimento Realizado Com Sucesso", txtOrdem.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    Private Sub txtOrdem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrdem.TextChanged

        CarregaGrid()


    End Sub

    ''' <summary>
    ''' Writes the grid to an HTML file in the application folder, named after Login.wChaveCli, and
    ''' then uploads that same file by FTP. The writer is closed in Finally so the file is flushed
    ''' before it is read back for the upload.
    ''' </summary>
    Private Sub btnProgWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgWeb.Click
        Dim fic As String = ""
        Dim SaveFileDialog As New SaveFileDialog
        Dim linha As Integer = 0
        Dim mygroup As String = ""
        Dim j As String = ""

        Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\Entregas" & Login.wChaveCli & ".html")
        Try

        fic += "<DOCTYPE html>" & vbCrLf
        fic += "<html>" & vbCrLf
        fic += vbTab & "<meta charset='UTF-8'/>" & vbCrLf
        fic += vbTab & "<link rel='stylesheet' type='text/css' href='estilo.css'/>" & vbCrLf
        fic += vbTab & "<script type='text/javascript' src='http://code.jquery.com/jquery-1.7.2.min.js'></script> " & vbCrLf
        fic += vbTab & "<script type='text/javascript' src='script.js'></script> " & vbTab & vbCrLf
        fic += "<head>" & vbCrLf
        fic += "</head>" & vbCrLf
        fic += "<body  bgcolor='#F5EFFB'>" & vbCrLf
        fic += vbTab & "<center><img src='telritro.jpg' height='93' width='233' border='0' alt='Descrição do logotipo do site'></center>" & vbCrLf
        fic += vbTab & "<img src='caminhao.jpg' height='93' width='233' border='0' alt='Descrição do logotipo do site'>" & vbCrLf
        fic += vbTab & "<div id='divConteudo'>" & vbCrLf
        fic += vbTab & vbTab & "<table id='tabela' BORDER=1 CELLSPACING=2 CELLPADDING=6>" & vbCrLf
        fic += vbTab & vbTab & vbTab & "<thead>" & vbCrLf
        fic += vbTab & vbTab & vbTab & vbTab & "<tr bgcolor='#CEECF5' > " & vbCrLf
        fic += vbTab & vbTab & vbTab & vbTab & vbTab & "<th>Pedido</th>" & vbCrLf
        fic += vbTab & vbTab & vbTab & vbTab & vbTab & "<th>Motorista</th>" & vbCrLf
        fic += vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
        fic += vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
        fic += vbTab & vbTab & vbTab & vbTab & vbTab & "<th><input type='text' id='txtColuna1'/></th>" & vbCrLf
        fic += vbTab & vbTab & vbTab & vbTab & vbTab & "<th><input type='text' id='txtColuna2'/></th>" & vbCrLf
        fic += vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
        fic += vbTab & vbTab & vbTab & "</thead>" & vbCrLf
        fic += vbTab & vbTab & vbTab & "<tbody>" & vbCrLf
        wdados = 0
        ' Each row emits cells 0, 12, 1, 3, 2, 4 and 6 in that order, every value passed through
        ' TextoHtml.
        Do While wdados <= dgv.RowCount - 1
            mygroup = dgv.Rows(wdados).Cells(12).Value
            If wdados = 0 Then
                j = mygroup
            End If

            ' The background alternates per group rather than per row: linha flips whenever cell
            ' 12 differs from the previous row. Values A, A, B, B, A give colors 0, 0, 1, 1, 0.
            If mygroup <> j Then
                j = dgv.Rows(wdados).Cells(12).Value
                If linha = 1 Then
                    linha = 0
                Else
                    linha = 1
                End If
            End If
            If linha = 0 Then
                fic += "<tr bgcolor='#F2E0F7'>" & _
                "<td align=center>" & TextoHtml(dgv.Rows(wdados).Cells(0).Value) & _
                "</td><td>" & TextoHtml(dgv.Rows(wdados).Cells(12).Value) & _
                "</td><td align=right>" & TextoHtml(dgv.Rows(wdados).Cells(1).Value) & _
                       "</td><td>" & TextoHtml(dgv.Rows(wdados).Cells(3).Value) & _
                       "</td><td>" & TextoHtml(dgv.Rows(wdados).Cells(2).Value) & _
                       "</td><td>" & TextoHtml(dgv.Rows(wdados).Cells(4).Value) & _
                     "</td><td align=right>" & TextoHtml(dgv.Rows(wdados).Cells(6).Value) & _
                       "</td></tr>" & vbCrLf
            Else
                fic += "<tr bgcolor='#CEF6CE'>" & _
               "<td align=center>" & TextoHtml(dgv.Rows(wdados).Cells(0).Value) & _
               "</td><td>" & TextoHtml(dgv.Rows(wdados).Cells(12).Value) & _
               "</td><td align=right>" & TextoHtml(dgv.Rows(wdados).Cells(1).Value) & _
                      "</td><td>" & TextoHtml(dgv.Rows(wdados).Cells(3).Value) & _
                      "</td><td>" & TextoHtml(dgv.Rows(wdados).Cells(2).Value) & _
                      "</td><td>" & TextoHtml(dgv.Rows(wdados).Cells(4).Value) & _
                     "</td><td align=right>" & TextoHtml(dgv.Rows(wdados).Cells(6).Value) & _
                       "</td></tr>" & vbCrLf
            End If

            wdados = wdados + 1
        Loop
        fic += vbTab & vbTab & vbTab & "</tbody>" & vbCrLf
        fic += vbTab & vbTab & "</table>" & vbCrLf
        fic += vbTab & "</div>" & vbCrLf
        fic += "</body>" & vbCrLf
        fic += "</html>" & vbCrLf

        ' The whole page is built in memory and written in one call.
        objWriter.Write(fic)
        Finally
            objWriter.Close()
        End Try

        ' The remote file name matches the local one, so each Login.wChaveCli value overwrites its
        ' own page.
        Dim ftp1 As System.Net.FtpWebRequest = System.Net.WebRequest.Create("ftp://ftp.entregas-web.example/wwwroot\Entregas" & Login.wChaveCli & ".html")

        With ftp1
            .Credentials = New System.Net.NetworkCredential("FTP_USER", "FTP_PASSWORD")
            .Proxy = Nothing
            .Method = System.Net.WebRequestMethods.Ftp.UploadFile
        End With

        ' The file is read back from disk after the writer has closed, so the bytes sent are
        ' exactly what was written.
        Dim fileContents As Byte() = System.IO.File.ReadAllBytes(Application.StartupPath & "\Entregas" & Login.wChaveCli & ".html")
        Dim myStream As System.IO.Stream = ftp1.GetRequestStream

        With myStream
            .Write(fileContents, 0, fileContents.Length)
            .Close()
            .Dispose()
        End With
        MessageBox.Show("Foi liberada a Programação para Web")

    End Sub

    ''' <summary>
    ''' Converts a grid cell value to HTML-safe text, returning an empty string for Nothing or
    ''' DBNull; "A&amp;B" becomes "A&amp;amp;B".
    ''' </summary>
    Private Function TextoHtml(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then
            Return ""
        End If
        Return System.Net.WebUtility.HtmlEncode(CStr(valor))
    End Function
End Class
