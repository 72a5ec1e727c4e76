' Prints two paged order reports and a plain-text slip for a dot-matrix or receipt printer from
' the client form, and also looks up an address by postal code, filters keys to digits and reloads
' a grid when a date changes. Both PrintPage handlers share the form-level row cursor wdados and
' page counter paginaAtual. Each call draws a header, then grid rows starting at wdados and a
' footer, then advances wdados and asks for another page until the grid is used up. Button1_Click
' resets those fields and reloads data through CarregaGrid3. It then chooses matrix text output,
' direct printing, or page setup plus preview, and sets wtP, which moves the first row down when
' previewing.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.Odbc

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to whatever instance the field
    ''' holds; this document reads its rows from dgvContasR.
    ''' </summary>
    Private WithEvents m_PrintDocument3 As PrintDocument
    ''' <summary>
    ''' Button1_Click assigns a New PrintDocument here on each run, and WithEvents moves the
    ''' BeginPrint and PrintPage handlers onto the new instance.
    ''' </summary>
    Private WithEvents m_PrintDocument4 As PrintDocument

    ''' <summary>
    ''' Runs once per print job, before the first page. Resetting both the page number and the row
    ''' cursor makes a print started from the preview begin again at page 1 and row 0.
    ''' </summary>
    Private Sub m_PrintDocument3_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument3.BeginPrint
        paginaAtual = 1
        wdados = 0
    End Sub

    ''' <summary>
    ''' Draws one page of the closing report from dgvContasR. It is called again while HasMorePages
    ''' is True, and the shared field wdados carries the next row index from one call to the next.
    ''' </summary>
    Private Sub m_PrintDocument3_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument3.PrintPage
        Dim lapisCheio As Pen
        Dim fFit1 As Font
        Dim item_contador As Integer
        Dim linha_conta As Integer
        Dim colunaConta As Integer
        Dim linhasPorPagina As Single = 0
        Dim margemEsqueda As Single
        Dim margemDireita As Single
        Dim margemTopo As Single
        Dim margemFundo As Single
        Dim cabecalhoSuperior As Single = 0


        item_contador = 0
        colunaConta = 0

        '' Defina as margens de acordo com suas necessidades ''
        margemEsqueda = e.MarginBounds.Left
        ' The body starts 100 units below the top margin; for example, MarginBounds.Top = 100
        ' gives a first row baseline of 200 plus one line height.
        margemTopo = e.MarginBounds.Top + 100
        margemDireita = e.MarginBounds.Right
        margemFundo = e.MarginBounds.Bottom

        ''Declara um pincel e define o tamanho da linha a ser desenhada
        lapisCheio = New Pen(Color.Black, 1)

        ' This replaces MarginBounds.Left, so every horizontal position on the page is measured
        ' from a fixed x of 40 rather than from the page setup margin.
        margemEsqueda = 40

        ''Declaraçáo e inicializaçao das fontes usadas na impressão ''
        Dim negrito, itálico, Comuns, titulo As Font

        ' When Login.wLinha4 equals "04", every font except the title is one point smaller:
        ' 8/7/7/7 instead of 9/8/8/8.
        If Login.wLinha4 <> "04" Then
            negrito = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            titulo = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fFit1 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            itálico = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            Comuns = New Font(Login.wFonteTipoPedido, 8)
        Else
            negrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            titulo = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fFit1 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            itálico = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            Comuns = New Font(Login.wFonteTipoPedido, 7)
        End If



        ' With wtP = 2 (the preview path in Button1_Click), rows start three line heights lower;
        ' with any other value, they start right under margemTopo.
        If wtP = 2 Then
            item_contador = 3
        Else
            item_contador = 0
        End If
        linha_conta = 0

        '   Cabeçalho da conta
        '----------------------------------------

        ' Linha 1
        e.Graphics.DrawString("* Fechamento *", negrito, Brushes.Black, margemEsqueda + 570, 85, New StringFormat())
        ' The header uses fixed y positions (25, 45, 85, 115, 135, 160, 170) that do not depend on
        ' the margins, so it lands in the same place whatever the page setup.
        e.Graphics.DrawString(TabPage3.Text, negrito, Brushes.Black, margemEsqueda + 280, 85, New StringFormat())
        e.Graphics.DrawString(Login.wEmpreNome, negrito, Brushes.Black, margemEsqueda + 170, 25, New StringFormat())
        e.Graphics.DrawString(Login.wEmpEnder, Comuns, Brushes.Black, margemEsqueda + 170, 45, New StringFormat())

        e.Graphics.DrawString("Usuario.:", Comuns, Brushes.Blue, margemEsqueda + 560, 115, New StringFormat())
        e.Graphics.DrawString(Login.UsernameTextBox.Text, Comuns, Brushes.Green, margemEsqueda + 620, 115, New StringFormat())

        ' Prints the first cell of the row currently selected in dgv, so dgv must have a current
        ' row when printing starts.
        e.Graphics.DrawString(dgv.CurrentRow.Cells(0).Value, negrito, Brushes.Black, margemEsqueda + 20, 135, New StringFormat())
        ''Hora e data
        e.Graphics.DrawString(DateTime.Now, Comuns, Brushes.Brown, margemEsqueda + 560, 135, New StringFormat())

        ' Linha 2
        e.Graphics.DrawLine(lapisCheio, margemEsqueda, 160, margemDireita, 160)
        e.Graphics.DrawString("Pedido", negrito, Brushes.Black, margemEsqueda + 10, 170, New StringFormat())
        e.Graphics.DrawString("Descricao", negrito, Brushes.Black, margemEsqueda + 80, 170, New StringFormat())
        e.Graphics.DrawString("Data", negrito, Brushes.Black, margemEsqueda + 460, 170, New StringFormat())
        e.Graphics.DrawString("Valor", negrito, Brushes.Black, margemEsqueda + 650, 170, New StringFormat())
        ' Holds 90 only until the loop runs; if dgvContasR has no rows left, the closing divider
        ' after the loop is drawn at y = 110.
        cabecalhoSuperior = 90
        '' Calcula o número máximo de linhas por página do relatório
        linhasPorPagina = e.MarginBounds.Height / Comuns.GetHeight(e.Graphics) - 10


        ' Worked example: a margin height of 900 and a font height of 12 give linhasPorPagina =
        ' 900/12 − 10 = 65. Since item_contador rises by 2 per row from 1, rows are drawn at 1, 3,
        ' …, 63, so 32 rows fit; when wtP = 2 the count starts at 4, giving 31 rows.
        item_contador = item_contador + 1
        Dim wnumped, wdesc, wQTD, wvr As String
        ' Loop enquanto o número de linhas do relatório for atingido
        Do While (item_contador < linhasPorPagina) AndAlso wdados <= dgvContasR.RowCount - 1
            linha_conta += 1
            '' Leitura dos dados a ser impressos ''

            wnumped = dgvContasR.Rows(wdados).Cells(1).Value
            ' Cells 1 to 4 of dgvContasR feed the Pedido, Descricao, Data and Valor columns in
            ' that order.
            wdesc = dgvContasR.Rows(wdados).Cells(2).Value
            wQTD = dgvContasR.Rows(wdados).Cells(3).Value
            wvr = dgvContasR.Rows(wdados).Cells(4).Value
            ' Each row's y position comes from its line count, not from the previous row's y, so
            ' the +20 below only positions the divider.
            cabecalhoSuperior = margemTopo + (item_contador * Comuns.GetHeight(e.Graphics))
            e.Graphics.DrawString(wnumped, itálico, Brushes.Black, margemEsqueda + 10, cabecalhoSuperior, New StringFormat())
            e.Graphics.DrawString(wdesc, itálico, Brushes.Black, margemEsqueda + 80, cabecalhoSuperior, New StringFormat())
            e.Graphics.DrawString(wQTD, itálico, Brushes.Black, margemEsqueda + 450, cabecalhoSuperior, New StringFormat())
            ' FormatCurrency applies the current culture's currency format with two decimals, so
            ' the printed symbol and separators follow the machine's regional settings.
            e.Graphics.DrawString(FormatCurrency(wvr, 2), itálico, Brushes.Black, margemEsqueda + 650, cabecalhoSuperior, New StringFormat())


            ' Each row takes two line slots: one for the text and one for the divider gap below
            ' it.
            item_contador = item_contador + 1
            cabecalhoSuperior = cabecalhoSuperior + 20

            '' Desenhar a linha de divisão ''
            e.Graphics.DrawLine(lapisCheio, margemEsqueda, cabecalhoSuperior, margemDireita, cabecalhoSuperior)

            item_contador = item_contador + 1

            ' Advancing the form-level cursor is what lets the next PrintPage call continue where
            ' this page stopped.
            wdados = wdados + 1


        Loop

        ' Closes the last row with one more divider 20 units below the previous one.
        cabecalhoSuperior = cabecalhoSuperior + 20

        '' Desenhar a linha de divisão ''
        e.Graphics.DrawLine(lapisCheio, margemEsqueda, cabecalhoSuperior, margemDireita, cabecalhoSuperior)
        cabecalhoSuperior = margemTopo + (item_contador * Comuns.GetHeight(e.Graphics))

        ' Rodapé
        cabecalhoSuperior = cabecalhoSuperior + 20
        item_contador = item_contador + 1
        '   Aqui desenha-se o rodapé que será apresentado na parte inferior da página
        e.Graphics.DrawLine(lapisCheio, margemEsqueda, margemFundo, margemDireita, margemFundo)
        ' Linha 18
        e.Graphics.DrawString("Alfa Sistemas Ltda. - suporte@alfa.example", itálico, Brushes.Black, margemEsqueda, margemFundo, New StringFormat())
        ' Changes to item_contador from here on only affect this call, since the variable is local
        ' and the footer is drawn at margemFundo.
        item_contador = item_contador + CInt(Comuns.GetHeight(e.Graphics))
        item_contador = item_contador + 1
        ' Shows paginaAtual before the increment, so the first page prints "Pg : 1".
        e.Graphics.DrawString("Pg : " & paginaAtual, itálico, Brushes.Black, margemDireita - 50, margemFundo, New StringFormat())
        '   Incrementação do controle de páginas
        paginaAtual = paginaAtual + 1
        '   Confere se todas as contas do banco de dados foram impressas
        If wdados >= dgvContasR.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        ' The pen and all five fonts are created anew on each page, so they are disposed at the
        ' end of each call.
        lapisCheio.Dispose()
        negrito.Dispose()
        titulo.Dispose()
        fFit1.Dispose()
        itálico.Dispose()
        Comuns.Dispose()

    End Sub
    ''' <summary>
    ''' Asks first, then fills the street, district and city boxes from an XML postal code lookup
    ''' using the text in mskCEP.
    ''' </summary>
    Private Sub btnCEP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCEP.Click
        Try
            Dim resp As Integer = Nothing
            resp = MessageBox.Show("Deseja localizar o Endereço pelo CEP? ", mskCEP.Text, MessageBoxButtons.YesNo)
            If resp = DialogResult.Yes Then


                Dim wcep As String = ""
                wcep = mskCEP.Text
                ' The hyphen is removed so a masked value such as 12345-678 is sent as 12345678 in
                ' the query string.
                wcep = Replace(wcep, "-", "")
                Try

                    Dim xmlendereco As New DataSet()
                    Dim url As String = "http://cep.republicavirtual.com.br/web_cep.php?cep=@cep&formato=xml".Replace("@cep", wcep)
                    Dim configLeitura As New System.Xml.XmlReaderSettings()
                    ' DTD processing is prohibited, so a response that declares a DTD fails with
                    ' an exception instead of being read.
                    configLeitura.DtdProcessing = System.Xml.DtdProcessing.Prohibit
                    Using leitor As System.Xml.XmlReader = System.Xml.XmlReader.Create(url, configLeitura)
                        ' ReadXml turns the response elements into DataSet tables; the address
                        ' fields are expected as columns of the first row of the first table.
                        xmlendereco.ReadXml(leitor)
                    End Using

                    ' If the response has no rows or lacks one of these columns, the exception is
                    ' caught below and its message is shown; boxes already filled keep their new
                    ' text.
                    txtEndereco.Text = xmlendereco.Tables(0).Rows(0).Item("logradouro").ToString()
                    txtBairro.Text = xmlendereco.Tables(0).Rows(0).Item("bairro").ToString()
                    txtCidade.Text = xmlendereco.Tables(0).Rows(0).Item("cidade").ToString()

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Erro")
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")



        End Try
    End Sub

    ''' <summary>
    ''' Resets the print cursor and page number, reloads data through CarregaGrid3, and then
    ''' branches. Yes then Yes gives matrix text output, Yes then No prints directly, and No gives
    ''' page setup plus preview.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        paginaAtual = 1
        wdados = 0
        CarregaGrid3()

        Dim resp As Integer = Nothing
        resp = MessageBox.Show("Deseja Imprimir? ", "Relatório de Pedidos em Aberto(Geral)", MessageBoxButtons.YesNo)

        If resp = DialogResult.Yes Then
            Dim resp2 As Integer = Nothing
            resp2 = MessageBox.Show("Deseja Imprimir na Matricial? ", "Relatório de Pedidos em Aberto", MessageBoxButtons.YesNo)
            If resp2 = DialogResult.Yes Then
                Dim SaveFileDialog As New SaveFileDialog
                Dim wtexto As String = ""
                Dim wlinha As String


                ' The slip is built fully in memory and written in one go to Texto.txt in the
                ' folder held by Login.wLocalImp.
                Dim sw As New StreamWriter(Login.wLocalImp & "\Texto.txt")
                wtexto = wtexto & (Login.wEmpreNome & vbCrLf)
                wtexto = wtexto & (Login.wEmpEnder & vbCrLf)
                wtexto = wtexto & ("   " & Login.wEmpTel & vbCrLf)
                wtexto = wtexto & ("--------------------------------------------" & vbCrLf)

                ' A control character is placed before the selected client cell and the date line,
                ' as a printer command sent in front of the text.
                wtexto = wtexto & (Chr(14) & dgv.CurrentRow.Cells(0).Value & vbCrLf)
                wtexto = wtexto & ("  " & vbCrLf)
                wtexto = wtexto & (Chr(14) & "  " & DateTime.Now & " ..." & vbCrLf)

                ' The order number comes from the row currently selected in dgvContasR, while the
                ' item lines below come from every row of dgvPedidoTod.
                wlinha = "Pedido.." & dgvContasR.CurrentRow.Cells(1).Value
                wtexto = wtexto & (wlinha & " " & vbCrLf)

                wdados2 = 0
                Do While wdados2 <= dgvPedidoTod.RowCount - 1

                    wlinha = dgvPedidoTod.Rows(wdados2).Cells(0).Value & " --> " & dgvPedidoTod.Rows(wdados2).Cells(1).Value & " --> " & dgvPedidoTod.Rows(wdados2).Cells(2).Value
                    ' Each item line is cut to 40 characters; for example, "1 --> " plus a
                    ' 50-character description keeps only its first 40 characters.
                    If wlinha.Length > 40 Then
                        wlinha = wlinha.Substring(0, 40)
                    End If
                    wtexto = wtexto & (wlinha & " " & vbCrLf)
                    wdados2 = wdados2 + 1
                Loop
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & ("******************************************" & vbCrLf)
                wtexto = wtexto & ("*  Alfa Sistemas Ltda.                   *" & vbCrLf)
                wtexto = wtexto & ("*           suporte@alfa.example         *" & vbCrLf)
                wtexto = wtexto & ("******************************************" & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)

                wtexto = wtexto & ("Emitido por : " & Login.UsernameTextBox.Text & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)
                wtexto = wtexto & (" " & vbCrLf)

                wtexto = wtexto & ("----------------------------------------------" & vbCrLf)


                sw.Write(wtexto)
                ' The writer is closed before the print step so the whole text is in the file when
                ' impre.bat runs.
                sw.Close()

                ' Model "5" sends the text straight through SI300_iImprimirTexto with 0 as the
                ' length argument; any other model starts impre.bat minimized without waiting for
                ' it.
                If Login.wModeloImpressora = "5" Then
                    ' 1º Parametro: pointer: Parte do Texto que será impresso.
                    ' 2º Parametro: length: Numero de string que será impresso.
                    Dim ret As Integer
                    ret = Declaracao_Func_SAT.SI300_iImprimirTexto(wtexto, 0)
                Else

                    Shell("impre.bat", AppWinStyle.MinimizedFocus, False)
                End If

            Else


                ' Printing straight to the printer uses m_PrintDocument4, the open-orders layout,
                ' starting at row 0.
                wdados = 0
                ' wtP = 1 makes PrintPage start rows right under margemTopo.
                wtP = 1
                m_PrintDocument4 = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument4.PrinterSettings.DefaultPageSettings.Landscape = False
                PrintPreviewDialog1.Document = m_PrintDocument4
                PageSetupDialog1.Document = m_PrintDocument4
                PageSetupDialog1.PageSettings.Landscape = False
                ' Print goes straight to the default printer with no dialog;
                ' m_PrintDocument4_BeginPrint resets the row cursor first.
                m_PrintDocument4.Print()


            End If

        Else
            wdados = 0

            ' wtP = 2 moves the first row down three line heights in m_PrintDocument4_PrintPage.
            wtP = 2

            m_PrintDocument4 = New PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"

            m_PrintDocument4.PrinterSettings.DefaultPageSettings.Landscape = False

            PrintPreviewDialog1.Document = m_PrintDocument4
            PageSetupDialog1.Document = m_PrintDocument4
            PageSetupDialog1.PageSettings.Landscape = False

            ' The page setup dialog edits the same document's settings before the preview renders
            ' it, so margin changes affect linhasPorPagina and the bottom footer line.
            PageSetupDialog1.ShowDialog()
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub


    ''' <summary>
    ''' Only the row cursor is reset here; paginaAtual is set to 1 by Button1_Click, so page numbers
    ''' go on counting across jobs started from the same preview.
    ''' </summary>
    Private Sub m_PrintDocument4_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument4.BeginPrint
        wdados = 0
    End Sub

    ''' <summary>
    ''' Same page layout and paging as m_PrintDocument3_PrintPage, but it reads dgvPedidoTod from
    ''' cell 0 and prints three columns with no value column.
    ''' </summary>
    Private Sub m_PrintDocument4_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument4.PrintPage

        Dim lapisCheio As Pen
        Dim fFit1 As Font
        Dim item_contador As Integer
        Dim linha_conta As Integer
        Dim colunaConta As Integer
        Dim linhasPorPagina As Single = 0
        Dim margemEsqueda As Single
        Dim margemDireita As Single
        Dim margemTopo As Single
        Dim margemFundo As Single
        Dim cabecalhoSuperior As Single = 0


        item_contador = 0
        colunaConta = 0

        '' Defina as margens de acordo com suas necessidades ''
        margemEsqueda = e.MarginBounds.Left
        ' As in the other report, the body starts 100 units under the top margin and x positions
        ' are measured from a fixed 40.
        margemTopo = e.MarginBounds.Top + 100
        margemDireita = e.MarginBounds.Right
        margemFundo = e.MarginBounds.Bottom

        ' ''Declara um pincel e define o tamanho da linha a ser desenhada
        lapisCheio = New Pen(Color.Black, 1)

        margemEsqueda = 40

        ''Declaraçáo e inicializaçao das fontes usadas na impressão ''
        Dim negrito, itálico, Comuns, titulo As Font

        If Login.wLinha4 <> "04" Then
            negrito = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            titulo = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fFit1 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            itálico = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            Comuns = New Font(Login.wFonteTipoPedido, 8)
        Else
            negrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            titulo = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fFit1 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            itálico = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            Comuns = New Font(Login.wFonteTipoPedido, 7)
        End If



        ' wtP = 2 (the preview path) starts rows three line heights lower; otherwise they start at
        ' the first slot.
        If wtP = 2 Then
            item_contador = 3
        Else
            item_contador = 0
        End If
        linha_conta = 0

        '   Cabeçalho da conta
        '----------------------------------------

        ' Linha 1
        e.Graphics.DrawString("* Fechamento *", negrito, Brushes.Black, margemEsqueda + 570, 85, New StringFormat())
        e.Graphics.DrawString(TabPage3.Text, negrito, Brushes.Black, margemEsqueda + 280, 85, New StringFormat())
        e.Graphics.DrawString(Login.wEmpreNome, negrito, Brushes.Black, margemEsqueda + 170, 25, New StringFormat())
        e.Graphics.DrawString(Login.wEmpEnder, Comuns, Brushes.Black, margemEsqueda + 170, 45, New StringFormat())

        e.Graphics.DrawString("Usuario.:", Comuns, Brushes.Blue, margemEsqueda + 560, 115, New StringFormat())
        e.Graphics.DrawString(Login.UsernameTextBox.Text, Comuns, Brushes.Green, margemEsqueda + 620, 115, New StringFormat())

        e.Graphics.DrawString(dgv.CurrentRow.Cells(0).Value, negrito, Brushes.Black, margemEsqueda + 20, 135, New StringFormat())
        ''Hora e data
        e.Graphics.DrawString(DateTime.Now, Comuns, Brushes.Brown, margemEsqueda + 560, 135, New StringFormat())

        ' Linha 2
        e.Graphics.DrawLine(lapisCheio, margemEsqueda, 160, margemDireita, 160)
        e.Graphics.DrawString("Pedido", negrito, Brushes.Black, margemEsqueda + 10, 170, New StringFormat())
        ' Cell 1 of dgvPedidoTod is drawn under the Qtd header at +80, and cell 2 under Descricao
        ' at +160.
        e.Graphics.DrawString("Qtd", negrito, Brushes.Black, margemEsqueda + 80, 170, New StringFormat())
        e.Graphics.DrawString("Descricao", negrito, Brushes.Black, margemEsqueda + 160, 170, New StringFormat())
        cabecalhoSuperior = 90
        '' Calcula o número máximo de linhas por página do relatório
        linhasPorPagina = e.MarginBounds.Height / Comuns.GetHeight(e.Graphics) - 10


        ' The same arithmetic as the other report applies: with linhasPorPagina = 65 and two slots
        ' per row, 32 rows fit when wtP is 1 and 31 when it is 2.
        item_contador = item_contador + 1
        Dim wnumped, wdesc, wQTD As String
        ' Loop enquanto o número de linhas do relatório for atingido
        Do While (item_contador < linhasPorPagina) AndAlso wdados <= dgvPedidoTod.RowCount - 1
            linha_conta += 1
            '' Leitura dos dados a ser impressos ''

            wnumped = dgvPedidoTod.Rows(wdados).Cells(0).Value
            wdesc = dgvPedidoTod.Rows(wdados).Cells(1).Value
            wQTD = dgvPedidoTod.Rows(wdados).Cells(2).Value
            cabecalhoSuperior = margemTopo + (item_contador * Comuns.GetHeight(e.Graphics))
            e.Graphics.DrawString(wnumped, itálico, Brushes.Black, margemEsqueda + 10, cabecalhoSuperior, New StringFormat())
            e.Graphics.DrawString(wdesc, itálico, Brushes.Black, margemEsqueda + 80, cabecalhoSuperior, New StringFormat())
            e.Graphics.DrawString(wQTD, itálico, Brushes.Black, margemEsqueda + 160, cabecalhoSuperior, New StringFormat())


            item_contador = item_contador + 1
            cabecalhoSuperior = cabecalhoSuperior + 20

            '' Desenhar a linha de divisão ''
            e.Graphics.DrawLine(lapisCheio, margemEsqueda, cabecalhoSuperior, margemDireita, cabecalhoSuperior)

            item_contador = item_contador + 1

            ' The shared cursor carries the next dgvPedidoTod row over to the next PrintPage call.
            wdados = wdados + 1


        Loop

        cabecalhoSuperior = cabecalhoSuperior + 20

        '' Desenhar a linha de divisão ''
        e.Graphics.DrawLine(lapisCheio, margemEsqueda, cabecalhoSuperior, margemDireita, cabecalhoSuperior)
        cabecalhoSuperior = margemTopo + (item_contador * Comuns.GetHeight(e.Graphics))

        ' Rodapé
        cabecalhoSuperior = cabecalhoSuperior + 20
        item_contador = item_contador + 1
        '   Aqui desenha-se o rodapé que será apresentado na parte inferior da página
        e.Graphics.DrawLine(lapisCheio, margemEsqueda, margemFundo, margemDireita, margemFundo)
        ' Linha 18
        e.Graphics.DrawString("Alfa Sistemas Ltda. - suporte@alfa.example", itálico, Brushes.Black, margemEsqueda, margemFundo, New StringFormat())
        item_contador = item_contador + CInt(Comuns.GetHeight(e.Graphics))
        item_contador = item_contador + 1
        ' The page number is read before the increment below, and it keeps counting from whatever
        ' value Button1_Click or a previous job left.
        e.Graphics.DrawString("Pg : " & paginaAtual, itálico, Brushes.Black, margemDireita - 50, margemFundo, New StringFormat())
        '   Incrementação do controle de páginas
        paginaAtual = paginaAtual + 1
        '   Confere se todas as contas do banco de dados foram impressas
        If wdados >= dgvPedidoTod.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        ' The per-page pen and fonts are released at the end of each call.
        lapisCheio.Dispose()
        negrito.Dispose()
        titulo.Dispose()
        fFit1.Dispose()
        itálico.Dispose()
        Comuns.Dispose()

    End Sub


    ''' <summary>
    ''' Lets through only the characters 0–9, backspace and comma; setting KeyChar to NullChar makes
    ''' the text box ignore any other key typed.
    ''' </summary>
    Private Sub txtInsc_Est_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInsc_Est.KeyPress
        If (e.KeyChar() < Chr(48) Or e.KeyChar() > Chr(57)) And e.KeyChar() <> ControlChars.Back And e.KeyChar() <> ","c Then    'só número e , e backspace
            e.KeyChar = ControlChars.NullChar

        End If
    End Sub

    ''' <summary>
    ''' Reloads grid 7 on every date change, including changes the code makes to the picker.
    ''' </summary>
    Private Sub dtpDatIPesq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatIPesq.ValueChanged
        CarregaGrid7()
    End Sub
End Class
