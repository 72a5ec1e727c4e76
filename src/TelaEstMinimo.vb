' Lists the products that ClnProduto.ListaBaixo returns for the group chosen in cmbGrupo, lets the
' user tick rows by clicking, and prints only the ticked rows. There are two output paths: a
' plain-text report written to a file, or a PrintDocument that is either printed directly or
' previewed. The fields wdados (row cursor), paginaAtual and wtP are shared between Button1_Click
' and the PrintDocument events. Button1_Click sets them before Print or the preview makes the
' document raise BeginPrint and then PrintPage once per page.
Imports System.Data.SqlClient
Imports System.IO
Imports Ionic.Zip
Imports BemaFiscal

Public Class TelaEstMinimo

    ''' <summary>
    ''' Page number printed in the footer; PrintPage adds one per page, and Button1_Click and
    ''' BeginPrint set it back to 1.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Index of the next grid row to examine. PrintPage keeps it between pages so each page resumes
    ''' where the previous one stopped; Button1_Click and BeginPrint reset it to 0.
    ''' </summary>
    Dim wdados As Integer = 0
    Dim wLinhas As Integer = 0
    ''' <summary>
    ''' Declared WithEvents so the BeginPrint and PrintPage handlers below attach; a fresh instance
    ''' is assigned on each print run.
    ''' </summary>
    Private WithEvents m_PrintDocument As Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Print mode set by Button1_Click: 1 for direct print, 2 for preview. In mode 2, PrintPage
    ''' starts rows two line-steps lower.
    ''' </summary>
    Dim wtP As Integer = 0

    Private Sub CarregaGrid()
        Try
            Dim daoProduto As New ClnProduto
            ' The group code is the first three characters of the combo text, which Load builds as
            ' cod_gru, three spaces, then grupo; Trim drops the padding when the code is shorter.
            ' Text under three characters makes Substring throw, which the Catch reports.
            Me.dgv.DataSource = daoProduto.ListaBaixo(Trim(Me.cmbGrupo.Text.Substring(0, 3))).Tables(0)
            Me.dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            Me.dgv.Columns("codigo").Width = 40
            Me.dgv.Columns("codbarras").Width = 90
            Me.dgv.Columns("referencia").Width = 70
            Me.dgv.Columns("descricao").Width = 265
            Me.dgv.Columns("unidade").Width = 30
            Me.dgv.Columns("Qtd").Width = 55
            Me.dgv.Columns("Minimo").Width = 70
            ' Columns are addressed by position here. Column 0 is the tick flag, so 5, 6 and 7 are
            ' unidade, Qtd and Minimo, matching the cell indexes the print code reads.
            Me.dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            Me.dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            Me.dgv.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Catch ex As Exception
            ' On any error the grid keeps whatever it showed before.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub TelaEstMinimo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim daoGrupo As New ClnGrupos
        Dim dr As SqlDataReader = daoGrupo.ListarGrupo("")
        While dr.Read()
            ' Each item reads like "012   TOOLS", which CarregaGrid parses back by position.
            cmbGrupo.Items.Add(dr("cod_gru") & "   " & dr("grupo"))
        End While
        dr.Close()
        ' Setting the index raises SelectedValueChanged, which already loads the grid, so
        ' CarregaGrid runs twice on load. An empty group list makes this line throw.
        cmbGrupo.SelectedIndex = 0
        Call CarregaGrid()
    End Sub

    Private Sub cmbGrupo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGrupo.SelectedValueChanged
        Call CarregaGrid()
    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        If Me.dgv.CurrentRow Is Nothing Then Exit Sub
        ' Clicking anywhere on a row flips the Boolean in cell 0. This is the selection that both
        ' print paths test.
        If Me.dgv.CurrentRow.Cells(0).Value = True Then
            Me.dgv.CurrentRow.Cells(0).Value = False
        Else
            Me.dgv.CurrentRow.Cells(0).Value = True
        End If
    End Sub

    ''' <summary>
    ''' If the first answer is Yes and the second is Yes, the text report is built; Yes then No
    ''' prints directly with wtP = 1. If the first answer is No, page setup and preview run with wtP
    ''' = 2.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        paginaAtual = 1
        wdados = 0
        Dim wOpt As Integer
        wOpt = MessageBox.Show("Deseja Imprimir? ", "Folha Caixa", MessageBoxButtons.YesNo)
        If wOpt = DialogResult.Yes Then
            wOpt = MessageBox.Show("Emitir em Impressora Matricial? ", "Impressora", MessageBoxButtons.YesNo)
            If wOpt = DialogResult.Yes Then
                Dim SaveFileBox As New SaveFileDialog
                Dim wtexto As String = ""
                ' The path is the wLocalImp folder plus Texto.txt; StreamWriter overwrites any
                ' earlier file.
                Dim objStreamWriter = New StreamWriter(Login.wLocalImp & "\Texto.txt")
                wtexto = wtexto & "------------------------------------------" & vbCrLf
                wtexto = wtexto & Login.wEmpreNome & vbCrLf
                wtexto = wtexto & Login.wEmpEnder & vbCrLf
                wtexto = wtexto & "   " & Login.wEmpTel & vbCrLf
                wtexto = wtexto & "------------------------------------------" & vbCrLf
                wtexto = wtexto & Chr(14) & " Demonstrativo de Estoque" & vbCrLf
                wtexto = wtexto & "------------------------------------------" & vbCrLf
                wtexto = wtexto & "   " & vbCrLf
                wtexto = wtexto & Me.cmbGrupo.Text & vbCrLf
                wtexto = wtexto & "   " & vbCrLf
                wtexto = wtexto & "------------------------------------------" & vbCrLf
                wtexto = wtexto & " Ref   Descricao                     Qtd. " & vbCrLf
                wtexto = wtexto & "------------------------------------------" & vbCrLf
                ' Walks every grid row but writes only ticked ones, leaving wdados at RowCount
                ' afterwards.
                While wdados <= Me.dgv.RowCount - 1
                    If Me.dgv.Rows(wdados).Cells(0).Value = True Then
                        Dim wcodref As String = Me.dgv.Rows(wdados).Cells(3).Value
                        Dim wdesc As String = Me.dgv.Rows(wdados).Cells(4).Value
                        Dim wqtd As String = Me.dgv.Rows(wdados).Cells(6).Value
                        Dim wres As String = wdesc
                        If wres.Length > 20 Then
                            wres = wres.Substring(0, 20)
                        End If
                        ' The trailing spaces guarantee at least 20 characters, so Substring
                        ' cannot fail and the arrow column lines up. Example: ref "AB12" with
                        ' "PARAFUSO SEXTAVADO GRANDE" gives wres "PARAFUSO SEXTAVADO G", cut to
                        ' "AB12 PARAFUSO SEXTAV", followed by " -> " and the quantity.
                        wtexto = wtexto & ((wcodref & " " & wres & "                              ").Substring(0, 20)) & " -> " & wqtd & vbCrLf
                    End If
                    wdados = wdados + 1
                End While
                wtexto = wtexto & "------------------------------------------" & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & "        " & DateTime.Now.ToString & vbCrLf
                wtexto = wtexto & "Impresso por: " & Trim(Login.UsernameTextBox.Text) & vbCrLf
                wtexto = wtexto & "Companhia Exemplo de Sistemas." & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " Terminal.." & System.Net.Dns.GetHostName & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & " " & vbCrLf
                wtexto = wtexto & "------------------------------------------" & vbCrLf
                ' Uppercasing first means lowercase accented letters also match the uppercase
                ' targets. Only these six letters are replaced; others such as Á or Ê pass through
                ' unchanged.
                wtexto = Replace(wtexto.ToUpper(), "Ç", "C")
                wtexto = Replace(wtexto.ToUpper(), "Ã", "A")
                wtexto = Replace(wtexto.ToUpper(), "Õ", "O")
                wtexto = Replace(wtexto.ToUpper(), "Ó", "O")
                wtexto = Replace(wtexto.ToUpper(), "É", "E")
                wtexto = Replace(wtexto.ToUpper(), "Í", "I")
                ' The file is closed before either output call, so anything reading Texto.txt sees
                ' the full report.
                objStreamWriter.Write(wtexto)
                objStreamWriter.Close()
                ' Model "5" sends the text string straight to SI300_iImprimirTexto; any other
                ' value runs impre.bat through Shell.
                If Login.wModeloImpressora = "5" Then
                    Dim wRetorno As Integer
                    wRetorno = Declaracao_Func_SAT.SI300_iImprimirTexto(wtexto, 0)
                Else
                    Shell("impre.bat")
                End If
            Else
                wtP = 1
                m_PrintDocument = New Drawing.Printing.PrintDocument
                Me.PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
                Me.PrintPreviewDialog1.Document = m_PrintDocument
                Me.PageSetupDialog1.Document = m_PrintDocument
                Me.PageSetupDialog1.PageSettings.Landscape = False
                ' Print goes to the default printer with no dialog, raising BeginPrint and then
                ' PrintPage for each page.
                m_PrintDocument.Print()
            End If

        Else
            wtP = 2
            m_PrintDocument = New Drawing.Printing.PrintDocument
            Me.PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
            Me.PrintPreviewDialog1.Document = m_PrintDocument
            Me.PageSetupDialog1.Document = m_PrintDocument
            Me.PageSetupDialog1.PageSettings.Landscape = False
            ' The preview renders pages through BeginPrint and PrintPage, so printing from inside
            ' the preview runs a second full pass.
            Me.PageSetupDialog1.ShowDialog()
            Me.PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Resets the cursor and page number so every pass starts from row 0. The preview and a print
    ''' from the preview each need this.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As Drawing.Printing.PrintEventArgs) Handles m_PrintDocument.BeginPrint
        paginaAtual = 1
        wdados = 0
    End Sub

    ''' <summary>
    ''' Draws a fixed-position header, then ticked rows until the line budget runs out, then a
    ''' footer, and decides whether another page follows.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim countlinha As Single = 0
        Dim TPag As Single
        Dim LPag As Single
        Dim BPag As Single
        Dim TopPage As Single
        Dim Posicao As Single = 0
        Dim IndiceX As Integer = 0
        Dim IndiceY As Integer = 0
        Dim wPosi As Integer = 0

        LPag = e.MarginBounds.Left
        TopPage = e.MarginBounds.Top + 100
        TPag = e.MarginBounds.Right
        BPag = e.MarginBounds.Bottom

        'Define an Pen object, called SolidPen, for drawing solid lines.
        Dim SolidPen As New Pen(Color.Black, 1)
        ' The left edge is forced to 40 regardless of margins, while the right and bottom edges
        ' still come from MarginBounds.
        LPag = 40
        'Define new fonts for printing.

        Dim fontFb As New Font("Tahoma", 9, FontStyle.Bold)
        Dim fontFb15 As New Font("Tahoma", 15, FontStyle.Bold)
        Dim fontFb12 As New Font("Tahoma", 12, FontStyle.Bold)
        Dim fontFn As New Font("Tahoma", 7)
        Dim font8 As New Font("Tahoma", 8)
        If wtP = 2 Then
            IndiceY = 2
        Else
            IndiceY = 0
        End If

        wPosi = 0

        e.Graphics.DrawString(Login.wEmpreRazao, fontFb, Brushes.Black, LPag + 270, 25, New StringFormat)
        e.Graphics.DrawString(Login.wEmpEnder, font8, Brushes.Black, LPag + 200, 45, New StringFormat)
        e.Graphics.DrawString(Login.wEmpreCnpj, font8, Brushes.Black, LPag + 250, 65, New StringFormat)
        e.Graphics.DrawString(DateTime.Now, font8, Brushes.Brown, LPag + 560, 100, New StringFormat)
        e.Graphics.DrawString("Posição de Estoque -> " & Me.cmbGrupo.Text, fontFb, Brushes.Black, LPag + 150, 100, New StringFormat)
        e.Graphics.DrawLine(SolidPen, LPag, 140, TPag, 140)
        e.Graphics.DrawLine(SolidPen, LPag, 170, TPag, 170)

        e.Graphics.DrawString("Cód.", fontFb, Brushes.Black, LPag + 10, 150, New StringFormat)
        e.Graphics.DrawString("Barras", fontFb, Brushes.Black, LPag + 70, 150, New StringFormat)
        e.Graphics.DrawString("Referencia", fontFb, Brushes.Black, LPag + 170, 150, New StringFormat)
        e.Graphics.DrawString("Descrição", fontFb, Brushes.Black, LPag + 270, 150, New StringFormat)
        e.Graphics.DrawString("Qtd", fontFb, Brushes.Black, LPag + 650, 150, New StringFormat)
        Posicao = 70
        ' Line budget in font8 line heights. Example: a margin height of 900 with a 15-unit line
        ' gives 900/15 - 10 = 50. Each ticked row uses two steps, so starting at 1 fits about 25
        ' rows.
        countlinha = (e.MarginBounds.Height / (font8.GetHeight(e.Graphics)) - 10)

        IndiceY = IndiceY + 1

        ' Unticked rows use no budget but still advance wdados, so the page stops only on budget
        ' or at the end of the rows.
        While (IndiceY < countlinha) AndAlso wdados <= Me.dgv.RowCount - 1


            If Me.dgv.Rows(wdados).Cells(0).Value = True Then
                wPosi = wPosi + 1
                Dim wCod As String = Me.dgv.Rows(wdados).Cells(1).Value
                Dim wCodBar As String = Me.dgv.Rows(wdados).Cells(2).Value
                Dim wRef As String = Me.dgv.Rows(wdados).Cells(3).Value
                Dim wDescr As String = Me.dgv.Rows(wdados).Cells(4).Value
                Dim wQtd As String = Me.dgv.Rows(wdados).Cells(6).Value


                ' The row's y position is TopPage (margin top plus 100) plus IndiceY line heights.
                ' Because IndiceY rises by 2 per row, rows sit two line heights apart.
                Posicao = TopPage + (IndiceY * font8.GetHeight(e.Graphics))

                e.Graphics.DrawString(wCod, fontFn, Brushes.Black, LPag + 10, Posicao, New StringFormat)
                e.Graphics.DrawString(wCodBar, fontFn, Brushes.Black, LPag + 70, Posicao, New StringFormat)
                e.Graphics.DrawString(wRef, fontFn, Brushes.Black, LPag + 170, Posicao, New StringFormat)
                ' Descriptions longer than 40 characters are cut so they do not run into the Qtd
                ' column.
                If wDescr.Length > 40 Then
                    e.Graphics.DrawString(wDescr.Substring(0, 40), fontFn, Brushes.Black, LPag + 270, Posicao, New StringFormat)

                Else
                    e.Graphics.DrawString(wDescr, fontFn, Brushes.Black, LPag + 270, Posicao, New StringFormat)
                End If
                e.Graphics.DrawString(wQtd, fontFn, Brushes.Black, LPag + 650, Posicao, New StringFormat)

                IndiceY = IndiceY + 1
                Posicao = Posicao + 20
                ' The separator sits 20 units below the row's text.
                e.Graphics.DrawLine(SolidPen, LPag, Posicao, TPag, Posicao)
                IndiceY = IndiceY + 1
            End If

            wdados = wdados + 1

        End While

        ' Closes the table 20 units below the last separator. If no row was drawn, Posicao is
        ' still 70, so the line lands at 90.
        Posicao = Posicao + 20
        e.Graphics.DrawLine(SolidPen, LPag, Posicao, TPag, Posicao)

        Posicao = TopPage + (IndiceY * font8.GetHeight(e.Graphics))

        Posicao = Posicao + 20
        IndiceY = IndiceY + 1

        ' The footer rule and texts sit on the bottom margin line, with the page number near the
        ' right edge.
        e.Graphics.DrawLine(SolidPen, LPag, BPag, TPag, BPag)
        e.Graphics.DrawString("Companhia Exemplo de Sistemas.", fontFn, Brushes.Black, LPag, BPag, New StringFormat)


        IndiceY = IndiceY + CInt(font8.GetHeight(e.Graphics))
        IndiceY = IndiceY + 1


        e.Graphics.DrawString("Pg : " & CStr(paginaAtual), fontFn, Brushes.Black, TPag - 50, BPag, New StringFormat)
        'seta o flag - isto fara a paginacao (automatica) por meio do PrintPage.
        paginaAtual = paginaAtual + 1
        ' wdados reaches RowCount only after the last row has been examined, so any unexamined
        ' rows request another PrintPage call.
        If wdados >= Me.dgv.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        ' Pens and fonts are created per page, so they are disposed here on each call.
        SolidPen.Dispose()
        fontFb.Dispose()
        fontFb15.Dispose()
        fontFb12.Dispose()
        fontFn.Dispose()
        font8.Dispose()
    End Sub

End Class
