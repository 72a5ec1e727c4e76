''' <summary>
''' Shows sales, stock-entry, cash and client statistics for the period between two date pickers,
''' and prints the client list. Each loader creates a ClnVendas or clnClientes object, sets its date
''' from dtpData2, passes dtpData's text to a query method, binds the first returned table to one
''' grid and sets that grid's widths, formats and alignment. Load and both date handlers run all
''' eight loaders. They then total the credit summary grid into lblCaixa and fill the product grid's
''' margin column. Printing goes either to a text file for a receipt printer or through a
''' PrintDocument whose PrintPage handler pages through the client rows. The row cursor wdados is
''' shared by all of these loops, so each one resets it before use.
''' </summary>
Public Class Estatisticas
    ''' <summary>
    ''' Row cursor shared by every loop in the form. During PrintDocument printing it keeps its
    ''' value between PrintPage calls, so each page starts at the first row the previous page did
    ''' not draw.
    ''' </summary>
    Dim wdados As Integer = 0
    ''' <summary>
    ''' Page number drawn in the printed footer. BeginPrint resets it to 1 and each PrintPage call
    ''' adds 1.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim wLinhas As Integer = 0
    ''' <summary>
    ''' Print mode set by btnImprimir_Click: 1 for direct printing, 2 for page setup plus preview.
    ''' PrintPage reads it to choose the first body line: 1 for mode 1 and 4 for mode 2.
    ''' </summary>
    Dim wtP As Integer = 0
    ''' <summary>
    ''' Declared WithEvents so the BeginPrint and PrintPage handlers attach to each new instance
    ''' that btnImprimir_Click assigns here.
    ''' </summary>
    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Fills the product sales grid. The end date goes in through the Data property and the start
    ''' date as the argument. Any exception is swallowed, including one from a column name the
    ''' result lacks, so formatting stops at the failing line and the rest of the grid keeps its
    ''' defaults.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim dsVenda As New ClnVendas

            With dsVenda
                .Data = dtpData2.Text
            End With
            dgvProdutos.DataSource = dsVenda.LEstProd(dtpData.Text).Tables(0)

            dgvProdutos.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvProdutos.Columns("codigo").Width = 50
            dgvProdutos.Columns("Descricao").Width = 300
            dgvProdutos.Columns("Unid").Width = 40
            dgvProdutos.Columns("Qtd").Width = 60
            ' C2 shows currency with two decimals in the current culture. P2 multiplies by 100 and
            ' adds a percent sign, so the margin column holds a ratio, not a percentage.
            dgvProdutos.Columns("Total_Ven").DefaultCellStyle.Format = "C2"
            dgvProdutos.Columns("Total_Ven").Width = 90
            dgvProdutos.Columns("Total_Cus").DefaultCellStyle.Format = "C2"
            dgvProdutos.Columns("Total_Cus").Width = 90
            dgvProdutos.Columns("Margem").DefaultCellStyle.Format = "P2"
            dgvProdutos.Columns("Margem").Width = 60
            ' Alignment is set by column position, not by name. It therefore depends on the column
            ' order the query returns, which the margin loop in the Load handler also relies on
            ' through cells 4, 5 and 6.
            dgvProdutos.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgvProdutos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvProdutos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvProdutos.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvProdutos.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the stock-entries grid from LEstProd2 with the same date inputs as CarregaGrid.
    ''' Failures are silently ignored in the same way.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            Dim dsVenda As New ClnVendas


            With dsVenda
                .Data = dtpData2.Text
            End With
            dgvEntradas.DataSource = dsVenda.LEstProd2(Me.dtpData.Text).Tables(0)

            dgvEntradas.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            dgvEntradas.Columns("codigo").Width = 50
            dgvEntradas.Columns("Descricao").Width = 320
            dgvEntradas.Columns("Unid").Width = 40
            dgvEntradas.Columns("Qtd").Width = 60
            dgvEntradas.Columns("Loc").Width = 60
            dgvEntradas.Columns("Soma").Width = 60
            dgvEntradas.Columns("total").DefaultCellStyle.Format = "C2"
            dgvEntradas.Columns("total").Width = 90
            dgvEntradas.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgvEntradas.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvEntradas.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvEntradas.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvEntradas.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the detailed credit grid from ListaVCaixa, one row per entry with its date, payment
    ''' form, amount and type.
    ''' </summary>
    Private Sub CarregaGrid3()
        Try
            Dim dsVenda As New ClnVendas

            With dsVenda
                .Data = dtpData2.Text
            End With
            dgvCreditos.DataSource = dsVenda.ListaVCaixa(Me.dtpData.Text).Tables(0)

            dgvCreditos.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            dgvCreditos.Columns("Data").Width = 70
            dgvCreditos.Columns("forma").Width = 160
            dgvCreditos.Columns("Credito").DefaultCellStyle.Format = "C2"
            dgvCreditos.Columns("Credito").Width = 80
            dgvCreditos.Columns("Tipo").Width = 40
            dgvCreditos.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvCreditos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the detailed debit grid from ListaCCaixa with the same layout as the credit grid. Its
    ''' value column is Debitos instead of Credito.
    ''' </summary>
    Private Sub CarregaGrid4()
        Try
            Dim dsVenda As New ClnVendas

            With dsVenda
                .Data = dtpData2.Text
            End With
            dgvDebitos.DataSource = dsVenda.ListaCCaixa(Me.dtpData.Text).Tables(0)

            dgvDebitos.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            dgvDebitos.Columns("Data").Width = 70
            dgvDebitos.Columns("forma").Width = 160
            dgvDebitos.Columns("Debitos").DefaultCellStyle.Format = "C2"
            dgvDebitos.Columns("Debitos").Width = 80
            dgvDebitos.Columns("Tipo").Width = 40
            dgvDebitos.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgvDebitos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the debit summary grid from ListaSCCaixa. Its column 1 holds the Debitos amount, so
    ''' that is the column aligned right.
    ''' </summary>
    Private Sub CarregaGrid5()
        Try
            Dim dsVenda As New ClnVendas

            With dsVenda
                .Data = dtpData2.Text
            End With
            dgvDebitosSoma.DataSource = dsVenda.ListaSCCaixa(Me.dtpData.Text).Tables(0)

            dgvDebitosSoma.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            dgvDebitosSoma.Columns("forma").Width = 160
            dgvDebitosSoma.Columns("Debitos").DefaultCellStyle.Format = "C2"
            dgvDebitosSoma.Columns("Debitos").Width = 80
            dgvDebitosSoma.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the credit summary grid. Its column 1, Credito, is the column the handlers add up into
    ''' lblCaixa.
    ''' </summary>
    Private Sub CarregaGrid6()
        Try
            Dim dsVenda As New ClnVendas

            With dsVenda
                .Data = dtpData2.Text
            End With
            dgvCreditosSoma.DataSource = dsVenda.ListaSVCaixa(Me.dtpData.Text).Tables(0)

            dgvCreditosSoma.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            dgvCreditosSoma.Columns("forma").Width = 160
            dgvCreditosSoma.Columns("Credito").DefaultCellStyle.Format = "C2"
            dgvCreditosSoma.Columns("Credito").Width = 80
            dgvCreditosSoma.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the sales-by-group grid. Percente is formatted N2, not P2, so its value is shown as it
    ''' arrives, with no scaling by 100.
    ''' </summary>
    Private Sub CarregaGrid7()
        Try
            Dim dsVenda As New ClnVendas

            With dsVenda
                .Data = dtpData2.Text
            End With
            dgvGrupo.DataSource = dsVenda.LEstGrup(Me.dtpData.Text).Tables(0)

            dgvGrupo.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvGrupo.Columns("Grupo").Width = 300
            dgvGrupo.Columns("Qtd").DefaultCellStyle.Format = "N2"
            dgvGrupo.Columns("Qtd").Width = 80
            dgvGrupo.Columns("Percente").DefaultCellStyle.Format = "N2"
            dgvGrupo.Columns("Percente").Width = 70
            dgvGrupo.Columns("total").DefaultCellStyle.Format = "C2"
            dgvGrupo.Columns("total").Width = 110
            dgvGrupo.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgvGrupo.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgvGrupo.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the client grid from clnClientes. It is also the only loader the checkbox click
    ''' reruns. Besides data, it sets DatIni and DatFin to the start and end dates.
    ''' </summary>
    Private Sub CarregaGrid8()
        Try
            Dim dsVenda As New clnClientes

            With dsVenda
                .data = dtpData2.Text
                ' Unchecked selects type A, which the checkbox handler pairs with the
                ' open-balances label. Checked selects type P, which it pairs with the
                ' paid-purchases label.
                If chkDebCreClientes.Checked = False Then
                    .TipoCliente = "A"
                Else
                    .TipoCliente = "P"
                End If
                .DatIni = dtpData.Text
                .DatFin = dtpData2.Text
            End With
            dgvCliAbe.DataSource = dsVenda.ListaDebCli(Me.dtpData.Text).Tables(0)
            ' The alternating row colour tells the user which of the two lists is showing.
            If chkDebCreClientes.Checked = True Then
                dgvCliAbe.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGreen
            Else
                dgvCliAbe.AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            End If

            dgvCliAbe.Columns("Codigo").Width = 50
            dgvCliAbe.Columns("Nome").Width = 280
            dgvCliAbe.Columns("Telefone").Width = 115
            dgvCliAbe.Columns("Bairro").Width = 150
            dgvCliAbe.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvCliAbe.Columns("Valor").Width = 90
            ' Column 4 is the value column by position. Both print routes read the client balance
            ' from Cells(4), and the name and phone from Cells(1) and Cells(2).
            dgvCliAbe.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgvCliAbe.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The eight loaders must run before the two loops below, because the loops read the grids they
    ''' fill.
    ''' </summary>
    Private Sub Estatisticas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
        ' The label serves as the accumulator. Each pass parses its text with CDbl and adds the
        ' row's cell 1. Example: rows 100.5 and 49.5 give 150, which the final Format turns into
        ' 150.00 using the culture's separators. With no rows, the label ends as 0.00.
        lblCaixa.Text = 0
        wdados = 0
        Do While wdados <= dgvCreditosSoma.RowCount - 1
            lblCaixa.Text = CDbl(lblCaixa.Text) + CDbl(CStr(dgvCreditosSoma.Rows(wdados).Cells(1).Value))
            wdados = wdados + 1
        Loop
        lblCaixa.Text = Format(Convert.ToDouble(lblCaixa.Text), "##,##0.00")

        ' Reset because the sum loop left the cursor at the row count.
        wdados = 0

        ' This must run after CarregaGrid. ReadOnly only blocks user edits, so this loop can still
        ' write into the bound table. Example: cell 4 = 150, cell 5 = 100 gives 1.5, shown by the
        ' column's P2 format as 150,00%. A row whose calculation throws keeps the value the query
        ' returned.
        Do While wdados <= dgvProdutos.RowCount - 1
            Try
                dgvProdutos.Rows(wdados).Cells(6).Value = dgvProdutos.Rows(wdados).Cells(4).Value / dgvProdutos.Rows(wdados).Cells(5).Value

            Catch ex As Exception

            End Try
            ' The increment sits outside the Try, so a row whose division fails is still passed
            ' over instead of retried forever.
            wdados = wdados + 1
        Loop
    End Sub

    ''' <summary>
    ''' This repeats the Load sequence exactly, as does dtpData2_ValueChanged. Keep the three in
    ''' step.
    ''' </summary>
    Private Sub dtpData_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpData.ValueChanged
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
        lblCaixa.Text = 0
        wdados = 0
        Do While wdados <= dgvCreditosSoma.RowCount - 1
            lblCaixa.Text = CDbl(lblCaixa.Text) + CDbl(CStr(dgvCreditosSoma.Rows(wdados).Cells(1).Value))
            wdados = wdados + 1
        Loop
        lblCaixa.Text = Format(Convert.ToDouble(lblCaixa.Text), "##,##0.00")
        wdados = 0

        Do While wdados <= dgvProdutos.RowCount - 1
            Try
                dgvProdutos.Rows(wdados).Cells(6).Value = dgvProdutos.Rows(wdados).Cells(4).Value / dgvProdutos.Rows(wdados).Cells(5).Value

            Catch ex As Exception

            End Try
            wdados = wdados + 1
        Loop
    End Sub

    ''' <summary>
    ''' Runs the same sequence when the end date changes. Every loader reads both pickers, so a
    ''' change to either one reloads all eight grids and both derived values.
    ''' </summary>
    Private Sub dtpData2_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpData2.ValueChanged
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
        lblCaixa.Text = 0
        wdados = 0
        Do While wdados <= dgvCreditosSoma.RowCount - 1
            lblCaixa.Text = CDbl(lblCaixa.Text) + CDbl(CStr(dgvCreditosSoma.Rows(wdados).Cells(1).Value))
            wdados = wdados + 1
        Loop
        lblCaixa.Text = Format(Convert.ToDouble(lblCaixa.Text), "##,##0.00")
        wdados = 0

        Do While wdados <= dgvProdutos.RowCount - 1
            Try
                dgvProdutos.Rows(wdados).Cells(6).Value = dgvProdutos.Rows(wdados).Cells(4).Value / dgvProdutos.Rows(wdados).Cells(5).Value

            Catch ex As Exception

            End Try
            wdados = wdados + 1
        Loop
    End Sub

    ''' <summary>
    ''' Shows the print button only for the client tab. The test calls Focus on TabPage5 and uses
    ''' the Boolean result of that call.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As System.EventArgs) Handles TabControl1.Click

        If TabPage5.Focus = True Then
            btnImprimir.Visible = True
        Else
            btnImprimir.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Offers three paths. Yes then Yes writes a text report for a matrix printer. Yes then No
    ''' prints directly through the PrintDocument in mode 1. No opens page setup and then preview in
    ''' mode 2.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As System.Object, e As System.EventArgs) Handles btnImprimir.Click
        Dim wIm As Integer
        Dim ClienteNome, ClienteTel, wSaldo As String
        ' The text-report loop uses these directly. The PrintDocument paths reset them again in
        ' BeginPrint.
        wdados = 0
        paginaAtual = 1
        ' Answering No to the first question does not cancel: it goes to page setup and preview
        ' instead.
        wIm = CStr(MessageBox.Show("Deseja Imprimir? ", "Relatório de Clientes", MessageBoxButtons.YesNo))
        ' The MessageBox result passes through CStr and back into the Integer, so the comparison
        ' is made on the enum's numeric value.
        If wIm = DialogResult.Yes Then
            wIm = CStr(MessageBox.Show("Emitir em Impressora Matricial? ", "Impressora", MessageBoxButtons.YesNo))
            If wIm = DialogResult.Yes Then
                Dim Sfile As New SaveFileDialog   'Proposital
                Dim CMD1, Titulo, wespaco As String
                Dim wcol, iRetorno As Integer
                Dim arquivo As IO.StreamWriter
                CMD1 = ""
                ' The StreamWriter replaces any existing Texto.txt in the Login.wLocalImp folder
                ' instead of appending to it.
                arquivo = New IO.StreamWriter(Login.wLocalImp & "\Texto.txt")
                wespaco = " "
                wcol = 0

                ' The rules are 42 characters wide, which sets the width every report line is laid
                ' out for.
                CMD1 = CMD1 & "------------------------------------------" & vbNewLine
                CMD1 = CMD1 & Login.wEmpreNome & vbNewLine
                CMD1 = CMD1 & Login.wEmpEnder & vbNewLine
                CMD1 = CMD1 & "   " & Login.wEmpTel & vbNewLine
                CMD1 = CMD1 & "------------------------------------------" & vbNewLine
                If Me.chkDebCreClientes.Checked = True Then
                    CMD1 = CMD1 & Chr(14) & " Compra de Clientes" & vbNewLine
                    CMD1 = CMD1 & " " & vbNewLine

                    CMD1 = CMD1 & " ( " & dtpData.Text & " até " & dtpData2.Text & " )" & vbNewLine
                Else
                    CMD1 = CMD1 & Chr(14) & " Clientes em Aberto" & vbNewLine
                End If
                CMD1 = CMD1 & "------------------------------------------" & vbNewLine
                CMD1 = CMD1 & "   " & vbNewLine
                CMD1 = CMD1 & Date.Now & vbNewLine
                CMD1 = CMD1 & "   " & vbNewLine
                CMD1 = CMD1 & "------------------------------------------" & vbNewLine
                CMD1 = CMD1 & " Cliente" & vbNewLine
                CMD1 = CMD1 & " Telefone                            Saldo" & vbNewLine
                CMD1 = CMD1 & "------------------------------------------" & vbNewLine

                ' Each client takes two lines. The first is the name, cut to 35 characters. The
                ' second is the phone padded or cut to 22 characters, then an arrow and the
                ' balance as currency.
                Do While wdados <= dgvCliAbe.RowCount - 1
                    ClienteNome = dgvCliAbe.Rows(wdados).Cells(1).Value
                    ClienteTel = dgvCliAbe.Rows(wdados).Cells(2).Value
                    wSaldo = dgvCliAbe.Rows(wdados).Cells(4).Value
                    Titulo = ClienteNome
                    If Titulo.Length > 35 Then
                        Titulo = Titulo.Substring(0, 35)
                    End If
                    CMD1 = CMD1 & Titulo & vbNewLine
                    ' Padding with 30 spaces before taking 22 characters gives a fixed width for
                    ' any phone up to 22 characters. Example: a 9-character phone becomes those 9
                    ' characters plus 13 spaces, so the arrow always starts in column 23.
                    CMD1 = CMD1 & (ClienteTel & Space(30)).Substring(0, 22) & "-> " & FormatCurrency(CDbl(wSaldo), 2) & vbNewLine
                    wdados = wdados + 1
                Loop
                CMD1 = CMD1 & "------------------------------------------" & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                ' The footer carries the print time and the trimmed login user name, then blank
                ' lines that feed the paper past the tear edge.
                CMD1 = CMD1 & "        " & Date.Now.ToString & vbNewLine
                CMD1 = CMD1 & "Impresso por: " & Trim(Login.UsernameTextBox.Text) & vbNewLine
                CMD1 = CMD1 & "Exemplo Sistemas Comerciais S/A" & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine
                CMD1 = CMD1 & " " & vbNewLine

                CMD1 = CMD1 & "------------------------------------------" & vbNewLine
                ' Each Replace upper-cases the whole text again, so lowercase accented letters are
                ' upper-cased first and then mapped. Only these six letters are mapped; any other
                ' accented letter passes through. The trailer is appended after this block so it
                ' keeps its case.
                CMD1 = Replace(CMD1.ToUpper, "Ç", "C")
                CMD1 = Replace(CMD1.ToUpper, "Ã", "A")
                CMD1 = Replace(CMD1.ToUpper, "Õ", "O")
                CMD1 = Replace(CMD1.ToUpper, "Ó", "O")
                CMD1 = Replace(CMD1.ToUpper, "É", "E")
                CMD1 = Replace(CMD1.ToUpper, "Í", "I")
                ' Val lets model values such as 7 with surrounding spaces match. Model 7 ends with
                ' a two-character escape sequence, and any other model ends with a plain w line.
                If Val(Login.wModeloImpressora) = 7 Then
                    CMD1 = CMD1 & Chr(27) + Chr(105) + vbNewLine
                Else
                    CMD1 = CMD1 & "w" + vbNewLine
                End If
                ' The file is written and closed before either print route runs, so it is complete
                ' even on the model 5 path, which does not read it.
                arquivo.Write(CMD1)
                arquivo.Close()
                ' This test is an exact string comparison, unlike the Val test above. Only the
                ' text 5 sends the report straight to SI300_iImprimirTexto. Every other model runs
                ' impre.bat minimized, and Shell returns without waiting for it.
                If Login.wModeloImpressora = "5" Then
                    iRetorno = Declaracao_Func_SAT.SI300_iImprimirTexto(CMD1, 0)
                Else
                    Shell("impre.bat", AppWinStyle.MinimizedFocus)
                End If

            Else
                ' Direct print in mode 1. The page setup dialog is attached but not shown, and
                ' Print sends the document to the printer in the document's settings, raising
                ' BeginPrint and then PrintPage until HasMorePages is False.
                wtP = 1
                m_PrintDocument = New System.Drawing.Printing.PrintDocument

                Me.PrintPreviewDialog1.Text = "Vizualizando Impressão"
                Me.m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
                Me.PrintPreviewDialog1.Document = m_PrintDocument
                Me.PageSetupDialog1.Document = m_PrintDocument
                Me.PageSetupDialog1.PageSettings.Landscape = False


                Me.m_PrintDocument.Print()
            End If
        Else
            ' Preview in mode 2. The preview opens whatever the page setup dialog returns.
            ' Rendering the preview raises BeginPrint, so each render starts again from the first
            ' client.
            wtP = 2
            m_PrintDocument = New System.Drawing.Printing.PrintDocument

            Me.PrintPreviewDialog1.Text = "Vizualizando Impressão"
            Me.m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False 'Define a orientação da página
            Me.PrintPreviewDialog1.Document = m_PrintDocument
            Me.PageSetupDialog1.Document = m_PrintDocument
            Me.PageSetupDialog1.PageSettings.Landscape = False

            Me.PageSetupDialog1.ShowDialog()
            Me.PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Needed because PrintPage advances wdados and paginaAtual across pages. Without this reset, a
    ''' second render of the same document would start past the last row.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument.BeginPrint
        paginaAtual = 1
        wdados = 0
    End Sub

    ''' <summary>
    ''' Draws one page: the title chosen by the checkbox mode, the print time, column headings under
    ''' a rule at y 160, then client rows until the line budget or the rows run out. It sets
    ''' HasMorePages while rows remain, and wdados carries the position into the next call.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim printFont As System.Drawing.Font
        Dim printFontTitle As System.Drawing.Font
        Dim PrintFontTit As System.Drawing.Font
        Dim PrintFontRodape As System.Drawing.Font
        Dim printFontVa As System.Drawing.Font
        Dim wqtdlinhas As Integer
        Dim leftMargin As Single
        Dim rightMargin As Single
        Dim bottonMargin As Single
        Dim rodape As Single
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim wproxdado, startLine As Integer
        Dim wTitul As String = ""
        Dim wTit2 As String = ""

        startLine = 0
        wproxdado = 0
        leftMargin = e.MarginBounds.Left
        ' Base y for the body rows, 100 units below the top margin. With a 100-unit top margin,
        ' rows are measured from y 200.
        rodape = e.MarginBounds.Top + 100
        rightMargin = e.MarginBounds.Right
        bottonMargin = e.MarginBounds.Bottom

        Dim Caneta As New Pen(Color.Black, 1.0F)


        ' The left edge is fixed at 40, so column positions ignore the page setup's left margin.
        ' The right rules still end at MarginBounds.Right.
        leftMargin = 40
        Dim tb1 As String
        Dim tb2 As String
        Dim tb3 As String

        printFont = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        printFontTitle = New System.Drawing.Font("Verdana", 15, System.Drawing.FontStyle.Bold)
        PrintFontTit = New System.Drawing.Font("Verdana", 12, System.Drawing.FontStyle.Bold)
        PrintFontRodape = New System.Drawing.Font("Arial", 7)
        printFontVa = New System.Drawing.Font("Verdana", 8)
        Dim alinhamento As StringFormat
        If wtP = 2 Then
            startLine = 3
        Else
            startLine = 0
        End If

        wqtdlinhas = 0

        alinhamento = New StringFormat
        alinhamento.Alignment = StringAlignment.Far

        If chkDebCreClientes.Checked = True Then
            e.Graphics.DrawString("Compra dos Clientes", printFont, System.Drawing.Brushes.Black, leftMargin + 270, 25, New StringFormat)
            e.Graphics.DrawString("Referente ao Perioo de: " & dtpData.Text & " - " & dtpData2.Text, printFontVa, System.Drawing.Brushes.Black, leftMargin + 200, 55, New StringFormat)
        Else
            e.Graphics.DrawString("CLIENTES COM VALORES EM ABERTO", printFont, System.Drawing.Brushes.Black, leftMargin + 270, 25, New StringFormat)
            e.Graphics.DrawString("", printFontVa, System.Drawing.Brushes.Black, leftMargin + 200, 45, New StringFormat)
            e.Graphics.DrawString("", printFontVa, System.Drawing.Brushes.Black, leftMargin + 170, 65, New StringFormat)
        End If

        e.Graphics.DrawString(Date.Now, printFontVa, System.Drawing.Brushes.Brown, leftMargin + 560, 120, New StringFormat)

        e.Graphics.DrawLine(Caneta, leftMargin, 160, rightMargin, 160)

        e.Graphics.DrawString("Cliente", printFont, System.Drawing.Brushes.Black, leftMargin + 10, 170, New StringFormat)
        e.Graphics.DrawString("Telefone", printFont, System.Drawing.Brushes.Black, leftMargin + 460, 170, New StringFormat)
        e.Graphics.DrawString("Valor", printFont, System.Drawing.Brushes.Black, leftMargin + 590, 170, New StringFormat)
        yPos = 90
        linesPerPage = e.MarginBounds.Height / printFontVa.GetHeight(e.Graphics) - 10
        startLine = startLine + 1
        Do While startLine < linesPerPage And wdados <= dgvCliAbe.RowCount - 1
            wqtdlinhas = wqtdlinhas + 1
            tb1 = dgvCliAbe.Rows(wdados).Cells(0).Value & " - " & dgvCliAbe.Rows(wdados).Cells(1).Value
            tb2 = dgvCliAbe.Rows(wdados).Cells(2).Value
            tb3 = dgvCliAbe.Rows(wdados).Cells(4).Value

            ' The row's y comes from its line number. Its separator is drawn 20 units lower.
            yPos = rodape + startLine * printFontVa.GetHeight(e.Graphics)

            e.Graphics.DrawString(tb1, PrintFontRodape, System.Drawing.Brushes.Black, leftMargin + 10, yPos, New StringFormat)
            e.Graphics.DrawString(tb2, PrintFontRodape, System.Drawing.Brushes.Black, leftMargin + 460, yPos, New StringFormat)
            ' The value is right-aligned inside a 260-wide rectangle that starts at the phone
            ' column, so the right edge of the amounts falls at 720 units from the page's left.
            e.Graphics.DrawString(FormatCurrency(CDbl(tb3)), PrintFontRodape, System.Drawing.Brushes.Black, New RectangleF(leftMargin + 460, yPos, 260, printFontVa.Height), alinhamento)

            ' startLine is raised twice per row, leaving a blank line that holds the row
            ' separator.
            startLine = startLine + 1
            yPos = yPos + 20
            e.Graphics.DrawLine(Caneta, leftMargin, yPos, rightMargin, yPos)
            startLine = startLine + 1
            wdados = wdados + 1
        Loop
        ' Closes the table 20 units below the last separator and draws its side borders up to the
        ' heading rule at y 160. If no row is drawn, yPos is still 90, so the closing line falls
        ' at 110, above the headings.
        yPos = yPos + 20
        e.Graphics.DrawLine(Caneta, leftMargin, yPos, rightMargin, yPos)
        e.Graphics.DrawLine(Caneta, rightMargin, 160, rightMargin, yPos)
        e.Graphics.DrawLine(Caneta, leftMargin, 160, leftMargin, yPos)
        yPos = rodape + startLine * printFontVa.GetHeight(e.Graphics)
        yPos = yPos + 20
        startLine = startLine + 1
        ' The logo is placed at fixed page coordinates, independent of the margins.
        e.Graphics.DrawImage(My.Resources.SU_Logo, 30, 20, 160, 60)

        ' The footer line, the company line and the page number sit on the bottom margin of every
        ' page.
        e.Graphics.DrawLine(Caneta, leftMargin, bottonMargin, rightMargin, bottonMargin)
        e.Graphics.DrawString("Exemplo Sistemas Comerciais S/A", PrintFontRodape, System.Drawing.Brushes.Black, leftMargin, bottonMargin, New StringFormat)
        startLine = startLine + CInt(printFontVa.GetHeight(e.Graphics))
        startLine = startLine + 1

        e.Graphics.DrawString("Pg : " & paginaAtual, PrintFontRodape, System.Drawing.Brushes.Black, rightMargin - 50, bottonMargin, New StringFormat)
        paginaAtual = paginaAtual + 1

        ' Once the cursor has passed the last client row, the job ends. Otherwise PrintPage is
        ' called again for the next page.
        If wdados >= dgvCliAbe.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Swaps the checkbox and tab captions to match the new mode and reloads only the client grid.
    ''' The other grids and lblCaixa stay as they are.
    ''' </summary>
    Private Sub chkDebCreClientes_Click(sender As Object, e As System.EventArgs) Handles chkDebCreClientes.Click
        If chkDebCreClientes.Checked = True Then
            chkDebCreClientes.Text = "Trocar Pagas para Abertas"
            TabPage5.Text = "Compras de Clientes (Quitadas)"

        Else
            chkDebCreClientes.Text = "Trocar Abertas para Pagas"
            TabPage5.Text = "Clientes em Aberto"

        End If
        CarregaGrid8()
    End Sub
End Class
