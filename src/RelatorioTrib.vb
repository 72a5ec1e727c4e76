' Loads tax-situation sale rows for a date range into a grid, prints a one-page summary grouped by
' CFOP, and emails the full listing as an HTML attachment. btnBuscar_Click fills the grid through
' CarregaGrid. It enables printing and sending only when rows came back, and any date change
' disables them again. Printing and emailing both walk the grid rows with the shared cursor
' wdados. Each groups adjacent rows that share the column 1 value. Sending writes the HTML to the
' startup folder, then issues mail commands one at a time through the file ENT.Txt.
Imports System.IO
Imports System.Net.Mail
Imports System.Net.Mime
Public Class RelatorioTrib
    ''' <summary>
    ''' WithEvents lets the PrintPage handler attach to each new PrintDocument assigned in
    ''' btnImprimir_Click without an explicit AddHandler.
    ''' </summary>
    Private WithEvents m_PrintDocument As Printing.PrintDocument
    ''' <summary>
    ''' Row cursor shared by the print and email loops; each of them sets it back to 0 before
    ''' walking the grid.
    ''' </summary>
    Dim wdados As Integer = 0
    Dim L As Integer = 0
    Dim wDesconto As String = 0
    Dim paginaAtual As Integer = 1


    ''' <summary>
    ''' Sets the start date text on ClnVendas.Data and passes the final date plus one day, formatted
    ''' dd/MM/yyyy, to ListaSitTrib. For example, if the final date is the last day of a month, the
    ''' first day of the next month is passed. Only the first table of the returned set is bound.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim x As New ClnVendas
            With x
                .Data = dtpInicio.Text
            End With
            dgv.DataSource = x.ListaSitTrib(Format(dtpFinal.Value.AddDays(1), "dd/MM/yyyy")).Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            ' These names must match the columns returned by ListaSitTrib. An unknown name gives
            ' Nothing, and setting Width on it throws, which lands in the Catch below.
            dgv.Columns("Data").Width = 70
            dgv.Columns("CFOP").Width = 50
            dgv.Columns("Produto").Width = 180
            dgv.Columns("qtd").Width = 100
            dgv.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgv.Columns("Valor").Width = 80
            dgv.Columns("Total").DefaultCellStyle.Format = "C2"
            dgv.Columns("Total").Width = 80
            dgv.Columns("NumPedido").Width = 60
            dgv.Columns("NCM").Width = 60
            dgv.Columns("icm").Width = 60
            ' Alignment goes by position, not name. Columns 0–3 and 6 are centred, and 4, 5 and 8
            ' are right-aligned. The same positions are read by the print and email code (1 CFOP,
            ' 5 total, 7 and 8 the last two email columns), so reordering the query's columns
            ' affects all three.
            With dgv.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(8)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
            ' Clearing the source leaves RowCount at 0, so btnBuscar_Click keeps print and send
            ' disabled after a failed load.
            dgv.DataSource = Nothing
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Refresh repaints the status strip at once, because CarregaGrid runs on the UI thread and
        ' would otherwise block the repaint until it returns.
        Princi.ToolStripStatusLabel4.Text = "Carregando Dados"
        Princi.StatusStrip1.Refresh()
        CarregaGrid()
        ' Print and send both read dgv.Rows(0) before looping, so they are enabled only when at
        ' least one row was loaded.
        btnEnviar.Enabled = dgv.RowCount > 0
        btnImprimir.Enabled = dgv.RowCount > 0
    End Sub

    ''' <summary>
    ''' A changed period invalidates the loaded rows. Sending or printing stays off until Buscar
    ''' reloads, so the period in the header matches the data.
    ''' </summary>
    Private Sub dtpInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpInicio.ValueChanged
        btnEnviar.Enabled = False
        btnImprimir.Enabled = False
    End Sub

    Private Sub dtpFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFinal.ValueChanged
        btnEnviar.Enabled = False
        btnImprimir.Enabled = False
    End Sub

    ''' <summary>
    ''' Each print resets the counters and builds a fresh PrintDocument. Answering Yes sends it
    ''' straight to the printer. Any other answer opens the preview, which raises PrintPage too.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        wdados = 0
        L = 0
        paginaAtual = 1
        m_PrintDocument = New Printing.PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.Document = m_PrintDocument
        PageSetupDialog1.Document = m_PrintDocument
        PageSetupDialog1.PageSettings.Landscape = False
        Dim r As String = MessageBox.Show("Deseja Imprimir o Relatório? " & Pedido.txtPedido.Text, Pedido.txtNome.Text, MessageBoxButtons.YesNo)
        If (r = DialogResult.Yes) Then
            m_PrintDocument.Print()
        Else
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Draws the whole report on a single page: a centred company header, a CFOP summary, then a
    ''' signature block. Header lines use fixed y positions 60–140. Below that, the local Total
    ''' carries the running y position.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim yPos As Single = 0.0
        Dim xPos As Single = 0.0
        Dim xMargemL As Single
        Dim xMargemR As Single
        Dim yMargemT As Single
        Dim yMargemF As Single
        Dim lineHeight As Single
        Dim Total As Integer = 0
        ' The left edge is pulled 100 units left of the margin, and all column x positions are
        ' offsets from it.
        xMargemL = e.MarginBounds.Left - 100
        yMargemT = e.MarginBounds.Top + 100
        xMargemR = e.MarginBounds.Right
        yMargemF = e.MarginBounds.Bottom - 10
        Dim Fonte As Font
        Dim Cf As New Pen(Color.Black, 1)

        Dim wFont10 As New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
        Dim wFont14 As New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
        Dim wFont8b As New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
        Dim wFont8i As New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
        Dim wFont8 As New Font(Login.wFonteTipoPedido, 8)
        Total = 140
        ' Centring sets x to half the page width minus half the measured text width. For example,
        ' a page 1100 wide and text 200 wide gives x = 450.
        Dim tamanhoP As Single = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpreNome, wFont8b).Width / 2))
        e.Graphics.DrawString(Login.wEmpreNome, wFont8b, Brushes.Black, tamanhoP, 60, New StringFormat)
        tamanhoP = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpEnder, wFont8).Width / 2))
        e.Graphics.DrawString(Login.wEmpEnder, wFont8, Brushes.Black, tamanhoP, 80, New StringFormat)
        tamanhoP = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("Relatório Tributário", wFont8).Width / 2))
        e.Graphics.DrawString("Relatório Tributário", wFont8, Brushes.Black, tamanhoP, 100, New StringFormat)
        e.Graphics.DrawString("Periodo: " & dtpInicio.Text & " - " & dtpFinal.Text, wFont10, Brushes.Red, xMargemL + 10, 120, New StringFormat)
        tamanhoP = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("Resumo por CFOP", wFont8).Width / 2))
        e.Graphics.DrawString("Resumo por CFOP", wFont8, Brushes.Black, tamanhoP, 140, New StringFormat)
        Dim fm As New StringFormat
        fm.Alignment = StringAlignment.Far
        ' Each step adds a fixed height to Total, moving the next line or rule down the page.
        Total = Total + 20
        e.Graphics.DrawLine(Cf, 0, Total, 400, Total)
        Total = Total + 15
        e.Graphics.DrawString("CFOP".ToUpper, wFont8, Brushes.Black, xMargemL + 10, Total, New StringFormat)
        e.Graphics.DrawString("Qtd Itens".ToUpper, wFont8, Brushes.Black, xMargemL + 160, Total, New StringFormat)
        e.Graphics.DrawString("Total".ToUpper, wFont8, Brushes.Black, xMargemL + 60, Total, New StringFormat)
        Total = Total + 15
        e.Graphics.DrawLine(Cf, 0, Total, 400, Total)
        Total = Total + 15
        wdados = 0
        ' Both CFOP holders start at row 0's value, so the first row counts as the same group and
        ' is accumulated instead of flushing an empty group.
        Dim wcodESt As String = dgv.Rows(wdados).Cells(1).Value
        Dim wcodESt1 As String = dgv.Rows(wdados).Cells(1).Value
        Dim wQtItens As String = 0
        Dim wTot As String = 0
        ' Rows merge only while the CFOP stays the same as the previous row, so a CFOP that
        ' reappears later prints a second line. For example, rows 5102(10), 5102(20), 5405(5) give
        ' count 2 and total 30 for 5102. Row 2 then prints that line and restarts the group at
        ' count 1, total 5.
        While wdados <= dgv.RowCount - 1
            wcodESt1 = dgv.Rows(wdados).Cells(1).Value
            If Not wcodESt = wcodESt1 Then
                e.Graphics.DrawString(wcodESt, wFont8, Brushes.Black, xMargemL + 10, Total, New StringFormat)
                e.Graphics.DrawString(wQtItens, wFont8, Brushes.Black, xMargemL + 180, Total, New StringFormat)
                ' CDbl converts the String accumulator back to a number so FormatCurrency can
                ' render it with two decimals.
                e.Graphics.DrawString(FormatCurrency(CDbl(wTot), 2), wFont8, Brushes.Black, xMargemL + 90, Total, New StringFormat)
                wQtItens = 1
                ' A new group starts with the current row already counted, since its value must
                ' not be lost when the previous group is flushed.
                wTot = dgv.Rows(wdados).Cells(5).Value
                Total = Total + 20
                wcodESt = wcodESt1
            Else
                ' The accumulators are Strings. Adding a number makes VB convert and add them
                ' numerically, and the result is stored back as text.
                wQtItens = wQtItens + 1
                wTot = wTot + dgv.Rows(wdados).Cells(5).Value
            End If
            wdados = wdados + 1
        End While
        ' The loop only prints a group when a different CFOP follows, so the last group is written
        ' here after the loop ends.
        e.Graphics.DrawString(wcodESt, wFont8, Brushes.Black, xMargemL + 10, Total, New StringFormat)
        e.Graphics.DrawString(wQtItens, wFont8, Brushes.Black, xMargemL + 180, Total, New StringFormat)
        e.Graphics.DrawString(FormatCurrency(CDbl(wTot), 2), wFont8, Brushes.Black, xMargemL + 90, Total, New StringFormat)
        Total = Total + 25
        e.Graphics.DrawLine(Cf, 0, Total, 400, Total)
        Total = Total + 40
        ' Signature rule, caption, current time and the logged-in user name are each centred with
        ' the same half-width formula.
        tamanhoP = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("__________________________________________", wFont8).Width / 2))
        e.Graphics.DrawString("__________________________________________", wFont8, Brushes.Black, tamanhoP, Total, New StringFormat)
        Total = Total + 15
        tamanhoP = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("Assinatura", wFont8).Width / 2))
        e.Graphics.DrawString("Assinatura", wFont8, Brushes.Black, tamanhoP, Total, New StringFormat)
        Total = Total + 15
        tamanhoP = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Date.Now.ToString, wFont8).Width / 2))
        e.Graphics.DrawString(Date.Now.ToString, wFont8, Brushes.Black, tamanhoP, Total, New StringFormat)
        Total = Total + 15
        tamanhoP = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("Impresso : " & Trim(Login.UsernameTextBox.Text), wFont8).Width / 2))
        e.Graphics.DrawString("Impresso : " & Trim(Login.UsernameTextBox.Text), wFont8, Brushes.Black, tamanhoP, Total, New StringFormat)
        Total = Total + 15
        e.Graphics.DrawString("*", wFont8, Brushes.Black, xMargemL + 10, Total, New StringFormat)
        Total = Total + 15
        e.Graphics.DrawString("*", wFont8, Brushes.Black, xMargemL + 10, Total, New StringFormat)
        Total = Total + 15
        e.Graphics.DrawString("*", wFont8, Brushes.Black, xMargemL + 10, Total, New StringFormat)
        ' The logo resource is drawn at the top-left corner, scaled to 80 by 50.
        e.Graphics.DrawImage(My.Resources.Escala, 10, 10, 80, 50)

        ' The pen, fonts and format are created on every page render, so they are released here
        ' each time.
        fm.Dispose()
        Cf.Dispose()
        wFont10.Dispose()
        wFont14.Dispose()
        wFont8b.Dispose()
        wFont8i.Dispose()
        wFont8.Dispose()

        ' Only one page is produced per print job.
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Builds an HTML listing of every grid row with a subtotal after each CFOP group, saves it,
    ''' then sends it by mail.
    ''' </summary>
    Private Sub btnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviar.Click
        wdados = 0
        If dgv.RowCount > 0 Then
            Dim wTot As String = 0
            Dim wwest As String = ""
            Dim wwest1 As String = ""
            Dim msage As String
            Dim caption As String
            Dim defaultValue As Object
            msage = "Email Destino"
            caption = "Confirme o email"

            ' The address box is pre-filled with Login.wEmailFiscal. A blank answer, including
            ' Cancel, which returns an empty string, ends without writing anything.
            defaultValue = InputBox(msage, caption, Login.wEmailFiscal, 350, 250)
            If Trim(CStr(defaultValue)) = "" Then
                Exit Sub
            End If
            Dim mensagem As New MailMessage()
            Dim wbody As String
            wdados = 0
            Dim wLinha As Integer = 0
            Princi.ToolStripStatusLabel4.Text = "Preparando Arquivo para Envio"
            Princi.StatusStrip1.Refresh()
            wbody = "<head><title> Relatório Tributário </title></head>"
            wbody = wbody & "<img src='Logo.jpg' width='200'>"
            wbody = wbody & "<h3><i><center> " & Login.wEmpreNome & " <center></i></h3>"
            wbody = wbody & "<h4><i><center> " & Login.wEmpEnder & " <center></i></h4>"
            wbody = wbody & "<h4><i><center> " & Login.wEmpreCnpj & " / " & Login.wEmpTel & " <center></i></h4>"
            wbody = wbody & "<h4> Periodo: " & dtpInicio.Text & " a " & dtpFinal.Text & " </h4>"
            wbody = wbody & "<br>"
            wbody = wbody & "<table border=1>"
            wbody = wbody & "<tr><td bgcolor=LightSkyBlue> " & "Data" & " <td bgcolor=LightGreen> " & "CFOP" & " <td bgcolor=LightGreen> " & "Descricao" & " <td bgcolor=LightGreen> " & "Qtd" & "  <td bgcolor=LightGreen> " & "Valor" & " <td bgcolor=LightGreen> " & "Total" & "   <td bgcolor=LightSkyBlue> " & "NCM" & "  <td bgcolor=LightSkyBlue> " & "ICM" & "  </tr>"
            ' Same adjacent-CFOP grouping as the print page, but every row is also written. A
            ' subtotal row goes in before the first row of each new CFOP. With 5102(10), 5102(20),
            ' 5405(5), the output is two 5102 rows, a subtotal of 30, the 5405 row, and a final
            ' subtotal of 5.
            Dim wcodESt As String = dgv.Rows(wdados).Cells(1).Value
            Dim wcodESt1 As String = dgv.Rows(wdados).Cells(1).Value
            Dim wQtItens As String = 0
            While wdados <= dgv.RowCount - 1
                wcodESt1 = dgv.Rows(wdados).Cells(1).Value
                If Not wcodESt = wcodESt1 Then
                    wbody = wbody & "<tr><td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td bgcolor=RosyBrown>" & "Total Apurado..." & "" & FormatCurrency(CDbl(wTot), 2) & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: right;'>" & "---" & "</tr>"
                    wTot = dgv.Rows(wdados).Cells(5).Value
                    wcodESt = wcodESt1
                Else
                    wTot = wTot + dgv.Rows(wdados).Cells(5).Value
                End If
                ' Cells 0–5, 7 and 8 are written in the order of the header row above, and cell 6
                ' is not exported.
                wbody = wbody & "<tr>" & "<td style='text-align: center;'>" & dgv.Rows(wdados).Cells(0).Value & "<td style='text-align: left;'>" & dgv.Rows(wdados).Cells(1).Value & "<td style='text-align: left;'>" & dgv.Rows(wdados).Cells(2).Value & "<td style='text-align: center;'>" & dgv.Rows(wdados).Cells(3).Value & "<td style='text-align: right;'>" & FormatCurrency(dgv.Rows(wdados).Cells(4).Value, 2) & "<td style='text-align: right;'>" & FormatCurrency(dgv.Rows(wdados).Cells(5).Value, 2) & "<td style='text-align: center;'>" & dgv.Rows(wdados).Cells(7).Value & "<td style='text-align: right;'>" & dgv.Rows(wdados).Cells(8).Value & "</tr>"
                wdados = wdados + 1
            End While
            ' Closing subtotal for the last group, which the loop never flushes.
            wbody = wbody & "<tr><td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td bgcolor=RosyBrown>" & "Total Apurado..." & "" & FormatCurrency(CDbl(wTot), 2) & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: right;'>" & "---" & "</tr>"
            wbody = wbody & "</table>"
            wbody = wbody & " <br />"
            wbody = wbody & " <br />"
            wbody = wbody & " <br />"
            wbody = wbody & "Enviado por.." & Login.UsernameTextBox.Text & "<br />"
            wbody = wbody & "_________________________________________<br />"
            wbody = wbody & Login.wwwtxtEmail & "<br />"
            ' The file name comes from the start month, end month and end year. For example,
            ' months 1 and 3 give "1_3_<year>-RTr.html" in the startup folder. The attach command
            ' below rebuilds the same path, so both expressions must stay identical. Sending again
            ' for the same period overwrites the file.
            Dim wArquivo As New StreamWriter(Application.StartupPath & "\" & Month(dtpInicio.Text) & "_" & Month(dtpFinal.Text) & "_" & Year(dtpFinal.Text) & "-RTr.html")
            Try
                wArquivo.Write(wbody)
            Finally
                wArquivo.Close()
            End Try
            Princi.ToolStripStatusLabel4.Text = "Arquivo preparado"
            ' Mail is driven by writing one command at a time to ENT.Txt in the Login.wLocalACBr
            ' folder. Each write replaces the previous command, and the pauses keep the commands
            ' about a second apart. The order is Novo, AdicionaPara, AdicionaCC, Assunto,
            ' AdicionaAnexo, Enviar.
            Dim w As StreamWriter = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            w.WriteLine("EMAIL.Novo()")
            w.Close()
            Princi.ToolStripStatusLabel4.Text = "Gerando E-Mail"
            Princi.StatusStrip1.Refresh()
            System.Threading.Thread.Sleep(1000)
            System.Threading.Thread.Sleep(1000)
            ' Commands use parentheses and commas as argument delimiters, so these characters and
            ' line breaks are stripped from the typed address before it is embedded.
            Dim wEmailDestino As String = Replace(Replace(Replace(Replace(Replace(CStr(defaultValue), vbCr, ""), vbLf, ""), "(", ""), ")", ""), ",", "")
            w = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' The recipient is added with the label Contabilidade as its second argument.
            w.WriteLine("EMAIL.AdicionaPara(" & wEmailDestino & ",Contabilidade)")
            w.Close()
            System.Threading.Thread.Sleep(1000)
            w = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' The address from Login.wwwtxtEmail is copied on every message.
            w.WriteLine("EMAIL.AdicionaCC(" & Login.wwwtxtEmail & ")")
            w.Close()
            System.Threading.Thread.Sleep(1000)
            w = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            w.WriteLine("EMAIL.Assunto(Relatório Tributário)")
            w.Close()
            Princi.ToolStripStatusLabel4.Text = "Anexando Arquivo(s)"
            Princi.StatusStrip1.Refresh()
            System.Threading.Thread.Sleep(1000)
            w = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' Attaches the HTML saved above; the path must match the StreamWriter path exactly.
            w.WriteLine("EMAIL.AdicionaAnexo(" & Application.StartupPath & "\" & Month(dtpInicio.Text) & "_" & Month(dtpFinal.Text) & "_" & Year(dtpFinal.Text) & "-RTr.html)")
            w.Close()
            System.Threading.Thread.Sleep(1000)
            w = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            w.WriteLine("EMAIL.Enviar()")
            w.Close()
            Princi.ToolStripStatusLabel4.Text = "Relatório Tributário Enviado"
            ' Shown once the Enviar command is written. No result is read back, so this message
            ' does not confirm delivery.
            MessageBox.Show("Mensagem Enviada")

        End If
    End Sub
End Class
