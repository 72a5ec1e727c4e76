' Handlers and print routines for the Cupom form, built around an NF-e access key typed in
' txtChavNFe, the SAT device and two printed reports. The key picks the dated folder of a
' processed NF-e XML; the DANFE is then requested by writing a command line into ENT.Txt under
' Login.wLocalACBr, or by launching an external viewer. The correction-letter handler builds a
' pipe-delimited event text, saves it in two folders, records the occurrence, asks for the event
' to be printed through the same ENT.Txt file and updates the order. Most paths and company data
' come from fields of Login, and the form fields wvisualizaPDF, ret, wdados and wSangria carry
' state between handlers.
Imports System.Runtime.InteropServices
Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs more than 30 characters in the key box. The processed XML is looked for in
    ''' Login.wLocalNFeXML, in a folder made of "20" plus characters 5-6 and 7-8 of the key. For
    ''' example, if those give "24" and "03", the path is ...\202403\&lt;key&gt;-procNFe.xml.
    ''' </summary>
    Private Sub btnVerNFe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerNFe.Click
        If txtChavNFe.Text.Length > 30 Then
            Dim arq As System.IO.StreamWriter
            If System.IO.File.Exists(Login.wLocalNFeXML & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-procNFe.xml") = True Then
                ' wvisualizaPDF is set to 0 right before the test below, so the print request is
                ' issued on each click, and it is left at 1 afterward.
                wvisualizaPDF = 0
                btnValidar.ForeColor = Color.Blue
                btnValidar.Text = "Enviar NF-e"
                If wvisualizaPDF = 0 Then
                    wvisualizaPDF = 1
                    ' A folder path longer than 5 characters selects the command-file route;
                    ' otherwise the viewer program at the fixed C:\DANFEView path is started with
                    ' the XML path as its argument.
                    If Login.wLocalACBr.Length > 5 Then
                        ' False overwrites ENT.Txt, so the file holds only this one command line.
                        arq = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                        arq.WriteLine("NFE.ImprimirDanfe(" & Login.wLocalNFeXML & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-procNFe.xml, , , ,1)")
                        arq.Close()
                    Else
                        Shell("C:\DANFEView\DANFEView " & Login.wLocalNFeXML & "\20" & txtChavNFe.Text.Substring(5, 2) & txtChavNFe.Text.Substring(7, 2) & "\" & txtChavNFe.Text & "-procNFe.xml")
                    End If
                End If
            Else
                ' With no processed XML, the raw StartupPath\<key>.xml is copied into
                ' Login.wLocalNFe as <key>-nfe.xml. CopyFile without the overwrite flag throws if
                ' the target already exists or the source is missing, and both cases end in the
                ' failure message.
                Try
                    My.Computer.FileSystem.CopyFile(Application.StartupPath & "\" & txtChavNFe.Text & ".xml", Login.wLocalNFe & "\" & txtChavNFe.Text & "-nfe.xml")
                    MessageBox.Show("NF-e " & txtChavNFe.Text & " Reenviada", "Reenvio de NF-e")
                Catch ex As Exception
                    MessageBox.Show("Processo Não Realizado")
                End Try
            End If
        End If
    End Sub

    Private Sub btnStatusSAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatusSAT.Click
        ' Only runs when Login.wCupomFisc is "I"; otherwise the click does nothing.
        If Login.wCupomFisc = "I" Then
            ' Rnd returns a value in [0, 1), so Int(99999 * Rnd() + 10000) lies between 10000 and
            ' 109998. It is always positive, so Abs leaves it unchanged.
            Dim valore As Integer = System.Math.Abs(CInt(Int(99999 * Rnd() + 10000)))
            Try

                ' The native call returns a pointer to an ANSI string, which is copied into the
                ' form field ret before being split.
                ret = Marshal.PtrToStringAnsi(Declaracao_Func_SAT.ConsultarSAT(valore))
                ' Shows what Sep_Delimitador returns for the pipe separator and index 3 on the
                ' reply. Any exception from the call or the split shows "Falha" instead.
                MessageBox.Show(Sep_Delimitador("|"c, 3, ret), "Retorno do SAT")
            Catch ex As Exception
                MessageBox.Show("Falha", "Retorno do SAT")
            End Try
        End If
    End Sub

    Private Sub cmbTipCont_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipCont.SelectedValueChanged
        ' The first character of the selected type decides: "1" enables the IE and IM boxes, any
        ' other value disables them. Both branches clear the boxes first, so a change of type
        ' never keeps old numbers.
        If cmbTipCont.Text.Substring(0, 1) = "1" Then
            txtNFeIE.Clear()
            txtNFeIE.Enabled = True
            txtNFeIM.Clear()
            txtNFeIM.Enabled = True
        Else
            txtNFeIE.Clear()
            txtNFeIE.Enabled = False
            txtNFeIM.Clear()
            txtNFeIM.Enabled = False
        End If
    End Sub

    Private Sub txtNFeIE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNFeIE.KeyPress
        ' Accepts only digits, backspace and comma. Any other key is replaced by NullChar, so the
        ' box ignores it.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    Private Sub txtNFeIM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNFeIM.KeyPress
        ' Same key filter as the IE box.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    Private Sub btnCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCC.Click
        ' Every Substring(3, 44) below reads characters 3 through 46, so the key text needs at
        ' least 47 characters, which this test assures.
        If txtChavNFe.Text.Length > 46 Then
            Dim carta As Object
            Dim Title, Msg, Default1 As String
            Dim wExist As Integer

            Title = "Motivo: "
            Msg = "Carta de Correção (15 letras no mínimo)"
            Default1 = ""           ' Escreve em Default o valor inicial do texto do Dialog

            ' InputBox takes the prompt first and the title second, so "Motivo: " is shown as the
            ' prompt and the 15-letter notice as the window title; 30 and 500 are the screen
            ' position.
            carta = InputBox(Title, Msg, Default1, 30, 500)
            ' Trimmed text must have 15 or more characters; a shorter entry or a cancel, which
            ' returns an empty string, ends the handler silently.
            If Trim(carta).Length >= 15 Then
                wExist = MessageBox.Show("Deseja realmente Emitir a Carta de Correção? ", "Carta de Correção de NF-e", MessageBoxButtons.YesNo)
                ' MessageBox.Show returns a DialogResult, compared here with vbYes, whose value is
                ' the same as DialogResult.Yes.
                If wExist = vbYes Then
                    Dim primLinha As String = ""
                    ' Both writers are created before the text is built. A failure to open either
                    ' file leaves the handler before anything is written.
                    Dim log2 As New IO.StreamWriter(Application.StartupPath & "\" & txtChavNFe.Text.Replace(" ", "") & "-01-env-cce.txt")
                    Dim log21 As IO.StreamWriter = Nothing
                    Try
                        log21 = New IO.StreamWriter(Login.wLocalNFe & "\" & txtChavNFe.Text.Replace(" ", "") & "-01-env-cce.txt")
                    Catch
                        log2.Close()
                        Throw
                    End Try
                    ' The event is written as one "name|value" pair per line; idLote is "00"
                    ' followed by the trimmed order number.
                    primLinha = primLinha & "idLote|00" & Trim(txtPedido.Text) & vbNewLine
                    primLinha = primLinha & "evento|1" & vbNewLine
                    ' Id joins "ID", the event type 110110, the 44-character key and sequence
                    ' "01": 2 + 6 + 44 + 2 = 54 characters. It stays consistent with tpEvento and
                    ' nSeqEvento below.
                    primLinha = primLinha & "Id|ID110110" & txtChavNFe.Text.Substring(3, 44) & "01" & vbNewLine
                    primLinha = primLinha & "cOrgao|35" & vbNewLine
                    ' The environment code is the first character of lblCondNFe's text.
                    primLinha = primLinha & "tpAmb|" & lblCondNFe.Text.Substring(0, 1) & vbNewLine
                    ' Strips CNPJ punctuation, e.g. "12.345.678/0001-90" becomes "12345678000190".
                    primLinha = primLinha & "CNPJ|" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & vbNewLine
                    primLinha = primLinha & "chNFe|" & txtChavNFe.Text.Substring(3, 44) & vbNewLine
                    ' The "zzz" specifier adds the local UTC offset, e.g.
                    ' 2024-03-15T14:30:05-03:00.
                    primLinha = primLinha & "dhEvento|" & Date.Now.ToString("yyyy-MM-ddTHH:mm:sszzz") & vbNewLine
                    primLinha = primLinha & "tpEvento|110110" & vbNewLine
                    primLinha = primLinha & "nSeqEvento|1" & vbNewLine
                    primLinha = primLinha & "verEvento|1.00" & vbNewLine
                    primLinha = primLinha & "descEvento|Carta de Correcao" & vbNewLine
                    ' Only Ó, ó, Ã, ã, ç and Ç are folded to plain letters; other accented
                    ' characters pass through unchanged.
                    primLinha = primLinha & "xCorrecao|" & Trim(carta).Replace("Ó", "O").Replace("ó", "o").Replace("Ã", "A").Replace("ã", "a").Replace("ç", "c").Replace("Ç", "C") & vbNewLine
                    primLinha = primLinha & "xCondUso|A Carta de Correcao e disciplinada pelo paragrafo 1o-A do art. 7o do Convenio S/N, de 15 de dezembro de 1970 e pode ser utilizada para regularizacao de erro ocorrido na emissao de documento fiscal, desde que o erro nao esteja relacionado com: I - as variaveis que determinam o valor do imposto tais como: base de calculo, aliquota, diferenca de preco, quantidade, valor da operacao ou da prestacao; II - a correcao de dados cadastrais que implique mudanca do remetente ou do destinatario; III - a data de emissao ou de saida." & vbNewLine
                    ' Every single quote in the whole text, the user's correction included,
                    ' becomes a double quote.
                    primLinha = Replace(primLinha, "'", ControlChars.Quote)
                    ' The StartupPath copy is written and closed first. A failure writing the
                    ' second copy is swallowed, so the local file still stands and the handler
                    ' goes on.
                    log2.Write(primLinha)
                    log2.Close()
                    Try
                        log21.Write(primLinha)
                        log21.Close()
                    Catch ex As Exception
                    End Try
                    MessageBox.Show(txtChavNFe.Text, "Carta de Correção Gerada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim objlogin1 As New ClnLogin
                    With objlogin1
                        .Usuario = Login.UsernameTextBox.Text
                        .Ocorrencia = "CC de NFe " & txtChavNFe.Text
                    End With
                    ' Records "CC de NFe" plus the key under the logged-in user's name.
                    objlogin1.GravOcorrencia()
                    ' Overwrites ENT.Txt with a print-event command, without the path-length check
                    ' used in btnVerNFe_Click. The folder here comes from today's year and month
                    ' ("20" + yy + MM, e.g. \202403\), not from the key, and the file is
                    ' <key>_01-procEventoNFe.xml.
                    Dim arq As New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                    arq.WriteLine("NFe.ImprimirEvento(" & Login.wLocalNFeXML & "\20" & Date.Now.ToString("yy") & Date.Now.ToString("MM") & "\" & txtChavNFe.Text.Substring(3, 44) & "_01-procEventoNFe.xml)")
                    arq.Close()
                    Dim objVend1 As New ClnVendas
                    Try
                        With objVend1
                            ' NNFe gets the key plus "_01", the same suffix as the event file
                            ' name.
                            .NNFe = txtChavNFe.Text.Substring(3, 44) & "_01"
                        End With
                        ' The order number from txtPedido is passed, and whatever the call returns
                        ' is closed at once. Any failure shows "Acesso negado..".
                        objVend1.AtuUENFePedido(txtPedido.Text).Close()
                    Catch ex As Exception
                        MessageBox.Show("Acesso negado..")
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops every "CFe" from the text and splits the rest into blocks of 4 separated by spaces,
    ''' e.g. "CFe12345678" gives "1234 5678". The remaining length must be a multiple of 4, or the
    ''' last Substring reaches past the end and throws.
    ''' </summary>
    Private Function DivideChave(ByVal chave As String) As String
        DivideChave = ""
        chave = chave.Replace("CFe", "")
        Dim achave As String = ""
        For i = 0 To chave.Length - 1 Step 4
            ' The block that ends exactly at the end of the text gets no trailing space.
            If i + 4 = chave.Length Then
                achave = achave & chave.Substring(i, 4)
            Else
                achave = achave & chave.Substring(i, 4) & " "
            End If
        Next
        Return achave
    End Function

    ''' <summary>
    ''' Expects data as yyyyMMdd and hora as HHmmss. For example, "20240315" and "143005" give
    ''' "15/03/2024 - 14:30:05"; shorter inputs make Substring throw.
    ''' </summary>
    Private Function DataHora(ByVal data As String, ByVal hora As String) As String
        DataHora = ""
        Dim ret As String = data.Substring(6, 2) & "/" & data.Substring(4, 2) & "/" & data.Substring(0, 4)
        ret = ret & " - " & hora.Substring(0, 2) & ":" & hora.Substring(2, 2) & ":" & hora.Substring(4, 2)
        Return ret
    End Function

    ''' <summary>
    ''' Prints the order list, going on to further pages while rows remain. Header lines sit at
    ''' fixed y 60 to 160. The first rule is at 200, the column heads at 210 and the second rule at
    ''' 230. Row k, counting from 0, starts at 250 + 60k. Each row holds the order number and
    ''' client, then cells 1 and 2 twenty units lower, then a gap of 40.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim m_Pen As Pen
        Dim m_Font As Font
        Dim m_FontTitulo As Font
        Dim m_FontSubTitulo As Font
        Dim m_FontDados As Font
        Dim m_FontNota As Font
        Dim m_Contador As Integer
        Dim Total As Single = 0.0
        Dim wEsquerda As Single
        Dim wDireita As Single
        Dim wTopo As Single
        Dim wChao As Single
        Dim yPos As Single = 0.0
        m_Contador = 0
        ' The left edge sits 100 units left of the margin. wChao, 10 units above the bottom
        ' margin, is the limit for rows and for the closing block.
        wEsquerda = e.MarginBounds.Left - 100
        wTopo = e.MarginBounds.Top + 100
        wDireita = e.MarginBounds.Right
        wChao = e.MarginBounds.Bottom - 10

        m_Pen = New Pen(Color.Black, 1)
        m_Font = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
        m_FontTitulo = New Font(Login.wFonteTipoPedido, 14, FontStyle.Bold)
        m_FontSubTitulo = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
        m_FontDados = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
        m_FontNota = New Font(Login.wFonteTipoPedido, 8)
        m_Contador = 180
        Dim centrado As StringFormat
        Dim wPos As Single

        Dim wTel As String = " "
        Dim weCNPJmae As String = " "
        Dim wFil As String = ""
        ' Centers each header line as half the page width minus half the measured text width.
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpreNome, m_FontSubTitulo).Width / 2)
        e.Graphics.DrawString(Login.wEmpreNome, m_FontSubTitulo, Brushes.Black, wPos, 60, New StringFormat())
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpEnder, m_FontNota).Width / 2)
        e.Graphics.DrawString(Login.wEmpEnder, m_FontNota, Brushes.Black, wPos, 80, New StringFormat())
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpTel & " / " & Login.wEmpCel, m_FontNota).Width / 2)
        e.Graphics.DrawString(Login.wEmpTel & " / " & Login.wEmpCel, m_FontNota, Brushes.Black, wPos, 100, New StringFormat())
        e.Graphics.DrawString(dtpData.Text, m_FontNota, Brushes.Black, wEsquerda + 10, 120, New StringFormat())

        ' The total comes from Label9 as already formatted on the form.
        e.Graphics.DrawString("Total: " & Label9.Text, m_Font, Brushes.Red, wEsquerda + 170, 120, New StringFormat())
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("Relação de Pedidos", m_FontNota).Width / 2)
        e.Graphics.DrawString("Relação de Pedidos", m_FontNota, Brushes.Black, wPos, 140, New StringFormat())
        e.Graphics.DrawString(txtNome.Text, m_FontNota, Brushes.Black, wEsquerda + 10, 160, New StringFormat())

        centrado = New StringFormat()
        centrado.Alignment = StringAlignment.Far

        m_Contador = m_Contador + 20
        ' Horizontal rules run from x 0 to 400, not from the margins.
        e.Graphics.DrawLine(m_Pen, 0, m_Contador, 400, m_Contador)
        m_Contador = m_Contador + 10
        e.Graphics.DrawString("Pedido", m_FontNota, Brushes.Black, wEsquerda + 10, m_Contador, New StringFormat())
        e.Graphics.DrawString("Cliente", m_FontNota, Brushes.Black, wEsquerda + 60, m_Contador, New StringFormat())
        m_Contador = m_Contador + 20
        e.Graphics.DrawLine(m_Pen, 0, m_Contador, 400, m_Contador)


        m_Contador = m_Contador + 20
        ' wdados is a class field: btnImpSat_Click starts it at row 0, and each page goes on from
        ' the row where the previous one stopped.
        Do While wdados <= dgvPedidos.RowCount - 1 And m_Contador + 60 <= wChao
            Dim cliente As String = CStr(dgvPedidos.Rows(wdados).Cells(4).Value)
            ' Client names are cut to 55 characters so they stay on one line.
            If cliente.Length > 55 Then
                cliente = cliente.Substring(0, 55)
            End If

            e.Graphics.DrawString(CStr(dgvPedidos.Rows(wdados).Cells(0).Value), m_FontNota, Brushes.Black, wEsquerda, m_Contador, New StringFormat())
            e.Graphics.DrawString(cliente, m_FontDados, Brushes.Black, wEsquerda + 50, m_Contador, New StringFormat())

            m_Contador = m_Contador + 20
            e.Graphics.DrawString(CStr(dgvPedidos.Rows(wdados).Cells(1).Value), m_FontNota, Brushes.Black, wEsquerda + 10, m_Contador, New StringFormat())
            ' The StringFormat named centrado uses Far alignment, so cell 2 is right-aligned in a
            ' 90-unit box starting at wEsquerda + 190.
            e.Graphics.DrawString(CStr(dgvPedidos.Rows(wdados).Cells(2).Value), m_Font, Brushes.Black, New RectangleF(wEsquerda + 190, m_Contador, 90, m_FontNota.Height), centrado)
            m_Contador = m_Contador + 20
            m_Contador = m_Contador + 20
            wdados = wdados + 1
        Loop
        ' The closing lines follow the last row, on the next page when they would not fit.
        If wdados <= dgvPedidos.RowCount - 1 Or m_Contador + 140 > wChao Then
            ' Pens and fonts are created on each call, so they are disposed before leaving. The
            ' next call redraws the full header; if every row is already printed, that page holds
            ' only the header and the closing lines.
            m_Pen.Dispose() : m_Font.Dispose() : m_FontTitulo.Dispose() : m_FontSubTitulo.Dispose() : m_FontDados.Dispose() : m_FontNota.Dispose()
            e.HasMorePages = True
            Return
        End If
        ' The closing block uses 40 + 20 + 20 + 20 + 20 = 120 units down to the last "*", which is
        ' why the test above reserves 140 with room for that line's height.
        m_Contador = m_Contador + 40
        e.Graphics.DrawLine(m_Pen, 0, m_Contador, 400, m_Contador)

        m_Contador = m_Contador + 20
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Date.Now.ToString(), m_FontNota).Width / 2)
        e.Graphics.DrawString(Date.Now.ToString(), m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())
        m_Contador = m_Contador + 20
        ' wTel is a single space, so the line reads "Atendido/Impresso :  /" followed by the
        ' trimmed user name.
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("Atendido/Impresso : " & wTel & "/" & Trim(Login.UsernameTextBox.Text), m_FontNota).Width / 2)
        e.Graphics.DrawString("Atendido/Impresso : " & wTel & "/" & Trim(Login.UsernameTextBox.Text), m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())

        m_Contador = m_Contador + 20
        e.Graphics.DrawString("*", m_FontNota, Brushes.Black, wEsquerda + 10, m_Contador, New StringFormat())
        m_Contador = m_Contador + 20
        e.Graphics.DrawString("*", m_FontNota, Brushes.Black, wEsquerda + 10, m_Contador, New StringFormat())

        m_Pen.Dispose() : m_Font.Dispose() : m_FontTitulo.Dispose() : m_FontSubTitulo.Dispose() : m_FontDados.Dispose() : m_FontNota.Dispose()
        e.HasMorePages = False
    End Sub

    Private Sub txtNumNfe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumNfe.KeyPress
        ' Same key filter as the IE box.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    Private Sub txtProtAutorizacao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProtAutorizacao.KeyPress
        ' Same key filter as the IE box.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Prints a one-page cash-withdrawal slip twice on one sheet, an office copy and a cash-desk
    ''' copy. Each copy carries the amount in wSangria and signature lines for the user and a
    ''' manager. Positions are fixed and never checked against wChao.
    ''' </summary>
    Private Sub m_PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument3.PrintPage
        Dim m_Pen As Pen
        Dim m_Font As Font
        Dim m_FontTitulo As Font
        Dim m_FontSubTitulo As Font
        Dim m_FontDados As Font
        Dim m_FontNota As Font
        Dim m_Contador As Integer
        Dim Total As Single = 0.0
        Dim wEsquerda As Single
        Dim wDireita As Single
        Dim wTopo As Single
        Dim wChao As Single
        Dim yPos As Single = 0.0
        m_Contador = 0
        wEsquerda = e.MarginBounds.Left - 100
        wTopo = e.MarginBounds.Top + 100
        wDireita = e.MarginBounds.Right
        wChao = e.MarginBounds.Bottom - 10

        m_Pen = New Pen(Color.Black, 1)
        m_Font = New Font("Tahoma", 7, FontStyle.Bold)
        m_FontTitulo = New Font("Tahoma", 14, FontStyle.Bold)
        m_FontSubTitulo = New Font("Tahoma", 8, FontStyle.Bold)
        m_FontDados = New Font("Tahoma", 7, FontStyle.Italic)
        m_FontNota = New Font("Tahoma", 7)
        m_Contador = 180
        Dim centrado As StringFormat
        Dim wPos As Single

        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpreRazao, m_FontSubTitulo).Width / 2)
        e.Graphics.DrawString(Login.wEmpreRazao, m_FontSubTitulo, Brushes.Black, wPos, 60, New StringFormat())
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpEnder, m_FontNota).Width / 2)
        e.Graphics.DrawString(Login.wEmpEnder, m_FontNota, Brushes.Black, wPos, 80, New StringFormat())
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, m_FontNota).Width / 2)
        e.Graphics.DrawString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, m_FontNota, Brushes.Black, wPos, 100, New StringFormat())
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Login.wEmpTel, m_FontNota).Width / 2)
        e.Graphics.DrawString(Login.wEmpTel, m_FontNota, Brushes.Black, wPos, 120, New StringFormat())
        ' The cash-desk label shows the date picker's text in red, right of the left edge.
        e.Graphics.DrawString("Caixa: " & dtpData.Text, m_Font, Brushes.Red, wEsquerda + 190, 140, New StringFormat())

        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("Registro de SANGRIA (Escritório)", m_FontNota).Width / 2)
        e.Graphics.DrawString("Registro de SANGRIA (Escritório)", m_FontNota, Brushes.Black, wPos, 160, New StringFormat())

        centrado = New StringFormat()
        centrado.Alignment = StringAlignment.Far

        m_Contador = m_Contador + 30
        e.Graphics.DrawString("Valor.......", m_FontNota, Brushes.Black, wEsquerda, m_Contador, New StringFormat())
        ' FormatCurrency uses the current culture's currency symbol and separators, with 2
        ' decimals, right-aligned by the Far format.
        e.Graphics.DrawString(FormatCurrency(wSangria, 2), m_Font, Brushes.Black, New RectangleF(wEsquerda + 150, m_Contador, 90, m_FontNota.Height), centrado)

        m_Contador = m_Contador + 30
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("________________________________________________", m_FontNota).Width / 2)
        e.Graphics.DrawString("________________________________________________", m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())
        m_Contador = m_Contador + 20

        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Trim(Login.UsernameTextBox.Text), m_FontNota).Width / 2)
        e.Graphics.DrawString(Trim(Login.UsernameTextBox.Text), m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())

        m_Contador = m_Contador + 40
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("________________________________________________", m_FontNota).Width / 2)
        e.Graphics.DrawString("________________________________________________", m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())
        m_Contador = m_Contador + 20
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("Gerente/Supervisor", m_FontNota).Width / 2)
        e.Graphics.DrawString("Gerente/Supervisor", m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())

        m_Contador = m_Contador + 30
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Date.Now.ToString(), m_FontNota).Width / 2)
        e.Graphics.DrawString(Date.Now.ToString(), m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())

        m_Contador = m_Contador + 40
        ' A dashed line separates the office copy above from the cash-desk copy below.
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("--------------------------------------------------", m_FontNota).Width / 2)
        e.Graphics.DrawString("--------------------------------------------------", m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())
        m_Contador = m_Contador + 40
        e.Graphics.DrawString("Caixa: " & dtpData.Text, m_Font, Brushes.Red, wEsquerda + 190, m_Contador, New StringFormat())


        m_Contador = m_Contador + 20
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("Registro de SANGRIA (Caixa)", m_FontNota).Width / 2)
        e.Graphics.DrawString("Registro de SANGRIA (Caixa)", m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())

        m_Contador = m_Contador + 30
        e.Graphics.DrawString("Valor.......", m_FontNota, Brushes.Black, wEsquerda, m_Contador, New StringFormat())
        ' Same amount and layout as the first copy, so both slips show the same value.
        e.Graphics.DrawString(FormatCurrency(CDbl(wSangria), 2), m_Font, Brushes.Black, New RectangleF(wEsquerda + 150, m_Contador, 90, m_FontNota.Height), centrado)

        m_Contador = m_Contador + 30
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("________________________________________________", m_FontNota).Width / 2)
        e.Graphics.DrawString("________________________________________________", m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())
        m_Contador = m_Contador + 20

        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Trim(Login.UsernameTextBox.Text), m_FontNota).Width / 2)
        e.Graphics.DrawString(Trim(Login.UsernameTextBox.Text), m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())

        m_Contador = m_Contador + 40
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("________________________________________________", m_FontNota).Width / 2)
        e.Graphics.DrawString("________________________________________________", m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())
        m_Contador = m_Contador + 20
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString("Gerente/Supervisor", m_FontNota).Width / 2)
        e.Graphics.DrawString("Gerente/Supervisor", m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())

        m_Contador = m_Contador + 30
        wPos = Convert.ToSingle(e.PageBounds.Width / 2 - e.Graphics.MeasureString(Date.Now.ToString(), m_FontNota).Width / 2)
        e.Graphics.DrawString(Date.Now.ToString(), m_FontNota, Brushes.Black, wPos, m_Contador, New StringFormat())


        m_Contador = m_Contador + 20
        e.Graphics.DrawString(".", m_FontNota, Brushes.Black, wEsquerda + 10, m_Contador, New StringFormat())
        m_Contador = m_Contador + 20
        e.Graphics.DrawString(".", m_FontNota, Brushes.Black, wEsquerda + 10, m_Contador, New StringFormat())

        Try
            ' The logo is drawn last, at (100, 0) in an 80 by 50 box, over the top of the page. A
            ' missing or unreadable logo.jpg is ignored and the slip prints without it; Using
            ' releases the image file after drawing.
            Using logo As Image = Image.FromFile(Application.StartupPath & "\logo.jpg")
                e.Graphics.DrawImage(logo, 100, 0, 80, 50)
            End Using
        Catch ex As Exception
        End Try
        m_Pen.Dispose() : m_Font.Dispose() : m_FontTitulo.Dispose() : m_FontSubTitulo.Dispose() : m_FontDados.Dispose() : m_FontNota.Dispose()
        ' The slip never spans more than one page.
        e.HasMorePages = False
    End Sub

End Class
