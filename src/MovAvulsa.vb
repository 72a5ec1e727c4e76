' Records stock movements made outside normal sales and lists and reports them. The user finds a
' product by text or barcode and enters a quantity, optionally divided by the product's density.
' The user also picks entry or exit, a supplier and a document, and the movement is saved and the
' stock is raised or lowered. A second grid lists the movements between two dates and feeds both a
' paged printed report and an HTML report handed on for email. The print handlers share the row
' cursor wdados, which BeginPrint resets before each render.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.IO
Public Class MovAvulsa

    ''' <summary>
    ''' Recreated on each report request; because the field is WithEvents, assigning a new instance
    ''' attaches the PrintPage and BeginPrint handlers below to it.
    ''' </summary>
    Private WithEvents m_PrintDocument As PrintDocument
    ''' <summary>
    ''' Index of the next dgvMovimentacao row to output; it survives between PrintPage calls so that
    ''' a new page resumes where the last stopped, and it is also the loop index of the email
    ''' report.
    ''' </summary>
    Private wdados As Integer = 0
    Private L As Integer = 0
    Private wDesconto As String = 0
    Private paginaAtual As Integer = 1

    ''' <summary>
    ''' Fills the product search grid from the text in txtProduto with table mode "V"; an empty box
    ''' loads nothing, so the grid keeps its previous rows. The query must return the named columns
    ''' below, and any error is swallowed, leaving the grid only partly formatted.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            If txtProduto.Text.Length > 0 Then
                Dim Produto As New ClnProduto
                With Produto
                    .TabelaProduto = "V"
                End With
                With dgv
                    .DataSource = Produto.PesquisaItem(txtProduto.Text).Tables(0)
                    .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightGreen
                    .Columns("codigo").Width = 40
                    .Columns("qtd").Width = 45
                    .Columns("referencia").Width = 60
                    .Columns("descricao").Width = 320
                    .Columns("unidade").Width = 30
                    ' C2 shows the sale price as currency with two decimals in the current
                    ' culture.
                    .Columns("venda").DefaultCellStyle.Format = "C2"
                    .Columns("venda").Width = 70
                    ' Index-based alignment applies to whatever columns sit at these positions in
                    ' the result, independently of the names used above.
                    With .Columns(0)
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                    End With
                    With .Columns(3)
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                    End With
                    With .Columns(4)
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                    End With
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lists the movements between the two date pickers, passing their display text as the range
    ''' and an empty filter. Both reports read cells 0 to 6 of this grid by position and label them
    ''' Data through Fornecedor, so the query's column order must match those labels.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            Dim Produto As New ClnProduto
            With Produto
                .DataInic = dtpInicio.Text
                .Datafinal = dtpFinal.Text
            End With
            With dgvMovimentacao
                .DataSource = Produto.PesqLanAvu("").Tables(0)
                .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightGray
                .Columns("Data").Width = 70
                .Columns("Doc").Width = 70
                .Columns("Produto").Width = 160
                .Columns("Entrada").Width = 60
                .Columns("Saida").Width = 60
                .Columns("Descricao").Width = 70
                .Columns("Fornecedor").Width = 120
                .Columns("Registro").Width = 70
                .Columns("Usuario").Width = 70
                With .Columns(0)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With .Columns(1)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With .Columns(3)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With .Columns(4)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 on the three combos needs each to have at least one item, so at
    ''' least one supplier must be listed or loading stops with an exception.
    ''' </summary>
    Private Sub MovAvulsa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DRProd As SqlDataReader
        Dim a01Fornecedor As New clnFornecedor
        DRProd = a01Fornecedor.ListarFornecedor("")
        While DRProd.Read
            ' Each item is the supplier code, four spaces and the fantasy name; btnConfirmar takes
            ' the first four characters back as the code.
            cmbFornecedor.Items.Add(DRProd("cod_for") & "    " & DRProd("nomefantasia"))
        End While
        cmbFornecedor.SelectedIndex = 0
        cmbTipoRegistro.SelectedIndex = 0
        txtQtd.Text = 1
        ' Set after txtQtd, so the combo's TextChanged recomputes lblQConvertido with the selected
        ' conversion mode.
        cmbConverte.SelectedIndex = 0
        CarregaGrid()
        CarregaGrid2()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke: it reloads the search grid and takes the product from its current
    ''' row, which is the first match. It then reads the density and photo used by the conversion
    ''' and the preview.
    ''' </summary>
    Private Sub txtProduto_TextChanged(sender As Object, e As EventArgs) Handles txtProduto.TextChanged
        txtProduto.BackColor = Color.Pink
        txtQtd.Text = 1
        CarregaGrid()
        Try
            ' With no match CurrentRow is Nothing and this throws; the Catch sets code 0, which
            ' makes btnConfirmar return at once.
            lblCodigo.Text = dgv.CurrentRow.Cells(5).Value
            lblDescricao.Text = dgv.CurrentRow.Cells(2).Value
        Catch ex As Exception
            lblCodigo.Text = 0
            lblDescricao.Text = ""
        End Try
        Dim DRProd As SqlDataReader
        Dim a01Produto As New ClnProduto
        ' Numeric text longer than five characters is treated as a barcode: '7891234' goes to
        ' PesqProdBarras, while '123' or 'parafuso' looks up the code taken from the grid.
        If txtProduto.Text.Length > 5 And IsNumeric(txtProduto.Text) = True Then
            DRProd = a01Produto.PesqProdBarras(txtProduto.Text)
        Else
            DRProd = a01Produto.PesqProd(lblCodigo.Text)
        End If
        ' When nothing is found, density and photo keep the values of the previous product.
        If DRProd.Read = True Then
            Try
                ' A null or missing density falls back to 0.0.
                lblDensidade.Text = DRProd("densidade")
            Catch ex As Exception
                lblDensidade.Text = 0.0
            End Try
            Try
                ' The photo column is read as a byte array and decoded; a null, missing or
                ' undecodable value shows the Interr resource instead.
                Dim img As Byte() = DirectCast(DRProd("FotoProduto"), Byte())
                Dim ms As New System.IO.MemoryStream(img)
                picFotPro.Image = Image.FromStream(ms)
            Catch ex As Exception
                picFotPro.Image = My.Resources.Interr
            End Try
        End If
        DRProd.Close()
    End Sub

    ''' <summary>
    ''' Validates the selection and inputs, saves the movement through one ClnProduto, then adjusts
    ''' stock with that same object so it sees the code and quantities set here. Finally it reloads
    ''' both grids.
    ''' </summary>
    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        If lblCodigo.Text = 0 Then Exit Sub
        If txtDescricao.Text = "" Then
            MessageBox.Show("Digite uma Descricao")
            txtDescricao.Focus()
            Exit Sub
        End If

        If txtDocumento.Text = "" Then
            MessageBox.Show("Digite um número de Documento para Controle")
            txtDocumento.Focus()
            Exit Sub
        End If
        ' A non-numeric quantity is reset to 0 and focused instead of being reported; the user
        ' must confirm again.
        If IsNumeric(txtQtd.Text) = False Then
            txtQtd.Text = 0
            txtQtd.Focus()
            Exit Sub
        End If
        Dim wCod As String
        Dim wCodPai As String
        wCod = lblCodigo.Text
        wCodPai = txtQtd.Text
        ' Replaces a comma decimal separator with a dot before the value is copied into Qtd,
        ' Qtdminima and Locacao, e.g. '2,50' becomes '2.50'; the label shows the changed text too.
        lblQConvertido.Text = Replace(lblQConvertido.Text, ",", ".")
        Dim Produto As New ClnProduto
        With Produto
            .Descricao = Trim(txtDescricao.Text).Replace(ControlChars.Quote, "")
            .Codigo = wCod
            ' This second assignment replaces the typed text, so Descricao carries the product
            ' description while the typed text goes in Observacao.
            .Descricao = lblDescricao.Text
            .Observacao = Trim(txtDescricao.Text)
            ' The document number entered by the user travels in referencia.
            .referencia = txtDocumento.Text
            .TProduto = cmbTipoRegistro.Text
            ' Example: item '0012    Loja' gives '0012'; a two-character code such as '12' gives
            ' '12' followed by two spaces.
            .codigogru = cmbFornecedor.Text.Substring(0, 4)
            ' The direction is carried by which field holds the quantity: an entry puts it in Qtd
            ' with Qtdminima 0, and any other type puts it in Qtdminima with Qtd 0.
            If cmbTipoRegistro.Text = "Entrada" Then
                .Qtd = lblQConvertido.Text
                .Qtdminima = 0
            Else
                .Qtd = 0
                .Qtdminima = lblQConvertido.Text
            End If
            ' Locacao always holds the converted quantity, whatever the direction.
            .Locacao = lblQConvertido.Text
            .DataInic = DtpData.Text
            .Usuario = Login.UsernameTextBox.Text
            .Custo = 0
        End With
        ' A failed write is shown, and the stock is left as it was.
        Try
            Produto.GravarEAvul()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Stock changes only after GravarEAvul returns: an entry calls DevolEst and any other type
        ' calls BaixaEst.
        If cmbTipoRegistro.Text = "Entrada" Then
            Produto.DevolEst()
        Else
            Produto.BaixaEst()
        End If
        ' Reloading shows the product's new qtd and the new movement; resetting txtQtd to 1 fires
        ' its TextChanged and recomputes lblQConvertido.
        CarregaGrid()
        CarregaGrid2()
        txtQtd.Text = 1
    End Sub

    ''' <summary>
    ''' Each change to either date reloads the movement list, and with it the data both reports use.
    ''' </summary>
    Private Sub dtpInicio_ValueChanged(sender As Object, e As EventArgs) Handles dtpInicio.ValueChanged
        CarregaGrid2()

    End Sub

    Private Sub dtpFinal_ValueChanged(sender As Object, e As EventArgs) Handles dtpFinal.ValueChanged
        CarregaGrid2()
    End Sub

    ''' <summary>
    ''' Repeats the lookup of txtProduto_TextChanged for the row the user clicked, without reloading
    ''' the search grid.
    ''' </summary>
    Private Sub dgv_Click(sender As Object, e As EventArgs) Handles dgv.Click
        Try
            lblCodigo.Text = dgv.CurrentRow.Cells(5).Value
            lblDescricao.Text = dgv.CurrentRow.Cells(2).Value
        Catch ex As Exception
            lblCodigo.Text = 0
            lblDescricao.Text = ""
        End Try
        Dim DRProd As SqlDataReader
        Dim a01Produto As New ClnProduto
        If txtProduto.Text.Length > 5 And IsNumeric(txtProduto.Text) = True Then
            DRProd = a01Produto.PesqProdBarras(txtProduto.Text)
        Else
            DRProd = a01Produto.PesqProd(lblCodigo.Text)
        End If
        If DRProd.Read = True Then
            Try
                lblDensidade.Text = DRProd("densidade")
            Catch ex As Exception
                lblDensidade.Text = 0.0
            End Try
            Try
                Dim img As Byte() = DirectCast(DRProd("FotoProduto"), Byte())
                Dim ms As New System.IO.MemoryStream(img)
                picFotPro.Image = Image.FromStream(ms)
            Catch ex As Exception
                picFotPro.Image = My.Resources.Interr
            End Try
        End If
        DRProd.Close()
    End Sub

    ''' <summary>
    ''' In 1/x mode the quantity is divided by the density: 10 with density 0.8 gives 12.5, shown as
    ''' 12.50 with the culture's separators, and 1250 shows as 1,250.00. Any other mode copies the
    ''' quantity as typed. The texts are converted to numbers by VB in the current culture; text
    ''' that cannot convert lands in the Catch and shows 0.
    ''' </summary>
    Private Sub cmbConverte_TextChanged(sender As Object, e As EventArgs) Handles cmbConverte.TextChanged
        If cmbConverte.Text = "1/x" Then
            Try
                lblQConvertido.Text = Format(Convert.ToDouble(txtQtd.Text / lblDensidade.Text), "##,##0.00")
            Catch ex As Exception
                lblQConvertido.Text = 0
            End Try
        Else
            lblQConvertido.Text = txtQtd.Text
        End If
    End Sub

    ''' <summary>
    ''' Same computation as cmbConverte_TextChanged, so the converted value follows both the
    ''' quantity and the mode; a change to the formula must be made in both.
    ''' </summary>
    Private Sub txtQtd_TextChanged(sender As Object, e As EventArgs) Handles txtQtd.TextChanged
        If cmbConverte.Text = "1/x" Then
            Try
                lblQConvertido.Text = Format(Convert.ToDouble(txtQtd.Text / lblDensidade.Text), "##,##0.00")
            Catch ex As Exception
                lblQConvertido.Text = 0
            End Try
        Else
            lblQConvertido.Text = txtQtd.Text
        End If
    End Sub

    ''' <summary>
    ''' Resets the cursors and builds a fresh PrintDocument wired to the preview and page setup
    ''' dialogs. Yes prints at once and returns, and No opens the preview.
    ''' </summary>
    Private Sub btnRelatorio_Click(sender As Object, e As EventArgs) Handles btnRelatorio.Click
        wdados = 0
        L = 0
        paginaAtual = 1
        m_PrintDocument = New PrintDocument()
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        ' Landscape is requested through the printer's default page settings.
        m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.Document = m_PrintDocument
        PageSetupDialog1.Document = m_PrintDocument
        PageSetupDialog1.PageSettings.Landscape = False
        Dim result As String = MessageBox.Show("Deseja Imprimir o Relatório? ", "Relatório de Movimento Avulso", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            m_PrintDocument.Print()
            Exit Sub
        End If
        PrintPreviewDialog1.ShowDialog()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Rows that do not fit above the bottom margin go on to the next page, under the header again.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim yAxis As Single = 0
        Dim xAxis As Single = 0
        Dim yFoot As Single = 0
        Dim itens As Integer = 0
        ' Units are hundredths of an inch; the table starts 100 units left of the left margin, and
        ' yBottom stops rows 10 units above the bottom margin.
        Dim xLeft As Single = e.MarginBounds.Left - 100
        Dim yTop As Single = e.MarginBounds.Top + 100
        Dim xRight As Single = e.MarginBounds.Right
        Dim yBottom As Single = e.MarginBounds.Bottom - 10
        Dim p1 As New Pen(Color.Black, 1)
        Dim fTitulo As New System.Drawing.Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
        Dim fTitulo1 As New System.Drawing.Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
        Dim fEmpresa As New System.Drawing.Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
        Dim fEndereco As New System.Drawing.Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
        Dim Fonte1 As New System.Drawing.Font(Login.wFonteTipoPedido, 8)


        ' itens is the vertical cursor. The title lines sit at fixed heights 60 to 120 and the
        ' header block starts at 140 on every page, whatever the margins.
        itens = 140
        ' Centring: half the page width minus half the text width, e.g. a page 1100 wide and text
        ' 300 wide gives x = 400.
        xAxis = Convert.ToSingle(((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpreNome, fEmpresa).Width / 2)))
        e.Graphics.DrawString(Login.wEmpreNome, fEmpresa, System.Drawing.Brushes.Black, xAxis, 60, New StringFormat)
        xAxis = Convert.ToSingle(((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpEnder, Fonte1).Width / 2)))
        e.Graphics.DrawString(Login.wEmpEnder, Fonte1, System.Drawing.Brushes.Black, xAxis, 80, New StringFormat)
        xAxis = Convert.ToSingle(((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("Movimentação Avulsa", Fonte1).Width / 2)))
        e.Graphics.DrawString("Movimentação Avulsa", Fonte1, System.Drawing.Brushes.Black, xAxis, 100, New StringFormat)
        e.Graphics.DrawString("Periodo: " & dtpInicio.Text & " - " & dtpFinal.Text, fTitulo, System.Drawing.Brushes.Red, xLeft + 10, 120, New StringFormat)
        Dim StringRight As New System.Drawing.StringFormat
        StringRight.Alignment = System.Drawing.StringAlignment.Far
        ' The header rule is at 160, the column titles at 175, the second rule at 190, and the
        ' first data row at 205.
        itens = itens + 20
        e.Graphics.DrawLine(p1, xLeft, itens, xRight, itens)
        itens = itens + 15
        ' The title offsets match the data offsets used in the row loop, so a column moved in one
        ' place must move in the other.
        e.Graphics.DrawString("Data", Fonte1, System.Drawing.Brushes.Black, xLeft + 10, itens, New StringFormat)
        e.Graphics.DrawString("Documento".ToUpper, Fonte1, System.Drawing.Brushes.Black, xLeft + 90, itens, New StringFormat)
        e.Graphics.DrawString("Produto".ToUpper, Fonte1, System.Drawing.Brushes.Black, xLeft + 190, itens, New StringFormat)
        e.Graphics.DrawString("Ent.".ToUpper, Fonte1, System.Drawing.Brushes.Black, xLeft + 430, itens, New StringFormat)
        e.Graphics.DrawString("Sai.".ToUpper, Fonte1, System.Drawing.Brushes.Black, xLeft + 490, itens, New StringFormat)
        e.Graphics.DrawString("Descrição".ToUpper, Fonte1, System.Drawing.Brushes.Black, xLeft + 550, itens, New StringFormat)
        e.Graphics.DrawString("Fornecedor".ToUpper, Fonte1, System.Drawing.Brushes.Black, xLeft + 640, itens, New StringFormat)
        itens = itens + 15
        e.Graphics.DrawLine(p1, xLeft, itens, xRight, itens)
        itens = itens + 15
        ' The row cursor goes on from the previous page; m_PrintDocument_BeginPrint starts it at 0
        ' for each render, as the preview and the printer each print the document on their own.
        While wdados <= dgvMovimentacao.RowCount - 1 And itens + 20 <= yBottom

            e.Graphics.DrawString(dgvMovimentacao.Rows(wdados).Cells(0).Value, Fonte1, System.Drawing.Brushes.Black, xLeft + 10, itens, New StringFormat)
            e.Graphics.DrawString(dgvMovimentacao.Rows(wdados).Cells(1).Value, Fonte1, System.Drawing.Brushes.Black, xLeft + 90, itens, New StringFormat)
            ' Long text is cut to fit its column: Produto over 29 characters prints its first 30,
            ' Descricao over 10 its first 11, and Fornecedor over 11 its first 12.
            If dgvMovimentacao.Rows(wdados).Cells(2).Value.ToString.Length > 29 Then
                e.Graphics.DrawString(CStr(dgvMovimentacao.Rows(wdados).Cells(2).Value).Substring(0, 30), Fonte1, System.Drawing.Brushes.Black, xLeft + 190, itens, New StringFormat)
            Else
                e.Graphics.DrawString(dgvMovimentacao.Rows(wdados).Cells(2).Value, Fonte1, System.Drawing.Brushes.Black, xLeft + 190, itens, New StringFormat)
            End If
            e.Graphics.DrawString(dgvMovimentacao.Rows(wdados).Cells(3).Value, Fonte1, System.Drawing.Brushes.Black, xLeft + 430, itens, New StringFormat)
            e.Graphics.DrawString(dgvMovimentacao.Rows(wdados).Cells(4).Value, Fonte1, System.Drawing.Brushes.Black, xLeft + 490, itens, New StringFormat)
            If dgvMovimentacao.Rows(wdados).Cells(5).Value.ToString.Length > 10 Then
                e.Graphics.DrawString(CStr(dgvMovimentacao.Rows(wdados).Cells(5).Value).Substring(0, 11), Fonte1, System.Drawing.Brushes.Black, xLeft + 550, itens, New StringFormat)
            Else
                e.Graphics.DrawString(dgvMovimentacao.Rows(wdados).Cells(5).Value, Fonte1, System.Drawing.Brushes.Black, xLeft + 550, itens, New StringFormat)
            End If
            If dgvMovimentacao.Rows(wdados).Cells(6).Value.ToString.Length > 11 Then
                e.Graphics.DrawString(CStr(dgvMovimentacao.Rows(wdados).Cells(6).Value).Substring(0, 12), Fonte1, System.Drawing.Brushes.Black, xLeft + 640, itens, New StringFormat)
            Else
                e.Graphics.DrawString(dgvMovimentacao.Rows(wdados).Cells(6).Value, Fonte1, System.Drawing.Brushes.Black, xLeft + 640, itens, New StringFormat)
            End If

            ' Each row takes 20 units, and the cursor moves past it only after it is drawn.
            itens = itens + 20
            wdados = wdados + 1
        End While

        ' The signature lines follow the last row, on the next page when they would not fit.
        If wdados <= dgvMovimentacao.RowCount - 1 Or itens + 170 > yBottom Then
            e.HasMorePages = True
            Return
        End If

        itens = itens + 25
        ' This rule starts at x 0, the page edge, not at the table's left edge.
        e.Graphics.DrawLine(p1, 0, itens, xRight, itens)
        itens = itens + 40
        xAxis = Convert.ToSingle(((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("__________________________________________", Fonte1).Width / 2)))
        e.Graphics.DrawString("__________________________________________", Fonte1, System.Drawing.Brushes.Black, xAxis, itens, New StringFormat)
        itens = itens + 15
        xAxis = Convert.ToSingle(((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("Assinatura", Fonte1).Width / 2)))
        e.Graphics.DrawString("Assinatura", Fonte1, System.Drawing.Brushes.Black, xAxis, itens, New StringFormat)
        itens = itens + 15
        ' Each render stamps its own current time, so the preview and the printed copy can differ.
        xAxis = Convert.ToSingle(((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(System.DateTime.Now.ToString, Fonte1).Width / 2)))
        e.Graphics.DrawString(System.DateTime.Now.ToString, Fonte1, System.Drawing.Brushes.Black, xAxis, itens, New StringFormat)
        itens = itens + 15
        xAxis = Convert.ToSingle(((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("Impresso : " & Trim(Login.UsernameTextBox.Text), Fonte1).Width / 2)))
        e.Graphics.DrawString("Impresso : " & Trim(Login.UsernameTextBox.Text), Fonte1, System.Drawing.Brushes.Black, xAxis, itens, New StringFormat)
        itens = itens + 15
        e.Graphics.DrawString("*", Fonte1, System.Drawing.Brushes.Black, xLeft + 10, itens, New StringFormat)
        itens = itens + 15
        e.Graphics.DrawString("*", Fonte1, System.Drawing.Brushes.Black, xLeft + 10, itens, New StringFormat)
        itens = itens + 15
        e.Graphics.DrawString("*", Fonte1, System.Drawing.Brushes.Black, xLeft + 10, itens, New StringFormat)
        ' Only the last page gets the Escala image, because every earlier page returns before this
        ' point.
        e.Graphics.DrawImage(My.Resources.Escala, 10, 10, 80, 50)
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' The preview's own print button prints the same document again; this reset makes that render
    ''' start at row one too.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles m_PrintDocument.BeginPrint
        wdados = 0
    End Sub

    ''' <summary>
    ''' Writes the listed movements as an HTML table to a file named from the months and year of the
    ''' period. Months 3 and 4 of year Y give 3_4_Y-RTr.html, and an existing file of that name is
    ''' overwritten. The handler then issues email commands one at a time through a text file. An
    ''' empty movement grid does nothing.
    ''' </summary>
    Private Sub btnEnvEmail_Click(sender As Object, e As EventArgs) Handles btnEnvEmail.Click
        wdados = 0
        If dgvMovimentacao.RowCount > 0 Then
            Dim wTotal As String
            Dim wDestino As Object
            Dim wTitulo As String
            Dim wPrompt As String
            wTotal = 0
            wTitulo = "Email Destino"
            wPrompt = "Confirme o email"
            ' The default is Login.wEmailFiscal; cancelling or clearing the box returns an empty
            ' string and ends before any file is written.
            wDestino = InputBox(wTitulo, wPrompt, Login.wEmailFiscal, 350, 250)
            If wDestino = "" Then
                Exit Sub
            End If
            ' The address is written between the parentheses of a one-line command below, so
            ' parentheses and line breaks are stripped; a ')' left in it would end the argument
            ' early.
            wDestino = Replace(Replace(Replace(Replace(CStr(wDestino), "(", ""), ")", ""), vbCr, ""), vbLf, "")
            ' Month and Year parse the pickers' text in the current culture.
            Dim Arquivo As New StreamWriter(Application.StartupPath & "\" & Month(CDate(dtpInicio.Text)) & "_" & Month(CDate(dtpFinal.Text)) & "_" & Year(CDate(dtpFinal.Text)) & "-RTr.html")
            Dim mail As New MailMessage()
            Dim wCNPJCli As String
            wdados = 0
            Dim L As Integer = 0
            Princi.ToolStripStatusLabel4.Text = "Preparando Arquivo para Envio"
            Princi.StatusStrip1.Refresh()
            ' wCNPJCli accumulates the whole page; the logo is a relative reference to Logo.jpg,
            ' resolved wherever the HTML is opened.
            wCNPJCli = "<head><title> Relatório Entradas </title></head>"
            wCNPJCli = wCNPJCli & "<img src='Logo.jpg' width='200'>"
            wCNPJCli = wCNPJCli & "<h3><i><center> " & Login.wEmpreNome & " <center></i></h3>"
            wCNPJCli = wCNPJCli & "<h4><i><center> " & Login.wEmpEnder & " <center></i></h4>"
            wCNPJCli = wCNPJCli & "<h4><i><center> " & Login.wEmpreCnpj & " / " & Login.wEmpTel & " <center></i></h4>"
            wCNPJCli = wCNPJCli & "<h4> Periodo: " & dtpInicio.Text & " a " & dtpFinal.Text & " </h4>"
            wCNPJCli = wCNPJCli & "<br>"
            wCNPJCli = wCNPJCli & "<table border=1>"
            ' The cells are never closed; HTML closes each td implicitly at the next one.
            wCNPJCli = wCNPJCli & "<tr><td bgcolor=LightSkyBlue> Data <td bgcolor=LightGreen> Documento <td bgcolor=LightGreen> Produto <td bgcolor=LightGreen> Entrada  <td bgcolor=LightGreen> Saida <td bgcolor=LightGreen> Descricao   <td bgcolor=LightSkyBlue> Fornecedor  </tr>"
            wTotal = 0
            ' One table row per grid row, in the same cell order 0 to 6 as the printed report.
            While wdados <= dgvMovimentacao.RowCount - 1
                wCNPJCli = wCNPJCli + "<tr>" & "<td style='text-align: center;'>" & dgvMovimentacao.Rows(wdados).Cells(0).Value & "<td style='text-align: left;'>" & dgvMovimentacao.Rows(wdados).Cells(1).Value & "<td style='text-align: left;'>" & dgvMovimentacao.Rows(wdados).Cells(2).Value & "<td style='text-align: center;'>" & dgvMovimentacao.Rows(wdados).Cells(3).Value & "<td style='text-align: right;'>" & dgvMovimentacao.Rows(wdados).Cells(4).Value & "<td style='text-align: right;'>" & dgvMovimentacao.Rows(wdados).Cells(5).Value & "<td style='text-align: center;'>" & dgvMovimentacao.Rows(wdados).Cells(6).Value & "</tr>"
                wdados = wdados + 1
            End While
            wCNPJCli = wCNPJCli & "<tr>" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td bgcolor=RosyBrown>" & "Total Apurado..." & FormatCurrency(CDbl(wTotal), 2) & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: center;'>" & "---" & "<td style='text-align: right;'>" & "---" & "</tr>"
            wCNPJCli = wCNPJCli + "</table>"
            wCNPJCli = wCNPJCli + " <br />"
            wCNPJCli = wCNPJCli + " <br />"
            wCNPJCli = wCNPJCli + " <br />"
            wCNPJCli = wCNPJCli + "Enviado por.." & Login.UsernameTextBox.Text & "<br />"
            wCNPJCli = wCNPJCli + "_________________________________________<br />"
            wCNPJCli = wCNPJCli + Login.wwwtxtEmail & "<br />"
            ' The whole page is written in one call and the file is closed, so the file is
            ' complete before it is named as an attachment.
            Arquivo.Write(wCNPJCli)
            Arquivo.Close()
            Princi.ToolStripStatusLabel4.Text = "Arquivo preparado"
            ' Each command replaces ENT.Txt as a one-line file, because append is False. The
            ' writes are spaced by one-second pauses in this order: new message, recipient, copy,
            ' subject, attachment, send.
            Dim objNewFile2 As New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            objNewFile2.WriteLine("EMAIL.Novo()")
            objNewFile2.Close()
            Princi.ToolStripStatusLabel4.Text = "Gerando E-Mail"
            Princi.StatusStrip1.Refresh()
            System.Threading.Thread.Sleep(1000)
            System.Threading.Thread.Sleep(1000)
            objNewFile2 = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' The cleaned address is the recipient, with the label Contabilidade; the copy goes to
            ' Login.wwwtxtEmail.
            objNewFile2.WriteLine("EMAIL.AdicionaPara(" & wDestino & ",Contabilidade)")
            objNewFile2.Close()
            System.Threading.Thread.Sleep(1000)
            objNewFile2 = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            objNewFile2.WriteLine("EMAIL.AdicionaCC(" & Login.wwwtxtEmail & ")")
            objNewFile2.Close()
            System.Threading.Thread.Sleep(1000)
            objNewFile2 = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            objNewFile2.WriteLine("EMAIL.Assunto(Relatório Entradas)")
            objNewFile2.Close()
            Princi.ToolStripStatusLabel4.Text = "Anexando Arquivo(s)"
            Princi.StatusStrip1.Refresh()
            System.Threading.Thread.Sleep(1000)
            objNewFile2 = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            ' This path is rebuilt with the same expression as the report file, so the two must
            ' change together.
            objNewFile2.WriteLine("EMAIL.AdicionaAnexo(" & Application.StartupPath & "\" & Month(CDate(dtpInicio.Text)) & "_" & Month(CDate(dtpFinal.Text)) & "_" & Year(CDate(dtpFinal.Text)) & "-RTr.html)")
            objNewFile2.Close()
            System.Threading.Thread.Sleep(1000)
            objNewFile2 = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            objNewFile2.WriteLine("EMAIL.Enviar()")
            objNewFile2.Close()
            Princi.ToolStripStatusLabel4.Text = "Relatório Entradas Enviado"
            ' Shown as soon as the send command is written; the handler does not wait for any
            ' reply.
            MessageBox.Show("Mensagem Enviada")
        End If
    End Sub
End Class
