' Handles the product form's edit modes, numeric keystroke filtering, movement totals for a date
' range, CEST lookup from the NCM, EAN-13 check-digit validation, photo storage and label and
' offline-list output. btnAlterar and btnDuplicar unlock the fields, disable the grid and set
' V_TipoGravacao to 2 or 1, which btnGravar then follows. btnCancelar relocks the fields and
' restores the buttons. Several handlers share form-level state: wDados is reused as a row counter
' by different loops, ImageAUsar holds the chosen photo and m_PrintDocument drives the label
' printout. Access level, connection string, printer settings and company data come from Login.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports BemaFiscal
Imports Ionic.Zip

Partial Public Class Produto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter is consumed, an empty box becomes "0" and focus moves on with a simulated TAB. A typed
    ''' "." is turned into "," so the decimal separator is always a comma. A second comma is
    ''' rejected by blanking KeyChar. Any other key that is not a digit, Backspace or comma is also
    ''' blanked. Example: with "12,5" in the box, typing "." becomes ",", InStr finds the existing
    ''' comma, and the key is dropped.
    ''' </summary>
    Private Sub txtMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMax.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True

            If txtMax.Text = "" Then
                ' Assigning the number 0 to Text relies on implicit conversion and yields the
                ' string "0".
                txtMax.Text = 0
            End If

            SendKeys.Send("{TAB}")

        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtMax.Text, ",") <> 0 Then
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If
    End Sub
    ''' <summary>
    ''' Same filtering as txtMax: Enter fills an empty box with 0 and tabs on, "." becomes ",", only
    ''' one comma is allowed and only digits, Backspace and comma get through.
    ''' </summary>
    Private Sub txtMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMin.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True

            If txtMin.Text = "" Then
                txtMin.Text = 0
            End If

            SendKeys.Send("{TAB}")

        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtMin.Text, ",") <> 0 Then
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If
    End Sub

     ''' <summary>
     ''' Enters update mode only when the numeric access level is above 3. The grid is disabled so
     ''' the current row cannot change while its fields are being edited. Unlike duplication,
     ''' txtLocacao stays locked here.
     ''' </summary>
     Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        If Val(Login.wAcesso) > 3 Then

            dgv.Enabled = False

            cmbEstNeg.Enabled = True
            txtValorFixo.Enabled = True

            btnDuplicar.Enabled = False
            btnAlterar.Enabled = False
            btnNovo.Enabled = False
            btnExcluir.Enabled = False
            btnGravar.Enabled = True

            txtReferencia.Enabled = True

            txtDescricao.Enabled = True
            dtpValidade.Enabled = True
            txtDensidade.Enabled = True
            txtMax.Enabled = True
            txtMin.Enabled = True
            txtIcm.Enabled = True
            txtIPI.Enabled = True
            txtMargem.Enabled = True
            txtMarVenda.Enabled = True
            txtCusto.Enabled = True
            txtVenda.Enabled = True
            txtAtacado.Enabled = True

            txtObservacao.Enabled = True
            txtCodiBar.Enabled = True
            txtCFOP.Enabled = True

            ' Quantity can be edited in update mode only from access level 5. This comparison uses
            ' Login.wAcesso directly rather than through Val.
            If Login.wAcesso >= 5 Then
                txtQtd.Enabled = True
            Else
            End If

            txtCest.Enabled = True

            cmbGrupo.Enabled = True
            cmbUnidade.Enabled = True
            cmbEstatus.Enabled = True
            cmbCalFator.Enabled = True
            cmbValidade.Enabled = True

            txtCampo1.Enabled = True
            txtCampo2.Enabled = True
            txtCampo3.Enabled = True

            txtCod_Aux.Enabled = True

            cmbTipProd.Enabled = True

            txtNcm.Enabled = True
            txtCAProd.Enabled = True

            txtCodiBar.Focus()

            ' 2 marks the pending save as an update of the current product; btnDuplicar uses 1
            ' instead.
            V_TipoGravacao = 2

        End If
    End Sub


    ''' <summary>
    ''' An empty or negative margin is reset to 0 and the sale price is left alone. Otherwise the
    ''' sale price is recomputed from cost. Example: cost 10 and margin 25 give 10 × (25 / 100 + 1)
    ''' = 12.5. The arithmetic converts the text boxes implicitly, so it follows the current
    ''' culture's decimal separator.
    ''' </summary>
    Private Sub txtMargem_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMargem.Validating
        If txtMargem.Text = "" Or Val(txtMargem.Text) < 0 Then
            txtMargem.Text = 0
        ElseIf txtCusto.Text <> "" Then
            txtVenda.Text = txtCusto.Text * ((txtMargem.Text / 100) + 1)
        End If
    End Sub

    ''' <summary>
    ''' Locks every field that either edit mode unlocks, including txtLocacao and txtValorFixo. It
    ''' then restores the action buttons and the grid. Field contents are not reset here.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        cmbValidade.Enabled = False
        cmbEstNeg.Enabled = False
        dtpValidade.Enabled = False
        txtDescricao.Enabled = False
        txtCodiBar.Enabled = False
        txtDensidade.Enabled = False
        txtMax.Enabled = False
        txtMin.Enabled = False
        txtQtd.Enabled = False
        txtLocacao.Enabled = False
        txtReferencia.Enabled = False
        txtObservacao.Enabled = False
        cmbGrupo.Enabled = False
        cmbEstatus.Enabled = False
        cmbUnidade.Enabled = False
        cmbCalFator.Enabled = False
        txtIcm.Enabled = False
        txtIPI.Enabled = False
        txtMargem.Enabled = False
        txtMarVenda.Enabled = False
        txtCusto.Enabled = False
        txtVenda.Enabled = False
        txtAtacado.Enabled = False
        txtCampo1.Enabled = False
        txtCampo2.Enabled = False
        txtCampo3.Enabled = False
        txtCod_Aux.Enabled = False
        cmbTipProd.Enabled = False
        txtCFOP.Enabled = False
        txtNcm.Enabled = False
        txtCAProd.Enabled = False
        txtCest.Enabled = False
        txtValorFixo.Enabled = False
        btnDuplicar.Enabled = True
        btnAlterar.Enabled = True
        btnNovo.Enabled = True
        btnExcluir.Enabled = True
        btnGravar.Enabled = False
        dgv.Enabled = True

    End Sub

   
    ''' <summary>
    ''' Same numeric filter as txtMax: Enter fills an empty box with 0 and tabs on, "." is mapped to
    ''' "," and only one comma is allowed.
    ''' </summary>
    Private Sub txtLocacao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLocacao.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True

            If txtLocacao.Text = "" Then
                txtLocacao.Text = 0
            End If

            SendKeys.Send("{TAB}")

        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtLocacao.Text, ",") <> 0 Then
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Duplication needs the same access level as update. It unlocks the same fields, plus
    ''' txtLocacao, and enables txtQtd without the level-5 check.
    ''' </summary>
    Private Sub btnDuplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplicar.Click
        If Val(Login.wAcesso) > 3 Then

            'Alterar*************************************************
            dgv.Enabled = False
            dtpValidade.Enabled = True
            txtValorFixo.Enabled = True

            cmbEstNeg.Enabled = True

            btnAlterar.Enabled = False
            btnNovo.Enabled = False
            btnExcluir.Enabled = False
            btnGravar.Enabled = True
            btnDuplicar.Enabled = False

            txtReferencia.Enabled = True

            txtDescricao.Enabled = True

            txtMax.Enabled = True
            txtDensidade.Enabled = True

            txtMin.Enabled = True

            txtIcm.Enabled = True
            txtIPI.Enabled = True
            txtMargem.Enabled = True
            txtMarVenda.Enabled = True
            txtCusto.Enabled = True
            txtVenda.Enabled = True
            txtAtacado.Enabled = True

            txtObservacao.Enabled = True
            txtCodiBar.Enabled = True

            txtQtd.Enabled = True

            txtLocacao.Enabled = True

            cmbGrupo.Enabled = True
            cmbUnidade.Enabled = True
            cmbEstatus.Enabled = True
            cmbValidade.Enabled = True
            cmbCalFator.Enabled = True

            txtCampo1.Enabled = True
            txtCampo2.Enabled = True
            txtCampo3.Enabled = True

            txtCod_Aux.Enabled = True

            cmbTipProd.Enabled = True

            txtCFOP.Enabled = True

            txtNcm.Enabled = True

            txtCAProd.Enabled = True

            txtCest.Enabled = True

            'Fim Alterar***********************************************

            txtCod_Aux.Clear()
            ' txtCod_Aux is cleared just before this, so the copy does not carry over the source's
            ' auxiliary code.
            txtCodiBar.Focus()

            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()

            ' 1 marks the pending save as an insert, so the edited fields are written as a new
            ' product.
            V_TipoGravacao = 1

        End If
    End Sub

''' <summary>
''' Reloads the incoming and outgoing grids for the new date, then sums column 2 of each into
''' lblEntra and lblSaida. Each label's text serves as the running total and is converted on every
''' addition. Example: incoming rows 3 and 2 give 0 → 3 → 5. An empty grid leaves the label at 0.
''' </summary>
Private Sub dtpFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFinal.ValueChanged
        'X Entra
        'X Sai
        'Diferença de Datas

            CarregaGrid2()
            CarregaGrid3()

            ' wDados is a form-level counter and must be reset before each loop, because other
            ' handlers leave it at other values.
            wDados = 0
            lblEntra.Text = 0

        While wDados <= dgv2.RowCount - 1

            lblEntra.Text = lblEntra.Text + dgv2.Rows(wDados).Cells(2).Value

            wDados = wDados + 1
        End While

        wDados = 0
        lblSaida.Text = 0

        While wDados <= dgv3.RowCount - 1

            lblSaida.Text = lblSaida.Text + dgv3.Rows(wDados).Cells(2).Value

            wDados = wDados + 1
        End While

    End Sub

    ''' <summary>
    ''' Identical to the dtpFinal handler, so changing either end of the range recomputes both
    ''' totals.
    ''' </summary>
    Private Sub dtpInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpInicio.ValueChanged
        'X Entra
        'X Sai
        'Diferença de Datas

        CarregaGrid2()
        CarregaGrid3()

        wDados = 0
        lblEntra.Text = 0

        While wDados <= dgv2.RowCount - 1

            lblEntra.Text = lblEntra.Text + dgv2.Rows(wDados).Cells(2).Value

            wDados = wDados + 1
        End While

        wDados = 0
        lblSaida.Text = 0

        While wDados <= dgv3.RowCount - 1

            lblSaida.Text = lblSaida.Text + dgv3.Rows(wDados).Cells(2).Value

            wDados = wDados + 1
        End While


    End Sub

    ''' <summary>
    ''' This handler and the similar ones below only turn Enter into TAB navigation; they do not
    ''' filter the other keys.
    ''' </summary>
    Private Sub cmbEstNeg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEstNeg.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub
    Private Sub txtCodiBar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodiBar.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If


    End Sub

    Private Sub txtNcm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNcm.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If


    End Sub

    Private Sub txtCod_Aux_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCod_Aux.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtDescricao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescricao.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub
    Private Sub txtReferencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReferencia.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtObservacao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacao.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If


    End Sub

    ''' <summary>
    ''' Runs CarregaGrid4 on every change to the description, so each keystroke triggers the reload.
    ''' </summary>
    Private Sub txtDescricao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescricao.TextChanged
        CarregaGrid4()
    End Sub

    ''' <summary>
    ''' Needs an NCM of at least 4 characters. It first looks up the CEST by the NCM's first four
    ''' characters and then by the full NCM. When both match, the second lookup overwrites the
    ''' first, so the full-NCM match wins. Example: for NCM "22021000" it queries "2202" and then
    ''' "22021000". If neither matches, txtCest stays empty because it is cleared first.
    ''' </summary>
    Private Sub btnCEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCEST.Click

        If txtNcm.Text.Length > 3 Then
            txtCest.Text = ""

            Dim ProdMov As ClnProduto
            ProdMov = New ClnProduto
            Dim dr As SqlDataReader

            dr = ProdMov.PesqCEST(txtNcm.Text.Substring(0, 4))

            If dr.Read Then

                ' A failed read or conversion of the codigo column is swallowed, leaving txtCest
                ' as it was.
                Try
                    txtCest.Text = dr.Item("codigo")
                Catch ex As Exception

                End Try

            End If
            ' The reader is closed before dr is reused for the second query.
            dr.Close()

            dr = ProdMov.PesqCEST(txtNcm.Text)

            If dr.Read Then

                Try
                    txtCest.Text = dr.Item("codigo")
                Catch ex As Exception

                End Try

            End If
            dr.Close()

        End If


    End Sub

    ''' <summary>
    ''' Returns True only for a string of exactly 13 digits whose last digit equals the computed
    ''' check digit. Example: for "4006381333931", the weighted sum of the first 12 digits is
    ''' 4+0+0+18+3+24+1+9+3+9+9+9 = 89. Then (10 − 9) Mod 10 = 1, which matches the final 1. Shared,
    ''' so it can be called without a form instance.
    ''' </summary>
    Shared Function ValidarEAN13(ByVal CodigoEAN13 As String) As Boolean
        ' Valida o código EAN 13
        Dim CodigoDeControleInformado As Integer
        Dim CodigoDeControleCalculado As Integer
        Dim i As Integer

        ' The length and the digits are checked before parsing, so only 13 digits reach
        ' Integer.Parse.
        If CodigoEAN13.Length <> 13 Then
            Return False
        End If
        For Each c As Char In CodigoEAN13
            If c < "0"c Or c > "9"c Then
                Return False
            End If
        Next

        ' O último dígito é o de controle
        CodigoDeControleInformado = Integer.Parse(CodigoEAN13(CodigoEAN13.Length - 1).ToString())

        ' retira o dígito de controle
        Dim SemDigito As String = CodigoEAN13.Substring(0, CodigoEAN13.Length - 1)
        Dim Soma As Integer = 0

        ' Multiplica cada dígito pelo respectivo fator
        For i = 0 To SemDigito.Length - 1
            ' Each of the 12 data digits is weighted 1 or 3 alternately from the left and the
            ' products are summed. Only digits reach this point, as checked above.
            Soma += Integer.Parse(SemDigito(i).ToString()) * Integer.Parse("131313131313"(i).ToString())
        Next
        ' The outer Mod 10 turns a sum ending in 0 into check digit 0 instead of 10. Example: a
        ' sum of 90 gives (10 − 0) Mod 10 = 0.
        CodigoDeControleCalculado = (10 - (Soma Mod 10)) Mod 10

        ' se a somascalculadas da resto da divisão < 10
        ' diferença é o dígito de controle

        Return CodigoDeControleInformado = CodigoDeControleCalculado
    End Function



    ''' <summary>
    ''' Lets the user pick a JPG and shows it in picFoto if the file is under 50000 bytes. Its raw
    ''' file bytes are then written to Produtos.FotoProduto for the product in the grid's current
    ''' row. A file that is too large is reported and its decoded image is released.
    ''' </summary>
    Private Sub btnFoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFoto.Click


        Using dlg As New OpenFileDialog

            dlg.Filter = "Jpg (*.jpg)|*.jpg"

            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Decoding from an in-memory copy of the bytes means the image does not keep the
                ' file open. The size test therefore runs after decoding.
                ImageAUsar = Image.FromStream(New MemoryStream(File.ReadAllBytes(dlg.FileName)))

                Dim fi As New FileInfo(dlg.FileName)

                If fi.Length < 50000 Then

                    ' The previous picture is disposed only after the PictureBox already shows the
                    ' new one, so the control never holds a disposed image.
                    Dim anterior As Image = picFoto.Image
                    picFoto.Image = ImageAUsar
                    If anterior IsNot Nothing Then anterior.Dispose()

                    Dim ms As New MemoryStream

                    Dim wQtdMaximaDeRegistrosPorVez As Integer
                    wQtdMaximaDeRegistrosPorVez = 1
                    Dim event_data() As Byte
                    Dim event_data_sql As String

                    If Not IsNothing(picFoto.Image) Then
                        ' Get the Picture's bytes.
                        event_data = ms.GetBuffer()
                        event_data_sql = "?"

                        Dim cxbanco As SqlConnection
                        Dim sql As String
                        Dim comando As SqlCommand

                        cxbanco = New SqlConnection(Login.wcxbanco)
                        sql = ""

                        Try

                            sql = "update Produtos set FotoProduto = (@Imagem) where codigo = @Codigo"

                            comando = New SqlCommand(sql, cxbanco)

                            Using comando

                                Dim strSql As String = ""

                                Using msImagem As New MemoryStream

                                    ' The stored value is the file's bytes re-read from disk by
                                    ' GetFoto, not a re-encoding of the decoded image.
                                    comando.Parameters.AddWithValue("@Imagem", GetFoto(dlg.FileName))
                                    ' The product code is taken from column 0 of the grid's
                                    ' current row, so a current row must exist.
                                    comando.Parameters.AddWithValue("@Codigo", dgv.CurrentRow.Cells(0).Value)

                                    cxbanco.Open()

                                    ' Only a failure of the update itself is caught and reported.
                                    ' A failure to open the connection propagates through the
                                    ' outer Finally.
                                    Try

                                        comando.ExecuteNonQuery()

                                    Catch ex As Exception

                                        MessageBox.Show("Não foi Registrada a Foto", "Atenção")

                                    End Try

                                End Using

                            End Using

                        Finally
                            ' Runs whether the update succeeded or not, so the connection is
                            ' released on every path out of the Try.
                            If Not (cxbanco Is Nothing) Then cxbanco.Dispose()
                        End Try

                        For Each b As Byte In event_data
                            ms.WriteByte(b)
                        Next b
                    Else
                        event_data = Nothing
                        event_data_sql = "NULL"
                    End If

                Else
                    MessageBox.Show("A imagem selecionada esta muito grande", "Reduzir Tamanho da Imagem")
                    ImageAUsar.Dispose()
                    ImageAUsar = Nothing
                End If

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Reads the whole file in one ReadBytes call sized by the file length. The CInt conversion
    ''' limits this to files within the Integer range.
    ''' </summary>
    Public Shared Function GetFoto(ByVal caminhoArquivoFoto As String) As Byte()
        Dim imagemRetorno As Byte()

        Dim fs As New FileStream(caminhoArquivoFoto, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim br As New BinaryReader(fs)
        imagemRetorno = br.ReadBytes(CInt(fs.Length))
        br.Close()
        fs.Close()

        Return imagemRetorno
    End Function

    ''' <summary>
    ''' Same numeric filter as txtMax for the wholesale price: Enter fills an empty box with 0, "."
    ''' becomes "," and only one comma is allowed.
    ''' </summary>
    Private Sub txtAtacado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAtacado.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True

            If txtAtacado.Text = "" Then
                txtAtacado.Text = 0
            End If

            SendKeys.Send("{TAB}")

        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtAtacado.Text, ",") <> 0 Then
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If

    End Sub

    '******************** Etiqueta *************************************
    Private Sub btnEtiqueta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEtiqueta.Click

        ' Resets the shared counters used by printing and builds a first PrintDocument for the
        ' preview and page-setup dialogs before asking the user.
        wDados = 0
        L = 0
        paginaAtual = 1
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"

        m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.Document = m_PrintDocument
        PageSetupDialog1.Document = m_PrintDocument
        PageSetupDialog1.PageSettings.Landscape = False

        Dim wResp As Integer

        wResp = MessageBox.Show("Deseja Imprimir a Etiueta? ", "Emissão de Etiqueta", MessageBoxButtons.YesNo)

        If wResp = vbYes Then

            ' Because m_PrintDocument is bound by a Handles clause, assigning a new instance moves
            ' the PrintPage handler to this new document.
            m_PrintDocument = New System.Drawing.Printing.PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"

            m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = True

            ' The configured printer is used only if its name has at least two characters;
            ' otherwise the system default printer stays selected.
            If Login.wNomeImpressoraCupom.Length >= 2 Then
                m_PrintDocument.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
            End If

            PrintPreviewDialog1.Document = m_PrintDocument
            PageSetupDialog1.Document = m_PrintDocument

            PageSetupDialog1.PageSettings.Landscape = False
            ' Prints directly; the preview dialog only receives the document and is not shown.
            m_PrintDocument.Print()

        End If

    End Sub
    ''' <summary>
    ''' Draws one label page with four centred lines: company name, address, CNPJ/IE and phones at y
    ''' 60, 80, 100 and 120. A fixed string in SimboloFont follows at y 140. Each x is half the page
    ''' width minus half the measured text width. Example: page width 850 and text width 200 give x
    ''' = 325. Fonts come from Login.wFonteTipoPedido and are disposed before returning.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim printFont, Fonte1, Fonte2, Fonte3, fonteData, fonteEndereco, SimboloFont As System.Drawing.Font
        Dim top As Single = 0
        Dim left As Single = 0
        Dim SB As Single = 0
        Dim V As Integer

        V = 0

        left = e.MarginBounds.Left - 100
        top = e.MarginBounds.Top + 100

        Const linhaMaxima As Integer = 72
        Dim right As Single = e.MarginBounds.Right
        Dim bottom As Single = e.MarginBounds.Bottom - 10


        Dim pen1 = New Pen(Color.Black, 1.0F)

        Fonte1 = New System.Drawing.Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)

        fonteEndereco = New System.Drawing.Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
        Fonte2 = New System.Drawing.Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
        Fonte3 = New System.Drawing.Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)

        fonteData = New System.Drawing.Font(Login.wFonteTipoPedido, 8)

        SimboloFont = New System.Drawing.Font("c39hrp24dhtt", 14)

        V = 210

        Dim Centralizado As Single = System.Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpreNome, Fonte2).Width / 2))

        e.Graphics.DrawString(Login.wEmpreNome, Fonte2, Brushes.Black, Centralizado, 60, New StringFormat())

        Centralizado = System.Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpEnder, fonteData).Width / 2))

        e.Graphics.DrawString(Login.wEmpEnder, fonteData, Brushes.Black, Centralizado, 80, New StringFormat())

        Centralizado = System.Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, fonteData).Width / 2))

        e.Graphics.DrawString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, fonteData, Brushes.Black, Centralizado, 100, New StringFormat())

        Centralizado = System.Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpTel & " / " & Login.wEmpCel, fonteData).Width / 2))

        e.Graphics.DrawString(Login.wEmpTel & " / " & Login.wEmpCel, fonteData, Brushes.Black, Centralizado, 120, New StringFormat())

        Centralizado = System.Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("290200020101", SimboloFont).Width / 2))

        e.Graphics.DrawString("290200020101", SimboloFont, Brushes.Black, Centralizado, 140, New StringFormat())

        Dim rightAlign As New StringFormat()
        rightAlign.Alignment = StringAlignment.Far

        ' Setting HasMorePages to False makes every label print as a single page.
        e.HasMorePages = False

        pen1.Dispose()
        Fonte1.Dispose()
        fonteEndereco.Dispose()
        Fonte2.Dispose()
        Fonte3.Dispose()
        fonteData.Dispose()
        SimboloFont.Dispose()

    End Sub

    ''' <summary>
    ''' After confirmation, writes one Produto element for each grid row whose column 9 is "A". The
    ''' element holds the group (column 1), description (3), unit (4), value (7) and the current
    ''' time. The file is ProdutosOffLine.html in the startup folder. The button shows the progress,
    ''' e.g. row 50 of 200 displays 25.00% in the culture's number format.
    ''' </summary>
    Private Sub btnOffLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffLine.Click


        Dim R As Integer
        Dim X As Integer

        X = 0

        R = MessageBox.Show("Deseja Gerar uma Tabela OffLine de Produtos?" & vbCr & vbLf & vbCr & vbLf & "Este processo pode Levar certa de 5 minutos", "Tabela OffLine", MessageBoxButtons.YesNo)

        If R = vbYes Then

            Dim SaveFileDialog1 As New SaveFileDialog
            Dim wLinha As String = ""

            wLinha += "<info>" & vbCrLf

            wDados = 0

            btnOffLine.ForeColor = Color.Red
            btnOffLine.Refresh()

            While wDados <= dgv.RowCount - 1

                If CStr(dgv.Rows(wDados).Cells(9).Value) = "A" Then
                    wLinha += "   <Produto>" & vbCrLf
                    ' Ampersands are removed from group and description so they cannot start
                    ' entity references in the markup.
                    wLinha += "      <Grupo>" & CStr(dgv.Rows(wDados).Cells(1).Value).Replace("&", "") & "</Grupo>" & vbCrLf
                    wLinha += "      <Descricao>" & CStr(dgv.Rows(wDados).Cells(3).Value).Replace("&", "") & "</Descricao>" & vbCrLf
                    wLinha += "      <Und>" & CStr(dgv.Rows(wDados).Cells(4).Value) & "</Und>" & vbCrLf
                    wLinha += "      <Valor>" & CStr(dgv.Rows(wDados).Cells(7).Value) & "</Valor>" & vbCrLf
                    wLinha += "      <Atualizacao>" & Date.Now & "</Atualizacao>" & vbCrLf
                    wLinha += "   </Produto>" & vbCrLf
                End If

                wDados = wDados + 1

                btnOffLine.Text = Format(Convert.ToDouble((wDados / dgv.RowCount) * 100), "##,##0.00") & "%"

                btnOffLine.Refresh()

            End While

            btnOffLine.ForeColor = Color.Green
            btnOffLine.Text = "OffLine"

            btnOffLine.Refresh()

            wLinha += "</info>" & vbCrLf

            ' A StreamWriter opened on a path overwrites any existing file, so each run replaces
            ' the previous list.
            Dim sw As StreamWriter = New StreamWriter(Application.StartupPath & "\ProdutosOffLine.html")
            sw.Write(wLinha)
            sw.Close()

            MessageBox.Show("Tabela Gerada", "Processo Concluído")

        End If

    End Sub

    ''' <summary>
    ''' Builds a command file for a label printer, with each command line prefixed by the control
    ''' character Chr(2), writes it to Etiqueta.txt in Login.wLocalImp and runs Etiqueta.bat. The
    ''' barcode command is added only when the trimmed code has more than 11 characters.
    ''' </summary>
    Private Sub btnCodBarras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCodBarras.Click
        Dim wLinha As String = ""

        wLinha += Chr(2) & "O0240" & vbCrLf
        wLinha += Chr(2) & "O0240" & vbCrLf
        wLinha += Chr(2) & "f220" & vbCrLf
        wLinha += Chr(2) & "L" & vbCrLf
        wLinha += Chr(2) & "C0000" & vbCrLf
        wLinha += Chr(2) & "H15" & vbCrLf
        wLinha += Chr(2) & "D11" & vbCrLf

        If Trim(txtCodiBar.Text).Length > 11 Then
            wLinha += Chr(2) & "1d4203000100010" & Trim(txtCodiBar.Text) & vbCrLf
        End If

        wLinha += Chr(2) & "191100000000030" & Trim(txtCodiBar.Text) & vbCrLf

        ' Descriptions longer than 37 characters are split over two lines. Example: 50 characters
        ' give the first 37 on one line and the remaining 13 on the next. Shorter ones get a
        ' dashed second line.
        If txtDescricao.Text.Length > 37 Then
            wLinha += Chr(2) & "191000200700020" & Trim(txtDescricao.Text.Substring(0, 37)) & vbCrLf
            wLinha += Chr(2) & "191000200500020" & Trim(txtDescricao.Text.Substring(37, txtDescricao.Text.Length - 37)) & vbCrLf
        Else
            wLinha += Chr(2) & "191000200700020" & Trim(txtDescricao.Text) & vbCrLf
            wLinha += Chr(2) & "191000200500020" & "------------------------------" & vbCrLf
        End If

        ' The price comes from column 7 of the grid's current row, not from txtVenda, and is
        ' formatted as currency with two decimals.
        wLinha += Chr(2) & "191200500000140" & FormatCurrency(CStr(dgv.CurrentRow.Cells(7).Value), 2) & vbCrLf

        wLinha += Chr(2) & "Q0001" & vbCrLf
        wLinha += Chr(2) & "E" & vbCrLf

        Dim sw As StreamWriter = New StreamWriter(Login.wLocalImp & "\Etiqueta.txt")
        sw.Write(wLinha)
        sw.Close()

        ' The batch file is started by relative name only after the label file has been written.
        If System.IO.File.Exists(Login.wLocalImp & "\Etiqueta.txt") Then
            Shell("Etiqueta.bat")
        End If

    End Sub

End Class
