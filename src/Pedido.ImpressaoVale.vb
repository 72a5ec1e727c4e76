' Part of the Pedido order form. It prints a one-page goods voucher for the delivery row selected
' in dgvEntrega, and lets the user edit the observation of the item selected in dgvItens, saving
' it and logging an occurrence. It also limits the freight box to a decimal number. The print
' handler takes company data and the font family from Login and draws from top to bottom with a
' running y coordinate. The observation edit only runs while dgvPgto is empty; afterwards it
' reloads the grids and refreshes the product photo.
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Ports

Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole voucher in a single pass. The header uses fixed y values from 60 to 160, and
    ''' the body advances yPosition from 180 onward.
    ''' </summary>
    Private Sub m_PrintDocument5_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument5.PrintPage
        Dim penA As Pen
        Dim fontNormal, fontNegrito, fontTitulo As Font
        Dim fontTituloPed, fontNegritoN2 As Font
        Dim yPosition As Int32
        Dim yPosition2 As Single = 0
        Dim yPosition3 As Single = 0
        yPosition = 0
        Dim m_MarginBounds, xPosition, m_PageWidth, m_PageHeight As Single

        ' Column x positions in the body are offsets from this value, which is the left margin
        ' moved 100 units further left.
        m_MarginBounds = e.MarginBounds.Left - 100
        m_PageHeight = e.MarginBounds.Top + 100
        m_PageWidth = e.MarginBounds.Right
        yPosition2 = e.MarginBounds.Bottom - 10
        penA = New Pen(Color.Black, 1)

        ' When Login.wLinha4 is "04", the body fonts are one point smaller (8 bold and 7 regular
        ' instead of 9 and 8). The 12-point title font is the same in both cases.
        If Login.wLinha4 <> "04" Then
            fontNegrito = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            fontTituloPed = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fontTitulo = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            fontNormal = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            fontNegritoN2 = New Font(Login.wFonteTipoPedido, 8)

        Else
            fontNegrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            fontTituloPed = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            fontTitulo = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            fontNormal = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            fontNegritoN2 = New Font(Login.wFonteTipoPedido, 7)

        End If
        yPosition = 180

        Dim formattedText, formattedText2, formattedText3 As String
        Dim formatLogo As StringFormat
        Dim MyPos As Single
        formattedText = " "
        formattedText2 = " "
        formattedText3 = ""

        ' Centers the text horizontally: x is half the page width minus half the measured text
        ' width. For example, a 400-wide page and a 120-wide text give 200 - 60 = 140.
        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpreNome, fontTitulo).Width / 2
        e.Graphics.DrawString(Login.wEmpreNome, fontTitulo, Brushes.Black, MyPos, 60, New StringFormat())

        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpEnder, fontNegritoN2).Width / 2
        e.Graphics.DrawString(Login.wEmpEnder, fontNegritoN2, Brushes.Black, MyPos, 80, New StringFormat())

        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpTel + " / " + Login.wEmpCel, fontNegritoN2).Width / 2
        e.Graphics.DrawString(Login.wEmpTel + " / " + Login.wEmpCel, fontNegritoN2, Brushes.Black, MyPos, 100, New StringFormat())

        e.Graphics.DrawString(DtpData.Text, fontNegritoN2, Brushes.Black, m_MarginBounds + 10, 120, New StringFormat())
        e.Graphics.DrawString("Nº: " & txtPedido.Text, fontNegrito, Brushes.Red, m_MarginBounds + 190, 120, New StringFormat())

        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString("VALE MERCADORIA", fontNegritoN2).Width / 2
        e.Graphics.DrawString("Vale Mercadoria", fontNegritoN2, Brushes.Black, MyPos, 140, New StringFormat())

        e.Graphics.DrawString(txtNome.Text, fontNegritoN2, Brushes.Black, m_MarginBounds + 10, 160, New StringFormat())

        formatLogo = New StringFormat()
        formatLogo.Alignment = StringAlignment.Far

        ' The first separator sits at y 200. The column header follows at 215, the second
        ' separator at 230, and the item starts at 245.
        yPosition += 20
        e.Graphics.DrawLine(penA, 0, yPosition, 400, yPosition)
        yPosition += 15

        e.Graphics.DrawString("Qtd".ToUpper(), fontNegritoN2, Brushes.Black, m_MarginBounds + 10, yPosition, New StringFormat())
        e.Graphics.DrawString("Descrição do Produto".ToUpper(), fontNegritoN2, Brushes.Black, m_MarginBounds + 40, yPosition, New StringFormat())
        yPosition += 15
        e.Graphics.DrawLine(penA, 0, yPosition, 400, yPosition)
        yPosition += 15
        ' Column 3 and column 2 share one line, and column 4 goes on the next line. If there is no
        ' current row or a draw throws, the error is swallowed and layout continues. The skipped
        ' lines do not advance yPosition, so the rest of the voucher moves up.
        Try
            e.Graphics.DrawString(dgvEntrega.CurrentRow.Cells(3).Value, fontNegritoN2, Brushes.Black, m_MarginBounds, yPosition, New StringFormat())
            e.Graphics.DrawString(dgvEntrega.CurrentRow.Cells(2).Value, fontNegritoN2, Brushes.Black, m_MarginBounds + 50, yPosition, New StringFormat())
            yPosition += 15
            e.Graphics.DrawString(dgvEntrega.CurrentRow.Cells(4).Value, fontNegritoN2, Brushes.Black, m_MarginBounds + 10, yPosition, New StringFormat())
            yPosition += 15
        Catch ex As Exception

        End Try
        yPosition += 20
        e.Graphics.DrawLine(penA, 0, yPosition, 400, yPosition)
        yPosition += 15

        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString("ESTE VALE DEVE ESTAR RUBRICADO PARA", fontNegritoN2).Width / 2
        e.Graphics.DrawString("ESTE VALE DEVE ESTAR RUBRICADO PARA", fontNegritoN2, Brushes.Black, MyPos, yPosition, New StringFormat())
        yPosition += 15
        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString("ATESTAR SUA VALIDADE", fontNegritoN2).Width / 2
        e.Graphics.DrawString("ATESTAR SUA VALIDADE", fontNegritoN2, Brushes.Black, MyPos, yPosition, New StringFormat())
        yPosition += 20
        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString("O ITEM INFORMADO FOI PROGRAMADO PARA SER", fontNegritoN2).Width / 2
        e.Graphics.DrawString("O ITEM INFORMADO FOI PROGRAMADO PARA SER", fontNegritoN2, Brushes.Black, MyPos, yPosition, New StringFormat())
        yPosition += 15
        ' The delivery date comes from column 0 of the selected delivery row. A failure here is
        ' also swallowed, and the 15-unit step is skipped.
        Try
            MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString("ENTREGUE PARA O CLIENTE EM: " & dgvEntrega.CurrentRow.Cells(0).Value, fontNegritoN2).Width / 2
            e.Graphics.DrawString("ENTREGUE PARA O CLIENTE EM: " & dgvEntrega.CurrentRow.Cells(0).Value, fontNegritoN2, Brushes.Black, MyPos, yPosition, New StringFormat())
            yPosition += 15
        Catch ex As Exception

        End Try

        e.Graphics.DrawLine(penA, 0, yPosition, 400, yPosition)
        yPosition += 40
        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString("__________________________________________", fontNegritoN2).Width / 2
        e.Graphics.DrawString("__________________________________________", fontNegritoN2, Brushes.Black, MyPos, yPosition, New StringFormat())
        yPosition += 15
        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString("Assinatura do Cliente", fontNegritoN2).Width / 2
        e.Graphics.DrawString("Assinatura do Cliente", fontNegritoN2, Brushes.Black, MyPos, yPosition, New StringFormat())
        yPosition += 15
        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString(Date.Now.ToString, fontNegritoN2).Width / 2
        e.Graphics.DrawString(Date.Now.ToString, fontNegritoN2, Brushes.Black, MyPos, yPosition, New StringFormat())
        yPosition += 15
        ' formattedText is still the single space set earlier, so this line shows a blank before
        ' the slash and then the trimmed user name.
        MyPos = e.PageBounds.Width / 2 - e.Graphics.MeasureString("Atendido/Impresso : " & formattedText & "/" & Trim(Login.UsernameTextBox.Text), fontNegritoN2).Width / 2
        e.Graphics.DrawString("Atendido/Impresso : " & formattedText & "/" & Trim(Login.UsernameTextBox.Text), fontNegritoN2, Brushes.Black, MyPos, yPosition, New StringFormat())
        yPosition += 15
        ' Three asterisk lines add blank space at the bottom of the voucher.
        e.Graphics.DrawString("*", fontNegritoN2, Brushes.Black, m_MarginBounds + 10, yPosition, New StringFormat())
        yPosition += 15
        e.Graphics.DrawString("*", fontNegritoN2, Brushes.Black, m_MarginBounds + 10, yPosition, New StringFormat())
        yPosition += 15
        e.Graphics.DrawString("*", fontNegritoN2, Brushes.Black, m_MarginBounds + 10, yPosition, New StringFormat())

        ' The logo is drawn last at a fixed 80 by 50 box in the top-left corner, above the company
        ' name at y 60.
        e.Graphics.DrawImage(My.Resources.Escala, 10, 10, 80, 50)
        ' The voucher always fits on one page, so printing stops here.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Edits the observation only when there are no payment rows and at least one item row.
    ''' </summary>
    Private Sub btnObs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObs.Click
        Dim palavra1 As String
        Dim respostaInput As Object
        Dim palavra2 As String
        Dim palavra3, wObs As String
        Dim wOperador As ClnLogin
        Dim wClnVendas As ClnVendas
        If dgvPgto.RowCount <= 0 And dgvItens.RowCount > 0 Then
            wObs = ""
            palavra1 = "Observação: "
            ' Column 0 holds the item sequence used as the key for the update. Column 1 becomes
            ' the dialog title, and column 9 supplies the current observation as the default text.
            palavra3 = dgvItens.CurrentRow.Cells(0).Value
            palavra2 = dgvItens.CurrentRow.Cells(1).Value
            wObs = dgvItens.CurrentRow.Cells(9).Value
            respostaInput = wObs

            ' InputBox returns an empty string on Cancel, so Cancel leaves everything unchanged.
            ' Clearing the text and pressing OK does the same.
            respostaInput = InputBox(palavra1, palavra2, wObs, 200, 200)
            wObs = respostaInput
            ' Only the first 60 characters are kept. A 75-character entry is stored as its first
            ' 60 characters.
            If wObs.Length > 60 Then
                wObs = wObs.Substring(0, 60)
            End If
            If respostaInput <> "" Then
                ' The update and the three grid reloads share one try block, so a failure is
                ' swallowed silently. The occurrence below is still recorded in that case.
                Try
                    wClnVendas = New ClnVendas
                    With wClnVendas
                        .NumPedido = Trim(txtPedido.Text)
                        .Observacao = wObs
                        .Sequencia = palavra3
                    End With
                    wClnVendas.AltDetObsPed()
                    CarregaGrid()
                    CarregaGrid2()
                    CarregaGrid3()
                Catch ex As Exception
                End Try
                ' Logs the change under the user name typed at login, with the sequence, order
                ' number and new text.
                wOperador = New ClnLogin
                With wOperador
                    .Usuario = Login.UsernameTextBox.Text
                    .Ocorrencia = "Desconto no item seq.: " & palavra3 & " do Pedido: " & txtPedido.Text & " de: " & wObs
                End With
                wOperador.GravOcorrencia()
            End If
            ' Reloads the item photo from the byte array in column 20, even when the dialog was
            ' cancelled. If the cell is empty or not a valid image, the Interr resource image is
            ' shown instead.
            Try
                Dim data As Byte() = dgvItens.CurrentRow.Cells(20).Value
                Dim stream As New MemoryStream(data)
                PicFoto.Image = Image.FromStream(stream)
            Catch ex As Exception
                PicFoto.Image = My.Resources.Interr
            End Try
        End If

    End Sub

    Private Sub txtFrete_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrete.KeyPress
        ' Enter is consumed. An empty field is set to 0 in both the text box and the label, and a
        ' Tab is sent to move focus to the next control.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If txtFrete.Text = "" Then
                txtFrete.Text = 0
                lblFrete.Text = 0
            End If
            SendKeys.Send("{TAB}")
        End If
        ' somente numerico e ponto decimal e somente 1 ponto
        If e.KeyChar = "."c Then e.KeyChar = ","c
        ' A second comma is blocked by replacing the character with NullChar. For example, in
        ' "12,5" a "." becomes a comma and is then dropped.
        If e.KeyChar = ","c And (InStr(txtFrete.Text, ",") <> 0) Then
            e.KeyChar = ControlChars.NullChar
        Else
            ' Only digits, Backspace and the single comma get through. Any other key, including an
            ' Enter already handled above, is turned into NullChar.
            If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then e.KeyChar = ControlChars.NullChar
        End If
    End Sub

End Class
