' Prints two single-page documents from the employee form and saves a photo for the selected
' employee. Both PrintPage handlers read the form's controls directly while printing, so what is
' on screen when printing starts is what reaches the paper. Each handler builds its own pen and
' fonts, picks their sizes from Login.wLinha4, draws at fixed coordinates, and disposes those
' objects before ending with HasMorePages False. The receipt handler also asks ClnVendas for the
' company name and computes its totals from the form-level wwQ_VT and wwV_VT. Double-clicking the
' picture box loads a JPG, shows it if the file is small enough, and writes the file's bytes to
' the Funcionario table through GetFoto.
Imports BemaFiscal
Imports System.IO
Imports System.Data.SqlClient
Imports System.Security
Imports System.Drawing
Imports System.Drawing.Printing
Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a single page that holds only field values and a few fixed words, with no labels and
    ''' no frame lines. Every value sits at a hard-coded x offset from LeftMargin and an absolute y.
    ''' Moving one field means editing its pair of numbers here, because no position is derived from
    ''' another.
    ''' </summary>
    Private Sub m_PrintDocument2_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument2.PrintPage
        Dim Caneta As Pen
        Dim FonteTitulo As Font
        Dim FonteNegrito As Font
        Dim FonteGrande As Font
        Dim FonteRodape As Font
        Dim FonteRodapeE As Font
        Dim cont As Integer
        Dim cont2 As Integer
        Dim cont3 As Integer
        Dim yPos As Single = 0
        Dim xPos As Single = 0
        cont = 0
        cont2 = 0
        Dim LeftMargin As Single = e.MarginBounds.Left
        Dim TopMargin As Single = e.MarginBounds.Top + 100
        Dim RightMargin As Single = e.MarginBounds.Right
        Dim BottomMargin As Single = e.MarginBounds.Bottom
        Caneta = New Pen(Color.Black, 1)
        LeftMargin = 20

        Dim Border As String = ""
        Dim Endereco As String = ""
        Dim wBairro As String = ""
        Dim Cidade As String = ""

        Dim wEmpresa As String = ""
        Dim wCGC As String = ""
        Dim wInsc As String = ""
        Dim wBairCli As String = ""
        Dim wCidCli As String = ""
        Dim wUFCli As String = ""
        Dim wCEPCli As String = ""
        Dim wTelCli As String = ""
        Dim wEmail As String = ""
        Dim wEndereco As String = ""
        Dim wEstado As String = ""
        Dim wTelefone As String = ""
        Dim wNome As String = ""
        Dim wPIS As String = ""
        Dim wCargo As String = ""
        Dim w_CodCargo As String = ""
        Dim wDataAdm As String = ""
        Dim wHorario As String = ""
        Dim wRemuneracao As String = ""
        Dim wEveFolha As String = ""
        Dim wSexo As String = ""
        Dim wRaca As String = ""
        Dim wEstadoCivil As String = ""
        Dim wGrauInstru As String = ""
        Dim wCodFunc As String = ""
        Dim wCar As String = ""
        Dim wDataNasc As String = ""
        Dim wCPF As String = ""
        Dim wRG As String = ""
        Dim wCTPS As String = ""
        Dim wCTPSSerie As String = ""
        Dim wTituloEleitor As String = ""
        Dim wCertifRes As String = ""

        ' Font sizes depend on Login.wLinha4. Any value other than "04" gives 9 pt bold for the
        ' title, 8 pt for the bold, italic and regular fonts, and 12 pt for the large font. "04"
        ' shrinks each of these except the large font by one point, for example 8 pt becomes 7 pt.
        ' All values on this page use FonteRodapeE.
        If Login.wLinha4 <> "04" Then
            FonteTitulo = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            FonteGrande = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            FonteNegrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            FonteRodape = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            FonteRodapeE = New Font(Login.wFonteTipoPedido, 8)


        Else
            FonteTitulo = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            FonteGrande = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            FonteNegrito = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            FonteRodape = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            FonteRodapeE = New Font(Login.wFonteTipoPedido, 7)
        End If


        cont = 0
        cont3 = 0
        ' Rows are spaced by fixed y steps (95, 125, 155, 195, 235) rather than by font height. A
        ' larger font can therefore make neighbouring rows overlap instead of pushing them down.
        e.Graphics.DrawString(txtNome.Text, FonteRodapeE, Brushes.Black, LeftMargin + 250, 95, New StringFormat())
        e.Graphics.DrawString(txtPai.Text, FonteRodapeE, Brushes.Black, LeftMargin + 200, 125, New StringFormat())
        e.Graphics.DrawString("Brasileiro", FonteRodapeE, Brushes.Black, LeftMargin + 800, 125, New StringFormat())

        e.Graphics.DrawString(txtMae.Text, FonteRodapeE, Brushes.Black, LeftMargin + 200, 155, New StringFormat())
        e.Graphics.DrawString("Brasileira", FonteRodapeE, Brushes.Black, LeftMargin + 800, 155, New StringFormat())

        e.Graphics.DrawString(dtpNascimento.Text, FonteRodapeE, Brushes.Black, LeftMargin + 150, 195, New StringFormat())
        e.Graphics.DrawString("___", FonteRodapeE, Brushes.Black, LeftMargin + 280, 195, New StringFormat())

        e.Graphics.DrawString("Brasileiro", FonteRodapeE, Brushes.Black, LeftMargin + 480, 195, New StringFormat())
        e.Graphics.DrawString(cmbEstCiv.Text, FonteRodapeE, Brushes.Black, LeftMargin + 570, 195, New StringFormat())
        e.Graphics.DrawString(txtLocalNasc.Text, FonteRodapeE, Brushes.Black, LeftMargin + 650, 195, New StringFormat())

        e.Graphics.DrawString(txtRG.Text, FonteRodapeE, Brushes.Black, LeftMargin + 800, 195, New StringFormat())

        e.Graphics.DrawString(txtctps.Text, FonteRodapeE, Brushes.Black, LeftMargin + 150, 235, New StringFormat())
        e.Graphics.DrawString(txtserie.Text, FonteRodapeE, Brushes.Black, LeftMargin + 280, 235, New StringFormat())
        e.Graphics.DrawString(txtReserv.Text, FonteRodapeE, Brushes.Black, LeftMargin + 320, 235, New StringFormat())

        e.Graphics.DrawString(mskCPF.Text, FonteRodapeE, Brushes.Black, LeftMargin + 600, 235, New StringFormat())
        e.Graphics.DrawString(txtTitulo.Text, FonteRodapeE, Brushes.Black, LeftMargin + 700, 235, New StringFormat())

        e.Graphics.DrawString(txtEndereco.Text, FonteRodapeE, Brushes.Black, LeftMargin + 50, 375, New StringFormat())

        ' Each of the five dependent slots prints only when its name holds more than two
        ' characters. An empty or very short name leaves that row blank, and its relationship and
        ' date are skipped with it. The slots use y 410, 445, 475, 505 and 535, whatever the
        ' earlier slots contain.
        If txtNomDep1.Text.Length > 2 Then
            e.Graphics.DrawString(txtNomDep1.Text, FonteRodapeE, Brushes.Black, LeftMargin + 50, 410, New StringFormat())
            e.Graphics.DrawString(txtParDep1.Text, FonteRodapeE, Brushes.Black, LeftMargin + 500, 410, New StringFormat())
            e.Graphics.DrawString(dtpDep1.Text, FonteRodapeE, Brushes.Black, LeftMargin + 600, 410, New StringFormat())
        End If
        If txtNomDep2.Text.Length > 2 Then
            e.Graphics.DrawString(txtNomDep2.Text, FonteRodapeE, Brushes.Black, LeftMargin + 50, 445, New StringFormat())
            e.Graphics.DrawString(txtParDep2.Text, FonteRodapeE, Brushes.Black, LeftMargin + 500, 445, New StringFormat())
            e.Graphics.DrawString(dtpDep2.Text, FonteRodapeE, Brushes.Black, LeftMargin + 600, 445, New StringFormat())
        End If
        ' The PIS value sits at y 450 on the right-hand side, between the second and third
        ' dependent rows. It is printed whether or not any dependent is present.
        e.Graphics.DrawString(txtPis.Text, FonteRodapeE, Brushes.Black, LeftMargin + 700, 450, New StringFormat())

        If txtNomDep3.Text.Length > 2 Then
            e.Graphics.DrawString(txtNomDep3.Text, FonteRodapeE, Brushes.Black, LeftMargin + 50, 475, New StringFormat())
            e.Graphics.DrawString(txtParDep3.Text, FonteRodapeE, Brushes.Black, LeftMargin + 500, 475, New StringFormat())
            e.Graphics.DrawString(dtpDep3.Text, FonteRodapeE, Brushes.Black, LeftMargin + 600, 475, New StringFormat())
        End If
        If txtNomDep4.Text.Length > 2 Then
            e.Graphics.DrawString(txtNomDep4.Text, FonteRodapeE, Brushes.Black, LeftMargin + 50, 505, New StringFormat())
            e.Graphics.DrawString(txtParDep4.Text, FonteRodapeE, Brushes.Black, LeftMargin + 500, 505, New StringFormat())
            e.Graphics.DrawString(dtpDep4.Text, FonteRodapeE, Brushes.Black, LeftMargin + 600, 505, New StringFormat())
        End If
        If txtNomDep5.Text.Length > 2 Then
            e.Graphics.DrawString(txtNomDep5.Text, FonteRodapeE, Brushes.Black, LeftMargin + 50, 535, New StringFormat())
            e.Graphics.DrawString(txtParDep5.Text, FonteRodapeE, Brushes.Black, LeftMargin + 500, 535, New StringFormat())
            e.Graphics.DrawString(dtpDep5.Text, FonteRodapeE, Brushes.Black, LeftMargin + 600, 535, New StringFormat())
        End If

        ' The registration date appears three times: twice on this row and once more at y 635
        ' after the fixed "Sim".
        e.Graphics.DrawString(dtpRegistro.Text, FonteRodapeE, Brushes.Black, LeftMargin + 50, 600, New StringFormat())
        e.Graphics.DrawString(dtpRegistro.Text, FonteRodapeE, Brushes.Black, LeftMargin + 150, 600, New StringFormat())
        e.Graphics.DrawString(txtCargo.Text, FonteRodapeE, Brushes.Black, LeftMargin + 290, 600, New StringFormat())

        ' The remuneration type is placed at y 900, far below the other fields, although it sits
        ' among the row-600/635 entries in the code.
        e.Graphics.DrawString(cmbTipRemu.Text, FonteRodapeE, Brushes.Black, LeftMargin + 490, 900, New StringFormat())
        e.Graphics.DrawString("Sim", FonteRodapeE, Brushes.Black, LeftMargin + 50, 635, New StringFormat())


        e.Graphics.DrawString(dtpRegistro.Text, FonteRodapeE, Brushes.Black, LeftMargin + 170, 635, New StringFormat())

        ' Substring(0, 5) takes the first five characters of the work-hours mask and needs at
        ' least five of them, or it throws. The second time is taken only when the text has at
        ' least 14 characters, because Substring(9, 5) reads indices 9 through 13.
        e.Graphics.DrawString(mskHorTrabSS.Text.Substring(0, 5), FonteRodapeE, Brushes.Black, LeftMargin + 500, 680, New StringFormat())
        e.Graphics.DrawString(mskAlmSS.Text, FonteRodapeE, Brushes.Black, LeftMargin + 600, 680, New StringFormat())
        If mskHorTrabSS.Text.Length >= 14 Then
            e.Graphics.DrawString(mskHorTrabSS.Text.Substring(9, 5), FonteRodapeE, Brushes.Black, LeftMargin + 750, 680, New StringFormat())
        End If
        ' The height added to cont here is not used by any of the positions above, which are all
        ' fixed.
        cont += CInt(FonteRodapeE.GetHeight(e.Graphics))
        cont += 1

        ' The pen and fonts are created again on every PrintPage call, so they are released here
        ' once drawing is done.
        Caneta.Dispose()
        FonteTitulo.Dispose()
        FonteGrande.Dispose()
        FonteNegrito.Dispose()
        FonteRodape.Dispose()
        FonteRodapeE.Dispose()

        ' The page is always the last one, so the document prints exactly one page.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Draws a one-page transport voucher receipt. It has a heading, employee data, a single
    ''' voucher line with quantity, unit price and total, the amount line, an acknowledgement
    ''' sentence naming the company, a signature area, and a ruled frame drawn last.
    ''' </summary>
    Private Sub m_PrintDocument3_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument3.PrintPage
        Dim Caneta As Pen
        Dim FonteTitulo As Font
        Dim FonteNegrito As Font
        Dim FonteGrande As Font
        Dim FonteRodape As Font
        Dim FonteRodapeE As Font
        Dim cont As Integer
        Dim cont2 As Integer
        Dim cont3 As Integer
        Dim yPos As Single = 0
        Dim xPos As Single = 0
        cont = 0
        cont2 = 0
        Dim LeftMargin As Single = e.MarginBounds.Left
        Dim TopMargin As Single = e.MarginBounds.Top + 100
        ' Unlike the other handler, this one uses RightMargin. It sets the right end of every
        ' horizontal rule, 10 units inside the printer's right margin, while the left end is fixed
        ' at 20.
        Dim RightMargin As Single = e.MarginBounds.Right - 10
        Dim BottomMargin As Single = e.MarginBounds.Bottom
        Caneta = New Pen(Color.Black, 1)
        LeftMargin = 20


        If Login.wLinha4 <> "04" Then
            FonteTitulo = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            FonteGrande = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            FonteNegrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            FonteRodape = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            FonteRodapeE = New Font(Login.wFonteTipoPedido, 8)


        Else
            FonteTitulo = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            FonteGrande = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            FonteNegrito = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            FonteRodape = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            FonteRodapeE = New Font(Login.wFonteTipoPedido, 7)
        End If


        cont = 0
        cont3 = 0

        Dim wTotRec2 As String = ""

        Dim wRTrab As String = ""

        Try
            Dim Cn_Venda As New ClnVendas
            Dim dr_Consulta As SqlDataReader

            ' The company name is the "Nome" column of the first row returned by VerifiEmp(""). If
            ' no row comes back, wRTrab stays empty. If the query throws, a message box appears
            ' and printing still continues with the empty name, so the sentence reads "Recebi da ,
            ' a quantidade…".
            dr_Consulta = Cn_Venda.VerifiEmp("")

            If dr_Consulta.Read Then
                wRTrab = Trim(dr_Consulta("Nome"))
            End If
            dr_Consulta.Close()

        Catch Ex As Exception

            MessageBox.Show("Acesso negado..")

        End Try

        e.Graphics.DrawString("RECIBO", FonteNegrito, Brushes.Black, LeftMargin + 300, 35, New StringFormat())

        e.Graphics.DrawString("Nome:", FonteRodapeE, Brushes.Black, LeftMargin, 75, New StringFormat())
        e.Graphics.DrawString(txtNome.Text, FonteTitulo, Brushes.Black, LeftMargin + 50, 75, New StringFormat())
        e.Graphics.DrawString("CTPS Nº/SÉRIE:", FonteRodapeE, Brushes.Black, LeftMargin + 360, 75, New StringFormat())
        e.Graphics.DrawString(txtctps.Text + " / " + txtserie.Text, FonteTitulo, Brushes.Black, LeftMargin + 470, 75, New StringFormat())
        e.Graphics.DrawString("Cargo:", FonteRodapeE, Brushes.Black, LeftMargin, 105, New StringFormat())
        e.Graphics.DrawString(txtCargo.Text, FonteTitulo, Brushes.Black, LeftMargin + 50, 105, New StringFormat())
        e.Graphics.DrawString("Admissão:", FonteRodapeE, Brushes.Black, LeftMargin + 360, 105, New StringFormat())
        e.Graphics.DrawString(dtpRegistro.Text, FonteTitulo, Brushes.Black, LeftMargin + 440, 105, New StringFormat())

        ' The header is a single string whose spacing lines its titles up with the vertical
        ' dividers drawn at offsets 40, 230, 420, 470 and 560. Changing its wording or font means
        ' checking it against those dividers.
        e.Graphics.DrawString("COD.  EMPRESA DE TRANSPORTE      DESCRIÇÃO PASSAGEM        QTD     UNITÁRIO       VALOR TOTAL", FonteRodapeE, Brushes.Black, LeftMargin, 135, New StringFormat())
        e.Graphics.DrawString("1", FonteTitulo, Brushes.Black, LeftMargin + 10, 170, New StringFormat())

        e.Graphics.DrawString("VALE TRANSPORTE", FonteTitulo, Brushes.Black, LeftMargin + 50, 170, New StringFormat())
        e.Graphics.DrawString(cmbTipVT.Text, FonteTitulo, Brushes.Black, LeftMargin + 240, 170, New StringFormat())
        ' Quantity and unit value come from the form-level wwQ_VT and wwV_VT. Their product is the
        ' line total and the receipt total. For example, 44 × 4.5 gives 198, shown as 198.00 with
        ' the current culture's separators under the "##,##0.00" pattern.
        e.Graphics.DrawString(wwQ_VT, FonteTitulo, Brushes.Black, LeftMargin + 430, 170, New StringFormat())
        e.Graphics.DrawString(Format((Convert.ToDouble(wwV_VT)), "##,##0.00"), FonteTitulo, Brushes.Black, LeftMargin + 490, 170, New StringFormat())
        e.Graphics.DrawString(Format((Convert.ToDouble(wwQ_VT * wwV_VT)), "##,##0.00"), FonteTitulo, Brushes.Black, LeftMargin + 590, 170, New StringFormat())

        ' wTotRec2 is a String, so the product is converted to text before NumeroToExtenso turns
        ' it into the wording drawn at y 280. The stored wValorExtenso keeps the last printed
        ' amount on the form.
        wTotRec2 = wwQ_VT * wwV_VT
        wValorExtenso = NumeroToExtenso(wTotRec2)

        e.Graphics.DrawString(wValorExtenso, FonteRodape, Brushes.Black, LeftMargin + 10, 280, New StringFormat())
        e.Graphics.DrawString("TOTAL", FonteRodapeE, Brushes.Black, LeftMargin + 480, 280, New StringFormat())
        e.Graphics.DrawString(Format((Convert.ToDouble((wwQ_VT * wwV_VT))), "##,##0.00"), FonteNegrito, Brushes.Black, LeftMargin + 590, 280, New StringFormat())

        e.Graphics.DrawString("Recebi da " + wRTrab + ", a quantidade de vales - Transporte acima discriminada para minha utilização", FonteRodape, Brushes.Black, LeftMargin + 10, 320, New StringFormat())

        ' The acknowledged period is taken as shown in the start and end date pickers, so their
        ' display format decides how the dates appear.
        e.Graphics.DrawString(" no decorrer do período de: " + dtpInicio.Text + " a " + dtpFinal.Text, FonteRodape, Brushes.Black, LeftMargin + 10, 340, New StringFormat())

        e.Graphics.DrawString("___/___/___", FonteRodapeE, Brushes.Black, LeftMargin + 10, 430, New StringFormat())
        e.Graphics.DrawString("_____________________________________________", FonteTitulo, Brushes.Black, LeftMargin + 400, 410, New StringFormat())
        e.Graphics.DrawString(txtNome.Text, FonteTitulo, Brushes.Black, LeftMargin + 405, 430, New StringFormat())

        ' The horizontal rules at y 30 and 60 box the title. The rules at 120 through 470 frame
        ' the employee row, the voucher table, the totals row and the signature area.
        e.Graphics.DrawLine(Caneta, LeftMargin, 30, RightMargin, 30)
        e.Graphics.DrawLine(Caneta, LeftMargin, 60, RightMargin, 60)
        e.Graphics.DrawLine(Caneta, LeftMargin, 120, RightMargin, 120)

        e.Graphics.DrawLine(Caneta, LeftMargin, 160, RightMargin, 160)
        e.Graphics.DrawLine(Caneta, LeftMargin, 270, RightMargin, 270)
        e.Graphics.DrawLine(Caneta, LeftMargin, 300, RightMargin, 300)
        e.Graphics.DrawLine(Caneta, LeftMargin, 390, RightMargin, 390)
        e.Graphics.DrawLine(Caneta, LeftMargin, 450, RightMargin, 450)
        e.Graphics.DrawLine(Caneta, LeftMargin, 470, RightMargin, 470)


        ' Column dividers run from y 120 to 270 to cover the table body. The divider at offset 470
        ' extends to 300, so it also separates the TOTAL label from the total value in the totals
        ' row.
        e.Graphics.DrawLine(Caneta, LeftMargin + 40, 120, LeftMargin + 40, 270)
        e.Graphics.DrawLine(Caneta, LeftMargin + 230, 120, LeftMargin + 230, 270)
        e.Graphics.DrawLine(Caneta, LeftMargin + 420, 120, LeftMargin + 420, 270)
        e.Graphics.DrawLine(Caneta, LeftMargin + 470, 120, LeftMargin + 470, 300)
        e.Graphics.DrawLine(Caneta, LeftMargin + 560, 120, LeftMargin + 560, 270)
        e.Graphics.DrawLine(Caneta, LeftMargin, 30, LeftMargin, 60)
        e.Graphics.DrawLine(Caneta, RightMargin, 30, RightMargin, 60)
        ' The outer side borders run from 120 to 450. The rule at 470 therefore stands outside the
        ' side borders, below the closed frame.
        e.Graphics.DrawLine(Caneta, LeftMargin, 120, LeftMargin, 450)
        e.Graphics.DrawLine(Caneta, RightMargin, 120, RightMargin, 450)

        cont += CInt(FonteRodapeE.GetHeight(e.Graphics))
        cont += 1
        ' paginaAtual is a form-level field, raised by one each time this receipt page is
        ' rendered, including previews.
        paginaAtual += 1

        Caneta.Dispose()
        FonteTitulo.Dispose()
        FonteGrande.Dispose()
        FonteNegrito.Dispose()
        FonteRodape.Dispose()
        FonteRodapeE.Dispose()

        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Lets the user pick a JPG for the employee photo. Files of 50,000 bytes or more are rejected.
    ''' Accepted files are shown at once and then saved to the database for the employee in the
    ''' grid's current row.
    ''' </summary>
    Private Sub PicFoto_DoubleClick(sender As Object, e As System.EventArgs) Handles PicFoto.DoubleClick
        Using OFD As New OpenFileDialog With {.Filter = "Jpg (*.jpg)|*.jpg"}
            If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then


                ImageAUsar = System.Drawing.Image.FromFile(OFD.FileName)
                Dim fi As New FileInfo(OFD.FileName)
                ' The limit applies to the file's size on disk, not to the image's pixel size. A
                ' 49,999-byte file passes, and a 50,000-byte file does not.
                If fi.Length < 50000 Then
                    Dim imagemAnterior As System.Drawing.Image = PicFoto.Image
                    PicFoto.Image = ImageAUsar
                    ' The previous picture is disposed only after the new one is in place, and
                    ' never when it is the same object. This frees its resources without leaving
                    ' the picture box pointing at a disposed image.
                    If imagemAnterior IsNot Nothing AndAlso imagemAnterior IsNot ImageAUsar Then imagemAnterior.Dispose()


                    Dim TempStream As MemoryStream = New MemoryStream
                    Dim Cont As Int32 = 1
                    Dim Buffer() As Byte
                    Dim wIndice As String
                    If Not IsNothing(PicFoto.Image) Then
                        Buffer = TempStream.GetBuffer()
                        wIndice = "?"
                        Dim sql As String = ""
                        Using cnx As New SqlConnection(Login.wcxbanco)
                            ' The update writes FotoFunc for a single cod_fun. If no row has that
                            ' code, nothing changes and no error is raised, so no message appears
                            ' either.
                            sql = "update Funcionario set FotoFunc = (@Imagem) where cod_fun = @CodFun"
                            Using cmd As New SqlCommand(sql, cnx)
                                Dim strEncrypt As String = ""
                                Dim ms As New MemoryStream
                                Try
                                    ' The stored bytes are read again from the file itself by
                                    ' GetFoto, not re-encoded from the displayed Image. The
                                    ' database therefore keeps the original JPG exactly as it was
                                    ' selected.
                                    cmd.Parameters.AddWithValue("@Imagem", GetFoto(OFD.FileName))
                                    ' The employee code comes from the sixth cell of the grid's
                                    ' current row. A row must be selected, or the photo is not
                                    ' registered.
                                    If dgv.CurrentRow Is Nothing Then
                                        MessageBox.Show("Não foi Registrada a Foto", "Atenção")
                                        Return
                                    End If
                                    ' AddWithValue infers the parameter's SQL type from the
                                    ' runtime type of the grid cell's value, so the sixth column
                                    ' must hold a value compatible with cod_fun.
                                    cmd.Parameters.AddWithValue("@CodFun", dgv.CurrentRow.Cells(5).Value)
                                    cnx.Open()
                                    Try
                                        ' A failed update is reported only through this message
                                        ' box. The new photo stays in the picture box even though
                                        ' the database still holds the old one.
                                        cmd.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MessageBox.Show("Não foi Registrada a Foto", "Atenção")
                                    End Try
                                Finally
                                    If Not ms Is Nothing Then
                                        ms.Dispose()
                                    End If
                                End Try
                            End Using
                        End Using
                        For Each B As Byte In Buffer
                            TempStream.WriteByte(B)
                        Next
                    Else
                        Buffer = Nothing
                        wIndice = "NULL"
                    End If
                Else
                    ' On rejection, ImageAUsar is pointed back at the picture currently shown, so
                    ' the field and the picture box stay in step.
                    ImageAUsar.Dispose()
                    ImageAUsar = PicFoto.Image
                    MessageBox.Show("A imagem selecionada esta muito grande", "Reduzir Tamanho da Imagem")
                End If
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Returns the whole content of the file at the given path as a byte array. It is Shared, so it
    ''' can be called without a form instance. The file must exist, because FileMode.Open throws
    ''' otherwise.
    ''' </summary>
    Public Shared Function GetFoto(ByVal caminhoArquivoFoto As String) As Byte()

        Dim um_arquivo As New System.IO.FileStream(caminhoArquivoFoto, IO.FileMode.Open, IO.FileAccess.Read)
        Dim leitor As New System.IO.BinaryReader(um_arquivo)
        Dim foto_bytes() As Byte

        ' The array is sized from the stream length, so a 42,000-byte file yields exactly 42,000
        ' bytes. CInt limits this to files whose length fits in an Integer.
        foto_bytes = leitor.ReadBytes(CInt(um_arquivo.Length))

        ' Closing the reader and then the stream releases the file handle before the bytes are
        ' returned.
        leitor.Close()
        um_arquivo.Close()

        Return foto_bytes

    End Function

End Class
