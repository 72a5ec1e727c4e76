' Event handlers of the order form that look up a product as the user types, show its description,
' unit price, photo and the factor fields its calculation form needs, fill customer fields from a
' grid double-click, and work out a per-item discount when the quantity is validated. Every
' product lookup opens a SqlDataReader through ClnProduto by the code held in txtCodigo, so the
' code set in txtProduto_TextChanged drives the later quantity handlers. They share form fields:
' wTabelaCliente picks the "venda" or "atacado" price column, wFCal sets which factor boxes show,
' and wDescItem holds the computed discount. Pink marks the field being edited and LightCyan a
' validated one; Enter moves focus on with a TAB keystroke.
Imports System
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of the search text: it reloads the grid, takes the product code from
    ''' column 5 of the current row, then looks the product up by barcode or by code.
    ''' </summary>
    Private Sub txtProduto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProduto.TextChanged
        txtProduto.BackColor = Color.Pink
        CarregaGrid4()
        Try
            ' With an empty grid CurrentRow is Nothing, so the exception path sets the code to 0.
            txtCodigo.Text = dgv.CurrentRow.Cells(5).Value
        Catch ex As Exception
            txtCodigo.Text = 0
        End Try
        Dim StProdutos As SqlDataReader
        Dim ClnProduto As New ClnProduto
        ' Text longer than 5 characters and numeric is taken as a barcode, e.g. "7891234" (7
        ' digits) goes to PesqProdBarras, while "12345" (5 characters) uses the code from the
        ' grid.
        If (txtProduto.Text.Length > 5) And (IsNumeric(txtProduto.Text) = True) Then
            StProdutos = ClnProduto.PesqProdBarras(txtProduto.Text)
        Else
            StProdutos = ClnProduto.PesqProd(txtCodigo.Text)
        End If

        If StProdutos.Read = True Then
            If (txtProduto.Text.Length > 5) And (IsNumeric(txtProduto.Text) = True) Then
                ' For a barcode hit the real product code replaces the grid code, so later lookups
                ' by txtCodigo find the same product.
                txtCodigo.Text = StProdutos("codigo")
            End If
            wcdPro = StProdutos("codigo")
            wFCal = StProdutos.Item("formacalculo")
            wmin = StProdutos("qtdminima")
            txtFator1.Text = StProdutos.Item("campo3")
            wdesconto = 0.0
            ' Only "V" selects the retail column; any other value uses the wholesale one.
            If wTabelaCliente = "V" Then
                wVal = StProdutos("venda")
                wven = StProdutos("venda")
            Else
                wVal = StProdutos("atacado")
                wven = StProdutos("atacado")
            End If

            ' Strips thousands dots and turns the decimal comma into a point, e.g. "1.234,56"
            ' becomes "1234.56".
            wVal = Replace(wVal, ".", "")
            wVal = Replace(wVal, ",", ".")
            wOper = "V"
            wSit = "F"
            lblValUni.Text = wven
            wDesc = StProdutos("descricao")
            lblDescricao.Text = wDesc
            txtFator1.Enabled = True
            ' Code "0" hides both factor boxes and their labels; any other value shows them, and
            ' codes 1 to 6 then set the label texts, with 3, 4 and 5 sharing the same ones.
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
            txtFator1.Enabled = True
            If wFCal = "1" Then
                Label24.Text = "Compr."
                Label25.Text = "Qtd.:"
            ElseIf wFCal = "2" Then
                Label24.Text = "Tam."
                Label25.Text = "Medida"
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
                ' Code 6 leaves the first factor read-only, so only the second can be typed.
                txtFator1.Enabled = False
            End If
            ' The price is normalised and re-rendered: "1.234,56" becomes "1234.56", Val gives
            ' 1234.56, and Format writes it with the current culture's separators and two
            ' decimals.
            txtQtd.Text = Replace(txtQtd.Text, ",", ".")
            lblValUni.Text = Replace(lblValUni.Text, ".", "")
            lblValUni.Text = Replace(lblValUni.Text, ",", ".")
            lblValUni.Text = Val(lblValUni.Text).ToString
            lblValUni.Text = Format(Convert.ToDouble(lblValUni.Text), "##,##0.00")
            Dim ClnVendas = New ClnVendas()
            Try
                ' A null or non-byte photo column makes the cast fail and shows the Interr
                ' resource instead. The MemoryStream stays open because Image.FromStream needs its
                ' stream for the life of the image.
                Dim ImageStream As Byte() = CType(StProdutos("FotoProduto"), Byte())
                Dim ms = New MemoryStream(ImageStream)
                Me.picFotPro.Image = Image.FromStream(ms)
            Catch ex As Exception
                picFotPro.Image = My.Resources.Interr
            End Try
            ' Each product found starts with quantity 0.
            txtQtd.Text = 0
        End If
        StProdutos.Close()
    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        ' Acts only when wControleGrid differs from 1. Column 2 of the current row is stripped of
        ' ".", "/", "-", "(" and ")", e.g. "123.456.789-01" becomes "12345678901", and used as the
        ' customer key.
        If wControleGrid <> 1 Then
            Dim clnClientes As New clnClientes
            Dim Stclientes As SqlDataReader
            Dim Varcli As String
            Varcli = dgv.CurrentRow.Cells(2).Value.ToString.Replace(".", "").Replace("/", "").Replace("-", "").Replace("(", "").Replace(")", "")
            Stclientes = clnClientes.PesqCliente(Varcli)
            If Stclientes.Read = True Then
                Try
                    ' Type "J" selects index 1 of cmbCPF; anything else selects index 0.
                    If CStr(Stclientes("tipo_pessoa")) = "J" Then
                        cmbCPF.SelectedIndex = 1
                    Else
                        cmbCPF.SelectedIndex = 0
                    End If

                    lblCredito.Text = Stclientes("credito")
                    txtNome.Text = Stclientes("nome")
                    txtEndereco.Text = Stclientes("endereco")
                    txtBairro.Text = Stclientes("bairro")
                    mskCEP.Text = Stclientes("cep")
                    mskTelefone.Text = Stclientes("telefone")
                    ' City is set to fixed text, not read from the record.
                    txtCidade.Text = "sao paulo"
                    mskCPF.Text = Trim(Stclientes("cpf_cnpj")).Replace(".", "").Replace("/", "").Replace("-", "").Replace("(", "").Replace(")", "")
                    ww_Codcli = Stclientes("cod_cli")
                    lblCredito.Text = Stclientes("credito")
                    ww_EmaildoCiente = Stclientes("email")
                    ' Inner Try: a failure reading the header column clears the occurrence and
                    ' hides the icon without losing the fields already filled.
                    Try
                        wOcorCliente = Stclientes("cabecalho")
                        ' A header longer than 1 character shows the icon and sets wwcondPcli to
                        ' "N"; ApresentaOco "N" keeps the icon visible but disabled.
                        If CStr(Stclientes("cabecalho")).Length > 1 Then
                            wwcondPcli = "N"
                            PicSTCLi.Visible = True
                            If CStr(Stclientes("ApresentaOco")) = "N" Then
                                PicSTCLi.Enabled = False
                            Else
                                PicSTCLi.Enabled = True
                            End If
                        Else
                            PicSTCLi.Visible = False
                            wwcondPcli = ""
                        End If
                    Catch ex As Exception
                        wOcorCliente = ""
                        PicSTCLi.Visible = False
                    End Try
                    mskCPF.Focus()
                Catch ex As Exception
                    ' Any other failure, such as a null column, keeps the fields filled so far and
                    ' shows credit 0.
                    lblCredito.Text = 0.00
                End Try
            End If
            Stclientes.Close()
        End If
    End Sub

    ''' <summary>
    ''' When the grid gets focus, reloads the current row's product only to refresh wFCal, the first
    ''' factor and the factor labels, using the same mapping as the search handler; errors are
    ''' ignored.
    ''' </summary>
    Private Sub dgv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Enter
        Dim StProdutos As SqlDataReader
        Dim ClnProduto As ClnProduto
        Try
            txtCodigo.Text = dgv.CurrentRow.Cells(5).Value
            ClnProduto = New ClnProduto
            StProdutos = ClnProduto.PesqProd(txtCodigo.Text)
            If StProdutos.Read = True Then
                wFCal = StProdutos.Item("formacalculo")
                txtFator1.Text = StProdutos.Item("campo3")
            End If

            ' If no row was read, wFCal keeps the value from the previous lookup.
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
            txtFator1.Enabled = True
            If wFCal = "1" Then             '(COMP  X QTD)
                Label24.Text = "Compr."
                Label25.Text = "Qtd.:"
            ElseIf wFCal = "2" Then
                Label24.Text = "Tam."
                Label25.Text = "Medida"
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
                txtFator1.Enabled = False
            End If
        Catch ex As Exception
        Finally
            If StProdutos IsNot Nothing Then StProdutos.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each keypress re-reads the product by txtCodigo and refreshes description and price. Unlike
    ''' the search handler, the price is shown as the column returns it, without reformatting.
    ''' </summary>
    Private Sub txtQtd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtd.KeyPress
        txtQtd.BackColor = Color.Pink
        Dim StProdutos As SqlDataReader
        Dim ClnProduto As ClnProduto
        Try
            ClnProduto = New ClnProduto
            StProdutos = ClnProduto.PesqProd(txtCodigo.Text)
            If StProdutos.Read = True Then
                lblDescricao.Text = StProdutos("descricao")
                If wTabelaCliente = "V" Then
                    lblValUni.Text = StProdutos("venda")
                Else
                    lblValUni.Text = StProdutos("Atacado")
                End If

            End If
        Catch ex As Exception
        Finally
            If StProdutos IsNot Nothing Then StProdutos.Close()
        End Try

        If e.KeyChar = Convert.ToChar(13) Then
            ' Accepts the document "1" or any of 8 or more characters, e.g. "1234567" (7) is
            ' rejected and the quantity zeroed, while "12345678" passes.
            If mskCPF.Text <> "1" And mskCPF.Text.Length < 8 Then
                MessageBox.Show("Documento do Cliente não é aceito")
                txtQtd.Text = 0
            End If
            e.Handled = True
            If txtQtd.Text = "" Then
                txtQtd.Text = 0
            End If
            txtObservacao.BackColor = Color.Pink
            SendKeys.Send("{TAB}")
        End If
        ' A typed point becomes a comma, and a second comma is blanked, so the quantity keeps one
        ' decimal comma.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        If e.KeyChar = "," And InStr((txtQtd.Text), ",") Then
            e.KeyChar = ""
        End If

    End Sub

    Private Sub txtQtd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtd.Validated
        ' LightCyan marks the quantity as validated, replacing the pink set while typing.
        txtQtd.BackColor = Color.LightCyan
    End Sub

    ''' <summary>
    ''' Computes wDescItem as a percentage of the unit price, by quantity tier against the product's
    ''' minimum. Up to the minimum there is no discount; up to 3× it uses margemvenda, up to 11×
    ''' campo1, and above that campo2.
    ''' </summary>
    Private Sub txtQtd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtQtd.Validating
        Dim StProdutos As SqlDataReader
        Dim ClnProduto As ClnProduto
        wDescItem = 0.00
        Try
            ClnProduto = New ClnProduto
            StProdutos = ClnProduto.PesqProd(txtCodigo.Text)

            Dim wQtd As String = txtQtd.Text
            Dim wminimo As String = "0"
            Dim wDescMargem As String = "0"
            Dim wM1 As String = "0"
            Dim wM2 As String = "0"

            If StProdutos.Read = True Then
                lblDescricao.Text = StProdutos("descricao")
                If wTabelaCliente = "V" Then
                    lblValUni.Text = StProdutos("venda")
                Else
                    lblValUni.Text = StProdutos("atacado")
                End If

                wminimo = StProdutos("qtdminima")
                wDescMargem = StProdutos("margemvenda")
                wM1 = StProdutos("campo1")
                wM2 = StProdutos("campo2")


                ' Val reads only a point as decimal, so commas are swapped first: Val("2,5") would
                ' give 2, while "2.5" gives 2.5.
                wminimo = Replace(wminimo, ",", ".")
                wDescMargem = Replace(wDescMargem, ",", ".")
                wM1 = Replace(wM1, ",", ".")
                wM2 = Replace(wM2, ",", ".")
                wQtd = Replace(wQtd, ",", ".")
                wDescItem = 0.00
                ' Example: minimum 10 and quantity 25 fall in the 3× tier, so a price of 20 with
                ' margin 5 gives 20 × 0.05 = 1.00. With minimum 0, any positive quantity skips to
                ' the campo2 tier.
                If Val(wQtd) <= Val(wminimo) Then
                    wDescItem = 0.00
                ElseIf Val(wQtd) <= 3 * Val(wminimo) Then
                    ' The label text is converted to a number implicitly under the current
                    ' culture.
                    wDescItem = lblValUni.Text * (Val(wDescMargem) / 100)
                ElseIf Val(wQtd) <= 11 * Val(wminimo) Then
                    wDescItem = lblValUni.Text * (Val(wM1) / 100)

                Else
                    wDescItem = lblValUni.Text * (Val(wM2) / 100)
                End If

            End If
        Catch ex As Exception
        Finally
            ' Any error leaves wDescItem at the 0 set on entry; the reader is closed if it was
            ' opened.
            If StProdutos IsNot Nothing Then StProdutos.Close()
        End Try

    End Sub

    ''' <summary>
    ''' While typing the first factor, its box turns pink and the quantity returns to cyan. Enter
    ''' turns an empty value into 0, marks the second factor and tabs on.
    ''' </summary>
    Private Sub txtFator1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFator1.KeyPress
        txtFator1.BackColor = Color.Pink
        txtQtd.BackColor = Color.LightCyan
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtFator1.Text = "" Then
                txtFator1.Text = 0
            End If
            txtFator2.BackColor = Color.Pink
            SendKeys.Send("{TAB}")
        End If
        'VALIDA DIGITAÇÃO DE VIRGULA OU PONTO
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr((txtFator1.Text), ",") Then
            e.KeyChar = ""
        Else
            ' Only digits, Backspace and one comma get through, e.g. "a" is blanked.
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
                e.KeyChar = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same filter as the first factor; Enter marks the quantity as the next field.
    ''' </summary>
    Private Sub txtFator2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFator2.KeyPress
        txtFator2.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtFator2.Text = "" Then
                txtFator2.Text = 0
            End If
            txtQtd.BackColor = Color.Pink
            SendKeys.Send("{TAB}")
        End If
        'VALIDA DIGITAÇÃO DE VIRGULA OU PONTO
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr((txtFator2.Text), ",") Then
            e.KeyChar = ""
        Else
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
                e.KeyChar = ""
            End If
        End If
    End Sub
    Private Sub txtFator2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFator2.Validated
        ' Validated restores the resting colour after the pink set during typing.
        txtFator2.BackColor = Color.LightCyan
    End Sub

End Class
