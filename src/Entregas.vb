' Manages a day's delivery schedule. The order grid lists the orders for the chosen date; clicking
' one fills the customer labels and the item grid; double-clicking an item loads it into the edit
' fields; confirming assigns it to a driver, and the delivery grid, filtered by driver and route
' number, is reloaded. Changes of date, filter or assignment rerun some of CarregaGrid,
' CarregaGrid2 and CarregaGrid3 to keep the three grids in step. Reports are either plain text for
' the matrix-printer option or drawn by PrintDocument handlers. All of them walk grid rows with
' the shared wdados cursor, so each print path must reset it to 0 before drawing.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.SqlClient

Public Class Entregas
    Dim s As String
    Dim fd As New FontDialog()
    Dim fonte As Font = Me.Font
    ''' <summary>
    ''' Each button creates a new PrintDocument in one of these fields before printing. Assigning a
    ''' WithEvents field moves its Handles clauses to the new instance, so the PrintPage and
    ''' BeginPrint handlers below follow whichever document is current.
    ''' </summary>
    Private WithEvents m_PrintDocument As PrintDocument
    Private WithEvents m_PrintDocument1 As PrintDocument
    Private WithEvents m_PrintDocument2 As PrintDocument
    Private WithEvents m_PrintDocument3 As PrintDocument
    Private WithEvents m_PrintDocument4 As PrintDocument

    ''' <summary>
    ''' paginaAtual is the page number drawn in the footer of the multi-page reports. wdados is the
    ''' index of the next grid row to print. Both live between PrintPage calls, which is how a
    ''' report carries on to its next page. The print buttons and BeginPrint handlers reset them,
    ''' and btnTroca reuses wdados as its loop index.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim wdados As Integer = 0
    Dim L As Integer = 0

    ''' <summary>
    ''' Binds the order grid to the orders with deliveries on the chosen date, passed as a
    ''' dd/MM/yyyy string. There is no Try here, so a failing query, or a result missing the Pedido,
    ''' Cliente, Endereco or tipopedido column used for the widths, raises to the caller.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim Vendas As New ClnVendas
        Dgv.DataSource = Vendas.ListaEntrega(Trim(Format(dtpData.Value, "dd/MM/yyyy"))).Tables(0)
        Dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
        Dgv.Columns("Pedido").Width = 50
        Dgv.Columns("Cliente").Width = 190
        Dgv.Columns("Endereco").Width = 270
        Dgv.Columns("tipopedido").Width = 20
    End Sub
    ''' <summary>
    ''' Shows the items of the order under the order grid's current row and refreshes the customer
    ''' labels for that order. When the grid has no current row, reading CurrentRow throws and the
    ''' outer Catch hides the item grid. A failure in the label lookup alone is swallowed by the
    ''' inner Try: the item grid stays visible and the labels keep the previous order's values.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            DgvItemPed.Visible = True
            txtPedido.Text = Dgv.CurrentRow.Cells(0).Value
            Dim Vendas As New ClnVendas
            ' Set on the same instance before ListaItemEntrega runs, so the date has to be
            ' assigned first if the query reads it from the object.
            Vendas.DataEnt = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            DgvItemPed.DataSource = Vendas.ListaItemEntrega(txtPedido.Text).Tables(0)
            DgvItemPed.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            DgvItemPed.Columns("Seq").Width = 50
            DgvItemPed.Columns("descricao").Width = 180
            DgvItemPed.Columns("qtd").Width = 60
            DgvItemPed.Columns("unid").Width = 30
            DgvItemPed.Columns("codigo").Width = 50
            DgvItemPed.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            DgvItemPed.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            Try
                txtPedido.Text = Dgv.CurrentRow.Cells(0).Value
                Dim rsVenda As SqlDataReader
                Dim Vendas2 As New ClnVendas
                rsVenda = Vendas2.PesquisaVenda(txtPedido.Text)
                If rsVenda.Read Then
                    lblPedido.Text = txtPedido.Text
                    lblNome.Text = rsVenda.Item("nome")
                    lblEndereco.Text = rsVenda.Item("enderecoent")
                    lblBairro.Text = rsVenda.Item("bairroent")
                    lblCEP.Text = rsVenda.Item("cepent")
                    ' Convert.ToString turns a DBNull telefone or observacao into an empty string,
                    ' where assigning the reader item directly to a String would throw.
                    lblTelefone.Text = Convert.ToString(rsVenda.Item("Telefone"))
                    lblObservacao.Text = Convert.ToString(rsVenda.Item("Observacao"))
                End If
                rsVenda.Close()
            Catch ex As Exception

            End Try
        Catch ex As Exception
            DgvItemPed.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Loads the delivery grid for the chosen date, filtered by the driver text in cmbMotorista and
    ''' the route number in txtOrdem2, both set on the ClnEntregas instance before Lista runs. Any
    ''' failure is swallowed and the grid keeps its previous contents. The print and driver-change
    ''' code read this grid by position: 0 order, 1 description, 2 quantity, 3 unit, 4 observation,
    ''' 6 product code, 7 sequence, 9 the value passed to PesquisaItemPed and 11 reference. The
    ''' query's column order therefore has to stay as it is.
    ''' </summary>
    Private Sub CarregaGrid3()
        Try
            Dim Vendas As New ClnEntregas
            Vendas.Motorista = cmbMotorista.Text
            Vendas.Ordem = txtOrdem2.Text
            dgvEntrega.DataSource = Vendas.Lista(Trim(Format(dtpData.Value, "dd/MM/yyyy"))).Tables(0)
            dgvEntrega.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvEntrega.Columns("Pedido").Width = 50
            dgvEntrega.Columns("Descricao").Width = 160
            dgvEntrega.Columns("qtd").Width = 60
            dgvEntrega.Columns("unid").Width = 40
            dgvEntrega.Columns("enderecoent").Width = 180
            dgvEntrega.Columns("obs").Width = 70
            dgvEntrega.Columns("cod_pro").Width = 40
            dgvEntrega.Columns("sequencia").Width = 50
            dgvEntrega.Columns("seqped").Width = 50
            dgvEntrega.Columns("ordem").Width = 20
            dgvEntrega.Columns("referencia").Width = 90
            dgvEntrega.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            dgvEntrega.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs each time the form gains focus, including right after Load, so all three grids are
    ''' queried again whenever the user comes back from another window.
    ''' </summary>
    Private Sub Entregas_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
    End Sub

    ''' <summary>
    ''' Fills the driver combo boxes from employees whose cargo is MOTORISTA and estatus is A, then
    ''' loads the grids and the customer labels. cmbMotorista also gets a blank entry plus Retirado
    ''' and Programado as filter values. cmbPgmMotorista gets a blank entry and the drivers.
    ''' cmbMudMot gets drivers only.
    ''' </summary>
    Private Sub Entregas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtOrdem.Text = 0
        txtOrdem2.Text = 0
        Dim Motoristas As SqlDataReader
        Dim Funcionario As New clnFuncionarios
        Motoristas = Funcionario.ListarFuncionarios("")
        cmbMotorista.Items.Add(" ")
        cmbMotorista.Items.Add("Retirado")
        cmbMotorista.Items.Add("Programado")
        cmbPgmMotorista.Items.Add(" ")
        While Motoristas.Read()
            If CStr(Motoristas!cargo) = "MOTORISTA" And CStr(Motoristas!estatus) = "A" Then
                cmbMotorista.Items.Add(Motoristas!apelido)
                cmbPgmMotorista.Items.Add(Motoristas!apelido)
                cmbMudMot.Items.Add(Motoristas!apelido)
            End If
        End While
        Motoristas.Close()
        txtPedido.Text = 0

        ' cmbMudMot holds only drivers, so with no active driver it is empty and index 0 throws
        ' ArgumentOutOfRangeException, which is swallowed.
        Try
            cmbMudMot.SelectedIndex = 0
        Catch ex As Exception

        End Try
        CarregaGrid()
        CarregaGrid3()
        ' Same customer lookup as in CarregaGrid2, which runs again right after. Here Telefone and
        ' Observacao are assigned without Convert.ToString, so a DBNull in either throws, and the
        ' labels are left for CarregaGrid2 to fill.
        Try
            txtPedido.Text = Dgv.CurrentRow.Cells(0).Value
            Dim rsVenda As SqlDataReader
            Dim Vendas As New ClnVendas
            rsVenda = Vendas.PesquisaVenda(txtPedido.Text)
            If rsVenda.Read Then
                lblPedido.Text = txtPedido.Text
                lblNome.Text = rsVenda.Item("nome")
                lblEndereco.Text = rsVenda.Item("enderecoent")
                lblBairro.Text = rsVenda.Item("bairroent")
                lblCEP.Text = rsVenda.Item("cepent")
                lblTelefone.Text = rsVenda.Item("Telefone")
                lblObservacao.Text = rsVenda.Item("Observacao")
            End If
            rsVenda.Close()
        Catch ex As Exception

        End Try

        CarregaGrid2()

        ' Selecting the blank entry raises SelectedIndexChanged, which reloads the delivery grid
        ' with that filter.
        cmbMotorista.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Fills the customer labels for the clicked order and then calls CarregaGrid2. That call reads
    ''' the same current row again, loads its items and repeats the label lookup.
    ''' </summary>
    Private Sub Dgv_Click(sender As System.Object, e As System.EventArgs) Handles Dgv.Click
        Try
            txtPedido.Text = Dgv.CurrentRow.Cells(0).Value
            Dim rsVenda As SqlDataReader
            Dim Vendas As New ClnVendas
            rsVenda = Vendas.PesquisaVenda(txtPedido.Text)
            If rsVenda.Read Then
                lblPedido.Text = txtPedido.Text
                lblNome.Text = rsVenda.Item("nome")
                lblEndereco.Text = rsVenda.Item("enderecoent")
                lblBairro.Text = rsVenda.Item("bairroent")
                lblCEP.Text = rsVenda.Item("cepent")
                lblTelefone.Text = Convert.ToString(rsVenda.Item("Telefone"))
                lblObservacao.Text = Convert.ToString(rsVenda.Item("Observacao"))
            End If
            rsVenda.Close()
        Catch ex As Exception

        End Try

        CarregaGrid2()

    End Sub

    ''' <summary>
    ''' Copies the double-clicked item into the edit area and enables btnConfirma, which a
    ''' confirmation disables again until another item is double-clicked. Cell positions follow the
    ''' ListaItemEntrega result: 0 sequence, 1 product, 2 quantity, 4 code, 5 observation and 6
    ''' photo bytes.
    ''' </summary>
    Private Sub DgvItemPed_DoubleClick(sender As Object, e As System.EventArgs) Handles DgvItemPed.DoubleClick
        Try
            btnConfirma.Enabled = True
            lblSeq.Text = DgvItemPed.CurrentRow.Cells(0).Value

            lblCodigo.Text = DgvItemPed.CurrentRow.Cells(4).Value
            lblObs.Text = Convert.ToString(DgvItemPed.CurrentRow.Cells(5).Value)
            lblProduto.Text = DgvItemPed.CurrentRow.Cells(1).Value
            txtQtd.Text = DgvItemPed.CurrentRow.Cells(2).Value
        Catch ex As Exception

        End Try
        Try
            ' A null cell, a value that is not a byte array, or bytes that are not a valid image
            ' all throw here, and the Catch shows the Caminhao2 resource instead. The MemoryStream
            ' is left open because an Image loaded from a stream needs that stream for as long as
            ' the image is used.
            Dim data As Byte() = DgvItemPed.CurrentRow.Cells(6).Value
            Dim ms As New MemoryStream(data)
            PicFoto.Image = Image.FromStream(ms)
        Catch ex As Exception
            PicFoto.Image = My.Resources.Caminhao2
        End Try


    End Sub

    ''' <summary>
    ''' Assigns the item loaded by the double-click to the driver in cmbPgmMotorista, for the
    ''' selected date, with the route number from txtOrdem. A driver text shorter than 3 characters,
    ''' such as the blank entry, counts as no driver and stops before anything is written.
    ''' </summary>
    Private Sub btnConfirma_Click(sender As System.Object, e As System.EventArgs) Handles btnConfirma.Click
        If cmbPgmMotorista.Text.Length < 3 Then
            MessageBox.Show("Deve-se informar um Motorista..")
            Exit Sub
        End If
        Dim Vendas As New ClnVendas
        Dim rsItemVenda As SqlDataReader
        Vendas.NumPedido = txtPedido.Text
        rsItemVenda = Vendas.PesquisaItemPed(lblSeq.Text)
        If rsItemVenda.Read Then
            Dim totent As String = CStr(rsItemVenda.Item("qtd")) - CStr(rsItemVenda.Item("qtdent"))
        End If
        rsItemVenda.Close()
        ' Only the double-click handler enables btnConfirma again, so one loaded item cannot be
        ' confirmed twice in a row.
        btnConfirma.Enabled = False
        txtQtd.Enabled = False
        ' Converts the typed comma-decimal quantity to a dot decimal. Thousands dots are removed
        ' first, then the decimal comma becomes a dot: 1.234,5 becomes 1234,5 and then 1234.5. In
        ' the other order the new decimal point would be removed as well.
        txtQtd.Text = Replace(txtQtd.Text, ".", "")
        txtQtd.Text = Replace(txtQtd.Text, ",", ".")
        Dim Entrega As New ClnEntregas
        With Entrega
            .Estatus = " "
            .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            .NumPedido = Trim(txtPedido.Text)
            .Qtd = txtQtd.Text
            .cod_pro = lblCodigo.Text
            .Motorista = cmbPgmMotorista.Text
            .Obs = lblObs.Text
            .ObsStatus = ""
            .SeqPed = lblSeq.Text
            .Sequencia = lblSeq.Text
            .Ordem = txtOrdem.Text
        End With
        ' After AlterarMot the item and delivery grids are reloaded so the assignment shows. The
        ' order grid is not reloaded.
        Entrega.AlterarMot()
        CarregaGrid2()
        CarregaGrid3()
    End Sub

    ''' <summary>
    ''' Prints the route sheet of the rows in dgvEntrega. Answering No to the first question opens
    ''' page setup and then a preview of m_PrintDocument. Yes then No prints m_PrintDocument at
    ''' once. Yes and Yes takes the matrix-printer path, which builds plain text unless
    ''' Login.wTipoPedido is P, in which case m_PrintDocument4 is printed instead.
    ''' </summary>
    Private Sub btnImpOrdem_Click(sender As System.Object, e As System.EventArgs) Handles btnImpOrdem.Click
        ' The text loop below starts from wdados, so it must be 0 here. The PrintDocument paths
        ' reset it again in their own handlers.
        paginaAtual = 1
        wdados = 0
        Dim strMsg As String
        Dim nResp As Integer
        strMsg = "Deseja Imprimir? "
        nResp = MessageBox.Show(strMsg, "Ordem de Serviço", MessageBoxButtons.YesNo)
        ' MessageBox.Show returns DialogResult.Yes, whose value 6 equals vbYes, so comparing the
        ' stored Integer works.
        If nResp = vbYes Then
            strMsg = "Emitir em Impressora Matricial? "
            nResp = MessageBox.Show(strMsg, "Impressora", MessageBoxButtons.YesNo)
            If nResp = vbYes Then
                If Trim(Login.wTipoPedido) <> "P" Then
                    Dim SaveFile As New SaveFileDialog
                    Dim Texto As String = ""
                    Dim Arquivo As StreamWriter
                    Dim rsVenda, rsItens As SqlDataReader

                    Dim wObjetivo As String = ""
                    Texto = Texto & Login.wEmpreNome & vbCrLf 'Imprime o Nome da Empresa
                    Texto = Texto & Login.wEmpEnder & vbCrLf
                    Texto = Texto & "   " & Login.wEmpTel & " / " & Login.wEmpCel & vbCrLf
                    Texto = Texto & "--------------------------------------------" & vbCrLf
                    Texto = Texto & Chr(14) & " ENTREGAS Ordem: " & txtOrdem2.Text & vbCrLf
                    Texto = Texto & "  " & dtpData.Text & vbCrLf
                    Texto = Texto & Chr(14) & "  " & cmbMotorista.Text & " ..." & vbCrLf
                    Dim wNomeA As String = ""
                    Dim wEndA As String = ""
                    ' cNome, cEndereco and cCPF hold the customer of the last header printed. They
                    ' start as ".", so the first row gets a header unless its address is ".".
                    ' itensobs holds the last order observation printed inside a header block.
                    Dim cNome As String = "."
                    Dim cEndereco As String = "."
                    Dim cCPF As String = "."
                    Dim wCpfCnpj As String
                    Dim itensobs As String = "."

                    ' Each delivery row costs two database queries, one for the order and one for
                    ' its item, while the text is built.
                    While wdados <= dgvEntrega.RowCount - 1
                        L = L + 1
                        Dim descricao As String = dgvEntrega.Rows(wdados).Cells(1).Value
                        Dim wQtd As String = dgvEntrega.Rows(wdados).Cells(2).Value
                        Dim pedido As String = dgvEntrega.Rows(wdados).Cells(0).Value
                        Dim wUnid As String = dgvEntrega.Rows(wdados).Cells(3).Value

                        Dim wDescCurta As String = descricao
                        If wDescCurta.Length > 55 Then
                            wDescCurta = wDescCurta.Substring(0, 55)
                        End If

                        Dim wBairroA, wCepA, wobsA, Tels As String
                        Dim Vendas As New ClnVendas
                        rsVenda = Vendas.PesquisaVenda(pedido)
                        If rsVenda.Read Then
                            wEndA = rsVenda.Item("enderecoent")
                            wBairroA = rsVenda.Item("bairroent")
                            wCepA = rsVenda.Item("cepent")
                            wNomeA = rsVenda.Item("nome")
                            wobsA = rsVenda.Item("observacao")
                            wCpfCnpj = rsVenda.Item("cpf_cnpj")
                            Tels = rsVenda.Item("telefone")
                            ' objetivo is read in its own Try, so a missing column or a DBNull
                            ' value gives an empty string without losing the rest of the row.
                            Try
                                wObjetivo = rsVenda.Item("objetivo")
                            Catch ex As Exception
                                wObjetivo = ""
                            End Try
                        Else
                            wEndA = ""
                            wBairroA = ""
                            wCepA = ""
                            wNomeA = ""
                            wobsA = ""
                            wCpfCnpj = ""
                            Tels = ""
                        End If
                        rsVenda.Close()

                        ' Consecutive rows for the same customer share one header block. A new
                        ' header is printed when the name and cpf_cnpj both differ from the stored
                        ' values, or when the address differs from cEndereco.
                        If wNomeA <> cNome And wCpfCnpj <> cCPF Or cEndereco <> wEndA Then
                            cNome = wNomeA
                            cEndereco = wEndA
                            Texto = Texto & "------------------------------------------" & vbCrLf
                            Texto = Texto & " Pedido: " & pedido & " Telefone: " & Tels & vbCrLf
                            Texto = Texto & wNomeA & " " & vbCrLf
                            Texto = Texto & wEndA & " " & vbCrLf
                            Texto = Texto & wBairroA & "  " & wCepA & vbCrLf
                            Texto = Texto & wobsA & " " & vbCrLf
                            Texto = Texto & wObjetivo & " " & vbCrLf
                            Texto = Texto & "                                 Itens...." & vbCrLf
                        Else
                            ' Inside a header block, an order's observation is printed once when
                            ' it differs from the last one printed and is longer than 1 character.
                            ' A second order from the same customer with a new note therefore
                            ' still shows that note.
                            If itensobs <> wobsA Then 'Imprime a Observacao
                                If wobsA.Length > 1 Then
                                    Texto = Texto & " Pedido: { " & pedido & " } --> " & wobsA & " " & vbCrLf
                                    itensobs = wobsA
                                End If
                            End If
                        End If

                        Dim wObsItem As String = ""
                        Dim Vendas2 As New ClnVendas
                        With Vendas2
                            .NumPedido = pedido
                        End With
                        ' Cell 9 goes where btnConfirma passes lblSeq, with NumPedido set just
                        ' above. The item's observacao is printed under the item line, cut to 35
                        ' characters.
                        rsItens = Vendas2.PesquisaItemPed(dgvEntrega.Rows(wdados).Cells(9).Value) 'Pesquisa o item dos pedidos
                        If rsItens.Read Then
                            wObsItem = rsItens.Item("observacao")
                        End If
                        rsItens.Close()

                        Texto = Texto & wQtd & " " & wUnid & " " & wDescCurta & " " & vbCrLf
                        If wObsItem.Length > 0 Then
                            If wObsItem.Length > 35 Then
                                Texto = Texto & wObsItem.Substring(0, 35) & vbCrLf
                            Else
                                Texto = Texto & wObsItem & vbCrLf
                            End If
                        End If

                        wdados = wdados + 1

                    End While
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & "******************************************" & vbCrLf
                    Texto = Texto & "*      SOLICITAR O VISTO DO CLIENTE      *" & vbCrLf
                    Texto = Texto & "*            A CADA ENTREGA              *" & vbCrLf
                    Texto = Texto & "******************************************" & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & "Emitido por : " & Login.UsernameTextBox.Text & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " Terminal.." & System.Net.Dns.GetHostName() & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & "----------------------------------------------" & vbCrLf
                    ' ToUpper runs before each replacement, so only the upper-case forms need
                    ' replacing: ç becomes Ç and then C. Other accented letters, such as É or Á,
                    ' pass through unchanged.
                    Texto = Replace(Texto.ToUpper, "Ç", "C")
                    Texto = Replace(Texto.ToUpper, "Ã", "A")
                    Texto = Replace(Texto.ToUpper, "Õ", "O")
                    ' The ending depends on Login.wModeloImpressora. Model 7 gets two raw control
                    ' bytes, and any other model gets a trailing w line.
                    If Val(Login.wModeloImpressora) = 7 Then 'EPSON SP300
                        Texto = Texto & Chr(27) & Chr(105) & vbCrLf
                    Else 'Generica
                        Texto = Texto & "w" & vbCrLf
                    End If
                    ' The text is always written to Texto.txt in Login.wLocalImp, replacing any
                    ' earlier file. Model 5 then prints the string through Declaracao_Func_SAT,
                    ' and every other model runs impre.bat.
                    Arquivo = New StreamWriter(Login.wLocalImp & "\Texto.txt")
                    Arquivo.Write(Texto)
                    Arquivo.Close()
                    If Login.wModeloImpressora = "5" Then
                        Dim iRetorno As Integer
                        iRetorno = Declaracao_Func_SAT.SI300_iImprimirTexto(Texto, 0)
                    Else
                        Shell("impre.bat", AppWinStyle.MinimizedFocus) 'Generica
                    End If


                Else
                    ' With Login.wTipoPedido P, m_PrintDocument4 is printed without a preview; its
                    ' handler draws every row on one page and resets wdados itself. A printer name
                    ' of 2 or more characters in Login.wNomeImpressoraCupom replaces the default
                    ' printer.
                    m_PrintDocument4 = New PrintDocument()
                    PrintPreviewDialog1.Text = "Vizualizando Impressão"
                    m_PrintDocument4.PrinterSettings.DefaultPageSettings.Landscape = True
                    If Login.wNomeImpressoraCupom.Length >= 2 Then
                        m_PrintDocument4.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
                    End If
                    PrintPreviewDialog1.Document = m_PrintDocument4
                    PageSetupDialog1.Document = m_PrintDocument4
                    PageSetupDialog1.PageSettings.Landscape = False
                    m_PrintDocument4.Print()

                End If
            Else
                m_PrintDocument = New PrintDocument()
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False

                PrintPreviewDialog1.Document = m_PrintDocument
                PageSetupDialog1.Document = m_PrintDocument
                PageSetupDialog1.PageSettings.Landscape = False
                m_PrintDocument.Print()
            End If
        Else
            ' When printing is declined, the user picks page settings and then sees the preview.
            ' The preview renders m_PrintDocument, whose BeginPrint resets paginaAtual and wdados,
            ' so printing from the preview starts again at row 0 and page 1.
            m_PrintDocument = New PrintDocument()
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False

            PrintPreviewDialog1.Document = m_PrintDocument
            PageSetupDialog1.Document = m_PrintDocument
            PageSetupDialog1.PageSettings.Landscape = False
            PageSetupDialog1.ShowDialog()
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Draws one page of the route sheet from dgvEntrega, starting at row wdados and leaving wdados
    ''' at the next row to print. Rows are grouped by customer the same way as in the text version.
    ''' Each group gets a header block with a signature line, and every row fetches its order and
    ''' its item from the database.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, _
        ByVal e As PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim pen As Pen
        Dim Fonte8, FonteT10, FonteMen, bold, Fontnegrito, xNegrito As Font
        Dim yPos As Single = 0
        Dim linhasPorPagina As Single = 0
        Dim impr As Integer = 0
        Dim tamlinha As Integer = 0
        Dim contlinhas As Integer
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top + 100
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom
        pen = New Pen(Color.Black, 1)
        ' leftMargin is replaced by a fixed 40, so the page margins do not move the left edge;
        ' rightMargin and bottomMargin still follow them.
        leftMargin = 40
        Dim sPrazo As String = ""
        Dim wDescricao, wReferencia, wCpfCnpj, wUnid, wQtd, wNumPedido As String
        Dim Endereco, Bairro, Cep, nome, Obs, wTelefone As String
        Dim wObjetivo As String = "aaaaaaaaaaaaaaaaaaaaaaa qui"
        Dim cNome, cEndereco, cCnpj As String
        Dim itensobs As String
        cNome = ""
        cCnpj = ""
        cEndereco = ""
        itensobs = ""
        ' A Login.wLinha4 of 04 selects the smaller font set: one point less for every font except
        ' the 12-point one.
        If Login.wLinha4 <> "04" Then
            Fonte8 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            Fontnegrito = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            xNegrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            FonteT10 = New Font(Login.wFonteTipoPedido, 8)
        Else
            Fonte8 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            Fontnegrito = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            xNegrito = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            FonteT10 = New Font(Login.wFonteTipoPedido, 7)
        End If
        impr = 0
        contlinhas = 0


        e.Graphics.DrawString("Ordem: " & txtOrdem2.Text, Fonte8, Brushes.Black, leftMargin + 615, 25, New StringFormat())
        e.Graphics.DrawString(Login.wEmpreNome, bold, Brushes.Black, leftMargin + 130, 25, New StringFormat()) 'Imprime o Nome da Empresa
        e.Graphics.DrawString(Login.wEmpEnder, FonteT10, Brushes.Black, leftMargin + 200, 45, New StringFormat())
        e.Graphics.DrawString(dtpData.Text, FonteT10, Brushes.Brown, leftMargin + 260, 90, New StringFormat())
        e.Graphics.DrawString("Entregas Realizadas por: " & cmbMotorista.Text, Fonte8, Brushes.Black, leftMargin + 250, 65, New StringFormat())
        yPos = 90
        ' Line budget for the page: margin height divided by the item font's line height, minus
        ' 10. With a margin height of 900 and a font height of 12 that is 900 / 12 - 10 = 65. When
        ' the budget is above 41, the impr > 40 check below ends the page first.
        linhasPorPagina = e.MarginBounds.Height / FonteT10.GetHeight(e.Graphics) - 10
        impr = impr + 1
        nome = ""
        ' The last-customer markers are reset on every page, so the first row of each page repeats
        ' the customer header unless its address is ".".
        cNome = "."
        cEndereco = "."
        itensobs = "."
        While impr < linhasPorPagina And wdados <= dgvEntrega.RowCount - 1
            contlinhas = contlinhas + 1
            wDescricao = dgvEntrega.Rows(wdados).Cells(1).Value
            wQtd = dgvEntrega.Rows(wdados).Cells(2).Value
            wNumPedido = dgvEntrega.Rows(wdados).Cells(0).Value
            wUnid = dgvEntrega.Rows(wdados).Cells(3).Value
            wReferencia = dgvEntrega.Rows(wdados).Cells(11).Value

            Dim wDescCurta As String = wDescricao
            If wDescCurta.Length > 55 Then
                wDescCurta = wDescCurta.Substring(0, 55)
            End If

            Dim Vendas As New ClnVendas
            Dim RsVendaI As SqlDataReader
            RsVendaI = Vendas.PesquisaVenda(wNumPedido)
            If RsVendaI.Read Then
                Endereco = RsVendaI.Item("enderecoent")
                Bairro = RsVendaI.Item("bairroent")
                Cep = RsVendaI.Item("cepent")
                nome = RsVendaI.Item("nome")
                Obs = RsVendaI.Item("observacao")
                wCpfCnpj = RsVendaI.Item("cpf_cnpj")
                wTelefone = RsVendaI.Item("telefone")
                ' When objetivo cannot be read, wObjetivo is left empty.
                Try
                    wObjetivo = RsVendaI.Item("objetivo")
                Catch ex As Exception
                    wObjetivo = ""
                End Try
            Else
                Endereco = ""
                Bairro = ""
                Cep = ""
                nome = ""
                Obs = ""
                wCpfCnpj = ""
                wTelefone = ""
            End If
            RsVendaI.Close()
            ' And binds before Or. A new block starts when both the name and cpf_cnpj differ from
            ' the last block, or when the delivery address differs.
            If nome <> cNome And wCpfCnpj <> cCnpj Or cEndereco <> Endereco Then
                ' A header block counts 9 lines of 20 units (180 in yPos): two spacing lines
                ' before the rule, then order and phone, name, address, district with CEP,
                ' objective with the signature line, observation and the column titles.
                impr = impr + 1
                yPos = yPos + 20
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawLine(pen, leftMargin, yPos, rightMargin, yPos)
                cNome = nome
                cCnpj = wCpfCnpj
                cEndereco = Endereco
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString("Pedido: " & wNumPedido & " Telefone: " & wTelefone, Fonte8, Brushes.Black, leftMargin + 80, yPos, New StringFormat())
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString(nome, Fonte8, Brushes.Black, leftMargin + 80, yPos, New StringFormat())
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString(Endereco, FonteT10, Brushes.Black, leftMargin + 80, yPos, New StringFormat())
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString(Bairro & "  " & Cep, FonteT10, Brushes.Black, leftMargin + 80, yPos, New StringFormat())
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString(wObjetivo, FonteT10, Brushes.Blue, leftMargin + 80, yPos, New StringFormat())
                e.Graphics.DrawString("    Recebido por:_______________________________", Fonte8, Brushes.Black, leftMargin + 350, yPos, New StringFormat())
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString(Obs, FonteT10, Brushes.Black, leftMargin + 80, yPos, New StringFormat())
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString("Qtd", FonteT10, Brushes.Black, leftMargin + 10, yPos, New StringFormat())
                e.Graphics.DrawString("Referência", FonteT10, Brushes.Black, leftMargin + 80, yPos, New StringFormat())
                e.Graphics.DrawString("Und", FonteT10, Brushes.Black, leftMargin + 180, yPos, New StringFormat())
                e.Graphics.DrawString("Descricao do Produto", FonteT10, Brushes.Black, leftMargin + 230, yPos, New StringFormat())


            Else
                If itensobs <> Obs Then 'Imprime a Observacao
                    If Obs.Length > 1 Then
                        impr = impr + 1
                        yPos = yPos + 20
                        e.Graphics.DrawString(" Pedido: { " & wNumPedido & " } --> " & Obs, xNegrito, Brushes.Red, leftMargin + 20, yPos, New StringFormat())

                        itensobs = Obs
                    End If
                End If
            End If

            Dim wObsItem As String = ""
            Dim Vendas2 As New ClnVendas
            With Vendas2
                .NumPedido = wNumPedido
            End With
            Dim rsItenPed As SqlDataReader
            rsItenPed = Vendas2.PesquisaItemPed(dgvEntrega.Rows(wdados).Cells(9).Value)
            If rsItenPed.Read Then
                wObsItem = rsItenPed.Item("observacao")
            End If
            rsItenPed.Close()
            ' Each item row counts one line, plus one more when the item has an observation. The
            ' order number is repeated at the right in braces.
            impr = impr + 1
            yPos = yPos + 20
            e.Graphics.DrawString(wQtd, Fonte8, Brushes.Black, leftMargin + 10, yPos, New StringFormat())
            e.Graphics.DrawString(wReferencia, FonteT10, Brushes.Black, leftMargin + 80, yPos, New StringFormat())
            e.Graphics.DrawString(wUnid, FonteT10, Brushes.Black, leftMargin + 180, yPos, New StringFormat())
            e.Graphics.DrawString(wDescCurta, FonteT10, Brushes.Black, leftMargin + 230, yPos, New StringFormat())
            e.Graphics.DrawString("{ " & wNumPedido & " }", xNegrito, Brushes.Black, leftMargin + 660, yPos, New StringFormat())
            If wObsItem.Length > 0 Then
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString(wObsItem, xNegrito, Brushes.Black, leftMargin + 10, yPos, New StringFormat())
            End If

            ' The page breaks after the first row that takes the count past 40. For example, with
            ' impr at 40 an item row makes it 41, the notice makes it 42, and impr is then set to
            ' the budget so the While ends. wdados is still advanced below, so that row is not
            ' printed again on the next page.
            If impr > 40 Then
                'Quebra de Pagina
                impr = impr + 1
                yPos = yPos + 20
                e.Graphics.DrawString("...Existem mais folha a serem impressas", Fonte8, Brushes.Black, leftMargin + 370, yPos, New StringFormat())
                impr = CInt(linhasPorPagina)
            End If
            wdados = wdados + 1
        End While
        impr = impr + 1
        yPos = yPos + 20
        e.Graphics.DrawLine(pen, leftMargin, yPos, rightMargin, yPos)
        yPos = topMargin + (impr * FonteT10.GetHeight(e.Graphics))
        yPos = yPos + 20

        impr = impr + 1
        ' The map icon and the logo are drawn at fixed positions on every page. When
        ' Princi.PicLogo has no image, DrawImage throws and the SU_Logo resource is drawn instead.
        e.Graphics.DrawImage(My.Resources.map_icon, 640, 40, 120, 80)

        Try
            e.Graphics.DrawImage(Princi.PicLogo.Image, 20, 20, 120, 90)
        Catch ex As Exception
            e.Graphics.DrawImage(My.Resources.SU_Logo, 20, 20, 120, 90)
        End Try
        e.Graphics.DrawLine(pen, leftMargin, bottomMargin, rightMargin, bottomMargin)
        e.Graphics.DrawString(DateTime.Now & " Peltebex Up Soluções em Informática Ltda.", xNegrito, Brushes.Black, leftMargin, bottomMargin, New StringFormat())
        ' After a forced break impr starts from the budget. With a budget of 65 and a font height
        ' of 12 it ends at 65 + 1 + 1 + 12 + 1 = 80, which is above the 45 tested below.
        impr = impr + CInt(FonteT10.GetHeight(e.Graphics))
        impr = impr + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, xNegrito, Brushes.Black, rightMargin - 50, bottomMargin, New StringFormat())
        paginaAtual = paginaAtual + 1

        ' HasMorePages is True only when rows remain and impr is above 45.
        If wdados >= dgvEntrega.RowCount Then
            e.HasMorePages = False
        ElseIf impr > 45 And wdados < dgvEntrega.RowCount Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        pen.Dispose()
        Fonte8.Dispose()
        FonteT10.Dispose()
        bold.Dispose()
        Fontnegrito.Dispose()
        xNegrito.Dispose()


    End Sub
    ''' <summary>
    ''' Runs at the start of every print or preview rendering of m_PrintDocument, so each run starts
    ''' at page 1 and row 0.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles m_PrintDocument.BeginPrint
        paginaAtual = 1
        wdados = 0
    End Sub
    ''' <summary>
    ''' Same reset for the order list, so its preview and a print started from the preview both
    ''' begin at the first order.
    ''' </summary>
    Private Sub m_PrintDocument2_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles m_PrintDocument2.BeginPrint
        paginaAtual = 1
        wdados = 0
    End Sub
    ''' <summary>
    ''' Draws one page of the order list from Dgv. Each order takes 3 counted lines: order number
    ''' and client, with an Urgente mark when cell 3 is U; cell 2 on a second line; and a rule.
    ''' Printing carries on from wdados.
    ''' </summary>
    Private Sub m_PrintDocument2_PrintPage(ByVal sender As Object, _
        ByVal e As PrintPageEventArgs) Handles m_PrintDocument2.PrintPage
        Dim pen As Pen
        Dim Fonte8, FonteT10, FonteMen, bold, Fontnegrito, xNegrito As Font
        Dim yPos As Single = 0
        Dim linhasPorPagina As Single = 0
        Dim impr As Integer = 0
        Dim tamlinha As Integer = 0
        Dim contlinhas As Integer
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top + 100
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom
        pen = New Pen(Color.Black, 1)
        leftMargin = 40
        Dim Pedido, cnpj_cpf As String
        If Login.wLinha4 <> "04" Then
            Fonte8 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            Fontnegrito = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            xNegrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            FonteT10 = New Font(Login.wFonteTipoPedido, 8)
        Else
            Fonte8 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            Fontnegrito = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            xNegrito = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            FonteT10 = New Font(Login.wFonteTipoPedido, 7)
        End If
        impr = 0
        contlinhas = 0

        ' Imprime o Cabecalho
        e.Graphics.DrawString(Login.wEmpreNome, bold, Brushes.Black, leftMargin + 150, 25, New StringFormat()) 'Imprime o Nome da Empresa
        e.Graphics.DrawString(Login.wEmpEnder, FonteT10, Brushes.Black, leftMargin + 200, 45, New StringFormat())
        e.Graphics.DrawString("Relação de Pedidos de Entregas de " & dtpData.Text, Fonte8, Brushes.Black, leftMargin + 160, 65, New StringFormat())
        e.Graphics.DrawString("Pedido", Fonte8, Brushes.Black, leftMargin + 10, 120, New StringFormat())
        e.Graphics.DrawString("Cliente", Fonte8, Brushes.Black, leftMargin + 100, 120, New StringFormat())
        e.Graphics.DrawString("Status", Fonte8, Brushes.Black, leftMargin + 600, 120, New StringFormat())
        yPos = 90
        ' Budget in 20-unit lines below a 100-unit header band. With a margin height of 900 it is
        ' (900 - 100) / 20 - 1 = 39. impr starts at 1 and each order adds 3, so orders start at 1,
        ' 4, …, 37: 13 of them fit, ending at 40.
        linhasPorPagina = (e.MarginBounds.Height - 100) / 20 - 1
        ' impr is still 0, so rows start at topMargin, which is MarginBounds.Top plus 100; the 90
        ' set just above is replaced.
        yPos = topMargin + (impr * FonteT10.GetHeight(e.Graphics))
        impr = impr + 1

        ' Each order uses 3 counted lines of 20 units. The limit stops before an order would
        ' pass the bottom margin.
        While impr < linhasPorPagina And wdados <= Dgv.RowCount - 1
            contlinhas = contlinhas + 1
            Pedido = Dgv.Rows(wdados).Cells(0).Value
            Dim Cliente As String = Dgv.Rows(wdados).Cells(1).Value
            Dim tipoped As String = Dgv.Rows(wdados).Cells(2).Value
            Dim urgente As String = Dgv.Rows(wdados).Cells(3).Value
            Dim wPedidoCurto As String = Pedido
            If wPedidoCurto.Length > 55 Then
                wPedidoCurto = wPedidoCurto.Substring(0, 55)
            End If

            impr = impr + 1
            yPos = yPos + 20
            e.Graphics.DrawString(wPedidoCurto, Fonte8, Brushes.Black, leftMargin + 10, yPos, New StringFormat())
            e.Graphics.DrawString(Cliente, FonteT10, Brushes.Black, leftMargin + 100, yPos, New StringFormat())
            If urgente = "U" Then
                e.Graphics.DrawString("* Urgente *", Fonte8, Brushes.Blue, leftMargin + 600, yPos, New StringFormat())
            End If

            impr = impr + 1
            yPos = yPos + 20
            e.Graphics.DrawString(tipoped, FonteT10, Brushes.Black, leftMargin + 10, yPos, New StringFormat())

            impr = impr + 1
            yPos = yPos + 20
            e.Graphics.DrawLine(pen, leftMargin, yPos, rightMargin, yPos)


            wdados = wdados + 1
        End While
        impr = impr + 1
        Try
            e.Graphics.DrawImage(Princi.PicLogo.Image, 20, 20, 120, 90)
        Catch ex As Exception
            e.Graphics.DrawImage(My.Resources.SU_Logo, 20, 20, 120, 90)
        End Try

        e.Graphics.DrawLine(pen, leftMargin, bottomMargin, rightMargin, bottomMargin)
        e.Graphics.DrawString(DateTime.Now & " Peltebex Up Soluções em Informática Ltda.", xNegrito, Brushes.Black, leftMargin, bottomMargin, New StringFormat())
        impr = impr + CInt(FonteT10.GetHeight(e.Graphics))
        impr = impr + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, xNegrito, Brushes.Black, rightMargin - 50, bottomMargin, New StringFormat())
        paginaAtual = paginaAtual + 1

        ' Unlike the route sheet, another page is requested whenever rows remain, because this
        ' loop only stops early when the budget is used up.
        If wdados >= Dgv.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
        pen.Dispose()
        Fonte8.Dispose()
        FonteT10.Dispose()
        bold.Dispose()
        Fontnegrito.Dispose()
        xNegrito.Dispose()

    End Sub

    ''' <summary>
    ''' Prints the order list of Dgv with the same questions as btnImpOrdem. No previews
    ''' m_PrintDocument2 after page setup, and Yes then No prints it at once. The matrix path builds
    ''' text unless Login.wTipoPedido is P, which prints m_PrintDocument3 instead. m_PrintDocument3
    ''' has no BeginPrint handler, so the wdados reset here is what makes it start at row 0.
    ''' </summary>
    Private Sub btnPedido_Click(sender As System.Object, e As System.EventArgs) Handles btnPedido.Click
        paginaAtual = 1
        wdados = 0
        Dim strMsg As String
        Dim nResp As Integer
        strMsg = "Deseja Imprimir? "
        nResp = MessageBox.Show(strMsg, "Relação de Pedidos", MessageBoxButtons.YesNo)
        If nResp = vbYes Then
            strMsg = "Emitir em Impressora Matricial? "
            nResp = MessageBox.Show(strMsg, "Impressora", MessageBoxButtons.YesNo)
            If nResp = vbYes Then
                If Trim(Login.wTipoPedido) <> "P" Then
                    Dim SaveFile As New SaveFileDialog
                    Dim Texto As String = ""
                    Dim Arquivo As StreamWriter
                    Dim rsVenda As SqlDataReader
                    ' ControlChars.Lf & ControlChars.Cr puts the line feed before the carriage
                    ' return, the reverse of the vbCrLf used on the user and terminal lines.
                    Texto = Texto & "----------------------------------------------" & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & Login.wEmpreNome & vbCrLf 'Imprime o Nome da Empresa
                    Texto = Texto & Login.wEmpEnder & vbCrLf
                    Texto = Texto & "   " & Login.wEmpTel & " / " & Login.wEmpCel & vbCrLf
                    Texto = Texto & "----------------------------------------------" & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & "     Relacao de Pedidos para Data" & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & "  " & dtpData.Text & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & "----------------------------------------------" & ControlChars.Lf & ControlChars.Cr
                    ' One entry per order: the number with the delivery address cut to 30
                    ' characters, then district and CEP, then a rule. Each order runs one
                    ' PesquisaVenda query, and an order that is not found prints with empty
                    ' address fields.
                    While wdados <= Dgv.RowCount - 1
                        L = L + 1
                        Dim pedido As String = Dgv.Rows(wdados).Cells(0).Value
                        Dim Endereco, Bairro, cep As String
                        Dim vendas As New ClnVendas
                        rsVenda = vendas.PesquisaVenda(pedido)
                        If rsVenda.Read Then
                            Endereco = rsVenda.Item("enderecoent")
                            Bairro = rsVenda.Item("bairroent")
                            cep = rsVenda.Item("cepent")
                        Else
                            Endereco = ""
                            Bairro = ""
                            cep = ""
                        End If
                        rsVenda.Close()
                        If Endereco.Length > 30 Then
                            Endereco = Endereco.Substring(0, 30)
                        End If
                        Texto = Texto & pedido & " - " & Endereco & " " & ControlChars.Lf & ControlChars.Cr

                        Texto = Texto & Bairro & "  " & cep & ControlChars.Lf & ControlChars.Cr
                        Texto = Texto & "----------------------------------------------" & ControlChars.Lf & ControlChars.Cr
                        wdados = wdados + 1
                    End While
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & "Emitido por : " & Login.UsernameTextBox.Text & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & vbCrLf
                    Texto = Texto & " Terminal.." & System.Net.Dns.GetHostName() & vbCrLf
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & " " & ControlChars.Lf & ControlChars.Cr
                    Texto = Texto & "----------------------------------------------" & ControlChars.Lf & ControlChars.Cr
                    ' Unlike the route and voucher texts, this text is sent without upper-casing
                    ' or accent replacement.
                    If Val(Login.wModeloImpressora) = 7 Then 'EPSON SP300
                        Texto = Texto & Chr(27) & Chr(105) & vbCrLf
                    Else 'Generica
                        Texto = Texto & "w" & vbCrLf
                    End If

                    Arquivo = New StreamWriter(Login.wLocalImp & "\Texto.txt")
                    Arquivo.Write(Texto)
                    Arquivo.Close()
                    If Login.wModeloImpressora = "5" Then
                        Dim iRetorno As Integer
                        iRetorno = Declaracao_Func_SAT.SI300_iImprimirTexto(Texto, 0)
                    Else
                        Shell("impre.bat", AppWinStyle.MinimizedFocus) 'Generica
                    End If
                Else
                    m_PrintDocument3 = New PrintDocument()
                    PrintPreviewDialog1.Text = "Vizualizando Impressão"
                    m_PrintDocument3.PrinterSettings.DefaultPageSettings.Landscape = True
                    If Login.wNomeImpressoraCupom.Length >= 2 Then
                        m_PrintDocument3.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
                    End If
                    PrintPreviewDialog1.Document = m_PrintDocument3
                    PageSetupDialog1.Document = m_PrintDocument3
                    PageSetupDialog1.PageSettings.Landscape = False
                    m_PrintDocument3.Print()

                End If
            Else
                m_PrintDocument2 = New PrintDocument()
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument2.PrinterSettings.DefaultPageSettings.Landscape = False

                PrintPreviewDialog1.Document = m_PrintDocument2
                PageSetupDialog1.Document = m_PrintDocument2
                PageSetupDialog1.PageSettings.Landscape = False
                m_PrintDocument2.Print()
            End If
        Else
            m_PrintDocument2 = New PrintDocument()
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument2.PrinterSettings.DefaultPageSettings.Landscape = False

            PrintPreviewDialog1.Document = m_PrintDocument2
            PageSetupDialog1.Document = m_PrintDocument2
            PageSetupDialog1.PageSettings.Landscape = False
            PageSetupDialog1.ShowDialog()
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected delivery row back to driver PROGRAMADO with route 0. The row is
    ''' identified by order, product code (cell 6) and sequence (cell 7), with the observation from
    ''' cell 4. All three grids are reloaded. With no selected row the exception is swallowed and
    ''' nothing changes.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Try
            Dim codpro, obs As String
            Dim Pedido As String = dgvEntrega.CurrentRow.Cells(0).Value

            Dim Vendas As New ClnVendas
            Dim rsItemVenda As SqlDataReader
            Vendas.NumPedido = txtPedido.Text

            rsItemVenda = Vendas.PesquisaItemPed(lblSeq.Text)
            rsItemVenda.Close()

            Dim Entrega As New ClnEntregas
            With Entrega
                .NumPedido = Trim(dgvEntrega.CurrentRow.Cells(0).Value)
                .cod_pro = dgvEntrega.CurrentRow.Cells(6).Value
                .Motorista = "PROGRAMADO"
                .Obs = dgvEntrega.CurrentRow.Cells(4).Value
                .Sequencia = dgvEntrega.CurrentRow.Cells(7).Value
                .Ordem = "0"
            End With
            Entrega.AlterarMot()
            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' A new date reloads orders, items and deliveries, because all three queries take the date
    ''' from dtpData.
    ''' </summary>
    Private Sub dtpData_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpData.ValueChanged
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
    End Sub

    Private Sub ComboBox1_TextChanged(sender As System.Object, e As System.EventArgs)
        CarregaGrid3()

    End Sub

    ''' <summary>
    ''' Each driver choice filters the delivery grid again. Load raises this event too when it
    ''' selects index 0.
    ''' </summary>
    Private Sub cmbMotorista_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbMotorista.SelectedIndexChanged
        CarregaGrid3()
    End Sub

    ''' <summary>
    ''' Moves every row now in dgvEntrega, that is, the deliveries under the current driver and
    ''' route filter, to the driver in cmbMudMot with the route number typed in the InputBox.
    ''' Cancelling the InputBox returns an empty string, which skips the loop. The grids are
    ''' reloaded either way once the first question is answered Yes.
    ''' </summary>
    Private Sub btnTroca_Click(sender As System.Object, e As System.EventArgs) Handles btnTroca.Click
        Dim strMsg As String
        Dim nResp As Integer
        strMsg = "Deseja Realizar a Troca de Motorista para --> " + cmbMudMot.Text
        nResp = MessageBox.Show(strMsg, cmbMotorista.Text, MessageBoxButtons.YesNo)
        If nResp = vbYes Then
            Dim Msg As Object = InputBox("Confirme o Numero da Ordem ", cmbMudMot.Text, txtOrdem2.Text, 30, 500) ' Exibe a Caixa de Dialogo
            If Msg <> "" Then
                Dim falhou As Boolean = False
                ' wdados is shared with the print code. This loop leaves it at RowCount, and the
                ' print buttons reset it before they use it.
                wdados = 0
                While wdados <= dgvEntrega.RowCount - 1
                    ' Each row has its own Try, so a failing row is skipped and the rest
                    ' continue. The user is told afterwards.
                    Try
                        Dim Pedido As String = dgvEntrega.Rows(wdados).Cells(0).Value
                        Dim Vendas As New ClnVendas
                        Dim rsItemVenda As SqlDataReader
                        Vendas.NumPedido = txtPedido.Text
                        rsItemVenda = Vendas.PesquisaItemPed(lblSeq.Text)
                        rsItemVenda.Close()
                        Dim Entrega As New ClnEntregas
                        With Entrega
                            .NumPedido = Trim(dgvEntrega.Rows(wdados).Cells(0).Value)
                            .cod_pro = dgvEntrega.Rows(wdados).Cells(6).Value
                            .Motorista = cmbMudMot.Text
                            .SeqPed = lblSeq.Text
                            .Sequencia = dgvEntrega.Rows(wdados).Cells(7).Value
                            .Ordem = Msg
                        End With
                        ' Each row is identified by order, product code and sequence. SeqPed is
                        ' taken from lblSeq, the last item double-clicked, for every row.
                        Entrega.AlterarOrdemMot()
                    Catch ex As Exception
                        falhou = True
                    End Try
                    wdados = wdados + 1
                End While
                If falhou Then
                    MessageBox.Show("Alguns itens não puderam ser trocados de motorista.")
                End If

            End If
            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()

        End If
    End Sub

    ''' <summary>
    ''' The box turns pink on any key and white again on Enter, marking a value typed but not yet
    ''' applied. Enter is swallowed, an empty box becomes 0, the delivery grid reloads and focus
    ''' moves on with a Tab. A typed dot becomes a comma and a second comma is dropped, so at most
    ''' one comma can be typed.
    ''' </summary>
    Private Sub txtOrdem_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrdem.KeyPress
        txtOrdem.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtOrdem.Text = "" Then
                txtOrdem.Text = 0
            End If
            txtOrdem.BackColor = Color.White
            CarregaGrid3()
            SendKeys.Send("{TAB}")
        End If


        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtOrdem.Text, ",") <> 0 Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    ''' <summary>
    ''' Same key handling for the route filter box, whose text CarregaGrid3 passes as Ordem.
    ''' </summary>
    Private Sub txtOrdem2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrdem2.KeyPress
        txtOrdem2.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtOrdem2.Text = "" Then
                txtOrdem2.Text = 0
            End If
            txtOrdem2.BackColor = Color.White
            CarregaGrid3()
            SendKeys.Send("{TAB}")
        End If


        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtOrdem2.Text, ",") <> 0 Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    ''' <summary>
    ''' Prints a goods voucher for the selected delivery row only. It shows order number, date,
    ''' driver filter text, quantity and unit, description and item observation, and a box with the
    ''' date the item is scheduled for. It runs only when dgvEntrega has at least one row and always
    ''' goes through the text file and the model-dependent print path.
    ''' </summary>
    Private Sub btnVale_Click(sender As System.Object, e As System.EventArgs) Handles btnVale.Click
        If dgvEntrega.RowCount - 1 >= 0 Then
            Dim SaveFile As New SaveFileDialog
            Dim Texto As String = ""
            Dim Arquivo As StreamWriter
            Dim rsitenspedidos As SqlDataReader
            Dim observacao As String = ""
            Texto = Texto & Login.wEmpreNome & vbCrLf 'Imprime o Nome da Empresa
            Texto = Texto & Login.wEmpEnder & vbCrLf
            Texto = Texto & "   " & Login.wEmpTel & " / " & Login.wEmpCel & vbCrLf
            Texto = Texto & "----------------------------------------------" & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & Chr(14) & "* VALE MERCADORIA *" & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & "----------------------------------------------" & vbCrLf
            Texto = Texto & " PEDIDO Num.: " & dgvEntrega.CurrentRow.Cells(0).Value & vbCrLf
            Texto = Texto & "  " & dtpData.Text & vbCrLf
            Texto = Texto & Chr(14) & "  " & cmbMotorista.Text & " ..." & vbCrLf
            Texto = Texto & "----------------------------------------------" & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " Qtd:" & vbCrLf
            Texto = Texto & " " & dgvEntrega.CurrentRow.Cells(2).Value & " " & dgvEntrega.CurrentRow.Cells(3).Value & vbCrLf
            Texto = Texto & " Mercadoria:" & vbCrLf
            Texto = Texto & " " & dgvEntrega.CurrentRow.Cells(1).Value & vbCrLf
            Texto = Texto & " Observações: " & vbCrLf

            Dim Vendas As New ClnVendas
            With Vendas
                .NumPedido = dgvEntrega.CurrentRow.Cells(0).Value
            End With
            ' The observation comes from the order item (cell 9, with NumPedido set above). The
            ' unit from cell 3 is appended after it on the same line.
            rsitenspedidos = Vendas.PesquisaItemPed(dgvEntrega.CurrentRow.Cells(9).Value)
            If rsitenspedidos.Read Then
                observacao = rsitenspedidos.Item("observacao")
            End If
            rsitenspedidos.Close()
            Texto = Texto & " " & observacao & " " & dgvEntrega.CurrentRow.Cells(3).Value & vbCrLf

            Texto = Texto & " " & vbCrLf
            Texto = Texto & "**********************************************" & vbCrLf
            Texto = Texto & "* ESTE VALE DEVE ESTAR RUBRICADO PARA ATESTAR*" & vbCrLf
            Texto = Texto & "*                  SUA VALIDADE              *" & vbCrLf
            Texto = Texto & "*                                            *" & vbCrLf
            Texto = Texto & "* O ITEM INFORMADO FOI PROGRAMADO PARA SER   *" & vbCrLf
            Texto = Texto & "* ENTREGUE PARA O CLIENTE EM:                *" & vbCrLf
            Texto = Texto & "*                                            *" & vbCrLf
            Texto = Texto & "* " & dtpData.Text & vbCrLf
            Texto = Texto & "**********************************************" & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & "Emitido por : " & Login.UsernameTextBox.Text & vbCrLf
            Texto = Texto & " " & DateTime.Now.ToString & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " Terminal.." & System.Net.Dns.GetHostName() & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & "----------------------------------------------" & vbCrLf
            Texto = Replace(Texto.ToUpper, "Ç", "C")
            Texto = Replace(Texto.ToUpper, "Ã", "A")
            Texto = Replace(Texto.ToUpper, "Õ", "O")
            If Val(Login.wModeloImpressora) = 7 Then 'EPSON SP300
                Texto = Texto & Chr(27) & Chr(105) & vbCrLf
            Else 'Generica
                Texto = Texto & "w" & vbCrLf
            End If
            Arquivo = New StreamWriter(Login.wLocalImp & "\Texto.txt")
            Arquivo.Write(Texto)
            Arquivo.Close()
            If Login.wModeloImpressora = "5" Then
                Dim iRetorno As Integer
                iRetorno = Declaracao_Func_SAT.SI300_iImprimirTexto(Texto, 0)
            Else
                Shell("impre.bat", AppWinStyle.MinimizedFocus) 'Generica
            End If

        End If
    End Sub
    ''' <summary>
    ''' Draws the whole route sheet on one page: it resets wdados itself, loops over every row of
    ''' dgvEntrega and always sets HasMorePages to False. Text starts at leftMargin, which is
    ''' MarginBounds.Left minus 100 (0 with a 100-unit margin), and the rules run from x 0 to 400.
    ''' </summary>
    Private Sub m_PrintDocument4_PrintPage(ByVal sender As Object, _
    ByVal e As PrintPageEventArgs) Handles m_PrintDocument4.PrintPage
        Dim pen As Pen
        Dim Fonte8, FonteT10, FonteMen, bold, Fontnegrito, xNegrito As Font
        Dim yPos As Single = 0
        Dim linhasPorPagina As Single = 0
        Dim x As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left - 100
        Dim topMargin As Single = e.MarginBounds.Top + 100
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom - 10

        pen = New Pen(Color.Black, 1)
        If Login.wLinha4 <> "04" Then
            Fonte8 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            Fontnegrito = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            xNegrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            FonteT10 = New Font(Login.wFonteTipoPedido, 8)
        Else
            Fonte8 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            Fontnegrito = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            xNegrito = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            FonteT10 = New Font(Login.wFonteTipoPedido, 7)
        End If


        ' Imprime o Cabecalho
        x = 140
        Dim Endereco, Bairro, cep, nome, Obs, wTelefone, wObjetivo As String
        wObjetivo = ""
        Dim wDescricao, cnpj_cpf, wCpfCnpj, wUnid, wQtd, wNumPedido As String
        Dim cNome, cEndereco, cCnpj As String
        Dim wDescCurta As String
        Dim itensobs As String

        Dim tamanhoTotal As Double
        ' Header lines are centred: half the page width minus half the measured text width. With a
        ' page 850 wide and a name 200 wide that is 425 - 100 = 325.
        tamanhoTotal = e.PageBounds.Width / 2

        Dim widthNome As SizeF = e.Graphics.MeasureString(Login.wEmpreNome, bold)
        Dim XNome As Single = Convert.ToSingle(tamanhoTotal - widthNome.Width / 2)
        e.Graphics.DrawString(Login.wEmpreNome, bold, Brushes.Black, XNome, 60, New StringFormat()) 'Imprime o Nome da Empresa


        tamanhoTotal = e.PageBounds.Width / 2
        Dim widthEnder As SizeF = e.Graphics.MeasureString(Login.wEmpEnder, FonteT10)
        Dim XEnder As Single = Convert.ToSingle(tamanhoTotal - widthEnder.Width / 2)
        e.Graphics.DrawString(Login.wEmpEnder, FonteT10, Brushes.Black, XEnder, 80, New StringFormat())
        e.Graphics.DrawString("Ordem: ", xNegrito, Brushes.Black, leftMargin, 100, New StringFormat())
        e.Graphics.DrawString(txtOrdem2.Text, Fonte8, Brushes.Red, leftMargin + 50, 100, New StringFormat())
        e.Graphics.DrawString(dtpData.Text, FonteT10, Brushes.Black, leftMargin + 100, 100, New StringFormat())
        tamanhoTotal = e.PageBounds.Width / 2
        Dim widthtit As SizeF = e.Graphics.MeasureString("Programação de Entregas", bold)
        Dim Xtit As Single = Convert.ToSingle(tamanhoTotal - widthtit.Width / 2)
        e.Graphics.DrawString("Programação de Entregas", bold, Brushes.Black, Xtit, 120, New StringFormat())
        tamanhoTotal = e.PageBounds.Width / 2
        Dim widthbipe As SizeF = e.Graphics.MeasureString(cmbMotorista.Text, xNegrito)
        Dim Xbipe As Single = Convert.ToSingle(tamanhoTotal - widthbipe.Width / 2)
        e.Graphics.DrawString(cmbMotorista.Text, xNegrito, Brushes.Black, Xbipe, 140, New StringFormat())

        Dim printStudentNameFormat As New StringFormat()

        printStudentNameFormat.Alignment = StringAlignment.Far

        x = x + 20
        nome = ""
        Endereco = ""
        cNome = "."
        cEndereco = "."
        cCnpj = "."
        itensobs = "."
        ' Reset here because m_PrintDocument4 has no BeginPrint handler.
        wdados = 0
        While wdados <= dgvEntrega.RowCount - 1
            L = L + 1
            wDescricao = dgvEntrega.Rows(wdados).Cells(1).Value
            wQtd = dgvEntrega.Rows(wdados).Cells(2).Value
            wNumPedido = dgvEntrega.Rows(wdados).Cells(0).Value
            wUnid = dgvEntrega.Rows(wdados).Cells(3).Value

            wDescCurta = wDescricao
            If wDescCurta.Length > 55 Then
                wDescCurta = wDescCurta.Substring(0, 55)
            End If

            Dim Vendas As New ClnVendas
            Dim RsVendaI As SqlDataReader
            RsVendaI = Vendas.PesquisaVenda(wNumPedido)
            If RsVendaI.Read Then
                Endereco = RsVendaI.Item("enderecoent")
                Bairro = RsVendaI.Item("bairroent")
                cep = RsVendaI.Item("cepent")
                nome = RsVendaI.Item("nome")
                Obs = RsVendaI.Item("observacao")
                wCpfCnpj = RsVendaI.Item("cpf_cnpj")
                wTelefone = RsVendaI.Item("telefone")
                Try
                    wObjetivo = RsVendaI.Item("objetivo")
                Catch ex As Exception
                    wObjetivo = ""
                End Try

            Else
                Endereco = ""
                Bairro = ""
                cep = ""
                nome = ""
                Obs = ""
                wCpfCnpj = ""
                wTelefone = ""
            End If
            RsVendaI.Close()
            ' Same grouping test as in m_PrintDocument_PrintPage. Here only cNome and cEndereco
            ' are stored when a header is printed.
            If nome <> cNome And wCpfCnpj <> cCnpj Or cEndereco <> Endereco Then
                cNome = nome
                cEndereco = Endereco
                x = x + 20

                e.Graphics.DrawLine(pen, 0, x, 400, x)

                x = x + 20
                e.Graphics.DrawString("Pedido: ", FonteT10, Brushes.Black, leftMargin, x, New StringFormat())
                e.Graphics.DrawString(wNumPedido, FonteT10, Brushes.Black, leftMargin + 60, x, New StringFormat())
                e.Graphics.DrawString("Telefone: ", FonteT10, Brushes.Black, leftMargin + 120, x, New StringFormat())
                e.Graphics.DrawString(wTelefone, FonteT10, Brushes.Black, leftMargin + 180, x, New StringFormat())
                x = x + 20
                e.Graphics.DrawString(nome, FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
                x = x + 20
                ' Addresses longer than 35 characters are split at character 35 onto two lines,
                ' adding 20 to x. A 50-character address prints characters 0 to 34 and then the
                ' remaining 15.
                If Endereco.Length > 35 Then
                    e.Graphics.DrawString(Endereco.Substring(0, 35), FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
                    x = x + 20
                    e.Graphics.DrawString(Endereco.Substring(35, Endereco.Length - 35), FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
                Else
                    e.Graphics.DrawString(Endereco, FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
                End If
                x = x + 20
                e.Graphics.DrawString(Bairro, FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
                x = x + 20
                e.Graphics.DrawString(Obs, FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
                x = x + 20
                ' objetivo gets a line only when it is longer than 2 characters, so blank or very
                ' short values take no space.
                If wObjetivo.Length > 2 Then
                    e.Graphics.DrawString(wObjetivo, FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
                    x = x + 20
                End If
                e.Graphics.DrawString("Itens...", FonteT10, Brushes.Black, leftMargin + 190, x, New StringFormat())
                x = x + 20
            Else
                If itensobs <> Obs Then 'Imprime a Observacao
                    If Obs.Length > 1 Then
                        e.Graphics.DrawString(" Pedido: { " & wNumPedido & " }", FonteT10, Brushes.Black, leftMargin, x, New StringFormat())
                        e.Graphics.DrawString(" --> " & Obs, FonteT10, Brushes.Black, leftMargin + 120, x, New StringFormat())
                        x = x + 20
                        itensobs = Obs
                    End If
                End If
            End If

            Dim wObsItem As String = ""
            Dim Vendas2 As New ClnVendas
            With Vendas2
                .NumPedido = wNumPedido
            End With
            Dim rsItenPed As SqlDataReader
            rsItenPed = Vendas2.PesquisaItemPed(dgvEntrega.Rows(wdados).Cells(9).Value)
            If rsItenPed.Read Then
                wObsItem = rsItenPed.Item("observacao")
            End If
            rsItenPed.Close()
            e.Graphics.DrawString(wQtd, FonteT10, Brushes.Black, leftMargin, x, New StringFormat())
            e.Graphics.DrawString(wUnid, FonteT10, Brushes.Black, leftMargin + 50, x, New StringFormat())
            e.Graphics.DrawString(wDescCurta, FonteT10, Brushes.Black, leftMargin + 70, x, New StringFormat())
            x = x + 20
            If wObsItem.Length > 0 Then
                ' Item observations are cut to 57 characters here, against 35 in the text version.
                If wObsItem.Length > 57 Then
                    e.Graphics.DrawString(wObsItem.Substring(0, 57), FonteT10, Brushes.Black, leftMargin, x, New StringFormat())
                    x = x + 20
                Else
                    e.Graphics.DrawString(wObsItem, FonteT10, Brushes.Black, leftMargin, x, New StringFormat())
                    x = x + 20
                End If

            End If


            wdados = wdados + 1
        End While
        e.Graphics.DrawLine(pen, 0, x, 400, x)
        x = x + 20
        Dim tamanhoCentro As Single
        tamanhoTotal = e.PageBounds.Width / 2

        Dim strFormat As SizeF
        strFormat = e.Graphics.MeasureString("SOLICITAR VISTO DO CLIENTE", FonteT10)
        tamanhoCentro = Convert.ToSingle(tamanhoTotal - strFormat.Width / 2)
        e.Graphics.DrawString("SOLICITAR VISTO DO CLIENTE", FonteT10, Brushes.Black, tamanhoCentro, x, New StringFormat())

        x = x + 20
        tamanhoTotal = e.PageBounds.Width / 2

        strFormat = e.Graphics.MeasureString("A CADA ENTREGA", FonteT10)
        tamanhoCentro = Convert.ToSingle(tamanhoTotal - strFormat.Width / 2)
        e.Graphics.DrawString("A CADA ENTREGA", FonteT10, Brushes.Black, tamanhoCentro, x, New StringFormat())

        x = x + 20
        e.Graphics.DrawLine(pen, 0, x, 400, x)
        x = x + 60
        tamanhoTotal = e.PageBounds.Width / 2

        strFormat = e.Graphics.MeasureString(DateTime.Now.ToString, FonteT10)
        tamanhoCentro = Convert.ToSingle(tamanhoTotal - strFormat.Width / 2)
        e.Graphics.DrawString(DateTime.Now.ToString, FonteT10, Brushes.Black, tamanhoCentro, x, New StringFormat())
        x = x + 20

        tamanhoTotal = e.PageBounds.Width / 2

        strFormat = e.Graphics.MeasureString("Impresso : " & Trim(Login.UsernameTextBox.Text), FonteT10)
        tamanhoCentro = Convert.ToSingle(tamanhoTotal - strFormat.Width / 2)
        e.Graphics.DrawString("Impresso : " & Trim(Login.UsernameTextBox.Text), FonteT10, Brushes.Black, tamanhoCentro, x, New StringFormat())
        x = x + 20
        e.Graphics.DrawString("*", FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
        x = x + 20
        e.Graphics.DrawString("*", FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
        ' The Escala resource and the logo are drawn last, at fixed positions near the top-left
        ' corner. A missing Princi.PicLogo image falls back to SU_Logo.
        e.Graphics.DrawImage(My.Resources.Escala, 10, 10, 60, 40)
        Try
            e.Graphics.DrawImage(Princi.PicLogo.Image, 100, 0, 100, 50)
        Catch ex As Exception
            e.Graphics.DrawImage(My.Resources.SU_Logo, 100, 0, 100, 50)
        End Try

        e.HasMorePages = False
        pen.Dispose()
        Fonte8.Dispose()
        FonteT10.Dispose()
        bold.Dispose()
        Fontnegrito.Dispose()
        xNegrito.Dispose()


    End Sub
    ''' <summary>
    ''' Draws the whole order list of Dgv on one page, starting from wdados as left by btnPedido.
    ''' Each order shows its number, cell 3 under the Tp heading and the delivery address cut to 25
    ''' characters. District and CEP follow on a second line when the order is found, and the grid's
    ''' row count closes the list.
    ''' </summary>
    Private Sub m_PrintDocument3_PrintPage(ByVal sender As Object, _
    ByVal e As PrintPageEventArgs) Handles m_PrintDocument3.PrintPage
        Dim pen As Pen
        Dim Fonte8, FonteT10, FonteMen, bold, Fontnegrito, xNegrito As Font
        Dim yPos As Single = 0
        Dim linhasPorPagina As Single = 0
        Dim x As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left - 100
        Dim topMargin As Single = e.MarginBounds.Top + 100
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom - 10

        pen = New Pen(Color.Black, 1)
        If Login.wLinha4 <> "04" Then
            Fonte8 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            Fontnegrito = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            xNegrito = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            FonteT10 = New Font(Login.wFonteTipoPedido, 8)
        Else
            Fonte8 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            Fontnegrito = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            bold = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            xNegrito = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            FonteT10 = New Font(Login.wFonteTipoPedido, 7)
        End If


        ' Imprime o Cabecalho
        x = 140
        Dim Pedido, cnpj_cpf, telefone As String
        Pedido = " "
        cnpj_cpf = " "
        Dim desc As String
        desc = ""
        Dim qtd As Double
        qtd = 0

        Dim tamanhoTotal As Double
        tamanhoTotal = e.PageBounds.Width / 2

        Dim widthNome As SizeF = e.Graphics.MeasureString(Login.wEmpreNome, bold)
        Dim XNome As Single = Convert.ToSingle(tamanhoTotal - widthNome.Width / 2)
        e.Graphics.DrawString(Login.wEmpreNome, bold, Brushes.Black, XNome, 60, New StringFormat()) 'Imprime o Nome da Empresa


        tamanhoTotal = e.PageBounds.Width / 2
        Dim widthEnder As SizeF = e.Graphics.MeasureString(Login.wEmpEnder, FonteT10)
        Dim XEnder As Single = Convert.ToSingle(tamanhoTotal - widthEnder.Width / 2)
        e.Graphics.DrawString(Login.wEmpEnder, FonteT10, Brushes.Black, XEnder, 80, New StringFormat())

        tamanhoTotal = e.PageBounds.Width / 2
        Dim widthtit As SizeF = e.Graphics.MeasureString("Relação de Pedidos", xNegrito)
        Dim Xtit As Single = Convert.ToSingle(tamanhoTotal - widthtit.Width / 2)
        e.Graphics.DrawString("Relação de Pedidos", xNegrito, Brushes.Black, Xtit, 100, New StringFormat())
        tamanhoTotal = e.PageBounds.Width / 2
        Dim widthbipe As SizeF = e.Graphics.MeasureString(dtpData.Text, xNegrito)
        Dim Xbipe As Single = Convert.ToSingle(tamanhoTotal - widthbipe.Width / 2)
        e.Graphics.DrawString(dtpData.Text, xNegrito, Brushes.Black, Xbipe, 120, New StringFormat())

        Dim printStudentNameFormat As New StringFormat()

        printStudentNameFormat.Alignment = StringAlignment.Far

        x = x + 20
        e.Graphics.DrawLine(pen, 0, x, 400, x)
        x = x + 10
        e.Graphics.DrawString("Pedido", xNegrito, Brushes.Black, leftMargin + 10, x, New StringFormat())
        e.Graphics.DrawString("Tp", FonteT10, Brushes.Black, leftMargin + 90, x, New StringFormat())
        e.Graphics.DrawString("Endereço", FonteT10, Brushes.Black, leftMargin + 110, x, New StringFormat())

        x = x + 20
        e.Graphics.DrawLine(pen, 0, x, 400, x)
        x = x + 20
        While wdados <= Dgv.RowCount - 1
            e.Graphics.DrawString(Dgv.Rows(wdados).Cells(0).Value, FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
            e.Graphics.DrawString(Dgv.Rows(wdados).Cells(3).Value, Fonte8, Brushes.Black, leftMargin + 90, x, New StringFormat())
            Dim Vendas As New ClnVendas
            Dim RsVendaI As SqlDataReader
            RsVendaI = Vendas.PesquisaVenda(Dgv.Rows(wdados).Cells(0).Value)
            If RsVendaI.Read Then
                If CStr(RsVendaI.Item("enderecoent")).Length > 25 Then
                    e.Graphics.DrawString(CStr(RsVendaI.Item("enderecoent")).Substring(0, 25), FonteT10, Brushes.Black, leftMargin + 110, x, New StringFormat())
                Else
                    e.Graphics.DrawString(CStr(RsVendaI.Item("enderecoent")), FonteT10, Brushes.Black, leftMargin + 110, x, New StringFormat())
                End If
                x = x + 20
                e.Graphics.DrawString(CStr(RsVendaI.Item("bairroent")) & " - " & CStr(RsVendaI.Item("cepent")), FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
            End If
            RsVendaI.Close()
            x = x + 20
            wdados = wdados + 1
        End While
        'QTD por ULTIMO
        e.Graphics.DrawLine(pen, 0, x, 400, x)
        x = x + 20
        e.Graphics.DrawString(Dgv.RowCount & " Registro(s)", xNegrito, Brushes.Black, leftMargin + 10, x, New StringFormat())

        x = x + 20
        e.Graphics.DrawLine(pen, 0, x, 400, x)
        x = x + 60
        tamanhoTotal = e.PageBounds.Width / 2

        Dim strFormat As SizeF
        strFormat = e.Graphics.MeasureString(DateTime.Now.ToString, FonteT10)
        Dim Xrodape As Single = Convert.ToSingle(tamanhoTotal - strFormat.Width / 2)
        e.Graphics.DrawString(DateTime.Now.ToString, FonteT10, Brushes.Black, Xrodape, x, New StringFormat())
        x = x + 20

        tamanhoTotal = e.PageBounds.Width / 2

        strFormat = e.Graphics.MeasureString("Impresso : " & Trim(Login.UsernameTextBox.Text), FonteT10)
        Xrodape = Convert.ToSingle(tamanhoTotal - strFormat.Width / 2)
        e.Graphics.DrawString("Impresso : " & Trim(Login.UsernameTextBox.Text), FonteT10, Brushes.Black, Xrodape, x, New StringFormat())
        x = x + 20
        e.Graphics.DrawString("*", FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
        x = x + 20
        e.Graphics.DrawString("*", FonteT10, Brushes.Black, leftMargin + 10, x, New StringFormat())
        ' The logo is read from logo.jpg in the application folder. Using disposes the image, so
        ' the file is not kept locked. A missing or unreadable file leaves the logo out.
        Try
            Using logo As Drawing.Image = Drawing.Image.FromFile(Application.StartupPath & "\logo.jpg")
                e.Graphics.DrawImage(logo, 100, 0, 100, 50)
            End Using
        Catch ex As Exception
        End Try

        e.HasMorePages = False
        pen.Dispose()
        Fonte8.Dispose()
        FonteT10.Dispose()
        bold.Dispose()
        Fontnegrito.Dispose()
        xNegrito.Dispose()


    End Sub
End Class
