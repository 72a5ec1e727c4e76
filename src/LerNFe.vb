' Imports an electronic invoice (NF-e) XML into stock. It fills a grid with the invoice's product
' lines and checks each barcode against the product register. It then either adds quantity to
' existing products or registers new ones, and writes a text report of the lines that were not
' updated. The buttons are meant to be used in order: choose the file, read it, validate, confirm,
' print. Load starts with the later buttons disabled, and each step enables the next. The steps
' share the grid, whose column 10 holds a status per row: "A" (exists), "N" (new) or "Er" (error).
' Confirm and print decide what to do from that status.
Imports System.Data.SqlClient
Imports System.IO
Public Class LerNFe

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows an open-file dialog rooted at C:\ and returns the chosen path, or an empty string when
    ''' the user cancels.
    ''' </summary>
    Private Function PegarPathArq() As String

        Dim OFD As New OpenFileDialog

        OFD.InitialDirectory = "c:\"
        ' The filter holds two description/pattern pairs; FilterIndex is 1-based, so index 1 is
        ' txt and index 2 is xml.
        OFD.Filter = "txt (*.txt)|*.txt| xml (*.xml)|*.xml"
        OFD.Title = "Selecione um Arquivo XML ou TXT"
        'O usuario so podera escolher arquivos que existirem
        OFD.CheckFileExists = True
        'O usuario so podera escolher caminhos que existirem
        OFD.CheckPathExists = True
        'Define o padrão xml
        OFD.FilterIndex = 2
        If OFD.ShowDialog = DialogResult.OK Then
            Return OFD.FileName
        Else
            ' On cancel, btnXML writes this empty string into txtArquivo, clearing it; a later
            ' read then fails to load and shows the failure message.
            Return ""
        End If

    End Function


    Private Sub btnXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXML.Click

        ret = PegarPathArq()
        txtArquivo.Text = ret

    End Sub

    ''' <summary>
    ''' Disables the confirm, validate and print buttons so that a file must be read first. It then
    ''' fills the supplier combo with "code   name" entries taken from ListarFornecedor and selects
    ''' the first entry when there is one.
    ''' </summary>
    Private Sub LerNFe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnConfirmar.Enabled = False
        btnValidar.Enabled = False
        btnImprimir.Enabled = False

        'Mostra Fornecedores

        Dim rdr As SqlDataReader
        Dim forn As New clnFornecedor
        rdr = forn.ListarFornecedor("")
        cmbFornecedor.Items.Clear()
        Do While rdr.Read
            cmbFornecedor.Items.Add(rdr("cod_for") & "   " & rdr("razao"))
        Loop
        ' The reader is closed once the loop has consumed all rows, before the method returns.
        rdr.Close()
        If cmbFornecedor.Items.Count > 0 Then
            cmbFornecedor.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Holds the last path returned by PegarPathArq; btnXML sets it and copies it into txtArquivo.
    ''' </summary>
    Private ret As String
    ''' <summary>
    ''' Loads the XML named in txtArquivo and fills the header text boxes from the first ide, emit
    ''' and enderEmit elements. It then adds one grid row per prod element, filling columns 0 to 9;
    ''' column 10 is left empty for btnValidar.
    ''' </summary>
    Private Sub btnLer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLer.Click
        ' LEITURA DO ARQUIVO

        dgvItens.Rows.Clear()

        ' Ten slots (indices 0 to 9) are reused for every item; Rows.Add copies their current
        ' values into the new row, so overwriting them on the next pass does not change earlier
        ' rows.
        Dim itens(9) As String
        Dim Path As String = txtArquivo.Text


        Dim doc As New System.Xml.XmlDocument()
        ' With no resolver, the document loads without fetching any external resource it
        ' references.
        doc.XmlResolver = Nothing
        Try
            doc.Load(Path)


            Dim xEmit As System.Xml.XmlNodeList
            Dim ide As System.Xml.XmlNodeList
            Dim enderEmit As System.Xml.XmlNodeList
            Dim prod As System.Xml.XmlNodeList
            Dim i As Integer

            Dim totalCount As Integer
            ide = doc.GetElementsByTagName("ide")

            ' If ide or its nNF child is missing, the indexer yields Nothing and the member access
            ' throws; the outer Catch then reports the failure.
            txtNumNF.Text = ide(0)("nNF").InnerText

            xEmit = doc.GetElementsByTagName("emit")

            txtFornecedor.Text = xEmit(0)("xNome").InnerText
            txtCNPJ.Text = xEmit(0)("CNPJ").InnerText

            enderEmit = doc.GetElementsByTagName("enderEmit")

            txtEndereco.Text = enderEmit(0)("xLgr").InnerText

            prod = doc.GetElementsByTagName("prod")

            ' With no prod elements this is -1, so the loop body never runs and no rows are added.
            totalCount = prod.Count - 1

            For i = 0 To totalCount
                Try
                    itens(0) = prod(i)("cProd").InnerText
                    itens(1) = prod(i)("cEAN").InnerText
                    itens(2) = prod(i)("xProd").InnerText
                    itens(3) = prod(i)("NCM").InnerText
                    itens(4) = prod(i)("CEST").InnerText
                    itens(5) = prod(i)("CFOP").InnerText
                    itens(6) = prod(i)("uCom").InnerText
                    itens(7) = prod(i)("qCom").InnerText
                    itens(8) = prod(i)("vUnCom").InnerText
                    itens(9) = prod(i)("vProd").InnerText

                Catch ex As Exception
                    itens(0) = prod(i)("cProd").InnerText
                    itens(1) = prod(i)("cEAN").InnerText
                    itens(2) = prod(i)("xProd").InnerText
                    itens(3) = prod(i)("NCM").InnerText
                    itens(4) = "0000000"
                    itens(5) = prod(i)("CFOP").InnerText
                    itens(6) = prod(i)("uCom").InnerText
                    itens(7) = prod(i)("qCom").InnerText
                    itens(8) = prod(i)("vUnCom").InnerText
                    itens(9) = prod(i)("vProd").InnerText

                End Try

                With dgvItens.Rows
                    .Add(itens)

                End With
            Next

        Catch ex As Exception

            ' Rows added before the failure stay in the grid, and if there are any, the validate
            ' button below is still enabled.
            MessageBox.Show("Falha ao Ler Arquivo XML", "Falha de Leitura")
            txtNumNF.Clear()

        End Try


        ' Validation is enabled only when at least one row was added.
        If dgvItens.RowCount - 1 < 0 Then
        Else : btnValidar.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Posts the validated rows to stock and processes only rows marked "A" or "N". Both buttons
    ''' are disabled first so the same invoice cannot be posted twice from this grid.
    ''' </summary>
    Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click
        ' ENTRADA NO ESTOQUE
        btnValidar.Enabled = False
        btnConfirmar.Enabled = False

        Dim strCodBar As String
        Dim Ia As Integer = 0
        Dim contemod As Integer = 0
        Dim conteNovo As Integer = 0
        While Ia <= dgvItens.RowCount - 1

            If dgvItens.Rows(Ia).Cells(10).Value = "A" Or dgvItens.Rows(Ia).Cells(10).Value() = "N" Then
                strCodBar = dgvItens.Rows(Ia).Cells(1).Value()
                If strCodBar.Length > 1 Then
                    ' Strips a leading zero from codes longer than 13 characters, the same way as
                    ' btnValidar. For example, "01234567890123" (14 chars) becomes
                    ' "1234567890123".
                    If strCodBar.Length > 13 And strCodBar.Substring(0, 1) = "0" Then

                        strCodBar = CStr(dgvItens.Rows(Ia).Cells(1).Value()).Substring(1, 13)
                    End If
                    ' "SEM GTIN" becomes an empty code, so such an item is always registered as a
                    ' new product.
                    If strCodBar = "SEM GTIN" Then
                        strCodBar = ""
                    End If
                    Dim produto As New ClnProduto
                    Dim rdr As SqlDataReader
                    rdr = produto.PesqProdBarras(strCodBar)
                    ' AndAlso skips Read for an empty code, so an empty code counts as not
                    ' existing.
                    Dim existe As Boolean = strCodBar <> "" AndAlso rdr.Read
                    rdr.Close()

                    ' An existing product only gets its barcode and the invoice quantity before
                    ' EntraNFe. On success the row becomes "A"; on an exception it becomes "Er"
                    ' and is not counted.
                    If existe Then
                        Dim Prod As New ClnProduto
                        With Prod
                            .CodigoBar = strCodBar
                            .Qtd = dgvItens.Rows(Ia).Cells(7).Value()
                        End With
                        Try
                            Prod.EntraNFe()
                            dgvItens.Rows(Ia).Cells(10).Value = "A"
                            contemod = contemod + 1
                        Catch ex As Exception
                            dgvItens.Rows(Ia).Cells(10).Value = "Er"
                        End Try


                    Else
                        ' A new product takes its description, unit, NCM, CFOP, CEST and quantity
                        ' from the grid. The unit price from column 8 is used for both cost and
                        ' sale price, and the other fields get fixed values (group 1, margin 30,
                        ' today's date).
                        Dim Prod As New ClnProduto
                        With Prod
                            .Descricao = dgvItens.Rows(Ia).Cells(2).Value()
                            .codigogru = 1
                            .Unidade = dgvItens.Rows(Ia).Cells(6).Value()
                            .CodigoBar = strCodBar
                            .estatus = "A"
                            .Observacao = ""
                            .Custo = dgvItens.Rows(Ia).Cells(8).Value()
                            .Venda = dgvItens.Rows(Ia).Cells(8).Value()
                            .Atacado = 0
                            .Icm = 0
                            .Iss = 0
                            .Ipi = 0
                            .Oim = 0
                            .Margem = 30
                            .MargemVenda = 0
                            .Locacao = 0
                            .Qtd = dgvItens.Rows(Ia).Cells(7).Value()
                            .Qtdmaxima = 0
                            .Qtdminima = 0
                            .referencia = ""
                            .Cadastro = Date.Now.Date
                            .Campo1 = 0
                            .Campo2 = 0
                            .Campo3 = 0
                            .FormaCalculo = 0
                            .Cod_Aux = ""
                            .TProduto = "N"
                            .cod_ncm = dgvItens.Rows(Ia).Cells(3).Value()
                            .indncm = 0
                            .CAProd = ""
                            .EstoqueNeg = "S"
                            .CFOP = dgvItens.Rows(Ia).Cells(5).Value
                            .CEST = dgvItens.Rows(Ia).Cells(4).Value
                            .Validade = Format(Date.Now, "dd/MM/yyyy")
                        End With
                        Try
                            Prod.Gravar()
                            ' A successful insert leaves the row marked "N", so the printed report
                            ' shows it as a new registration.
                            conteNovo = conteNovo + 1

                        Catch ex As Exception
                            dgvItens.Rows(Ia).Cells(10).Value() = "Er"

                        End Try
                        If strCodBar.Length > 1 Then
                            ' Runs after the Try whatever its outcome, and only when a code
                            ' remains; an item whose "SEM GTIN" was cleared to empty skips it.
                            Prod.AtuaPrecosLeituraNFe()
                        End If

                    End If
                End If
            End If

            Ia += 1
        End While

        btnImprimir.Enabled = True

        ' The grid is kept after posting so it can be printed; only the file path is cleared.
        MessageBox.Show("Foram Incluídos " & conteNovo & " Produtos  Novos e " & contemod & " Produtos foram Atualizados", "Atualização Concluida")
        txtArquivo.Clear()
    End Sub

    ''' <summary>
    ''' Marks each grid row by looking up its barcode: found gives "A", not found gives "N", and a
    ''' code of 0 or 1 characters gives "Er". Only the "N" and "A" rows are counted in the summary.
    ''' Unlike btnConfirmar, "SEM GTIN" is looked up literally here.
    ''' </summary>
    Private Sub btnValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidar.Click

        ' VALIDA CODIGO DE BARRAS DE PRODUTO E EAN COM O CADASTRO DE PRODUTOS

        Dim i As Integer = 0 ' Posicao em array
        Dim cont As Integer = 0 ' Quantos CODIGO DE BARRAS/EAN NÂO estão em Cadastro de Produtos
        Dim cont2 As Integer = 0 ' Quantos CODIGO DE BARRAS/EAN SIM estão em Cadastro de Produtos

        Dim CodBarraEAN As String
        While i <= dgvItens.RowCount - 1

            CodBarraEAN = dgvItens.Rows(i).Cells(1).Value()
            ' Se tem Código de barras / EAN
            If CodBarraEAN.Length > 1 Then
                If CodBarraEAN.Length > 13 And CodBarraEAN.Substring(0, 1) = "0" Then
                    ' corrigir leitura que vem como zeros a mais na string, com zeros a mais 
                    CodBarraEAN = CStr(dgvItens.Rows(i).Cells(1).Value()).Substring(1, 13)
                End If

                'pesquisar o codigo de barras / ean no cadastro de produtos

                Dim produto As New ClnProduto
                Dim rdr As SqlDataReader
                rdr = produto.PesqProdBarras(CodBarraEAN)
                ' The length check above guarantees a non-empty code, so Read is called without
                ' the empty-code guard used in btnConfirmar.
                Dim existe As Boolean = rdr.Read
                rdr.Close()

                If existe Then
                    dgvItens.Rows(i).Cells(10).Value = "A"
                    cont2 += 1

                Else

                    dgvItens.Rows(i).Cells(10).Value = "N"
                    cont += 1


                End If
            Else
                dgvItens.Rows(i).Cells(10).Value = "Er"
            End If

            i += 1
        End While
        MessageBox.Show("Foram verificados " & cont & " Produtos  Novos e " & cont2 & " Produtos para Atualizar que poderão ser atualizados", "Verificação Concluida")
        ' Confirm and print are enabled only after every row has a status.
        btnConfirmar.Enabled = True
        btnImprimir.Enabled = True


    End Sub

    ''' <summary>
    ''' Both are reset at the start of each print; wdados is the row cursor of the report loop.
    ''' </summary>
    Private paginaAtual As Integer = 1
    Private wdados As Integer = 0


    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        paginaAtual = 1
        wdados = 0

        ' The DialogResult assigned to a String becomes its numeric text. For example, Yes gives
        ' "6", CInt gives 6, and that equals vbYes; answering No skips the report entirely.
        Dim respostax As String = MessageBox.Show("Emitir em Impressora Matricial? ", "Impressora", MessageBoxButtons.YesNo)

        Dim resposta As Integer = CInt(respostax)
        If resposta = vbYes Then
            Dim local As New SaveFileDialog()
            Dim str As String = ""

            ' Writes the report to Texto.txt in the folder held by Login.wLocalImp, overwriting
            ' any previous report.
            Dim arq As New StreamWriter(Login.wLocalImp & "\Texto.txt")

            str = str & "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
            str = str & txtFornecedor.Text & vbCrLf
            str = str & " Numero da NF: " & txtNumNF.Text & vbCrLf
            str = str & "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
            str = str & "    * * *    Relacao de Itens     * * *   " & ControlChars.Lf & ControlChars.Cr
            str = str & "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
            While wdados <= dgvItens.RowCount - 1
                Dim xcodProd As String
                Dim xcodEAN As String
                Dim xdescr As String
                Dim xquant As String
                Dim xresult As String

                xcodProd = dgvItens.Rows(wdados).Cells(0).Value()
                xcodEAN = dgvItens.Rows(wdados).Cells(1).Value()
                xdescr = dgvItens.Rows(wdados).Cells(2).Value()

                xquant = dgvItens.Rows(wdados).Cells(7).Value()

                xresult = dgvItens.Rows(wdados).Cells(10).Value()
                ' Only rows not marked "A" are listed: new registrations ("N") and failures
                ' ("Er").
                If xresult <> "A" Then
                    ' EAN text longer than 25 characters is cut to its first 25 for the printed
                    ' line.
                    If xcodEAN.Length > 25 Then
                        xcodEAN = xcodEAN.Substring(0, 25)

                    End If

                    str = str & "Cod.: " & xcodProd & " - Cod. EAN: " & xcodEAN & " " + ControlChars.Lf + ControlChars.Cr
                    ' XML quantities use a dot as the decimal separator, which is replaced by a
                    ' comma before CDbl. Under a comma-decimal culture, "2.5000" becomes 2.5 and
                    ' prints as "2,50".
                    str = str & Format(CDbl(xquant.Replace(".", ",")), "#,##0.00") & " " & xdescr & ControlChars.Lf & ControlChars.Cr
                    Try
                        If xresult = "A" Then
                            str = str & "Obs.: Estoque Atualizado " + ControlChars.Lf + ControlChars.Cr

                        ElseIf xresult = "N" Then
                            str = str & "Obs.: Novo Cadastro" + ControlChars.Lf + ControlChars.Cr

                        Else
                            str = str & "Obs.: REGISTRO NÃO REALIZADO" + ControlChars.Lf + ControlChars.Cr

                        End If
                    Catch ex As Exception
                        str = str & "Obs.: REGISTRO NÃO REALIZADO" + ControlChars.Lf + ControlChars.Cr

                    End Try

                    str = str & "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
                End If

                wdados += 1
            End While


            str = str + " " + ControlChars.Lf + ControlChars.Cr

            str = str + " " + ControlChars.Lf + ControlChars.Cr

            str = str + " " + ControlChars.Lf + ControlChars.Cr

            str = str + " " + ControlChars.Lf + ControlChars.Cr
            str = str & "Emitido por : " + Login.UsernameTextBox.Text + ControlChars.Lf + ControlChars.Cr

            str = str + " " + vbCrLf

            str = str & " " & Date.Now & ControlChars.Lf & ControlChars.Cr

            str = str + " " + ControlChars.Lf + ControlChars.Cr

            str = str + " " + ControlChars.Lf + ControlChars.Cr

            str = str + " " + ControlChars.Lf + ControlChars.Cr

            str = str + " " + ControlChars.Lf + ControlChars.Cr

            str = str + " " + ControlChars.Lf + ControlChars.Cr
            str = str + " " + ControlChars.Lf + ControlChars.Cr
            str = str + " " + ControlChars.Lf + ControlChars.Cr

            str = str & "------------------------------------------" & ControlChars.Lf & ControlChars.Cr

            ' Printer model 7 gets ESC followed by "i" as the closing sequence; any other model
            ' gets "w".
            If Val(Login.wModeloImpressora) = 7 Then
                str = str & Chr(27) & "i" & vbCrLf
            Else
                str = str & "w" & vbCrLf
            End If

            arq.Write(str)
            ' The writer is closed before the batch runs so the file is complete on disk. Shell
            ' starts impre.bat minimized and does not wait for it to finish.
            arq.Close()
            Shell("impre.bat", AppWinStyle.MinimizedFocus)

        End If


    End Sub


End Class
