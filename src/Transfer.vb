' Runs a stock-transfer form. A transfer is created as an order header with status "T", items are
' added to it from a product search grid, and it is later confirmed, printed or deleted. Values
' typed into the form are copied into ClnVendas and ClnProduto objects, whose methods write to the
' database, and the CarregaGrid routines then reload the four grids. txtPedido holds the order
' being edited, while lblPed holds the order selected for viewing, printing and confirming, so
' each handler depends on whichever of the two it reads being set first. The field wdados is the
' row cursor shared by the print loop and the confirmation loops, and each of them sets it to 0
' before walking dgvPesTransf.
Imports System.Net

Public Class Transfer
    ''' <summary>
    ''' Row index shared by btnImprimir_Click and btnConfirma_Click; both reset it to 0 before
    ''' looping, so a value left from an earlier run cannot skip rows.
    ''' </summary>
    Dim wdados As Integer = 0
    Dim L As Integer = 0
    ''' <summary>
    ''' Fills dgvProdutos with the result of PesquisaItem for the current search text, with
    ''' TabelaProduto set to "V" first. It then sets column widths and right-aligns columns 0, 3 and
    ''' 4. Any exception is swallowed, so the form keeps whatever the grid holds at that point.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim CnProduto As New ClnProduto

            CnProduto.TabelaProduto = "V"

            ' Each column name below must exist in the PesquisaItem result; a missing one throws,
            ' and the catch skips the remaining formatting.
            dgvProdutos.DataSource = CnProduto.PesquisaItem(txtProduto.Text).Tables(0)
            dgvProdutos.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            dgvProdutos.Columns("codigo").Width = 40
            dgvProdutos.Columns("qtd").Width = 60
            dgvProdutos.Columns("referencia").Width = 60
            dgvProdutos.Columns("descricao").Width = 240
            dgvProdutos.Columns("unidade").Width = 30
            dgvProdutos.Columns("venda").DefaultCellStyle.Format = "C2"
            dgvProdutos.Columns("venda").Width = 70
            With dgvProdutos.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            End With

            With dgvProdutos.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgvProdutos.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Lists transfers in dgvTransfer, passing an empty string to ListaTransfer. Column 4 is the
    ''' cell that dgvTransfer_DoubleClick compares with "*" to decide whether a transfer is
    ''' confirmed. Errors are swallowed as in CarregaGrid.
    ''' </summary>
    Private Sub CarregaGrid1()

        Try
            Dim cnVenda As New ClnVendas
            dgvTransfer.DataSource = cnVenda.ListaTransfer(Trim("")).Tables(0)
            dgvTransfer.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            dgvTransfer.Columns("numpedido").Width = 60
            dgvTransfer.Columns("data").Width = 70
            dgvTransfer.Columns("nome").Width = 150
            dgvTransfer.Columns("observacao").Width = 150
            dgvTransfer.Columns("Controle").Width = 40
            With dgvTransfer.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            End With

            With dgvTransfer.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Loads the items of the order whose number is in txtPedido into dgvItens, the grid that
    ''' btnCancItem_Click reads. Unlike CarregaGrid and CarregaGrid1 it has no Try, so any failure
    ''' reaches the calling handler.
    ''' </summary>
    Private Sub CarregaGrid2()
        Dim Cnvenda As New ClnVendas
        dgvItens.DataSource = Cnvenda.ListaItens(txtPedido.Text).Tables(0)

        dgvItens.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro
        dgvItens.Columns("Seq").Width = 50
        dgvItens.Columns("Descricao").Width = 150
        dgvItens.Columns("Unid").Width = 40
        dgvItens.Columns("Qtd").Width = 70
        dgvItens.Columns("Valor").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Valor").Width = 70
        dgvItens.Columns("Desconto").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Desconto").Width = 50
        dgvItens.Columns("Total").DefaultCellStyle.Format = "C2"
        dgvItens.Columns("Total").Width = 80
        dgvItens.Columns("Entregue").Width = 60
        dgvItens.Columns("Observacao").Width = 150
        dgvItens.Columns("Codigo").Width = 50
        dgvItens.Columns("cod_aux").Width = 50
        dgvItens.Columns("Sit").Width = 30

        With dgvItens.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

        End With

        With dgvItens.Columns(3)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvItens.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvItens.Columns(5)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvItens.Columns(6)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvItens.Columns(7)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvItens.Columns(8)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With

    End Sub

    ''' <summary>
    ''' Loads the items of the order in lblPed into dgvPesTransf. Printing and confirmation read
    ''' this grid by cell index, so a change in the column order of ListaItens changes what those
    ''' loops read.
    ''' </summary>
    Private Sub CarregaGrid3()
        Dim Cnvenda As New ClnVendas
        dgvPesTransf.DataSource = Cnvenda.ListaItens(lblPed.Text).Tables(0)

        dgvPesTransf.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro
        dgvPesTransf.Columns("Seq").Width = 40
        dgvPesTransf.Columns("Descricao").Width = 200
        dgvPesTransf.Columns("Unid").Width = 40
        dgvPesTransf.Columns("Qtd").Width = 70
        dgvPesTransf.Columns("Valor").DefaultCellStyle.Format = "C2"
        dgvPesTransf.Columns("Valor").Width = 70
        dgvPesTransf.Columns("Desconto").DefaultCellStyle.Format = "C2"
        dgvPesTransf.Columns("Desconto").Width = 60
        dgvPesTransf.Columns("Total").DefaultCellStyle.Format = "C2"
        dgvPesTransf.Columns("Total").Width = 70
        dgvPesTransf.Columns("Entregue").Width = 70
        dgvPesTransf.Columns("Observacao").Width = 210
        dgvPesTransf.Columns("Codigo").Width = 70
        dgvPesTransf.Columns("Sit").Width = 30

        With dgvPesTransf.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

        End With

        With dgvPesTransf.Columns(3)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvPesTransf.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvPesTransf.Columns(5)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvPesTransf.Columns(6)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvPesTransf.Columns(7)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgvPesTransf.Columns(8)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With


    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Each loader reads its own control, so the order of these four calls does not change their
    ''' results.
    ''' </summary>
    Private Sub Transfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CarregaGrid()

        Call CarregaGrid1()
        Call CarregaGrid2()
        Call CarregaGrid3()
    End Sub

    ''' <summary>
    ''' Creates a new transfer header and puts the form into edit mode. The list, Abrir and Novo
    ''' stay disabled until btnGravar_Click re-enables them. The header is saved with status "T",
    ''' value 0, user and client codes "1", the login name as requester, and the dtpData date as
    ''' dd/MM/yyyy.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        dgvTransfer.Enabled = False
        btnAbrir.Enabled = False
        btnNovo.Enabled = False
        btnCancItem.Enabled = True
        btnGravar.Enabled = True
        txtNome.Text = Login.UsernameTextBox.Text
        txtObs.Enabled = True
        txtQtd.Enabled = True
        txtProduto.Enabled = True
        Dim Saldo As String = " "
        Dim CnOs As New ClnVendas
        With CnOs
            .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            .Estatus = "T"
            .Controle = " "
            .valor = 0
            .Cod_Usu = "1"
            .cod_cli = "1"
            .Nome = txtNome.Text
            .Endereco = ""
            .Bairro = ""
            .Cidade = ""
            .CEP = ""
            .Telefone = ""
            .Cpf_cnpj = ""
            .EnderecoEnt = ""
            .BairroEnt = ""
            .CEPEnt = ""
            .DataEnt = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            .Cond_Ped = ""
            .TipoPedido = ""
            .DescontoP = 0
            .DescontoV = 0
            .Observacao = txtObs.Text
            .Disponivel = Saldo
            .Objetivo = ""


        End With
        ' Gravar does not hand back the new number, so it is read back on the next lines.
        CnOs.Gravar()
        txtPedido.Enabled = False

        ' The row returned by UltimoRegistro is taken as the one just saved. Its number goes into
        ' txtPedido, which item entry uses, and into lblPed, which printing and confirmation use.
        ' If no row is read, both keep their previous values.
        Dim dr As SqlClient.SqlDataReader = CnOs.UltimoRegistro("")

        If dr.Read Then
            txtPedido.Text = dr.Item("numpedido")
            lblPed.Text = dr.Item("numpedido")
        End If
        dr.Close()

        txtObs.BackColor = Color.Pink
        txtObs.Focus()
        Call CarregaGrid2()
    End Sub

    ''' <summary>
    ''' Builds a text receipt for the transfer in lblPed from the rows of dgvPesTransf and writes it
    ''' to Texto.txt under Princi.wLocalImp. It then prints it, either through SI300_iImprimirTexto
    ''' or by running impre.bat. dgvPesTransf must already show that transfer's items, which
    ''' dgvTransfer_DoubleClick ensures by calling CarregaGrid3.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

        wdados = 0


        Dim resposta As Integer = MessageBox.Show("Deseja Imprimir a Transferencia? " & lblPed.Text, lblNome.Text, MessageBoxButtons.YesNo)

        If resposta = DialogResult.Yes Then
            Dim dlgArquivo = New SaveFileDialog
            Dim ms As String

            Dim wQtdEntr As String
            Dim wvalor As String
            Dim wvalorTOT As String
            Dim wqtd As String
            Dim wvalorU As String
            Dim wUnid As String
            Dim wDescV As String
            Dim wDescricao As String
            Dim wObs As String
            Dim wDeliv As String
            Dim RetornoImpr As Integer

            ms = ""

            ' The writer is opened before the Try, so a bad folder throws before the Finally runs.
            ' Once the writer is open, the Finally disposes it even if a row fails to format.
            Dim arquivo As New System.IO.StreamWriter(Princi.wLocalImp + "\Texto.txt")
            Try


            Dim observacoes As String = " "


            ms = ms + Login.wEmpreNome + vbCrLf
            ms = ms + Login.wEmpEnder + vbCrLf
            ms = ms + "   " + Login.wEmpTel + vbCrLf
            ' Most lines end in vbLf followed by vbCr, with a few vbCrLf endings; the whole
            ' receipt keeps this mix.
            ms = ms & "----------------------------------------------" & vbLf & vbCr
            ms = ms & ChrW(14) & "<" & " TRANSFERENCIA DE PRODUTOS " & ">" & vbLf & vbCr

            ms = ms & "----------------------------------------------" & vbLf & vbCr
            ms = ms & "Solicitante." & vbLf & vbCr
            ms = ms & lblNome.Text & vbLf & vbCr
            ms = ms + txtObs.Text + vbLf + vbCr


            ms = ms & "----------------------------------------------" & vbLf & vbCr


            ms = ms & " Transf: " + lblPed.Text + "  " + lblData.Text & vbLf & vbCr


            '                       1234567890 1234 12.34  123456   123,45  123,45
            ms = ms + " Qtd Unid Produto           PUnit     PTotal" & vbLf & vbCr
            ms = ms & "----------------------------------------------" & vbLf & vbCr

            ' Reads every row by cell position, not by column name, from 0 through RowCount - 1.
            While wdados <= dgvPesTransf.RowCount - 1


                L = L + 1

                wUnid = dgvPesTransf.Rows(wdados).Cells(0).Value
                wDescricao = dgvPesTransf.Rows(wdados).Cells(1).Value
                wqtd = dgvPesTransf.Rows(wdados).Cells(2).Value
                wvalor = dgvPesTransf.Rows(wdados).Cells(3).Value
                wvalorU = dgvPesTransf.Rows(wdados).Cells(4).Value
                wvalorTOT = dgvPesTransf.Rows(wdados).Cells(5).Value
                wDescV = dgvPesTransf.Rows(wdados).Cells(6).Value
                wObs = dgvPesTransf.Rows(wdados).Cells(9).Value
                wQtdEntr = dgvPesTransf.Rows(wdados).Cells(7).Value
                wDeliv = dgvPesTransf.Rows(wdados).Cells(8).Value

                ' Descriptions are cut to 35 characters to fit the receipt width.
                If wDescricao.Length > 35 Then
                    wDescricao = wDescricao.Substring(0, 35)
                End If
                ' A negative value in cell 3 tags the line. For example, -2 prints "-2 <cell 2>
                ' <description> Dev./Troca".
                If CDbl(wvalor) < 0 Then

                    ms = ms & wvalor & " " & wqtd & " " & wDescricao & " Dev./Troca" & vbLf & vbCr
                Else
                    ms = ms & wvalor & " " & wqtd & " " & wDescricao & vbLf & vbCr
                End If


                ' CDbl throws on an empty or non-numeric cell. That leaves the handler through the
                ' Finally, so nothing is sent to print.
                ms = ms & FormatCurrency(CDbl(wvalorU), 2) & " " & FormatCurrency(CDbl(wDescV), 2) & vbLf & vbCr


                If CDbl(wvalorTOT) > 0 Then
                    ms = ms & "Desc. " & wvalorTOT & vbLf & vbCr
                End If

                ' Observations longer than 35 characters are cut, and those of 0 or 1 characters
                ' are left out.
                If wObs.Length > 35 Then
                    ms = ms & wObs.Substring(0, 35) & vbLf & vbCr
                ElseIf wObs.Length > 1 Then
                    ms = ms & wObs & vbLf & vbCr
                End If
                ' A value of "E" in cell 8 adds a line saying the balance is on hold.
                If wDeliv = "E" Then
                    ms = ms & "..." & "Saldo em Espera **** " & vbLf & vbCr
                End If

                ' Runs only when cell 7 is positive. If cell 3 is 10 and cell 7 is 4, it prints
                ' "Resta.. 6" followed by cell 2; equal values print "Retirado Total" instead.
                If CDbl(wQtdEntr) > 0 Then
                    ms = ms + "            ----------------------------------" + vbLf + vbCr

                    If CDbl(wQtdEntr) <> CDbl(wvalor) Then
                        ms = ms & "            " & "Resta.. " & (CDbl(wvalor) - CDbl(wQtdEntr)).ToString & "  " & wqtd & vbLf & vbCr
                    Else
                        ms = ms & "            " & "Retirado Total  " & vbLf & vbCr
                    End If

                End If
                wdados = wdados + 1
            End While

            ms = ms & "----------------------------------------------" & vbLf & vbCr

            ms = ms + " " + vbLf + vbCr
            ms = ms + "**********************************************" + vbLf + vbCr

            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + "__________________________________________" & vbLf & vbCr
            ms = ms & "    Assinatura do Conferente" + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + "        " + Date.Now.ToString + vbLf + vbCr
            ' observacoes is still " " at this point, so this line shows a blank before the slash
            ' and then the login name.
            ms = ms + "Atendido/Impresso : " + observacoes + "/" + Trim(Login.UsernameTextBox.Text) + vbLf + vbCr
            ms = ms & " " & vbCrLf
            ms = ms & " Terminal.." & Dns.GetHostName & vbCrLf

            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr
            ms = ms + " " + vbLf + vbCr

            ms = ms & "----------------------------------------------" & vbLf & vbCr

            ' Uppercases the text, then swaps in plain capitals for the listed accented ones. For
            ' example, "Não" becomes "NÃO" and then "NAO". Other accented letters, such as Ê, stay
            ' as they are.
            ms = Replace(ms.ToUpper, "Ç", "C")
            ms = Replace(ms.ToUpper, "Ã", "A")
            ms = Replace(ms.ToUpper, "Õ", "O")
            ms = Replace(ms.ToUpper, "É", "E")
            ms = Replace(ms.ToUpper, "Í", "I")

            ' Closing here puts the whole file on disk before either print path runs.
            arquivo.Write(ms)
            arquivo.Close()
            Finally
                arquivo.Dispose()
            End Try

            ' Model "5" sends the text straight to SI300_iImprimirTexto. Any other model runs
            ' impre.bat with Wait set to False, so the handler returns without waiting for
            ' printing to finish.
            If Login.wModeloImpressora = "5" Then
                RetornoImpr = Declaracao_Func_SAT.SI300_iImprimirTexto(ms, 0)
            Else
                Shell("impre.bat", AppWinStyle.MinimizedFocus, False)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Every key paints the field pink. Enter moves on with a Tab keystroke only when txtNome has
    ''' text; otherwise focus stays here.
    ''' </summary>
    Private Sub txtNome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNome.KeyPress
        txtNome.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then ' o enter passa de campo em campo
            e.Handled = True
            If txtNome.Text.Length < 1 Then
                txtNome.Focus()
            Else
                txtObs.BackColor = Color.Pink
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks txtNome rather than txtObs, so an empty observation is allowed and only an empty name
    ''' keeps the user from moving on.
    ''' </summary>
    Private Sub txtObs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObs.KeyPress
        txtNome.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then ' o enter passa de campo em campo
            e.Handled = True
            If txtNome.Text.Length < 1 Then
                txtNome.Focus()
            Else
                txtProduto.BackColor = Color.Pink
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Down arrow (key value 40) moves focus into the product grid so a row can be picked with
    ''' the arrow keys.
    ''' </summary>
    Private Sub txtProduto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProduto.KeyDown
        If e.KeyValue = 40 Then
            dgvProdutos.Focus()
        End If

    End Sub

    ''' <summary>
    ''' A typed apostrophe becomes a space before the text reaches the search run by CarregaGrid.
    ''' </summary>
    Private Sub txtProduto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProduto.KeyPress
        txtNome.BackColor = Color.Pink
        If CStr(e.KeyChar) = "'" Then
            e.KeyChar = " "c
        End If

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then ' o enter passa de campo em campo
            e.Handled = True
            txtQtd.BackColor = Color.Pink
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' When the search returns no rows, CurrentRow is Nothing and the caught exception leaves
    ''' txtCodigo empty.
    ''' </summary>
    Private Sub txtProduto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProduto.TextChanged
        txtProduto.BackColor = Color.Pink



        ' Every change in the search text re-runs the product query. The code in cell 5 of the
        ' current row then becomes txtCodigo, its description is loaded through PesqProd, and the
        ' quantity is reset to 0.
        Call CarregaGrid()

        txtCodigo.Clear()
        Try
            Dim DevAux As String = dgvProdutos.CurrentRow.Cells.Item(5).Value
            txtCodigo.Text = dgvProdutos.CurrentRow.Cells.Item(5).Value
            If txtCodigo.Text <> "" Then
                Dim CnProduto As New ClnProduto
                Dim dr As SqlClient.SqlDataReader = CnProduto.PesqProd(txtCodigo.Text)
                If dr.Read Then
                    lblDescricao.Text = dr.Item("descricao")
                    txtQtd.Text = 0

                End If
                dr.Close()
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' On Enter, adds the selected product with the typed quantity to the order in txtPedido,
    ''' rewrites the header and reloads the grids. Other keys go to the character filter at the end.
    ''' Enter also passes through that filter, with Handled already set.
    ''' </summary>
    Private Sub txtQtd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtd.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            If txtCodigo.Text <> "" Then


                Dim wvalor As String = 0
                Dim wdesconto As String = 0
                Dim wdescV As String = 0
                Dim CnProduto As New ClnProduto
                Dim dr As SqlClient.SqlDataReader = CnProduto.PesqProd(txtCodigo.Text)
                If dr.Read Then
                    Dim wCod As String
                    wCod = dr.Item("codigo")


                    ' An empty quantity becomes 0, so pressing Enter with no quantity saves no
                    ' item.
                    If Trim(txtQtd.Text) = "" Then
                        txtQtd.Text = 0
                    End If
                    ' Adding the text to 0 converts it to a number and back, so " 5" becomes "5".
                    ' Non-numeric text throws, and this handler does not catch it.
                    txtQtd.Text = 0 + txtQtd.Text

                    ' The decimal comma is replaced by a dot before the value is stored in
                    ' qtd_prod.
                    txtQtd.Text = txtQtd.Text.Replace(",", ".")

                    ' A zero quantity skips saving the item, but the grids are still reloaded and
                    ' the header is still rewritten.
                    If txtQtd.Text <> 0 Then


                        Dim CnVenda As New ClnVendas
                        With CnVenda
                            ' Only the quantity, product code and description come from the form;
                            ' unit value, discounts, factors and taxes are stored as 0.
                            .Estatus = " "
                            .NumPedido = Trim(txtPedido.Text)
                            .qtd_prod = txtQtd.Text
                            .qtd_entr = 0
                            .CodPro = txtCodigo.Text
                            .ValorUni = 0
                            .DescontoP = 0
                            .DescontoV = 0
                            .DataEnt = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                            .Observacao = ""
                            .qtd_fator1 = 0
                            .qtd_fator2 = 0
                            .ICM = 0
                            .Ipi = 0
                            .Iss = 0
                            .Descricao = lblDescricao.Text
                        End With
                        CnVenda.GravarItem()


                    End If
                    Call CarregaGrid()
                    Call CarregaGrid2()
                    Call CarregaGrid3()
                    btnConfirma.Enabled = True
                    btnCancelar.Enabled = True
                    ' After each item, the header is rewritten through Alterar with Disponivel "D"
                    ' and value 0; btnCancItem_Click does the same after deleting an item.
                    Dim wSit As String = "D"
                    Dim CnOs As New ClnVendas
                    With CnOs
                        .valor = 0
                        .Nome = txtNome.Text
                        .Endereco = ""
                        .Bairro = ""
                        .Cidade = ""
                        .Telefone = ""
                        .NumPedido = txtPedido.Text
                        .Cpf_cnpj = ""
                        .EnderecoEnt = ""
                        .BairroEnt = ""
                        .CEP = ""
                        .CEPEnt = ""
                        .DataEnt = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                        .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                        .Cond_Ped = ""
                        .TipoPedido = ""
                        .Observacao = txtObs.Text
                        .Disponivel = wSit
                    End With
                    CnOs.Alterar()


                    ' Clearing the code means a second Enter without choosing a product only
                    ' resets txtProduto.
                    txtQtd.Text = 0
                    txtCodigo.Clear()


                End If
                dr.Close()
            End If
            txtProduto.Clear()
            txtProduto.BackColor = Color.Pink
            txtProduto.Focus()
        End If


        ' A typed "." becomes "," so decimals are entered one way, and a second comma is replaced
        ' when the text already contains one.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        If e.KeyChar = "," And InStr(txtQtd.Text, ",") <> 0 Then
            e.KeyChar = ""
        Else

        End If

    End Sub

    ''' <summary>
    ''' Entering the grid takes the product code from cell 5 of the current row; the error raised on
    ''' an empty grid is swallowed.
    ''' </summary>
    Private Sub dgvProdutos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvProdutos.Enter
        Try
            txtCodigo.Text = dgvProdutos.CurrentRow.Cells.Item(5).Value
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enter (key value 13) takes the code from cell 5 and the description from cell 2. It then
    ''' moves focus to txtQtd, whose Enter handler adds the item.
    ''' </summary>
    Private Sub dgvProdutos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvProdutos.KeyDown
        If e.KeyValue = 13 Then
            Try
                txtCodigo.Text = dgvProdutos.CurrentRow.Cells.Item(5).Value
                lblDescricao.Text = dgvProdutos.CurrentRow.Cells.Item(2).Value
                txtQtd.Focus()
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Selects a transfer for viewing and printing. Cells 0 to 3 fill the labels, and "*" in cell 4
    ''' marks the transfer as confirmed, which disables cancel and confirm. It then loads the
    ''' transfer's items into dgvPesTransf. Printing is enabled before the Try, so it stays enabled
    ''' even if reading the row fails.
    ''' </summary>
    Private Sub dgvTransfer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTransfer.DoubleClick
        btnImprimir.Enabled = True

        Try

            lblPed.Text = dgvTransfer.CurrentRow.Cells.Item(0).Value
            lblNome.Text = dgvTransfer.CurrentRow.Cells.Item(2).Value
            lblObs.Text = dgvTransfer.CurrentRow.Cells.Item(3).Value
            lblData.Text = dgvTransfer.CurrentRow.Cells.Item(1).Value


            If CStr(dgvTransfer.CurrentRow.Cells.Item(4).Value) = "*" Then
                lblSit.Text = "Confirmada"
                btnCancelar.Enabled = False
                btnConfirma.Enabled = False
            Else
                lblSit.Text = "Não Confirmada"
                btnCancelar.Enabled = True
                btnConfirma.Enabled = True

            End If
            Call CarregaGrid3()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes all items of the transfer in lblPed first, then its header, and reloads only the
    ''' transfer list. dgvItens and dgvPesTransf still show the deleted items until they are next
    ''' reloaded.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Dim resposta As Integer = MessageBox.Show("Deseja excluir a Transferência? " & lblPed.Text, lblNome.Text, MessageBoxButtons.YesNo)
        If resposta = DialogResult.Yes Then

            Dim CnOs As New ClnVendas
            CnOs.ExcluirItensPed(lblPed.Text)
            CnOs.ExcluirPedido(lblPed.Text)
            lblSit.Text = "* EXCLUIDA *"

            MessageBox.Show("Transferência excluído com sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call CarregaGrid1()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the item in the current row of dgvItens from the order in txtPedido, using cell 0 as
    ''' the sequence number. Any exception, including having no row selected, ends in the generic
    ''' error message.
    ''' </summary>
    Private Sub btnCancItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancItem.Click

        Dim Seq As String

        Try

            Seq = dgvItens.CurrentRow.Cells.Item(0).Value

            Dim resposta As Integer = MessageBox.Show("Deseja excluir o Item? " & CStr(dgvItens.CurrentRow.Cells.Item(1).Value), Seq, MessageBoxButtons.YesNo)

            If resposta = DialogResult.Yes Then

                Dim CnVenda As New ClnVendas
                With CnVenda
                    .NumPedido = txtPedido.Text
                    .Sequencia = Seq
                End With

                CnVenda.ExcluirItem()
                Call CarregaGrid()
                Call CarregaGrid2()
                Call CarregaGrid3()

                Dim wSit As String = "D"
                Dim CnOs As New ClnVendas
                With CnOs
                    .valor = 0
                    .Nome = txtNome.Text
                    .Endereco = ""
                    .Bairro = ""
                    .Cidade = ""
                    .Telefone = ""
                    .NumPedido = txtPedido.Text
                    .Cpf_cnpj = ""
                    .EnderecoEnt = ""
                    .BairroEnt = ""
                    .CEP = ""
                    .CEPEnt = ""
                    .DataEnt = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                    .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                    .Cond_Ped = ""
                    .TipoPedido = ""
                    .Observacao = txtObs.Text
                    .Disponivel = wSit
                End With
                CnOs.Alterar()

                MessageBox.Show("Registro excluído com sucesso", Seq, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try

    End Sub

    ''' <summary>
    ''' Opens a transfer by the number typed into the InputBox, whose default is "0". A controle of
    ''' " " means the transfer is still open, so editing is unlocked as in btnNovo_Click. A controle
    ''' of "*" with tipopedido " " shows Pendente and offers btnConfirma; any other pair shows
    ''' Concluido. When no row matches, Label13 shows ".." and the grids are left unchanged.
    ''' </summary>
    Private Sub btnAbrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbrir.Click



        Dim mnnumero As Object
        Dim msg As String = "Informe o Numero da Transferência.."
        Dim title As String = "Consulta de Transferência"
        Dim default_value As String = 0
        mnnumero = InputBox(msg, title, default_value, 100, 200)

        Dim Cn As New ClnVendas
        ' Cancelling the InputBox returns an empty string, which is passed to PesquisaVenda
        ' unchanged.
        Dim dr As SqlClient.SqlDataReader = Cn.PesquisaVenda(mnnumero)

        If dr.Read Then


            txtPedido.Text = dr.Item("numpedido")

            lblPed.Text = dr.Item("numpedido")
            txtNome.Text = dr.Item("nome")
            txtObs.Text = dr.Item("observacao")
            lblSincro.Text = dr.Item("tipopedido")


            If CStr(dr.Item("controle")) = " " Then

                btnGravar.Enabled = True
                btnNovo.Enabled = False
                btnAbrir.Enabled = False
                dgvTransfer.Enabled = False
                btnNovo.Enabled = False
                btnCancItem.Enabled = True
                txtNome.Enabled = True
                txtObs.Enabled = True
                txtQtd.Enabled = True
                txtProduto.Enabled = True


            End If
            If CStr(dr.Item("controle")) = "*" And CStr(dr.Item("tipopedido")) = " " Then
                Label13.Text = "Pendente"
                btnConfirma.Enabled = True
                btnConfirma.Visible = True
            Else
                Label13.Text = "Concluido"
                btnConfirma.Visible = False
            End If
            Call CarregaGrid2()
            txtNome.BackColor = Color.Pink
            txtNome.Focus()
        Else
            Label13.Text = ".."
        End If
        dr.Close()

    End Sub

    ''' <summary>
    ''' Ends editing: it locks the inputs, re-enables the list and the Novo and Abrir buttons, and
    ''' calls ConfTransf for the order in lblPed. It asks for no confirmation and runs even if no
    ''' item was added.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        dgvTransfer.Enabled = True
        btnAbrir.Enabled = True
        btnNovo.Enabled = True
        btnCancItem.Enabled = False
        txtNome.Enabled = False
        txtObs.Enabled = False
        txtQtd.Enabled = False
        btnGravar.Enabled = False
        txtProduto.Enabled = False
        Call CarregaGrid3()


        wdados = 0


        Dim CnOs As New ClnVendas
        With CnOs
            .NumPedido = lblPed.Text
        End With
        CnOs.ConfTransf()

        MessageBox.Show("Procedimento Realizado Com Sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Call CarregaGrid()

        Call CarregaGrid1()
        Call CarregaGrid2()
        btnCancelar.Enabled = False
        lblSit.Text = "Confirmada"

    End Sub

    ''' <summary>
    ''' Applies the transfer to stock in two passes over dgvPesTransf. The first pass uses cell 10
    ''' as the product code with BaixaEst under the current connection. The second points
    ''' Login.wcxbanco at wLinha2 and repeats with cell 11 and RemotoBaixaEst. ConfSincro then marks
    ''' the order. Cell 3 travels in the Locacao property.
    ''' </summary>
    Private Sub btnConfirma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConfirma.Click

        Call CarregaGrid3()
        wdados = 0
        Dim Codigo As String
        Dim Locacao As String

        While wdados <= dgvPesTransf.RowCount - 1


            Codigo = dgvPesTransf.Rows(wdados).Cells(10).Value
            Locacao = dgvPesTransf.Rows(wdados).Cells(3).Value

            ' Turns the displayed number into dot-decimal text: "1.234,50" loses its grouping dot
            ' to give "1234,50", then becomes "1234.50".
            Locacao = Replace(Locacao, ".", "")
            Locacao = Replace(Locacao, ",", ".")

            Dim CnP As New ClnProduto
            With CnP
                .Codigo = Codigo
                .Locacao = Locacao
            End With


            '*** EXPEDICAO

            CnP.BaixaEst()
            ' AcertaLocProduto gets the same code that BaixaEst just used.
            CnP.AcertaLocProduto(dgvPesTransf.Rows(wdados).Cells(10).Value)
            wdados = wdados + 1

        End While
        ' The button is hidden once the first pass finishes, before the second pass, so it stays
        ' hidden even if the second pass fails.
        btnConfirma.Visible = False

        ' The second pass runs while Login.wcxbanco holds wLinha2 as its data source.
        Login.wcxbanco = "Data Source=" + Login.wLinha2 + "user id=sa;pwd=YOUR_PASSWORD"

        Try
        wdados = 0
        While wdados <= dgvPesTransf.RowCount - 1


            Codigo = dgvPesTransf.Rows(wdados).Cells(11).Value
            Locacao = dgvPesTransf.Rows(wdados).Cells(3).Value
            Locacao = Replace(Locacao, ".", "")
            Locacao = Replace(Locacao, ",", ".")

            Dim CnP As New ClnProduto
            With CnP
                .Codigo = Codigo
                .Locacao = Locacao
            End With


            '*** EXPEDICAO
            CnP.RemotoBaixaEst()
            CnP.AcertaLocProduto(dgvPesTransf.Rows(wdados).Cells(11).Value)
            wdados = wdados + 1

        End While

        wdados = 0
        Finally
        ' Restores wLinha1, also when the second loop throws.
        Login.wcxbanco = "Data Source=" + Login.wLinha1 + "user id=sa;pwd=YOUR_PASSWORD"
        End Try

        Dim Movim As New ClnVendas
        With Movim


            .NumPedido = lblPed.Text


        End With
        ' Reached only when both passes finish. An exception in the second pass leaves the handler
        ' after the Finally and skips ConfSincro, even though the first pass has already changed
        ' stock.
        Movim.ConfSincro()
        MessageBox.Show("Sincronismo Realizado", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
