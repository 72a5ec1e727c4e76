''' <summary>
''' Shows stock in a grid and saves edited quantities, prices and tax codes back through ClnProduto,
''' either for every grid row at once or for one product found by barcode. CarregaGrid fills and
''' formats the grid, and it runs again after the search text changes, the validity checkbox is
''' clicked or a save succeeds. The field wdados is a shared row cursor: the bulk save, the
''' clipboard paste, the CEST lookup and the text report each reset it and walk the grid with it,
''' and the page printer carries it from one page to the next. Printing either writes a plain-text
''' report to a file and runs a batch script, or draws pages through m_PrintDocument, where wtP
''' tells PrintPage which button path started the job.
''' </summary>
Public Class Estoque
    ''' <summary>
    ''' Page number drawn in the page footer. btnImprimir and BeginPrint reset it to 1, and each
    ''' PrintPage call adds one after drawing.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Row cursor shared by several loops. In printing it keeps its value between PrintPage calls,
    ''' so each page starts at the first row the previous page did not draw.
    ''' </summary>
    Dim wdados As Integer = 0
    Dim wLinhas As Integer = 0
    ''' <summary>
    ''' Print mode: 1 when the job goes straight to the printer, 2 when it goes through page setup
    ''' and preview. PrintPage starts mode 2 three lines lower.
    ''' </summary>
    Dim wtP As Integer = 0
    ''' <summary>
    ''' Declared WithEvents so that the BeginPrint and PrintPage handlers below attach to each new
    ''' PrintDocument assigned here.
    ''' </summary>
    Private WithEvents m_PrintDocument As Drawing.Printing.PrintDocument
    Dim wProduto As String = 0
    Dim wcusto As String = 0
    ''' <summary>
    ''' Rebuilds the grid from ListaEstoque filtered by the search text, with ContValidade "S" when
    ''' the checkbox is ticked. Any error, including a missing column name, is shown in a message and
    ''' may leave the grid partly formatted.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim Pro As New ClnProduto

            With Pro
                If chkValidade.Checked = True Then
                    .ContValidade = "S"
                End If
            End With

            ' The first table of the result becomes the data source, so the column names and
            ' indexes used below depend on the columns that ListaEstoque returns.
            dgv.DataSource = Pro.ListaEstoque(Trim(txtNome.Text)).Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

            dgv.Columns("codigo").Width = 45
            dgv.Columns("cGrup").Width = 40
            dgv.Columns("grupo").Width = 100
            dgv.Columns("descricao").Width = 250
            dgv.Columns("unidade").Width = 30
            dgv.Columns("qtd").Width = 60
            dgv.Columns("Atacado").DefaultCellStyle.Format = "C2"
            dgv.Columns("Atacado").Width = 70
            dgv.Columns("venda").DefaultCellStyle.Format = "C2"
            dgv.Columns("venda").Width = 70
            dgv.Columns("Barras").Width = 90
            dgv.Columns("CFOP").Width = 50
            dgv.Columns("CEST").Width = 60
            dgv.Columns("NCM").Width = 60
            dgv.Columns("Validade").Width = 70
            dgv.Columns("estatus").Width = 20

            ' Alignment is set by position rather than by name, so it moves with the column order
            ' of the query result.
            With dgv.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgv.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgv.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgv.Columns(7)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(8)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgv.Columns(12)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub Estoque_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaGrid()
    End Sub

    Private Sub dgv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Enter
    End Sub

    ''' <summary>
    ''' Walks every grid row and sends its values to EntraEst3, one ClnProduto per row. A row that
    ''' fails shows its description and the loop goes on to the next row.
    ''' </summary>
    Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click
        wdados = 0
        Dim wcusto As String
        Do While wdados <= dgv.RowCount - 1
            Dim wCodigo As String = dgv.Rows(wdados).Cells(0).Value
            Dim wgrupo As String = dgv.Rows(wdados).Cells(1).Value
            Dim wProduto As String = dgv.Rows(wdados).Cells(3).Value
            ' Assigning a DBNull cell to a String throws, so each optional cell is read inside its
            ' own Try and replaced by a default when the read fails.
            Try
                wcusto = dgv.Rows(wdados).Cells(5).Value
            Catch ex As Exception
                wcusto = ""
            End Try

            Dim watacado As String = dgv.Rows(wdados).Cells(6).Value
            Dim wQtd As String = dgv.Rows(wdados).Cells(7).Value
            Dim wncm As String
            Dim wBarras As String
            Dim wcfop As String
            Dim wcest As String
            Try
                wncm = dgv.Rows(wdados).Cells(8).Value
            Catch ex As Exception
                wncm = ""
            End Try

            Try
                wBarras = dgv.Rows(wdados).Cells(9).Value
            Catch ex As Exception
                wBarras = ""
            End Try

            Try
                wcfop = dgv.Rows(wdados).Cells(10).Value
            Catch ex As Exception
                ' A CFOP cell that cannot be read becomes "5102" rather than empty.
                wcfop = "5102"
            End Try

            Try
                wcest = dgv.Rows(wdados).Cells(11).Value
            Catch ex As Exception
                wcest = ""
            End Try

            ' An empty group code is sent as group 1.
            If wgrupo = "" Then
                wgrupo = 1
            End If

            ' Turns a comma-decimal text into a point-decimal one, so that "1.234,56" becomes
            ' "1234,56" and then "1234.56".
            wcusto = Replace(wcusto, ".", "") 'Trocar pontos diferentes de vazio
            wcusto = Replace(wcusto, ",", ".") 'Trocar Virgula para ponto flutuant
            watacado = Replace(watacado, ".", "") 'Trocar pontos diferentes de vazio
            watacado = Replace(watacado, ",", ".") 'Trocar Virgula para ponto flutuant
            wQtd = Replace(wQtd, ".", "") 'Trocar pontos diferentes de vazio
            wQtd = Replace(wQtd, ",", ".") 'Trocar Virgula para ponto flutuant

            Dim Pro As New ClnProduto
            With Pro
                .Codigo = wCodigo
                .codigogru = wgrupo
                .Qtd = wcusto
                .Atacado = watacado
                .Custo = wQtd
                .cod_ncm = wncm
                .CodigoBar = wBarras
                .CFOP = wcfop
                .CEST = wcest
            End With

            Try
                Pro.EntraEst3()
            Catch ex As Exception
                MessageBox.Show(wProduto, "Operação não realizada")
            End Try
            wdados = wdados + 1
        Loop
        ' Reload so the grid shows what was stored, not what was typed.
        CarregaGrid()
    End Sub

    Private Sub txtNome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' Pastes clipboard text into column 8, one line per grid row starting from the first row.
    ''' </summary>
    Private Sub btnColExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColExcel.Click
        Dim x As Integer

        x = MessageBox.Show("Confirma Transportar Dados Copiados do Excel? ", "Dados do Excel", MessageBoxButtons.YesNo)
        If x = DialogResult.Yes Then
            Dim a As String
            Dim strMultiLine() As String
            Dim strLine As String
            wdados = 0
            Try
                a = Clipboard.GetText
                ' Splitting on CR alone leaves the LF of each CR LF pair at the start of the next
                ' piece.
                strMultiLine = a.Split(ControlChars.Cr)

                For Each strLine In strMultiLine
                    ' Every line after the first loses its first character, which for CR LF text
                    ' is that leftover line feed. For example, "84", CR LF, "85" gives "84" and
                    ' then "85".
                    If wdados > 0 Then
                        If (strLine.Substring(0, 0) = "") Then
                            strLine = strLine.Substring(1)
                        End If
                    End If
                    ' A clipboard with more lines than the grid has rows throws here, and rows
                    ' already filled keep their new values. A trailing line break yields an empty
                    ' last piece, which is pasted into the next row.
                    dgv.Rows(wdados).Cells(8).Value = strLine
                    wdados = wdados + 1
                Next

            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Swaps an apostrophe for a space before it reaches the barcode box. Enter is swallowed and
    ''' turned into a Tab, and the quantity box is tinted to show where input goes next.
    ''' </summary>
    Private Sub txtBarras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarras.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = Chr(32)
        End If

        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            txtQtd.BackColor = Color.Pink
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Runs the barcode lookup on every change of the text. It fills the product fields from the
    ''' first match, or resets them to zero and an empty description when nothing matches.
    ''' </summary>
    Private Sub txtBarras_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarras.TextChanged
        Dim Pro As New ClnProduto
        Dim dr As SqlClient.SqlDataReader
        dr = Pro.PesqProdBarras(txtBarras.Text)
        If dr.Read = True Then
            lblCodigo.Text = dr.Item("codigo")
            Label2.Text = dr.Item("descricao")
            txtCusto.Text = dr.Item("custo")
            txtVenda.Text = dr.Item("venda")
            txtMargem.Text = dr.Item("margem")
        Else
            lblCodigo.Text = 0
            Label2.Text = ""
            txtVenda.Text = 0
            txtCusto.Text = 0
            txtMargem.Text = 0
        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Converts comma decimals to points before handing the text to AtualiEst. Any failure there is
    ''' shown in a message and leaves the form as it is; otherwise the form is reset.
    ''' </summary>
    Private Sub btnConfirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirma.Click
        txtCusto.Text = Replace(txtCusto.Text, ",", ".")
        txtMargem.Text = Replace(txtMargem.Text, ",", ".")
        txtVenda.Text = Replace(txtVenda.Text, ",", ".")

        Dim Pro As New ClnProduto
        With Pro
            .Codigo = lblCodigo.Text
            .Custo = Trim(txtCusto.Text)
            .Venda = Trim(txtVenda.Text)
            .Margem = Trim(txtMargem.Text)
            .Qtd = txtQtd.Text
        End With

        Try
            Pro.AtualiEst()
        Catch ex As Exception
            ' Puts the commas back so that the user sees the values as they were typed before
            ' retrying.
            txtCusto.Text = Replace(txtCusto.Text, ".", ",")
            txtMargem.Text = Replace(txtMargem.Text, ".", ",")
            txtVenda.Text = Replace(txtVenda.Text, ".", ",")
            MessageBox.Show(ex.Message, "Operação não realizada")
            Exit Sub
        End Try

        ' After a successful update the grid is reloaded and the entry fields are reset, ready for
        ' the next barcode.
        CarregaGrid()
        txtBarras.Clear()
        txtCusto.Text = 0
        txtMargem.Text = 0
        txtQtd.Text = 0
        txtVenda.Text = 0
        txtBarras.Focus()
    End Sub

    ''' <summary>
    ''' Enter fills an empty margin with 0 and moves focus on. A typed point becomes a comma, a
    ''' second comma is dropped, and any key other than a digit, comma or backspace is turned into a
    ''' null char so that it never reaches the box.
    ''' </summary>
    Private Sub txtMargem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMargem.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtMargem.Text = "" Then
                txtMargem.Text = 0
            End If
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        ' This comma check runs before the digit filter, so a comma is let through only while the
        ' text has none yet.
        If e.KeyChar = "," And InStr(txtMargem.Text, ",") <> vbNullString Then
            e.KeyChar = vbNullChar
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = vbNullChar
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as the margin box, without the Enter handling.
    ''' </summary>
    Private Sub txtCusto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCusto.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtCusto.Text, ",") <> vbNullString Then
            e.KeyChar = vbNullChar
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    ''' <summary>
    ''' Derives the sale price from cost and margin when the margin box is left. For example, cost
    ''' 10 and margin 25 give 10 × (25 / 100 + 1) = 12.5. The string operands go through VB's
    ''' string-to-number conversion, which follows the current culture. An empty or negative margin
    ''' is reset to 0 and the price is left as it was.
    ''' </summary>
    Private Sub txtMargem_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMargem.Validating
        If txtMargem.Text = "" Or Val(txtMargem.Text) < 0 Then
            txtMargem.Text = 0
        Else
            txtVenda.Text = txtCusto.Text * (txtMargem.Text / 100 + 1)
        End If
    End Sub

    ''' <summary>
    ''' Same behaviour as the margin box: Enter fills an empty quantity with 0 and tabs on, then the
    ''' same digit and single-comma filter applies.
    ''' </summary>
    Private Sub txtQtd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtd.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtQtd.Text = "" Then
                txtQtd.Text = 0
            End If
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtQtd.Text, ",") <> vbNullString Then
            e.KeyChar = vbNullChar
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as the cost box.
    ''' </summary>
    Private Sub txtVenda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVenda.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtVenda.Text, ",") <> vbNullString Then
            e.KeyChar = vbNullChar
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    ''' <summary>
    ''' For each row whose column 8 holds more than 3 characters, looks up a CEST code and writes it
    ''' to column 11. Lookup errors are ignored, and rows with no match keep their current value.
    ''' </summary>
    Private Sub btnAtuCest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtuCest.Click
        Dim dr As SqlClient.SqlDataReader
        Dim Pro As New ClnProduto
        wdados = 0
        Do While wdados <= dgv.RowCount - 1
            If Convert.ToString(dgv.Rows(wdados).Cells(8).Value).Length > 3 Then
                Try
                    ' The first lookup uses only the first 4 characters, for example "2202" from
                    ' "22021000".
                    dr = Pro.PesqCEST(CStr(dgv.Rows(wdados).Cells(8).Value).Substring(0, 4)) 'Procurar com 4 posições
                    If dr.Read = True Then
                        dgv.Rows(wdados).Cells(11).Value = dr.Item("codigo")
                    End If
                    dr.Close()
                Catch ex As System.Exception
                End Try

                Try
                    ' The second lookup uses the full value, so a match here overwrites a match
                    ' from the 4-character lookup.
                    dr = Pro.PesqCEST(dgv.Rows(wdados).Cells(8).Value) 'Procurar com a ncm completa
                    If dr.Read = True Then
                        dgv.Rows(wdados).Cells(11).Value = dr.Item("codigo")
                    End If
                    dr.Close()
                Catch ex As System.Exception
                End Try
            End If
            wdados = wdados + 1
        Loop
        MessageBox.Show("Processo Concluído", "Fim")
    End Sub

    Private Sub chkValidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkValidade.Click
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' "Yes" then "Yes" writes a text report to a file for the matrix printer; "Yes" then "No"
    ''' prints the pages at once with wtP = 1; "No" at the first question opens page setup and the
    ''' preview with wtP = 2.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        paginaAtual = 1
        wdados = 0
        Dim x As Integer

        x = MessageBox.Show("Deseja Imprimir? ", "Folha de Estoque", MessageBoxButtons.YesNo)
        If x = DialogResult.Yes Then
            Dim y As Integer

            y = MessageBox.Show("Emitir em Impressora Matricial? ", "Impressora", MessageBoxButtons.YesNo)
            If y = DialogResult.Yes Then

                Dim emitir As New SaveFileDialog
                Dim texto As String = ""
                Dim strwriter As System.IO.StreamWriter
                Dim nm As String = ""
                Dim espaco As String = " "
                Dim conta As Integer = 0
                texto = texto & "------------------------------------------" & vbNewLine
                texto = texto & Login.wEmpreNome & vbNewLine
                texto = texto & Login.wEmpEnder & vbNewLine
                texto = texto & "   " & Login.wEmpTel & vbNewLine
                texto = texto & "------------------------------------------" & vbNewLine
                texto = texto & Chr(14) & " Relatório de Estoque" & vbNewLine
                texto = texto & "------------------------------------------" & vbNewLine
                texto = texto & " Código   Descricao        Qtd" & vbNewLine
                texto = texto & "                                 Validade" & vbNewLine
                texto = texto & "------------------------------------------" & vbNewLine

                Do While wdados <= dgv.RowCount - 1
                    ' Only rows whose column 8 is exactly "$" go into the text report.
                    If CStr(dgv.Rows(wdados).Cells(8).Value) = "$" Then
                        Dim ref As String
                        Dim des As String
                        Dim qtd As String
                        Dim validade As String
                        ref = dgv.Rows(wdados).Cells(0).Value
                        des = If(IsDBNull(dgv.Rows(wdados).Cells(3).Value), "", dgv.Rows(wdados).Cells(3).Value)
                        qtd = If(IsDBNull(dgv.Rows(wdados).Cells(5).Value), "", dgv.Rows(wdados).Cells(5).Value)
                        validade = If(IsDBNull(dgv.Rows(wdados).Cells(12).Value), "", dgv.Rows(wdados).Cells(12).Value)
                        nm = des
                        If nm.Length > 20 Then
                            nm = nm.Substring(0, 20)
                        End If
                        ' The description is cut to 20 characters and then padded with spaces to
                        ' exactly 20, so "ABC" takes up "ABC" plus 17 spaces and the arrows line
                        ' up.
                        texto = texto & ref & "   " & (nm & Space(30)).Substring(0, 20) & " -> " & qtd & " -> " & validade & vbNewLine
                    End If
                    wdados = wdados + 1
                Loop
                texto = texto & "------------------------------------------" & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & "        " & DateTime.Now.ToString & vbNewLine
                texto = texto & "Impresso por: " & Trim(Login.UsernameTextBox.Text) & vbNewLine
                texto = texto & "Empresa Exemplo Sistemas" & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & " " & vbNewLine
                texto = texto & "------------------------------------------" & vbNewLine
                ' The whole text is upper-cased first, so only the upper-case accented letters
                ' need replacing.
                texto = Replace(texto.ToUpper, "Ç", "C")
                texto = Replace(texto.ToUpper, "Ã", "A")
                texto = Replace(texto.ToUpper, "Õ", "O")
                texto = Replace(texto.ToUpper, "Ó", "O")
                texto = Replace(texto.ToUpper, "É", "E")
                texto = Replace(texto.ToUpper, "Í", "I")

                'Fechar Pagina / Cortar
                If Val(Login.wModeloImpressora) = 7 Then
                    texto = texto & Chr(27) & "i" & vbNewLine
                Else                             'Mp-4200th
                    texto = texto & "w" & vbNewLine
                End If

                ' The report is written to Texto.txt in the folder from Login.wLocalImp, and
                ' impre.bat is then started without waiting for it to finish.
                strwriter = New System.IO.StreamWriter(Login.wLocalImp & "\Texto.txt")
                strwriter.Write(texto)
                strwriter.Close()
                Shell("impre.bat", AppWinStyle.MinimizedFocus)
                If System.IO.File.Exists(Application.StartupPath & "\texto.txt") = True Then
                End If

            Else
                wtP = 1
                m_PrintDocument = New Printing.PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False 'Paisagem ou Retrato
                PrintPreviewDialog1.Document = m_PrintDocument

                PageSetupDialog1.Document = m_PrintDocument
                PageSetupDialog1.PageSettings.Landscape = False
                ' Prints at once, without showing the page setup dialog or the preview.
                m_PrintDocument.Print()

            End If
        Else
            wtP = 2
            m_PrintDocument = New Printing.PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False 'Paisagem ou Retrato
            PrintPreviewDialog1.Document = m_PrintDocument

            PageSetupDialog1.Document = m_PrintDocument
            PageSetupDialog1.PageSettings.Landscape = False
            ' Whatever the user chooses in page setup is kept on the document and used by the
            ' preview that follows.
            PageSetupDialog1.ShowDialog()

            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' The preview renders the document, and printing from the preview renders it again. Resetting
    ''' the row cursor and page number here makes each pass start from the first row and page 1.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument.BeginPrint
        paginaAtual = 1
        wdados = 0
    End Sub

    ''' <summary>
    ''' Draws one page: a fixed header, then grid rows from wdados on until the line budget runs out
    ''' or the rows end, then a footer with the page number.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim acum As Single = 0.0F
        Dim Xmargem, Xinfmargem As Single
        Dim ymargem, yinfmargem As Single
        Dim Yconta As Single = 0.0F
        Dim contaLinha As Integer = 0
        Dim contaDados As Integer = 0
        Dim Wnome As String = ""
        Dim Wcfop As String = ""
        ' Margens Página Paisagem
        Xmargem = e.MarginBounds.Left
        ymargem = e.MarginBounds.Top + 100

        Xinfmargem = e.MarginBounds.Right
        yinfmargem = e.MarginBounds.Bottom

        Dim pnLinha As New Pen(Color.Black, 1)
        ' The left edge is fixed at 40, whatever the page margin.
        Xmargem = 40
        Dim auxcod, auxcodbar, auxvalor, auxval, Wprod, WLinha As String
        Wprod = ""
        WLinha = ""

        ' Cabeçalho da Página
        Dim FonteTitulo As New Font("Arial", 9, FontStyle.Bold)
        Dim FonteTitulo15 As New Font("Verdana", 15, FontStyle.Bold)
        Dim FonteTitulo12 As New Font("Verdana", 12, FontStyle.Bold)
        Dim FonteCabecalho As New Font("Arial", 7)
        Dim FonteConteudo As New Font("Verdana", 8)

        ' In preview mode (wtP = 2) the rows start 3 line heights lower.
        If wtP = 2 Then
            contaLinha = 3
        Else
            contaLinha = 0
        End If
        contaDados = 0

        e.Graphics.DrawString("RELATÓRIO DE ESTOQUE", FonteTitulo, Brushes.Black, Xmargem + 270, 25, New StringFormat)


        e.Graphics.DrawString(Login.wEmpreNome, FonteConteudo, Brushes.Black, Xmargem + 200, 45, New StringFormat)
        e.Graphics.DrawString(Login.wEmpreCnpj, FonteConteudo, Brushes.Black, Xmargem + 280, 65, New StringFormat)
        e.Graphics.DrawString(Login.UsernameTextBox.Text, FonteConteudo, Brushes.Green, Xmargem + 10, 120, New StringFormat)
        e.Graphics.DrawString(DateTime.Now, FonteConteudo, Brushes.Brown, Xmargem + 560, 120, New StringFormat)

        e.Graphics.DrawLine(pnLinha, Xmargem, 160, Xinfmargem, 160)

        e.Graphics.DrawString("Código", FonteTitulo, Brushes.Black, Xmargem + 10, 170, New StringFormat)
        e.Graphics.DrawString("Barras/EAN", FonteTitulo, Brushes.Black, Xmargem + 70, 170, New StringFormat)
        e.Graphics.DrawString("Descricao", FonteTitulo, Brushes.Black, Xmargem + 170, 170, New StringFormat)
        e.Graphics.DrawString("Qtd", FonteTitulo, Brushes.Black, Xmargem + 500, 170, New StringFormat)
        e.Graphics.DrawString("Venda", FonteTitulo, Brushes.Black, Xmargem + 580, 170, New StringFormat)
        e.Graphics.DrawString("Validade", FonteTitulo, Brushes.Black, Xmargem + 650, 170, New StringFormat)
        Yconta = 90
        ' Line budget for the page. With a margin height of 900 and a line height of 12.5, acum is
        ' 900 / 12.5 − 10 = 62. Each row uses two line counts, so 31 rows fit when counting starts
        ' at 1, and 29 fit when it starts at 4 in preview mode.
        acum = e.MarginBounds.Height / FonteConteudo.GetHeight(e.Graphics) - 10
        contaLinha = contaLinha + 1

        ' The row cursor is the field wdados, not a local, so the next PrintPage call continues
        ' from the row where this one stopped.
        While (contaLinha < acum) And (wdados <= dgv.RowCount - 1)
            contaDados = contaDados + 1
            auxcod = dgv.Rows(wdados).Cells(0).Value
            Wprod = dgv.Rows(wdados).Cells(2).Value
            WLinha = If(IsDBNull(dgv.Rows(wdados).Cells(3).Value), "", dgv.Rows(wdados).Cells(3).Value)
            auxval = If(IsDBNull(dgv.Rows(wdados).Cells(5).Value), "", dgv.Rows(wdados).Cells(5).Value)
            auxvalor = If(IsDBNull(dgv.Rows(wdados).Cells(7).Value), "", dgv.Rows(wdados).Cells(7).Value)
            auxcodbar = Convert.ToString(dgv.Rows(wdados).Cells(9).Value)
            Wnome = If(IsDBNull(dgv.Rows(wdados).Cells(12).Value), "", dgv.Rows(wdados).Cells(12).Value)

            ' Each row's vertical position follows from the line count, starting 100 units below
            ' the top margin.
            Yconta = ymargem + contaLinha * FonteConteudo.GetHeight(e.Graphics)
            e.Graphics.DrawString(auxcod, FonteCabecalho, Brushes.Black, Xmargem + 10, Yconta, New StringFormat)
            e.Graphics.DrawString(auxcodbar, FonteCabecalho, Brushes.Black, Xmargem + 70, Yconta, New StringFormat)

            ' Descriptions longer than 40 characters are cut so that they stay clear of the
            ' quantity column.
            If WLinha.Length > 40 Then
                e.Graphics.DrawString(WLinha.Substring(0, 40), FonteCabecalho, Brushes.Black, Xmargem + 170, Yconta, New StringFormat)
            Else
                e.Graphics.DrawString(WLinha, FonteCabecalho, Brushes.Black, Xmargem + 170, Yconta, New StringFormat)

            End If
            e.Graphics.DrawString(auxval, FonteCabecalho, Brushes.Black, Xmargem + 500, Yconta, New StringFormat)
            ' A null price in column 7 prints as an empty cell.
            e.Graphics.DrawString(If(auxvalor = "", "", FormatCurrency(CDbl(auxvalor))), FonteCabecalho, Brushes.Black, Xmargem + 580, Yconta, New StringFormat)
            e.Graphics.DrawString(Wnome, FonteCabecalho, Brushes.Black, Xmargem + 650, Yconta, New StringFormat)


            ' The row text counts as one line, and the separator drawn 20 units below it counts as
            ' a second.
            contaLinha = contaLinha + 1
            Yconta = Yconta + 20


            e.Graphics.DrawLine(pnLinha, Xmargem, Yconta, Xinfmargem, Yconta)
            contaLinha = contaLinha + 1
            wdados = wdados + 1
        End While
        Yconta = Yconta + 20
        e.Graphics.DrawLine(pnLinha, Xmargem, Yconta, Xinfmargem, Yconta)

        Yconta = ymargem + contaLinha * FonteConteudo.GetHeight(e.Graphics)
        Yconta = Yconta + 20

        contaLinha = contaLinha + 1


        ' Rodapé da Página
        e.Graphics.DrawLine(pnLinha, Xmargem, yinfmargem, Xinfmargem, yinfmargem)
        e.Graphics.DrawString("Empresa Exemplo Sistemas", FonteCabecalho, Brushes.Black, Xmargem, yinfmargem, New StringFormat)
        contaLinha = contaLinha + CInt(FonteConteudo.GetHeight(e.Graphics))
        contaLinha = contaLinha + 1
        e.Graphics.DrawString("Pg : " &
              paginaAtual, FonteCabecalho,
              Brushes.Black, Xinfmargem - 50, yinfmargem, New StringFormat)
        ' Passa para a proxima pagina
        paginaAtual += 1
        ' The pen and fonts are created anew on each page and released here.
        pnLinha.Dispose()
        FonteTitulo.Dispose()
        FonteTitulo15.Dispose()
        FonteTitulo12.Dispose()
        FonteCabecalho.Dispose()
        FonteConteudo.Dispose()
        ' Asks for another page only while grid rows are still left to print.
        If wdados >= dgv.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

    End Sub

End Class
