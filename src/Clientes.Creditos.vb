Imports System.Data.SqlClient

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records a customer credit in four writes, in this order: a cash-sheet entry, a daily cash
    ''' entry, the customer's credit balance and an occurrence row. Only the first write is inside a
    ''' Try. If it fails, the handler leaves before the other three run and before the grid reload
    ''' at the end.
    ''' </summary>
    Private Sub btnGravOcor_Click(sender As System.Object, e As System.EventArgs) Handles btnGravOcor.Click
        ' Val reads only up to the first character that is not part of a number, so "12,50" counts
        ' as 12. This test only decides whether the typed amount is positive.
        If Val(txtValOcor.Text) > 0 Then

            Dim i As Integer
            ' MessageBox.Show returns a DialogResult, and Yes has the same value as vbYes. Any
            ' other answer skips all four writes but still reaches the reset and reload below.
            i = MessageBox.Show("Deseja Realizar o Registro do Crédito? ", "Credito de Cliente", MessageBoxButtons.YesNo)
            If i = vbYes Then

                Dim cln As clnClientes
                Dim ctl As ClnContas
                Dim Rsf As SqlDataReader

                'Atualiza valor
                txtValOcor.Text = Replace(txtValOcor.Text, ",", ".")

                ' If no payment-form row matches the code, the bank stays "0".
                Dim wTbBanco As String = "0"
                Dim clnF As New ClnFormaPgt
                ' The first two characters of the combo text are taken as the payment-form code
                ' and trimmed, so "1 - Cash" gives "1". A combo text shorter than two characters
                ' makes Substring throw.
                Rsf = clnF.PesqForma(Trim(cmbFormaOcor.Text.Substring(0, 2)))
                If Rsf.Read = True Then
                    wTbBanco = Rsf("banco")
                End If
                ' The reader is closed here, before the cash-sheet entry is written.
                Rsf.Close()
                'atualiza caixa folha---------
                Dim fcx2 As New ClnBancos
                With fcx2
                    ' The date is passed as a dd/MM/yyyy string, for example "05/03/2024", and not
                    ' as a Date.
                    .Registro = Trim(Format(Date.Now, "dd/MM/yyyy"))
                    ' By this point the decimal comma has been replaced by a period, so "12,50" is
                    ' stored as "12.50".
                    .Credito = txtValOcor.Text
                    .Debito = 0
                    ' The entry's description is column 0 of the customer row selected in dgv.
                    .Descricao = dgv.CurrentRow.Cells(0).Value
                    .Nome = "Lanç. Cta Receber"
                    .Fator = "x>"
                    .Usuario = Login.UsernameTextBox.Text
                    .Mes = Date.Now.Month
                    .Ano = Date.Now.Year
                    .Banco = wTbBanco
                    .Tipo = "$"
                End With
                Try
                    ' If this write throws, the user sees the error and the handler exits. The
                    ' daily cash, credit and occurrence writes then never happen.
                    fcx2.GraLancFolhaCaixa()
                Catch ex As Exception
                    MessageBox.Show("Não foi possível gravar o lançamento: " & ex.Message, "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                'Atualiza caixa dia-----------------
                Dim cln3 As New ClnVendas
                With cln3
                    ' Here the same two-character code is sent without trimming, so "1 " keeps its
                    ' trailing space.
                    .formapgto = cmbFormaOcor.Text.Substring(0, 2)
                    .Data = Trim(Format(Date.Now, "dd/MM/yyyy"))
                    .ValorCred = txtValOcor.Text
                    .valorSaida = 0
                    .Controle = "P"
                    .NumPedido = 0
                    .Usuario = Login.UsernameTextBox.Text
                    .Descricao = "Movimentacao de Creditos"
                    .TpLan = "R"
                    .Lanc = "P"
                    .Codigo = 0
                    .Troco = 0
                    ' ShortTime formats the time with the current culture's short-time pattern.
                    .Hora = FormatDateTime(Date.Now, DateFormat.ShortTime)
                End With
                cln3.GravarCaixa()

                'atualiza credito do cliente
                cln = New clnClientes
                With cln
                    ' The customer is identified by column 2 of dgv, trimmed. This is the same
                    ' column printed as the first customer line on the receipt.
                    .cpf_cnpj = Trim(dgv.CurrentRow.Cells(2).Value)
                    .Credito = txtValOcor.Text
                End With
                cln.AtualizaCred()

                'Grava ocorrencia
                ctl = New ClnContas
                With ctl
                    ' The occurrence is keyed by column 4 of the customer row.
                    .Codigo = Trim(dgv.CurrentRow.Cells(4).Value)
                    .Descricao = cmbFormaOcor.Text
                    .Valor = txtValOcor.Text
                    .Usuario = Login.UsernameTextBox.Text
                    .Data = Date.Now
                End With
                ctl.GravarOcorCred()

            End If
        Else
            ' When the amount is not positive, nothing is written, but the field is still reset
            ' and the grid reloaded after this message.
            MessageBox.Show("Não é possivel realizar o lançamento", "Atenção")
        End If

        'Carrega grids
        txtValOcor.Text = 0
        ' The occurrences grid is reloaded so that it shows the new entry.
        CarregaGrid8()

    End Sub

    ''' <summary>
    ''' Cancels a credit occurrence. Users below access level 3 cannot cancel; for them the handler
    ''' only switches to the first tab. BaixaCred lowers the customer's credit by the row's value
    ''' before the occurrence row is deleted.
    ''' </summary>
    Private Sub dgvOcor_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvOcor.DoubleClick
        ' RowCount - 1 < 0 means the grid has no rows.
        If dgvOcor.RowCount - 1 < 0 Then Exit Sub

        ' Val turns a non-numeric access level into 0, which is below 3 and so denies the
        ' cancellation.
        If Val(Login.wAcesso) >= 3 Then

            Dim i As Integer
            ' The dialog caption shows column 1 of the selected occurrence.
            i = MessageBox.Show("Deseja Cancelar Lançamento? ", dgvOcor.CurrentRow.Cells(1).Value, MessageBoxButtons.YesNo)
            If i = vbYes Then
                ' The grid shows the value in a format like "1.234,56". Removing the periods gives
                ' "1234,56", and then changing the comma gives "1234.56".
                Dim wvl As String = dgvOcor.CurrentRow.Cells(2).Value
                wvl = Replace(wvl, ".", "")
                wvl = Replace(wvl, ",", ".")

                Dim cln As clnClientes
                'atualiza credito do cliente
                cln = New clnClientes
                With cln
                    .cpf_cnpj = Trim(dgv.CurrentRow.Cells(2).Value)
                    .Credito = (wvl)
                End With
                ' The credit is reduced before the occurrence row is deleted. This uses the
                ' customer currently selected in dgv, column 2.
                cln.BaixaCred()
                'exclui ocorrencia
                cln.ExcluirOcorCred(dgvOcor.CurrentRow.Cells(4).Value)
                MessageBox.Show("Registro Cancelado", "Processo realizado", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'Carrega grids
            CarregaGrid8()

        End If

        ' The switch to the first tab happens for every user, whether or not they had access.
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Keeps the credit field to digits, backspace and at most one decimal comma. A typed period
    ''' becomes a comma, so typing "12.5" shows "12,5".
    ''' </summary>
    Private Sub txtVlCred_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtVlCred.KeyPress
        ' Handled only suppresses Enter's default action. The Enter character itself is then
        ' dropped by the digit filter below.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If

        If e.KeyChar = "." Then e.KeyChar = ","

        ' InStr returns 0 when the text has no comma, so a second comma is discarded here. The
        ' early exit stops the filter below from looking at the emptied character.
        If e.KeyChar = "," And InStr(txtVlCred.Text, ",") <> 0 Then
            e.KeyChar = vbNullChar
            Exit Sub
        End If

        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filtering rules as txtVlCred. btnGravOcor_Click relies on this comma, which it
    ''' later changes to a period before saving.
    ''' </summary>
    Private Sub txtValOcor_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValOcor.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If

        If e.KeyChar = "." Then e.KeyChar = ","

        If e.KeyChar = "," And InStr(txtValOcor.Text, ",") <> 0 Then
            e.KeyChar = vbNullChar
            Exit Sub
        End If

        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = vbNullChar
        End If
    End Sub

#Region "Credito Cliente"
    ''' <summary>
    ''' On Enter, an empty field is filled with "0" and focus moves on by sending TAB. Otherwise
    ''' only digits, backspace and comma get through.
    ''' </summary>
    Private Sub mskCPF_CNPJ_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles mskCPF_CNPJ.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If mskCPF_CNPJ.Text = "" Then mskCPF_CNPJ.Text = 0
            SendKeys.Send("{TAB}")
        End If
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then e.KeyChar = vbNullChar
    End Sub

    ''' <summary>
    ''' Prints a credit receipt for the selected occurrence. It goes straight to the printer; the
    ''' preview dialog is given the document but is not shown.
    ''' </summary>
    Private Sub btnRecCred_Click(sender As System.Object, e As System.EventArgs) Handles btnRecCred.Click
        If dgvOcor.RowCount - 1 < 0 Then Exit Sub
        ' A new document is built on each click. Because the field is declared WithEvents, the new
        ' instance still raises m_PrintDocument7_PrintPage.
        m_PrintDocument7 = New System.Drawing.Printing.PrintDocument()
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        m_PrintDocument7.PrinterSettings.DefaultPageSettings.Landscape = True

        ' The receipt printer is used only when its name has at least two characters; otherwise
        ' the system default printer is used.
        If Login.wNomeImpressoraCupom.Length >= 2 Then
            m_PrintDocument7.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
        End If

        PrintPreviewDialog1.Document = m_PrintDocument7
        PageSetupDialog1.Document = m_PrintDocument7
        PageSetupDialog1.PageSettings.Landscape = False

        m_PrintDocument7.Print()
    End Sub

    ''' <summary>
    ''' Draws a one-page credit receipt. The store header is centred at y 60 to 160, followed by the
    ''' customer, one occurrence row and a footer with the print time and user. Each line moves down
    ''' 20 from 180, and the gap before the footer is 60.
    ''' </summary>
    Private Sub m_PrintDocument7_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument7.PrintPage
        Const enxLeft As Single = 0
        Const enxRight As Single = 0
        Dim enxTop As Single = 0
        Dim enxBottom As Single = 0
        Dim pointsPerLine As Integer = 0


        ' With the default margin of 100, leftMargin is 0, so the text columns start at x 10.
        Dim leftMargin As Single = e.MarginBounds.Left - 100
        Dim topMargin As Single = e.MarginBounds.Top + 100
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom - 10


        Dim pageInk As New Pen(Color.Black, 1)
        Dim fFontCabec As Font
        Dim fFontCabec2 As Font
        Dim fFont As Font
        Dim fFontI As Font
        Dim fFontN As Font

        ' When wLinha4 is "04", every font except the 12-point one is one point smaller.
        If Login.wLinha4 <> "04" Then
            fFontCabec = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            fFontCabec2 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fFont = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            fFontI = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            fFontN = New Font(Login.wFonteTipoPedido, 8)
        Else
            fFontCabec = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            fFontCabec2 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fFont = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            fFontI = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            fFontN = New Font(Login.wFonteTipoPedido, 7)
        End If

        Dim sf As StringFormat
        Dim lf As Single

        '========================= Inicio Imprime cabecalho=======================================


        pointsPerLine = 180

        Dim sProduto As String = " "
        Dim sGrupo As String = " "
        Dim sLinha As String = ""

        '-----------Nome da Loja--------------------------------------------
        lf = CSng(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpreNome, fFont).Width / 2)
        ' The centring formula is half the page width minus half the text width. For example, a
        ' page 850 wide and a text 200 wide give x = 425 - 100 = 325.
        e.Graphics.DrawString(Login.wEmpreNome, fFont, System.Drawing.Brushes.Black, lf, 60, New StringFormat)

        '-----------Dados da Loja--------------------------------------------
        lf = CSng(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpEnder, fFontN).Width / 2)
        e.Graphics.DrawString(Login.wEmpEnder, fFontN, System.Drawing.Brushes.Black, lf, 80, New StringFormat)

        lf = CSng(e.PageBounds.Width / 2 - e.Graphics.MeasureString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, fFontN).Width / 2)
        e.Graphics.DrawString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, fFontN, System.Drawing.Brushes.Black, lf, 100, New StringFormat)

        lf = CSng(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpTel & " / " & Login.wEmpCel, fFontN).Width / 2)
        e.Graphics.DrawString(Login.wEmpTel & " / " & Login.wEmpCel, fFontN, System.Drawing.Brushes.Black, lf, 120, New StringFormat)

        '-----------usuario que lançou--------------------------------------------

        e.Graphics.DrawString("Registrado por: " & dgvOcor.CurrentRow.Cells(3).Value, fFontN, System.Drawing.Brushes.Black, leftMargin + 10, 140, New StringFormat)

        lf = CSng(e.PageBounds.Width / 2 - e.Graphics.MeasureString("Comprovante de Credito", fFontI).Width / 2)
        e.Graphics.DrawString("Comprovante de Credito", fFontI, System.Drawing.Brushes.Black, lf, 160, New StringFormat)

        sf = New StringFormat
        sf.Alignment = StringAlignment.Far
        '------------------------------------------------------------------------------------

        'dados do cliente
        pointsPerLine += 0 + 20
        ' The customer block shows dgv column 2 and then column 0 in bold, starting at y 200.
        e.Graphics.DrawString(dgv.CurrentRow.Cells(2).Value, fFontN, System.Drawing.Brushes.Black, leftMargin + 10, pointsPerLine, New StringFormat)

        pointsPerLine += 0 + 20
        e.Graphics.DrawString(dgv.CurrentRow.Cells(0).Value, fFontCabec, System.Drawing.Brushes.Black, leftMargin + 10, pointsPerLine, New StringFormat)

        pointsPerLine += 0 + 20
        ' Rules always run from x 0 to 400, whatever the margins.
        e.Graphics.DrawLine(pageInk, 0, pointsPerLine, 400, pointsPerLine)


        pointsPerLine += 10
        e.Graphics.DrawString("Data", fFontI, System.Drawing.Brushes.Black, leftMargin + 10, pointsPerLine, New StringFormat)
        e.Graphics.DrawString("Descrição", fFontN, System.Drawing.Brushes.Black, leftMargin + 80, pointsPerLine, New StringFormat)
        ' Far alignment right-aligns inside a box 120 wide that starts at leftMargin + 120, so
        ' amounts end at leftMargin + 240.
        e.Graphics.DrawString("Valor", fFontN, System.Drawing.Brushes.Black, New RectangleF(leftMargin + 120, pointsPerLine, 120, fFontN.Height), sf)

        pointsPerLine += 0 + 20
        e.Graphics.DrawLine(pageInk, 0, pointsPerLine, 400, pointsPerLine)

        pointsPerLine += 0 + 20
        e.Graphics.DrawString(dgvOcor.CurrentRow.Cells(0).Value, fFontN, System.Drawing.Brushes.Black, leftMargin + 10, pointsPerLine, New StringFormat)
        ' FormatCurrency uses the current culture's currency symbol and decimal count.
        e.Graphics.DrawString(FormatCurrency(dgvOcor.CurrentRow.Cells(2).Value), fFontCabec, System.Drawing.Brushes.Black, New RectangleF(leftMargin + 120, pointsPerLine, 120, fFontN.Height), sf)


        '------------------------------------------------------------------------------------
        pointsPerLine += 0 + 20
        ' The occurrence description, column 1, is indented 20 more than the date so that it sits
        ' under the value row.
        e.Graphics.DrawString(dgvOcor.CurrentRow.Cells(1).Value, fFontN, System.Drawing.Brushes.Black, leftMargin + 30, pointsPerLine, New StringFormat)
        pointsPerLine += 0 + 20
        e.Graphics.DrawLine(pageInk, 0, pointsPerLine, 400, pointsPerLine)
        pointsPerLine += 0 + 60
        lf = CSng(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Date.Now.ToString, fFontN).Width / 2)
        e.Graphics.DrawString(Date.Now.ToString, fFontN, System.Drawing.Brushes.Black, lf, pointsPerLine, New StringFormat)
        pointsPerLine += 0 + 20
        lf = CSng(e.PageBounds.Width / 2 - e.Graphics.MeasureString("Impresso : " & Trim(Login.UsernameTextBox.Text), fFontN).Width / 2)
        e.Graphics.DrawString("Impresso : " & Trim(Login.UsernameTextBox.Text), fFontN, System.Drawing.Brushes.Black, lf, pointsPerLine, New StringFormat)
        pointsPerLine += 0 + 20
        e.Graphics.DrawString("*", fFontN, System.Drawing.Brushes.Black, leftMargin + 10, pointsPerLine, New StringFormat)
        pointsPerLine += 0 + 20
        e.Graphics.DrawString("*", fFontN, System.Drawing.Brushes.Black, leftMargin + 10, pointsPerLine, New StringFormat)
        ' The receipt always ends after this one page.
        e.HasMorePages = False

        ' Each pen and font is created per page, so all of them are disposed here.
        pageInk.Dispose()
        fFontCabec.Dispose()
        fFontCabec2.Dispose()
        fFont.Dispose()
        fFontI.Dispose()
        fFontN.Dispose()

    End Sub

#End Region

End Class
