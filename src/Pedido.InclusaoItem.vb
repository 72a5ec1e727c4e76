' Adds one line item to a sales order on this form. A key press in the product grid looks up the
' product and stores its calculation mode in wFCal, along with a default first factor. Leaving
' txtFator2 then uses wFCal to turn the two factors into a quantity and an observation text. Enter
' in txtObservacao reloads the product, saves the item when the quantity is nonzero, reloads the
' grids, rewrites the order header and clears the entry fields. wFCal is form-level state, so the
' grid key press must come first for the later steps to use the right mode.
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when focus leaves txtFator2. Mode "0" hides both factor boxes and their labels, and
    ''' every other mode shows them. Only mode "1" checks that the text is numeric. The other modes
    ''' rely on late-bound string-to-number conversion, so non-numeric factor text makes the
    ''' conversion throw.
    ''' </summary>
    Private Sub txtFator2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtFator2.Validating
        If wFCal = "0" Then
            Label25.Visible = False
            Label24.Visible = False
            txtFator1.Visible = False
            txtFator2.Visible = False
        Else
            Label25.Visible = True
            Label24.Visible = True
            txtFator1.Visible = True
            txtFator2.Visible = True
        End If
        ' Mode "1" sets the quantity to the plain product of the two factors, for example 5 and 2
        ' give 10.
        If wFCal = "1" Then
            Label24.Text = "Compr."
            Label25.Text = "Qtd.:"
            ' The texts are multiplied through late-bound conversion to Double only when both
            ' factors are numeric; otherwise Qtd is left as it is.
            If IsNumeric(txtFator1.Text) AndAlso IsNumeric(txtFator2.Text) Then
                txtQtd.Text = txtFator1.Text * txtFator2.Text
            End If
            txtObservacao.Text = "Qtd " & txtFator1.Text & " Pç de " & txtFator2.Text & " Mt2"
        ElseIf wFCal = "2" Then
            Label25.Text = "Tam."
            Label24.Text = "Medida"
            ' Mode "2" example: txtFator2 "19" and txtFator1 "2" give Round(19 / 0.38) = 50 beams.
            ' The quantity is then 50 × 2 = 100 when Login.wLinha4 is "04", and 50 × 0.4 × 2 = 40
            ' otherwise.
            If Login.wLinha4 = "04" Then
                txtQtd.Text = Math.Round(txtFator2.Text / 0.38) * txtFator1.Text
            Else
                txtQtd.Text = Math.Round(txtFator2.Text / 0.38) * (0.4) * txtFator1.Text
            End If
            ' The count in the text is recomputed from the rounded beam count rather than from the
            ' raw width, for example 50 × 0.38 × 2 × 12.5 = 475.
            txtObservacao.Text = Math.Round(txtFator2.Text / 0.38) & " Vigas de " & txtFator1.Text & " Metros com " & Math.Round((Math.Round(txtFator2.Text / 0.38) * 0.38 * txtFator1.Text) * 12.5) & " Lajotas Piso"
        ElseIf wFCal = "3" Then
            Label25.Text = "Tam.Vg"
            Label24.Text = "Medida"
            ' Modes "3" and "4" share the same quantity formula with 0.42 and 0.44. They differ
            ' only in the multiplier and the wording of the observation text.
            If Login.wLinha4 = "04" Then
                txtQtd.Text = Math.Round(txtFator2.Text / 0.42) * txtFator1.Text
            Else
                txtQtd.Text = Math.Round(txtFator2.Text / 0.42) * 0.44 * txtFator1.Text
            End If
            txtObservacao.Text = Math.Round(txtFator2.Text / 0.42) & " Vigas de " & txtFator1.Text & " Metros com " & Math.Round((Math.Round(txtFator2.Text / 0.42) * 0.42 * txtFator1.Text) * 11) & " Lajotas Forro"

        ElseIf wFCal = "4" Then
            Label25.Text = "Tam.Vg"
            Label24.Text = "Medida"
            If Login.wLinha4 = "04" Then
                txtQtd.Text = Math.Round(txtFator2.Text / 0.42) * txtFator1.Text
            Else
                txtQtd.Text = Math.Round(txtFator2.Text / 0.42) * 0.44 * txtFator1.Text
            End If
            txtObservacao.Text = Math.Round(txtFator2.Text / 0.42) & " Vigas de " & txtFator1.Text & " Metros com " & Math.Round((Math.Round(txtFator2.Text / 0.42) * 0.42 * txtFator1.Text) * 2.2) & " Placas de Isopor"
        ElseIf wFCal = "5" Then
            Label25.Text = "Tam.Vg"
            Label24.Text = "Medida"
            ' Mode "5" example: txtFator2 "1" and txtFator1 "3" give Round(1 / 0.2) = 5 bars and a
            ' quantity of 5 × 0.2 × 3 = 3.
            txtQtd.Text = Math.Round(txtFator2.Text / 0.2) * 0.2 * txtFator1.Text
            txtObservacao.Text = Math.Round(txtFator2.Text / 0.2) & " Barras de " & txtFator1.Text & " Metros"
        ElseIf wFCal = "6" Then
            Label25.Text = "Caixa"
            Label24.Text = "Qtd.:"
            ' Mode "6" rounds up to whole boxes of size txtFator1. With txtFator1 "3", a txtFator2
            ' of "6" divides exactly, giving 2 boxes and a quantity of 6. A txtFator2 of "7" takes
            ' the other branch.
            If txtFator2.Text Mod txtFator1.Text = 0 Then
                txtQtd.Text = Math.Round(txtFator2.Text / txtFator1.Text) * txtFator1.Text
                txtObservacao.Text = Math.Round(txtFator2.Text / txtFator1.Text) & " Caixa de " & txtFator1.Text & " M2"
            Else
                ' Adding 0.5 before rounding pushes any fraction up to the next box: 7 / 3 + 0.5 =
                ' 2.83, which rounds to 3 boxes, so the quantity is 9.
                txtQtd.Text = Math.Round((txtFator2.Text / txtFator1.Text) + 0.5) * txtFator1.Text
                txtObservacao.Text = Math.Round((txtFator2.Text / txtFator1.Text) + 0.5) & " Caixa de " & txtFator1.Text & " M2"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter commits the current item. Any other key passes through untouched.
    ''' </summary>
    Private Sub txtObservacao_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacao.KeyPress
        Dim tabela As SqlDataReader
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            ' When mskCPF is not "1" and holds fewer than 8 characters, the quantity is forced to
            ' 0. The item is then not saved further down, although the order header is still
            ' rewritten.
            If mskCPF.Text <> "1" Then
                If mskCPF.Text.Length < 8 Then
                    txtQtd.Text = 0
                End If
            End If
            e.Handled = True
            If (txtCodigo.Text <> "") Then
                Dim cln As New ClnProduto
                tabela = cln.PesqProd(txtCodigo.Text)
                ' When the product code is not found, nothing is saved and the reader is only
                ' closed. The entry fields are still cleared below.
                If (tabela.Read) Then
                    Dim codigo As String
                    Dim descricao As String
                    Dim saldo As String
                    Dim ipi As String
                    Dim icm As String
                    Dim iss As String
                    Dim vFixo As String
                    Dim vFixo2 As String
                    Dim garantia As String
                    Dim pront As String
                    Dim ValorUni As String

                    codigo = tabela("codigo")
                    wmin = tabela("qtdminima")
                    saldo = tabela("qtd") + tabela("locacao")
                    icm = tabela("icm")
                    ipi = tabela("ipi")
                    iss = tabela("iss")
                    ' When reading the "valorfixo" column throws, the product is treated as having
                    ' a fixed price ("N").
                    Try
                        vFixo = tabela("valorfixo")
                    Catch ex As Exception
                        vFixo = "N"
                    End Try
                    wdesconto = Me.wDescItem
                    ' wTabelaCliente "V" takes the unit price from the "venda" column, and any
                    ' other value takes it from "Atacado".
                    If wTabelaCliente = "V" Then
                        vFixo2 = tabela("venda")
                        ValorUni = tabela("venda")
                    Else
                        vFixo2 = tabela("Atacado")
                        ValorUni = tabela("Atacado")
                    End If
                    vFixo2 = Replace(vFixo2, ".", "")
                    vFixo2 = Replace(vFixo2, ",", ".")
                    garantia = "V"
                    pront = "F"
                    ' For variable-price products with a positive quantity, the user is asked for
                    ' the price, with the catalog price as the default. A cancelled, empty or
                    ' non-numeric answer keeps the catalog price.
                    If vFixo = "S" And CDbl(txtQtd.Text) > 0 Then
                        Dim Message As String = "Informe o Valor do Produto "
                        Dim Title As String = "Produto com valor Variável"
                        Dim valDbl As Double = ValorUni
                        Dim valStr As Object
                        valStr = InputBox(Message, Title, ValorUni, 30, 500)
                        If Not IsNumeric(valStr) Then
                            ValorUni = valDbl
                        Else
                            If valStr <> "" Then
                                ValorUni = valStr
                            Else
                                ValorUni = valDbl
                            End If
                        End If
                    End If

                    lblValUni.Text = ValorUni
                    descricao = tabela("descricao")
                    Me.lblDescricao.Text = descricao
                    saldo = Replace(saldo, ",", ".")
                    wmin = Replace(wmin, ",", ".")
                    If Val(txtQtd.Text) >= Val(wmin) Then
                        wdesconto = 0
                    End If
                    ' The low-stock warning appears when 0 < balance <= minimum. A balance of 0 or
                    ' less gives the zero-stock message.
                    If Val(saldo) <= Val(wmin) And Val(saldo) > 0 Then
                        MessageBox.Show("Produto com Estoque abaixo do Mínimo..", "* A t e n ç ã o *")
                    End If
                    If Val(saldo) <= 0 Then
                        MessageBox.Show("Produto com Estoque Zerado..", "* A t e n ç ã o *")
                    End If
                    If IsNumeric(txtQtd.Text) = False Then
                        txtQtd.Text = 0
                    End If
                    ' Adding 0 converts the text to a number and back, which normalizes it, for
                    ' example "05" becomes "5".
                    txtQtd.Text = 0 + txtQtd.Text
                    txtQtd.Text = Replace(txtQtd.Text, ",", ".")
                    txtFator1.Text = Replace(txtFator1.Text, ",", ".")
                    txtFator2.Text = Replace(txtFator2.Text, ",", ".")
                    wdesconto = Me.wDescItem
                    wdesconto = Replace(wdesconto, ",", ".")
                    ' Unit price and tax rates arrive in comma-decimal form with dot thousands
                    ' separators. Removing dots and then turning commas into dots turns "1.234,56"
                    ' into "1234.56" before saving.
                    lblValUni.Text = Replace(lblValUni.Text, ".", "")
                    lblValUni.Text = Replace(lblValUni.Text, ",", ".")
                    icm = Replace(icm, ".", "")
                    icm = Replace(icm, ",", ".")
                    ipi = Replace(ipi, ".", "")
                    ipi = Replace(ipi, ",", ".")
                    iss = Replace(iss, ".", "")
                    iss = Replace(iss, ",", ".")
                    ' The comparison is numeric, so "0" and "0.0" both skip saving.
                    If txtQtd.Text <> 0 Then    'gravar item somente quando a qtd for diferente de "0" Zero
                        Dim cln3 As New ClnVendas
                        With cln3
                            .Estatus = " "
                            .NumPedido = Trim(txtPedido.Text)
                            .qtd_prod = txtQtd.Text
                            .qtd_entr = 0
                            .CodPro = txtCodigo.Text
                            .ValorUni = lblValUni.Text
                            .DescontoP = 0
                            .DescontoV = wdesconto
                            ' The delivery date is stored as day/month/year text.
                            .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                            .Observacao = txtObservacao.Text
                            .qtd_fator1 = txtFator1.Text
                            .qtd_fator2 = txtFator2.Text
                            .ICM = icm
                            .Ipi = ipi
                            .Iss = iss
                            .Descricao = descricao
                        End With
                        cln3.GravarItem()
                    End If
                    ' The grids are reloaded before the photo is read, so dgvItens.CurrentRow
                    ' reflects the refreshed item list.
                    CarregaGrid()
                    CarregaGrid2()
                    Dim pic As Byte()
                    Try
                        ' Cell 20 of the current item row is expected to hold image bytes. A null
                        ' value, a missing row or bytes that are not an image all fall back to the
                        ' Interr resource.
                        pic = CType(dgvItens.CurrentRow.Cells(20).Value, Byte())
                        Dim ms As New System.IO.MemoryStream(pic)
                        PicFoto.Image = Image.FromStream(ms)
                    Catch ex As Exception
                        PicFoto.Image = My.Resources.Interr
                    End Try
                    btnFechar.Enabled = True
                    btnCancelar.Enabled = True
                    btnExcluir.Enabled = True
                    '**************************************************
                    lblValUni.Text = Val(lblValUni.Text).ToString
                    lblValUni.Text = Format(Convert.ToDouble(lblValUni.Text), "##,##0.00")
                    ' The order total is converted from its displayed comma-decimal form, and the
                    ' header row is then rewritten through Alterar with the customer, delivery,
                    ' condition and freight data.
                    Dim wvenda As String = lblTotalNota.Text
                    Dim Disp As String
                    wvenda = Replace(wvenda, ".", "")
                    wvenda = Replace(wvenda, ",", ".")
                    Disp = "D"
                    Dim cln2 As New ClnVendas
                    With cln2
                        .valor = wvenda
                        ' Doubled spaces become one, quotes and accent marks are removed and "&" becomes "e"
                        ' before saving.
                        .Nome = txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .Endereco = txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .Bairro = txtBairro.Text
                        .Cidade = txtCidade.Text
                        .Telefone = mskTelefone.Text
                        .NumPedido = txtPedido.Text
                        .Cpf_cnpj = mskCPF.Text
                        .EnderecoEnt = txtEndEntre.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .BairroEnt = txtBaiEntre.Text
                        .CEP = mskCEP.Text
                        .CEPEnt = mskCEPEntre.Text
                        .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                        .Data = DtpData.Text
                        ' Only the first character of each combo's text is stored. An empty combo
                        ' text makes Substring throw.
                        .Cond_Ped = cmbCond_ped.Text.Substring(0, 1)
                        .TipoPedido = cmbTipoPed.Text.Substring(0, 1)
                        .Observacao = txtObs.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", "")
                        .Disponivel = Disp
                        .Frete = lblFrete.Text.Replace(",", ".")
                    End With
                    cln2.Alterar()
                    Dim pic2 As Byte()
                    Try
                        ' The product photo comes from the still-open product reader. Any failure
                        ' shows the Interr resource instead.
                        pic2 = CType(tabela("FotoProduto"), Byte())
                        Dim ms2 As New System.IO.MemoryStream(pic2)
                        picFotPro.Image = Image.FromStream(ms2)
                    Catch ex As Exception
                        picFotPro.Image = My.Resources.Interr
                    End Try
                    '**************************************************
                    txtQtd.Text = 0
                    txtCodigo.Clear()

                End If
                ' The reader is closed whether or not a product row was read.
                tabela.Close()
            End If
            ' The entry fields are reset and focus returns to the product search for the next
            ' item.
            txtProduto.Clear()
            txtObservacao.Clear()
            txtObservacao.BackColor = Color.LightCyan
            txtProduto.BackColor = Color.Pink
            txtProduto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every key in the product grid, not only Enter. It copies the selected row's code,
    ''' description and price from cells 5, 2 and 4, then queries the product for its "formacalculo"
    ''' mode and its "campo3" default for txtFator1.
    ''' </summary>
    Private Sub dgv_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        Dim tabela As SqlDataReader = Nothing
        ' Any exception here is swallowed. wFCal then keeps its previous value, and the Finally
        ' block still closes the reader.
        Try
            txtCodigo.Text = dgv.CurrentRow.Cells(5).Value
            lblDescricao.Text = dgv.CurrentRow.Cells(2).Value
            lblValUni.Text = dgv.CurrentRow.Cells(4).Value
            Dim cln As New ClnProduto
            tabela = cln.PesqProd(txtCodigo.Text)
            If (tabela.Read) Then
                wFCal = tabela("formacalculo")
                txtFator1.Text = tabela("campo3")
            End If
            ' These label and visibility settings match those in txtFator2_Validating, so the
            ' fields look right before the factors are typed.
            If wFCal = "0" Then
                Label24.Visible = False
                Label25.Visible = False
                txtFator1.Visible = False
                txtFator2.Visible = False
            Else
                Label24.Visible = True
                Label25.Visible = True
                txtFator1.Visible = True
                txtFator2.Visible = True
            End If
            If wFCal = "1" Then
                Label24.Text = "Compr."
                Label25.Text = "Qtd.:"
            ElseIf wFCal = "2" Then
                Label25.Text = "Tam."
                Label24.Text = "Medida"
            ElseIf wFCal = "3" Then
                Label25.Text = "Tam.Vg"
                Label24.Text = "Medida"
            ElseIf wFCal = "4" Then
                Label25.Text = "Tam.Vg"
                Label24.Text = "Medida"
            ElseIf wFCal = "5" Then
                Label25.Text = "Tam.Vg"
                Label24.Text = "Medida"
            ElseIf wFCal = "6" Then
                Label25.Text = "Caixa"
                Label24.Text = "Qtd.:"
            End If
        Catch ex As Exception
        Finally
            If tabela IsNot Nothing Then tabela.Close()
        End Try
        ' Enter sends focus to txtFator2 for box mode "6", where the quantity is derived, and to
        ' txtQtd otherwise.
        If e.KeyValue = Keys.Enter Then
            If wFCal = "6" Then
                txtFator2.Focus()
            Else
                txtQtd.Focus()
            End If
        End If
        ' Suppressing Enter keeps the grid from moving its selection to the next row.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
End Class
