' Shows a grid of records fetched for a typed reference from a database whose server address the
' user enters, and prints that grid either as a plain-text report handed to a batch file or
' through a PrintDocument. The load button points the shared connection string at the typed server
' only while the fetch runs. Both print paths walk the grid rows through the shared index wdados.
' The graphical path spreads rows over pages: BeginPrint resets the index and page number, and
' each PrintPage call continues where the previous one stopped.
Imports System.Drawing.Printing
Imports System.IO

Public Class CAProd
    ''' <summary>
    ''' Read from the shared connection string when the form is created, so Button1_Click can put it
    ''' back after a query against another server.
    ''' </summary>
    Dim wMudaip As String = Login.wcxbanco
    ''' <summary>
    ''' Page number drawn in each footer; reset by the print button and by BeginPrint, and increased
    ''' once per page.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Index of the next grid row to print. It persists between PrintPage calls, which is how a
    ''' page resumes where the previous one stopped.
    ''' </summary>
    Dim wdados As Integer = 0
    Dim L As Integer = 0
    ''' <summary>
    ''' Declared WithEvents so each new PrintDocument assigned here is wired to the PrintPage and
    ''' BeginPrint handlers below.
    ''' </summary>
    Private WithEvents m_PrintDocument As PrintDocument

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Fetches the rows for the trimmed reference through ClnProduto, binds the first table of the
    ''' result, then sets widths and alignment. Any error is shown in a message box rather than
    ''' raised to the caller.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim clnProd As New ClnProduto
            dgvUn01.DataSource = clnProd.ListaCAProd(Trim(txtReferencia.Text)).Tables(0)
            With dgvUn01
                'linhas cinza
                Me.dgvUn01.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                ' Columns are looked up by name. If the result lacks one, the exception is
                ' reported and the grid stays bound but unformatted.
                dgvUn01.Columns("Pedido").Width = 50
                dgvUn01.Columns("Data").Width = 70
                dgvUn01.Columns("Qtd").Width = 60
                dgvUn01.Columns("Observacao").Width = 240
                dgvUn01.Columns("Descricao").Width = 260
                ' Columns 0, 1 and 3 are centered by position, so this depends on the column order
                ' of the query result, not on its names.
                With dgvUn01.Columns(0)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With dgvUn01.Columns(1)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With dgvUn01.Columns(3)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                'Configurando colunas
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' References of zero or one character are ignored and nothing is fetched.
        If txtReferencia.Text.Length > 1 Then
            ' The shared connection string is swapped to the server typed in txtIP only for the
            ' fetch. CarregaGrid catches its own exceptions, so the restore on the next line
            ' always runs.
            Login.wcxbanco = "Data Source=" & Trim(txtIP.Text) & ",1433;Initial Catalog=DB_Deposito;user id=sa;pwd=<password>"
            CarregaGrid()
            Login.wcxbanco = wMudaip
        End If
    End Sub


    ''' <summary>
    ''' Both counters are reset here because the text report reads wdados directly; the graphical
    ''' path resets them again in BeginPrint.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        paginaAtual = 1
        wdados = 0
        Dim qr As Integer
        ' Answering No skips printing entirely and goes to page setup and preview.
        qr = (CInt(CStr(MessageBox.Show("Deseja Imprimir? ", "Relação de Pedidos", MessageBoxButtons.YesNo))))
        If qr = DialogResult.Yes Then
            qr = (CInt(CStr(MessageBox.Show("Emitir em Impressora Matricial? ", "Impressora", MessageBoxButtons.YesNo))))
            If qr = DialogResult.Yes Then
                Dim saveFileDialog1 As New SaveFileDialog()
                Dim texto As String = ""
                Dim objStreamWriter As StreamWriter
                Dim codig As String
                Dim des As String
                Dim client As String
                Dim obs As String
                Dim dt As String
                ' The report goes to Texto.txt in the folder held by Login.wLocalImp, replacing
                ' any earlier content. The writer is closed in the Finally block even if building
                ' the text fails.
                objStreamWriter = New StreamWriter(Login.wLocalImp & "\Texto.txt")
                Try
                ' Every line of the report ends with vbLf followed by vbCr.
                texto &= "----------------------------------------------" & vbLf & vbCr
                texto &= "--- " & txtIP.Text & " ---*" & vbLf & vbCr
                texto &= "----------------------------------------------" & vbLf & vbCr
                texto &= "     Relacao de Pedidos de Entrega" & vbLf & vbCr
                texto &= "----------------------------------------------" & vbLf & vbCr
                ' Each grid row becomes three lines plus a separator: cell 0 and cell 1, then cell
                ' 3 and cell 2, then cell 4. An empty grid gives only the header and footer.
                Do While wdados <= dgvUn01.RowCount - 1
                    L = L + 1
                    codig = dgvUn01.Rows(wdados).Cells(0).Value & ""
                    des = Convert.ToString(dgvUn01.Rows(wdados).Cells(1).Value)
                    client = Convert.ToString(dgvUn01.Rows(wdados).Cells(2).Value)
                    dt = Convert.ToString(dgvUn01.Rows(wdados).Cells(3).Value)
                    obs = Convert.ToString(dgvUn01.Rows(wdados).Cells(4).Value)
                    'print
                    texto &= codig & " - " & des & " " & vbLf & vbCr
                    texto &= dt & " - " & client & vbLf & vbCr
                    texto &= obs & vbLf & vbCr
                    texto &= "----------------------------------------------" & vbLf & vbCr
                    wdados = wdados + 1
                Loop
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                ' The footer names the user typed in the login form, padded with blank lines
                ' before the closing rule.
                texto &= "Emitido por : " & Login.UsernameTextBox.Text & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= " " & vbLf & vbCr
                texto &= "----------------------------------------------" & vbLf & vbCr
                objStreamWriter.Write(texto)
                Finally
                    objStreamWriter.Close()
                End Try
                ' The written file is picked up by impre.bat; Shell starts it and returns without
                ' waiting for it to finish.
                Shell("impre.bat")
            Else
                ' Printing on a non-matrix printer goes straight to Print without showing preview
                ' or page setup; BeginPrint resets the counters before the first page.
                m_PrintDocument = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"

                m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
                PrintPreviewDialog1.Document = m_PrintDocument
                PageSetupDialog1.Document = m_PrintDocument

                PageSetupDialog1.PageSettings.Landscape = False
                m_PrintDocument.Print()
            End If
        Else
            m_PrintDocument = New PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"

            m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
            PrintPreviewDialog1.Document = m_PrintDocument
            PageSetupDialog1.Document = m_PrintDocument

            PageSetupDialog1.PageSettings.Landscape = False
            ' Page setup is shown first, then the preview, which renders the pages by raising
            ' BeginPrint and PrintPage on m_PrintDocument.
            PageSetupDialog1.ShowDialog()
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Draws one page: a fixed header, then as many records as fit, then a footer with the date and
    ''' page number. wdados carries over from the previous page, and HasMorePages requests another
    ''' call while rows remain.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim usarFont As Font
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim leftMargin As Single
        Dim topMargin As Single
        Dim rightMargin As Single
        Dim bottomMargin As Single
        Dim Fnt As Integer = 0
        Dim rw As Integer = 0
        leftMargin = e.MarginBounds.Left
        topMargin = e.MarginBounds.Top + 100
        rightMargin = e.MarginBounds.Right

        bottomMargin = e.MarginBounds.Bottom
        Dim myPen As New Pen(Drawing.Color.Black, 1)
        ' The left margin is fixed at 40 whatever the page settings, and the header text uses
        ' absolute y positions from 25 to 120.
        leftMargin = 40
        'configurar fonts
        Dim FntP As New Font("Tahoma", 9, FontStyle.Bold)       'pequeno //negrito
        Dim FntGG As New Font("Tahoma", 15, FontStyle.Bold)     'grande //negrito
        Dim FntDet As New Font("Tahoma", 12, FontStyle.Bold)    'detalhe
        Dim FntM As New Font("Tahoma", 7)       ' medio
        Dim FntMD As New Font("Tahoma", 8)       ' medio
        Fnt = 0
        rw = 0
        e.Graphics.DrawString(Login.wEmpreNome, FntDet, Brushes.Black, leftMargin + 200, 25, New StringFormat)
        e.Graphics.DrawString(Login.wEmpEnder, FntMD, Brushes.Black, leftMargin + 200, 45, New StringFormat)
        e.Graphics.DrawString("Relação de Pedidos de Entregas [ " & txtIP.Text & " ]", FntP, Brushes.Black, leftMargin + 160, 65, New StringFormat)
        e.Graphics.DrawString("Data", FntP, Brushes.Black, leftMargin + 10, 120, New StringFormat)
        e.Graphics.DrawString("Pedido", FntP, Brushes.Black, leftMargin + 80, 120, New StringFormat)
        e.Graphics.DrawString("Qtd", FntP, Brushes.Black, leftMargin + 140, 120, New StringFormat)
        e.Graphics.DrawString("Produto", FntP, Brushes.Black, leftMargin + 190, 120, New StringFormat)

        Dim cmp1 As String
        Dim cmp2 As String
        Dim cmp3 As String
        Dim cmp4 As String
        Dim cmp5 As String

        yPos = 90
        ' For example, a margin height of 900 and a font height of 13 give 900 / 13 - 10, about
        ' 59. Each record adds 3 to Fnt, starting from 1, so about 20 records by that count; the
        ' loop also stops when the next record would pass the bottom margin.
        linesPerPage = e.MarginBounds.Height / FntMD.GetHeight(e.Graphics) - 10
        ' Imprime o Cabeçalho e Corpo
        yPos = topMargin + (Fnt * FntMD.GetHeight(e.Graphics))
        Fnt = Fnt + 1
        ' Each record uses 60 units of height. For example, with topMargin 200 and bottomMargin
        ' 1000, yPos runs 200, 260 and so on, and the check yPos + 60 <= 1000 admits 13 records,
        ' the last rule landing at 980.
        Do While Fnt < linesPerPage AndAlso yPos + 60 <= bottomMargin AndAlso wdados <= dgvUn01.RowCount - 1

            rw = rw + 1
            cmp1 = dgvUn01.Rows(wdados).Cells(0).Value & ""    'Cod
            cmp2 = Convert.ToString(dgvUn01.Rows(wdados).Cells(1).Value)    'des
            cmp3 = Convert.ToString(dgvUn01.Rows(wdados).Cells(2).Value)    'client
            cmp4 = Convert.ToString(dgvUn01.Rows(wdados).Cells(3).Value)    'data
            cmp5 = Convert.ToString(dgvUn01.Rows(wdados).Cells(4).Value)    'Observacao

            Fnt = Fnt + 1

            ' The first line holds cell 0, cell 1, cell 3 and cell 2 at offsets 10, 80, 140 and
            ' 190 from the left margin; the second line holds cell 4.
            yPos += 20
            e.Graphics.DrawString(cmp1, FntMD, Brushes.Black, leftMargin + 10, yPos, New StringFormat)
            e.Graphics.DrawString(cmp2, FntMD, Brushes.Black, leftMargin + 80, yPos, New StringFormat)
            e.Graphics.DrawString(cmp4, FntMD, Brushes.Black, leftMargin + 140, yPos, New StringFormat)
            e.Graphics.DrawString(cmp3, FntMD, Brushes.Black, leftMargin + 190, yPos, New StringFormat)

            Fnt = Fnt + 1
            yPos += 20
            e.Graphics.DrawString(cmp5, FntMD, Brushes.Black, leftMargin + 10, yPos, New StringFormat)
            Fnt = Fnt + 1

            yPos += 20
            e.Graphics.DrawLine(myPen, leftMargin, yPos, rightMargin, yPos)

            wdados = wdados + 1
        Loop

        Fnt = Fnt + 1
        ' The footer sits on the bottom margin line itself, however many records the page printed.
        e.Graphics.DrawLine(myPen, leftMargin, bottomMargin, rightMargin, bottomMargin)

        e.Graphics.DrawString(Date.Now() & " Empresa Fictícia Sistemas", FntM, Brushes.Black, leftMargin, bottomMargin, New StringFormat)
        Fnt += CInt(FntMD.GetHeight(e.Graphics))

        Fnt = Fnt + 1
        e.Graphics.DrawString("Pg : " + CStr(paginaAtual), FntM, Brushes.Black, rightMargin - 50, bottomMargin, New StringFormat)
        paginaAtual += 1
        ' The pen and fonts are created anew for each page, so they are disposed before the
        ' handler returns.
        myPen.Dispose()
        FntP.Dispose()
        FntGG.Dispose()
        FntDet.Dispose()
        FntM.Dispose()
        FntMD.Dispose()

        ' Once every row has been drawn, no further page is requested. An empty grid still yields
        ' one page with header and footer.
        If wdados >= dgvUn01.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Raised at the start of each print or preview run, so a preview followed by printing starts
    ''' again from row 0 and page 1.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles m_PrintDocument.BeginPrint
        paginaAtual = 1
        wdados = 0
    End Sub

End Class
