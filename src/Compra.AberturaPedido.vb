' Opens, creates and prints purchase orders on the Compra form. Pressing Enter in txtPedido either
' loads an existing order through ClnCompra.PesquisaVenda and then the supplier record and the
' three grids, or, when the box is empty or "0", saves a blank open order and reads back its
' number. Typing in txtProduto reloads the product grid and fills the cost, tax and description
' fields from the product code in the selected row. btnImpPEnt builds a plain-text ticket from
' dgvItens, per-item delivery records and dgvPgto, writes it to a file and runs a batch file, or
' sends a PrintDocument straight to a printer. The handlers share the class-level row counter
' wdados and the product fields wcdPro, wFCal, wmin, wdesconto and wDesc with the rest of the
' class.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Partial Public Class Compra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Printing happens only when both prompts are answered Yes. Answering No to the reduced-form
    ''' question ends the handler without printing anything. Login.wTipoPedido picks the route: any
    ''' value other than "P" gives the text ticket, and "P" gives the PrintDocument.
    ''' </summary>
    Private Sub btnImpPEnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpPEnt.Click
        ' wdados is a class-level row index that both loops below reuse, so it must start at row 0
        ' here.
        wdados = 0
        Dim resp As Integer
        resp = MessageBox.Show("Deseja Imprimir o Pedido? " & txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo)


        If resp = vbYes Then

            Dim r As Integer
            Dim arq As StreamWriter
            Dim dialog As SaveFileDialog

            Dim wespera, wprod, wqtd, wdeposito, wval, wFrete, wDescarga, wtot, wnota, wobserv, wdescped, wst, wfrase As String
            r = MessageBox.Show("Emitir em Formulario Reduzido ? ", txtNome.Text, MessageBoxButtons.YesNo)
            If r = vbYes Then

                If Login.wTipoPedido <> "P" Then

                    dialog = New SaveFileDialog

                    wfrase = ""
                    ' StreamWriter(path) overwrites any earlier Texto.txt in the Princi.wLocalImp
                    ' folder. The Finally block closes the file even if building the text throws,
                    ' but the exception still propagates, so impre.bat is not run in that case.
                    arq = New StreamWriter(Princi.wLocalImp & "\Texto.txt")
                    Try

                    wfrase = wfrase & Login.wEmpreNome & vbNewLine
                    wfrase = wfrase & Login.wEmpEnder & vbNewLine
                    wfrase = wfrase & "   " & Login.wEmpTel & vbNewLine
                    ' From here on each body line ends with vbLf followed by vbCr, while the three
                    ' header lines above use vbNewLine.
                    wfrase = wfrase & "----------------------------------------------" & vbLf & vbCr
                    wfrase = wfrase & Chr(14) & "< < PEDIDO DE COMPRA > >" & vbLf & vbCr
                    wfrase = wfrase & "----------------------------------------------" & vbLf & vbCr
                    wfrase = wfrase & "Fornecedor:" & vbLf & vbCr
                    wfrase = wfrase & txtNome.Text & vbLf & vbCr
                    wfrase = wfrase & mskTelefone.Text & vbLf & vbCr
                    wfrase = wfrase & "----------------------------------------------" & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & txtObs.Text & vbLf & vbCr

                    wfrase = wfrase & "*============================================*" & vbLf & vbCr
                    wfrase = wfrase & " PED.: " & txtPedido.Text & "  " & DtpData.Text & vbLf & vbCr
                    wfrase = wfrase & " Qtd Unid Produto           PUnit     PTotal" & vbLf & vbCr
                    wfrase = wfrase & "----------------------------------------------" & vbLf & vbCr

                    ' Walks every row of dgvItens by column position: cell 0 is matched against
                    ' the delivery seqped, cell 1 is printed as the text, cell 2 after the number,
                    ' cell 3 first on the line, and cells 4 and 8 as currency. Cell 5 gives an
                    ' extra line, cell 11 a note, cell 9 is compared with cell 3, and cell 10
                    ' holds a flag.
                    While wdados <= dgvItens.RowCount - 1
                        wprod = dgvItens.Rows(wdados).Cells(0).Value
                        wqtd = dgvItens.Rows(wdados).Cells(1).Value
                        wdeposito = dgvItens.Rows(wdados).Cells(2).Value
                        wval = dgvItens.Rows(wdados).Cells(3).Value
                        wFrete = dgvItens.Rows(wdados).Cells(4).Value

                        wDescarga = dgvItens.Rows(wdados).Cells(5).Value
                        wtot = dgvItens.Rows(wdados).Cells(8).Value

                        wnota = dgvItens.Rows(wdados).Cells(11).Value

                        wobserv = dgvItens.Rows(wdados).Cells(9).Value
                        wespera = dgvItens.Rows(wdados).Cells(10).Value

                        Dim wdescricao As String
                        ' Cell 1 text is cut to its first 35 characters. For example, a
                        ' 40-character entry keeps only 35.
                        wdescricao = wqtd
                        If wdescricao.Length > 35 Then
                            wdescricao = wdescricao.Substring(0, 35)
                        End If

                        ' The String cell is converted to a number implicitly for the comparison.
                        ' A negative value gets the " Dev./Troca" suffix on the same line.
                        If wval < 0 Then
                            wfrase = wfrase & wval & " " & wdeposito & " " & wdescricao & " Dev./Troca" & vbLf & vbCr
                        Else
                            wfrase = wfrase & wval & " " & wdeposito & " " & wdescricao & vbLf & vbCr
                        End If

                        ' FormatCurrency uses the current culture's currency symbol and decimal
                        ' separator.
                        wfrase = wfrase & FormatCurrency(CDbl(wFrete)) & " " & FormatCurrency(CDbl(wtot)) & vbLf & vbCr

                        ' The cell 5 line is added only when its value is above zero.
                        If wDescarga > 0 Then
                            wfrase = wfrase & "Frete. " & wDescarga & vbLf & vbCr
                        End If
                        ' Notes longer than 35 characters are cut to 35, notes of 2 to 35
                        ' characters are printed whole, and notes of 0 or 1 characters are left
                        ' out.
                        If wnota.Length > 35 Then
                            wfrase = wfrase & wnota.Substring(0, 35) & vbLf & vbCr
                        Else
                            If wnota.Length > 1 Then
                                wfrase = wfrase & wnota & vbLf & vbCr
                            End If
                        End If
                        ' An "E" in cell 10 adds the waiting-balance line under the item.
                        If wespera = "E" Then
                            wfrase = wfrase & "...Saldo em Espera **** " & vbLf & vbCr
                        End If

                        ' The whole order's delivery list is queried again for every item row and
                        ' filtered here by seqped, so an order with N items runs N queries.
                        Dim obj As New ClnEntregas
                        Dim rEntrega As SqlDataReader
                        rEntrega = obj.ListEntregas(txtPedido.Text)

                        While rEntrega.Read()
                            If rEntrega("seqped") = wprod Then
                                ' Delivery lines are written only when the cell 2 text is longer
                                ' than one character.
                                If wdeposito.Length > 1 Then
                                    wfrase = wfrase & "     * " & rEntrega("qtd") & " " & wdeposito & " " & rEntrega("motorista") & " -> " & rEntrega("data") & vbLf & vbCr
                                End If
                            End If

                        End While
                        ' The reader is closed before the next row opens a new one through
                        ' ListEntregas.
                        rEntrega.Close()

                        ' When cell 9 is positive, a remainder line is printed. For example, cell
                        ' 3 = 10 and cell 9 = 4 print "Resta.. 6", while equal values print
                        ' "Retirado Total".
                        If wobserv > 0 Then
                            wfrase = wfrase & "            ----------------------------------" & vbLf & vbCr
                            If CDbl(wobserv) <> CDbl(wval) Then
                                wfrase = wfrase & "            Resta.. " & (wval - wobserv).ToString & "  " & wdeposito & vbLf & vbCr
                            Else
                                wfrase = wfrase & "            Retirado Total  " & vbLf & vbCr
                            End If
                        End If
                        wdados = wdados + 1

                    End While
                    ' Label16 and Label10 are converted with CDbl and stored back as strings, so
                    ' the totals below use the Double's current-culture text rather than the label
                    ' text as shown.
                    wst = Label16.Text
                    wst = CDbl(wst)
                    wdescped = Label10.Text
                    wdescped = CDbl(wdescped)

                    wfrase = wfrase & "----------------------------------------------" & vbLf & vbCr
                    ' The discount part of the total line appears only when Val of the converted
                    ' discount text is greater than zero.
                    If Val(wdescped) > 0 Then
                        wfrase = wfrase & "TOTAL......" & FormatCurrency(CDbl(wst)) & " DESC. S/PED.." & FormatCurrency(CDbl(wdescped)) & vbLf & vbCr
                    Else
                        wfrase = wfrase & "TOTAL......" & FormatCurrency(CDbl(wst)) & vbLf & vbCr
                    End If

                    wfrase = wfrase & "----------------------------------------------" & vbLf & vbCr
                    ' wdados is reset so the payment loop starts at the first dgvPgto row. Each
                    ' row prints cell 1 followed by cell 2 as currency.
                    wdados = 0

                    While wdados <= dgvPgto.RowCount - 1

                        wprod = dgvPgto.Rows(wdados).Cells(1).Value
                        wqtd = dgvPgto.Rows(wdados).Cells(2).Value

                        wfrase = wfrase & wprod & "  " & FormatCurrency(CDbl(wqtd)) & vbLf & vbCr
                        wdados = wdados + 1

                    End While
                    ' The footer carries the grand total label, a signature line, the current date
                    ' and time, the logged-in user name and the machine's host name.
                    wfrase = wfrase & "------------------------------" & vbLf & vbCr
                    wfrase = wfrase & "Total... " & lblTotalNota.Text & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & "__________________________________________" & vbLf & vbCr
                    wfrase = wfrase & "      Representante" & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & "        " & Date.Now.ToString & vbLf & vbCr
                    wfrase = wfrase & "Atendido por : " & Login.UsernameTextBox.Text & vbLf & vbCr

                    wfrase = wfrase & " " & vbCrLf

                    wfrase = wfrase & " Terminal.." & System.Net.Dns.GetHostName & vbCrLf

                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr
                    wfrase = wfrase & " " & vbLf & vbCr

                    wfrase = wfrase & "----------------------------------------------" & vbLf & vbCr
                    ' The whole ticket is upper-cased, and only these five accented capitals are
                    ' swapped for plain letters. Other accented letters such as Á, Ê or Ó stay as
                    ' they are. Repeating ToUpper on each call has no further effect.
                    wfrase = Replace(wfrase.ToUpper, "Ç", "C")
                    wfrase = Replace(wfrase.ToUpper, "Ã", "A")
                    wfrase = Replace(wfrase.ToUpper, "Õ", "O")
                    wfrase = Replace(wfrase.ToUpper, "É", "E")
                    wfrase = Replace(wfrase.ToUpper, "Í", "I")

                    arq.Write(wfrase)
                    Finally
                    arq.Close()
                    End Try
                    ' Shell runs impre.bat from the current working directory without waiting
                    ' (Wait = False), so the handler returns at once. The file has already been
                    ' closed by the Finally block.
                    Shell("impre.bat", AppWinStyle.MinimizedFocus, False)

                Else
                    ' A new PrintDocument is created on each click and stored in m_PrintDocument4.
                    ' The landscape flag is set on its printer's default page settings.
                    m_PrintDocument4 = New System.Drawing.Printing.PrintDocument()
                    PrintPreviewDialog1.Text = "Vizualizando Impressão"
                    m_PrintDocument4.PrinterSettings.DefaultPageSettings.Landscape = True
                    ' The printer name is overridden only when Login.wNomeImpressoraCupom has at
                    ' least two characters. Otherwise the default printer is used.
                    If Login.wNomeImpressoraCupom.Length >= 2 Then
                        Me.m_PrintDocument4.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
                    End If
                    ' The preview and page-setup dialogs are bound to the document but never
                    ' shown. Print() sends the job directly.
                    PrintPreviewDialog1.Document = m_PrintDocument4
                    PageSetupDialog1.Document = m_PrintDocument4
                    PageSetupDialog1.PageSettings.Landscape = False
                    m_PrintDocument4.Print()

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter either loads the typed order or creates a new one. After that, every key is filtered
    ''' so that "." becomes ",", a second comma is dropped, and anything other than digits,
    ''' Backspace and "," is blocked.
    ''' </summary>
    Private Sub txtPedido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPedido.KeyPress

        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            ' These controls are enabled before the lookup, so they stay enabled even when the
            ' order number is not found.
            btnDesconto.Enabled = True
            btnPgto.Enabled = True
            txtPedido.Enabled = False
            txtNome.Enabled = True
            btnCancelar.Enabled = True
            btnFechar.Enabled = True
            ' AndAlso keeps the numeric comparison from running on empty text. Both "" and "0"
            ' fall through to creating a new order.
            If txtPedido.Text <> "" AndAlso txtPedido.Text <> 0 Then
                Dim objt As New ClnCompra
                Dim Vendat As SqlDataReader
                Vendat = objt.PesquisaVenda(txtPedido.Text)
                If Vendat.Read Then
                    ' Fields are first filled from the order row. The supplier lookup below
                    ' overwrites phone, representative and name when the supplier exists.
                    mskTelefone.Text = CStr(Vendat("telefone")).Replace(" ", "")
                    txtRepresenta.Text = Vendat("representante")
                    txtObs.Text = Vendat("observacao")
                    txtCod_for.Text = Vendat("cod_for")
                    dtpDatEntrega.Value = Vendat("dataentrega")
                    dtpDatEntrega.Enabled = True
                    txtNota.Text = Vendat("nota")

                    ' Status "P" is treated as closed: the item entry boxes are hidden, delete and
                    ' discount are disabled, and printing is enabled. Any other status shows the
                    ' boxes and enables delete.
                    If CStr(Vendat("estatus")) = "P" Then
                        DtpData.Text = Vendat("data")
                        lblEstatus.Text = "Pedido Fechado"
                        btnFechar.Enabled = False
                        txtProduto.Visible = False
                        txtQtd.Visible = False
                        txtLoc.Visible = False
                        txtCusto.Visible = False
                        txticm.Visible = False
                        txtFrete.Visible = False
                        txtDescarga.Visible = False
                        txtObservacao.Visible = False
                        btnExcluir.Enabled = False
                        btnDesconto.Enabled = False
                        btnImpPEnt.Enabled = True
                    Else
                        lblEstatus.Text = "Pedido em Aberto"
                        btnFechar.Enabled = True
                        txtProduto.Visible = True
                        txtQtd.Visible = True
                        txtLoc.Visible = True
                        txtCusto.Visible = True
                        txticm.Visible = True
                        txtFrete.Visible = True
                        txtDescarga.Visible = True
                        txtObservacao.Visible = True
                        btnExcluir.Enabled = True
                    End If

                    Label18.Text = txtPedido.Text
                    Label18.Visible = True
                    Dim objf As New clnFornecedor
                    Dim f As SqlDataReader
                    ' The supplier is found by the cod_for that was just copied from the order. If
                    ' no supplier is found, focus goes to txtNome so it can be typed.
                    f = objf.PesquisaFornec(txtCod_for.Text)
                    If f.Read Then
                        txtNome.Text = f("razao")
                        mskTelefone.Text = CStr(f("telefone")).Replace(" ", "")
                        txtRepresenta.Text = f("contato")
                        txtNome.Text = f("razao")
                        txtNome.Enabled = False
                        mskTelRep.Enabled = False
                        txtRepresenta.Enabled = False
                        txtObservacao.Enabled = False
                        txtQtd.Enabled = False
                        txtProduto.Enabled = True
                        txtLoc.Enabled = True
                        txtQtd.Enabled = True
                        txtObservacao.Enabled = True
                        txtCusto.Enabled = True
                        txticm.Enabled = True
                        txtFrete.Enabled = True
                        txtDescarga.Enabled = True
                        txtNota.Enabled = True
                        dtpDatEntrega.Enabled = True
                        txtObs.Enabled = True
                        txtRepresenta.Focus()
                    Else
                        txtNome.Focus()
                    End If
                    f.Close()
                    ' controle must be read before Vendat.Close, because a closed reader cannot
                    ' return values.
                    Dim wControle As String = CStr(Vendat("controle"))
                    Vendat.Close()
                    CarregaGrid()
                    CarregaGrid2()
                    CarregaGrid3()
                    ' The first payment method is selected each time an order is loaded.
                    cmbForma.SelectedIndex = 0

                    txtNome.BackColor = Color.Pink
                    txtNome.Focus()
                    ' Controle "*" locks almost all editing and the discount, delete, payment and
                    ' cancel buttons. txtProduto is the one input left enabled.
                    If wControle = "*" Then
                        txtNome.Enabled = False
                        mskTelRep.Enabled = False
                        txtRepresenta.Enabled = False
                        txtObservacao.Enabled = False
                        txtQtd.Enabled = False
                        txtProduto.Enabled = True
                        txtLoc.Enabled = False
                        txtQtd.Enabled = False
                        txtObservacao.Enabled = False
                        txtCusto.Enabled = False
                        txticm.Enabled = False
                        txtFrete.Enabled = False
                        txtDescarga.Enabled = False
                        txtNota.Enabled = False
                        dtpDatEntrega.Enabled = False
                        txtObs.Enabled = False
                        btnCancelar.Enabled = False
                        btnDesconto.Enabled = False
                        btnExcluir.Enabled = False
                        btnPgto.Enabled = False

                    End If

                Else
                    ' When the number is not found, txtPedido is enabled again and focused so
                    ' another number can be typed.
                    Vendat.Close()
                    txtNota.Text = 0
                    txtNome.BackColor = Color.Pink
                    txtPedido.Enabled = True
                    txtPedido.Focus()
                End If
            Else
                ' Saves a new order with status "O", zero value and discounts, user and supplier
                ' code "1", and both dates formatted dd/MM/yyyy. Its number is then read from the
                ' reader that UltimoRegistro("") returns.
                Dim wdisp As String
                wdisp = "D"
                Dim Ped = New ClnCompra()
                With Ped
                    .Data = Trim(Format(DtpData.Value, "dd/MM/yyyy"))
                    .Estatus = "O"
                    .Controle = " "
                    .valor = 0
                    .Cod_Usu = "1"
                    .cod_for = "1"
                    .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                    .DescontoP = 0
                    .DescontoV = 0
                    .Observacao = txtObs.Text
                    .Disponivel = wdisp
                    .Nota = txtNota.Text
                End With

                Ped.Gravar()

                txtPedido.Enabled = False
                Dim red As SqlDataReader
                red = Ped.UltimoRegistro("")

                If red.Read Then
                    txtPedido.Text = red("numpedido")

                End If
                red.Close()
                Label18.Text = txtPedido.Text
                Label18.Visible = True
                ' txtPedido is hidden and Label18 shows the new number in its place.
                txtPedido.Visible = False
                txtNome.BackColor = Color.Pink
                txtNome.Focus()

            End If

        End If
        ' This filter also runs after the Enter branch. For Enter it sets KeyChar to NullChar, on
        ' top of Handled = True.
        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If
        If e.KeyChar = ","c And InStr(txtPedido.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
            Exit Sub
        End If
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then
            e.KeyChar = ControlChars.NullChar
        End If

    End Sub

    ''' <summary>
    ''' Enter on an empty name keeps focus here. Otherwise mskTelefone is highlighted and a Tab
    ''' keystroke moves focus along the tab order. The phone, representative and second-phone
    ''' handlers below follow the same pattern.
    ''' </summary>
    Private Sub txtNome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNome.KeyPress
        txtNome.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtNome.Text.Length < 1 Then
                txtNome.Focus()
            Else
                mskTelefone.BackColor = Color.Pink
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires on every keystroke and also whenever code assigns txtNome.Text, as the order load
    ''' does, so CarregaGrid can run several times while an order is opened.
    ''' </summary>
    Private Sub txtNome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        CarregaGrid()
    End Sub
    Private Sub txtProduto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProduto.KeyDown
        ' KeyValue 40 is the Down arrow key, which moves focus into the dgv product grid.
        If e.KeyValue = 40 Then
            dgv.Focus()
        End If
    End Sub
    Private Sub txtProduto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProduto.KeyPress
        ' txtObservacao is cleared on every key press here, and an apostrophe is typed as a space
        ' instead.
        txtObservacao.Clear()
        If e.KeyChar = "'" Then
            e.KeyChar = " "
        End If
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            txtLoc.BackColor = Color.Pink
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Every text change reloads dgv through CarregaGrid4, then looks up the product whose code is
    ''' in cell 5 of the current row. The empty Catch swallows every error, including the case where
    ''' dgv has no current row, and leaves the fields unchanged.
    ''' </summary>
    Private Sub txtProduto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProduto.TextChanged
        txtProduto.BackColor = Color.Pink
        CarregaGrid4()
        Try


            Dim CDBARRA As String
            CDBARRA = dgv.CurrentRow.Cells(5).Value
            txtCodigo.Text = dgv.CurrentRow.Cells(5).Value
            If txtCodigo.Text <> "" Then
                txticm.Text = 0

                Dim r As SqlDataReader
                Dim ObjProduto As New ClnProduto
                r = ObjProduto.PesqProd(txtCodigo.Text)

                If r.Read Then
                    ' These class-level product fields are set here for use elsewhere in the
                    ' class. wdesconto is always reset to 0.
                    wcdPro = r("codigo")
                    wFCal = r("formacalculo")
                    wmin = r("qtdminima")
                    wdesconto = 0

                    lblValUni.Text = r("custo")
                    txtCusto.Text = r("custo")
                    txticm.Text = r("icm")
                    ' txtFrete receives the product's ipi column and txtDescarga its iss column.
                    txtFrete.Text = r("ipi")
                    txtDescarga.Text = r("iss")
                    wDesc = r("descricao")

                    lblDescricao.Text = wDesc
                    txtQtd.Text = Replace(txtQtd.Text, ",", ".")
                    lblValUni.Text = Replace(lblValUni.Text, ".", "")
                    lblValUni.Text = Replace(lblValUni.Text, ",", ".")
                    lblValUni.Text = Val(lblValUni.Text).ToString
                    lblValUni.Text = Format(Convert.ToDouble(lblValUni.Text), "##,##0.00")

                    Dim ObjVendas As New ClnVendas
                    Dim fotoExiste As Boolean
                    ' The photo is looked for as Foto\<code>.jpg under the startup path, falling
                    ' back to Foto\Deposito.jpg. If neither file exists, the previous image stays.
                    ' The old image is disposed only after the new one is assigned, and
                    ' Image.FromFile keeps the loaded file locked while the image is in use.
                    fotoExiste = System.IO.File.Exists(Application.StartupPath & "\Foto\" & Trim(wcdPro) & ".jpg")
                    Dim wImgAnt As Image = picFotPro.Image

                    If fotoExiste = True Then
                        picFotPro.Visible = True
                        picFotPro.Image = Image.FromFile(Application.StartupPath & "\Foto\" & Trim(wcdPro) & ".jpg")
                        If wImgAnt IsNot Nothing Then wImgAnt.Dispose()
                        picFotPro.SizeMode = (PictureBoxSizeMode.StretchImage)
                    Else
                        fotoExiste = System.IO.File.Exists(Application.StartupPath & "\Foto\" & "Deposito.jpg")
                        If fotoExiste = True Then
                            picFotPro.Visible = True
                            picFotPro.Image = Image.FromFile(Application.StartupPath & "\Foto\" & "Deposito.jpg")
                            If wImgAnt IsNot Nothing Then wImgAnt.Dispose()
                            picFotPro.SizeMode = (PictureBoxSizeMode.StretchImage)
                        End If
                    End If
                    ' Quantity and location are reset to 0 only when the product was found.
                    txtQtd.Text = 0
                    txtLoc.Text = 0

                End If
                r.Close()


            End If
        Catch ex As Exception

        End Try


    End Sub
    Private Sub mskTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTelefone.KeyPress
        mskTelefone.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If mskTelefone.Text.Length < 1 Then
                mskTelefone.Focus()
            Else
                txtRepresenta.BackColor = Color.Pink
                SendKeys.Send("{TAB}")
            End If
        End If

    End Sub

    Private Sub txtRepresenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRepresenta.KeyPress
        txtRepresenta.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtRepresenta.Text.Length < 1 Then
                txtRepresenta.Focus()
            Else
                mskTelRep.BackColor = Color.Pink
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    Private Sub mskTelRep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTelRep.KeyPress
        mskTelRep.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If mskTelRep.Text.Length < 1 Then
                mskTelRep.Focus()
            Else
                txtObs.BackColor = Color.Pink
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter here moves focus straight to dtpDatEntrega with Focus() rather than a Tab keystroke.
    ''' </summary>
    Private Sub txtObs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObs.KeyPress
        txtObs.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            dtpDatEntrega.BackColor = Color.Pink
            dtpDatEntrega.Focus()
        End If
    End Sub

End Class
