' Loads a product picked in the dgv grid into the form's edit controls and shows entry and exit
' totals for it. ClnProduto.PesqProdTodos supplies the product row, and its cod_gru goes into the
' form field wgru. A separate lookup, ClnGrupos.PesqGrupo, then reads wgru to replace the combo's
' bare group code with the code and name. CarregaGrid2 and CarregaGrid3 refill dgv2 and dgv3,
' whose third columns are summed into lblEntra and lblSaida, with the form field wDados as the
' loop index. The KeyPress handlers limit the price, tax, margin and quantity boxes to digits,
' backspace and a single comma.
Imports BemaFiscal
Imports System.IO

Partial Public Class Produto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs in four stages, each guarded on its own: product fields, group name, the two grid
    ''' reloads, then the totals. A failure in the first stage does not stop the group lookup or the
    ''' totals.
    ''' </summary>
    Private Sub dgv_Click(sender As Object, e As EventArgs) Handles dgv.Click

        Try


            ' Column 0 of the current row holds the product code. If no row is current, CurrentRow
            ' is Nothing and control goes straight to the outer Catch, so no field changes.
            Dim pCodigo As String = dgv.CurrentRow.Cells(0).Value
            Dim Cln As New ClnProduto
            ' Using closes the reader even when an exception leaves the block, which releases the
            ' reader before the group lookup opens its own.
            Using dr As SqlClient.SqlDataReader = Cln.PesqProdTodos(pCodigo)


            ' A null column is shown as empty text. Other errors jump to the outer Catch. Later
            ' fields then keep the previous product's values, and the buttons below are not enabled.
            If dr.Read Then

                txtCodigo.Text = TextoCampo(dr("codigo"))
                txtCodiBar.Text = TextoCampo(dr("codbarras"))
                txtDescricao.Text = TextoCampo(dr("descricao"))
                txtNcm.Text = TextoCampo(dr("cod_ncm"))
                txtObservacao.Text = TextoCampo(dr("observacao"))
                txtReferencia.Text = TextoCampo(dr("referencia"))
                txtObservacao.Text = TextoCampo(dr("observacao"))
                txtQtd.Text = TextoCampo(dr("qtd"))
                ' wgru is read without TextoCampo, so it takes the raw column value. The group
                ' lookup after this Try uses it; if this line is never reached, that lookup uses
                ' whatever code an earlier load left in wgru.
                wgru = dr("cod_gru")
                txtLocacao.Text = TextoCampo(dr("locacao"))
                txtMin.Text = TextoCampo(dr("qtdminima"))
                txtMax.Text = TextoCampo(dr("qtdmaxima"))
                txtMargem.Text = TextoCampo(dr("margem"))
                txtMarVenda.Text = TextoCampo(dr("margemvenda"))
                txtIPI.Text = TextoCampo(dr("ipi"))
                txtIcm.Text = TextoCampo(dr("icm"))
                txtCusto.Text = TextoCampo(dr("custo"))
                txtVenda.Text = TextoCampo(dr("venda"))
                txtAtacado.Text = TextoCampo(dr("atacado"))
                ' Only the bare code goes here for now; the group lookup overwrites it with code
                ' plus name when that group is found.
                cmbGrupo.Text = TextoCampo(dr("cod_gru"))
                cmbUnidade.Text = TextoCampo(dr("unidade"))

                Try
                    ' If the column is missing or the comparison throws, the inner Catch picks
                    ' "Não", so only a readable value other than "N" gives "Sim".
                    If dr("ContValidade") = "N" Then
                        cmbValidade.Text = "Não"
                    Else
                        cmbValidade.Text = "Sim"
                    End If
                Catch ex As Exception

                    cmbValidade.Text = "Não"
                End Try

                Try
                    ' Read directly rather than through TextoCampo, so a null or missing column
                    ' lands in the Catch and the box gets the fixed fallback 5102.
                    txtCFOP.Text = dr("cfop")
                Catch ex As Exception

                    txtCFOP.Text = "5102"
                End Try
                Try
                    txtDensidade.Text = dr("densidade")
                Catch ex As Exception

                    ' The Double fallback is converted to text by the assignment using the current
                    ' culture.
                    txtDensidade.Text = 0.0
                End Try
                txtCampo1.Text = TextoCampo(dr("campo1"))
                txtCampo2.Text = TextoCampo(dr("campo2"))
                txtCampo3.Text = TextoCampo(dr("campo3"))
                txtCod_Aux.Text = TextoCampo(dr("cod_aux"))
                txtCAProd.Text = TextoCampo(dr("caprod"))

                Try
                    txtCest.Text = dr("cod_Cest")
                Catch ex As Exception

                    ' The fallback is eight zeros.
                    txtCest.Text = "00000000"
                End Try
                Try
                    txtValorFixo.Text = dr("valorfixo")
                Catch ex As Exception

                    txtValorFixo.Text = "N"
                End Try

                Try
                    ' A null, missing or non-date value leaves the picker at the current date and
                    ' time.
                    dtpValidade.Value = dr("validade")
                Catch ex As Exception

                    dtpValidade.Value = Date.Now
                End Try

                ' Only "N" maps to Nacional; any other value, empty text from a null included,
                ' shows Importado.
                If TextoCampo(dr("tproduto")) = "N" Then
                    cmbTipProd.Text = "Nacional"
                Else
                    cmbTipProd.Text = "Importado"
                End If

                Dim pFormCalc As String = TextoCampo(dr("formacalculo"))
                Dim pEstoqueNeg As String = TextoCampo(dr("estoqueneg"))

                ' Only "S" gives Sim; anything else, null included, gives Não.
                If pEstoqueNeg = "S" Then
                    cmbEstNeg.Text = "Sim"
                Else
                    cmbEstNeg.Text = "Não"
                End If
                ' Codes outside 0 to 6, or a null (empty text), match no branch, so cmbCalFator
                ' keeps the text of the previously loaded product.
                If pFormCalc = "0" Then
                    cmbCalFator.Text = "0 - Não Calcular"
                ElseIf pFormCalc = "1" Then
                    cmbCalFator.Text = "1 - Calculo Simples (F1 * F2)"
                ElseIf pFormCalc = "2" Then
                    cmbCalFator.Text = "2 - Calculo Laje Piso (Rnd(F2 * 0,38)  *  0,40) * F1)"
                ElseIf pFormCalc = "3" Then
                    cmbCalFator.Text = "3 - Calculo Laje Forro  (Rnd(F2 * 0,42)  *  0,44) * F1)"
                ElseIf pFormCalc = "4" Then
                    cmbCalFator.Text = "4 - Calculo Laje Isopor (Rnd(F2 * 0,42)  *  0,44) * F1)"
                ElseIf pFormCalc = "5" Then
                    cmbCalFator.Text = "5 - Calculo Forro PVC Rnd((F2 * 0,20)   * F1)"
                ElseIf pFormCalc = "6" Then
                    ' Only code 6 touches txtCampo3.Enabled; the other branches leave it as it
                    ' was.
                    txtCampo3.Enabled = False
                    cmbCalFator.Text = "6 - Calculo de Piso (Qtd / F1)"
                End If
                Dim pEstatus As String = TextoCampo(dr("estatus"))
                ' Only "A" means Ativo; every other value shows Inativo.
                If pEstatus = "A" Then
                    cmbEstatus.Text = "Ativo"
                Else
                    cmbEstatus.Text = "Inativo"
                End If

                Try
                    ' DirectCast fails on a null column, and FromStream fails on bytes that are
                    ' not an image; both cases show the Interr resource.
                    Dim Foto As Byte() = DirectCast(dr("FotoProduto"), Byte())
                    Dim ms As New MemoryStream(Foto)

                    ' The MemoryStream is left open because GDI+ needs the source stream to stay
                    ' open for as long as an image loaded from it is in use.
                    picFoto.Image = Bitmap.FromStream(ms)
                Catch ex As Exception

                    picFoto.Image = My.Resources.Interr
                End Try

            Else
                ' No matching row: only these fields are reset. Quantity, minimum and maximum
                ' become "0" and every other control keeps its previous value.
                txtCodigo.Clear()
                txtDescricao.Clear()
                txtObservacao.Clear()
                txtReferencia.Clear()
                txtObservacao.Clear()
                txtQtd.Text = 0
                txtMin.Text = 0
                txtMax.Text = 0

            End If
            End Using


            ' These buttons turn on only when the whole first stage finishes without an exception,
            ' whether or not a row was found.
            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True
        Catch ex As Exception

        End Try

        ' Runs even when the product load failed, so it may look up a group code left in wgru by
        ' an earlier product.
        Try
            Dim gru As New ClnGrupos
            Using dr As SqlClient.SqlDataReader = gru.PesqGrupo(wgru)
            If dr.Read Then

                ' Shown as code, three spaces, then group name, e.g. "3   Ferragens" for code 3.
                cmbGrupo.Text = dr("cod_gru") & "   " & dr("grupo")

            End If
            End Using

        Catch ex As Exception

        End Try

        ' The totals below read dgv2 and dgv3, so these reloads must come first.
        CarregaGrid2()
        CarregaGrid3()


        ' The running sum lives in the label's text. Each += relies on VB's late-bound addition
        ' turning that text back into a number; with numeric cells 3 and 4.5 the label goes 0, 3,
        ' 7.5.
        wDados = 0
        lblEntra.Text = 0



        ' Column index 2 is summed. With zero rows the loop is skipped and the label stays 0.
        Do While wDados <= dgv2.RowCount - 1

            lblEntra.Text += dgv2.Rows(wDados).Cells(2).Value

            wDados = wDados + 1
        Loop


        ' wDados is reset because the first loop left it equal to dgv2's row count.
        wDados = 0
        lblSaida.Text = 0

        Do While wDados <= dgv3.RowCount - 1

            lblSaida.Text += dgv3.Rows(wDados).Cells(2).Value

            wDados = wDados + 1
        Loop

    End Sub

    ''' <summary>
    ''' Turns a database null into empty text so the field assignments don't fail. Other values go
    ''' through CStr, which uses the current culture, so 12.5 may appear as "12,5".
    ''' </summary>
    Private Shared Function TextoCampo(valor As Object) As String
        If IsDBNull(valor) Then Return ""
        Return CStr(valor)
    End Function

    ''' <summary>
    ''' Fires on every change to txtNome. It refills dgv through CarregaGrid, then the two detail
    ''' grids, then the totals, and only then loads dgv's current row, so here the totals are
    ''' computed before the product fields are refreshed.
    ''' </summary>
    Private Sub txtNome_TextChanged(sender As Object, e As EventArgs) Handles txtNome.TextChanged

        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()


        ' Same summing as in the click handler: column 2 of dgv2 into lblEntra, then column 2 of
        ' dgv3 into lblSaida.
        wDados = 0
        lblEntra.Text = 0


        Do While wDados <= dgv2.RowCount - 1

            lblEntra.Text += dgv2.Rows(wDados).Cells(2).Value

            wDados = wDados + 1
        Loop


        wDados = 0
        lblSaida.Text = 0

        Do While wDados <= dgv3.RowCount - 1

            lblSaida.Text += dgv3.Rows(wDados).Cells(2).Value

            wDados = wDados + 1
        Loop


        Try


            ' After CarregaGrid refills dgv, the current row is whichever one the reloaded grid
            ' selects. A filter that matches nothing leaves it Nothing, and the outer Catch leaves
            ' every field as it was.
            Dim pCodigo As String = dgv.CurrentRow.Cells(0).Value
            Dim Cln As New ClnProduto
            Using dr As SqlClient.SqlDataReader = Cln.PesqProdTodos(pCodigo)


            If dr.Read Then

                txtCodigo.Text = TextoCampo(dr("codigo"))
                txtCodiBar.Text = TextoCampo(dr("codbarras"))
                txtDescricao.Text = TextoCampo(dr("descricao"))
                txtNcm.Text = TextoCampo(dr("cod_ncm"))
                txtObservacao.Text = TextoCampo(dr("observacao"))
                txtReferencia.Text = TextoCampo(dr("referencia"))
                txtObservacao.Text = TextoCampo(dr("observacao"))
                txtQtd.Text = TextoCampo(dr("qtd"))
                ' As in the click handler, wgru feeds the group lookup after this Try.
                wgru = dr("cod_gru")
                txtLocacao.Text = TextoCampo(dr("locacao"))
                txtMin.Text = TextoCampo(dr("qtdminima"))
                txtMax.Text = TextoCampo(dr("qtdmaxima"))
                txtMargem.Text = TextoCampo(dr("margem"))
                txtMarVenda.Text = TextoCampo(dr("margemvenda"))
                txtIPI.Text = TextoCampo(dr("ipi"))
                txtIcm.Text = TextoCampo(dr("icm"))
                txtCusto.Text = TextoCampo(dr("custo"))
                txtVenda.Text = TextoCampo(dr("venda"))
                txtAtacado.Text = TextoCampo(dr("atacado"))
                cmbGrupo.Text = TextoCampo(dr("cod_gru"))
                cmbUnidade.Text = TextoCampo(dr("unidade"))

                ' CFOP, density, CEST, validity and photo use the same per-field fallbacks as the
                ' click handler; only their order differs.
                Try
                    txtCFOP.Text = dr("cfop")
                Catch ex As Exception

                    txtCFOP.Text = "5102"
                End Try
                Try
                    txtDensidade.Text = dr("densidade")
                Catch ex As Exception

                    txtDensidade.Text = 0.0
                End Try
                txtCampo1.Text = TextoCampo(dr("campo1"))
                txtCampo2.Text = TextoCampo(dr("campo2"))
                txtCampo3.Text = TextoCampo(dr("campo3"))
                txtCod_Aux.Text = TextoCampo(dr("cod_aux"))
                txtCAProd.Text = TextoCampo(dr("caprod"))

                Try
                    If dr("ContValidade") = "N" Then
                        cmbValidade.Text = "Não"
                    Else
                        cmbValidade.Text = "Sim"
                    End If
                Catch ex As Exception

                    cmbValidade.Text = "Não"
                End Try

                Try
                    txtCest.Text = dr("cod_Cest")
                Catch ex As Exception

                    txtCest.Text = "00000000"
                End Try
                Try
                    txtValorFixo.Text = dr("valorfixo")
                Catch ex As Exception

                    txtValorFixo.Text = "N"
                End Try

                Try
                    dtpValidade.Value = dr("validade")
                Catch ex As Exception

                    dtpValidade.Value = Date.Now
                End Try

                If TextoCampo(dr("tproduto")) = "N" Then
                    cmbTipProd.Text = "Nacional"
                Else
                    cmbTipProd.Text = "Importado"
                End If

                Dim pFormCalc As String = TextoCampo(dr("formacalculo"))
                Dim pEstoqueNeg As String = TextoCampo(dr("estoqueneg"))

                If pEstoqueNeg = "S" Then
                    cmbEstNeg.Text = "Sim"
                Else
                    cmbEstNeg.Text = "Não"
                End If

                ' The same mapping as the click handler: unknown codes keep the previous combo
                ' text.
                If pFormCalc = "0" Then
                    cmbCalFator.Text = "0 - Não Calcular"
                ElseIf pFormCalc = "1" Then
                    cmbCalFator.Text = "1 - Calculo Simples (F1 * F2)"
                ElseIf pFormCalc = "2" Then
                    cmbCalFator.Text = "2 - Calculo Laje Piso (Rnd(F2 * 0,38)  *  0,40) * F1)"
                ElseIf pFormCalc = "3" Then
                    cmbCalFator.Text = "3 - Calculo Laje Forro  (Rnd(F2 * 0,42)  *  0,44) * F1)"
                ElseIf pFormCalc = "4" Then
                    cmbCalFator.Text = "4 - Calculo Laje Isopor (Rnd(F2 * 0,42)  *  0,44) * F1)"
                ElseIf pFormCalc = "5" Then
                    cmbCalFator.Text = "5 - Calculo Forro PVC Rnd((F2 * 0,20)   * F1)"


                ElseIf pFormCalc = "6" Then
                    ' Code 6 is again the only branch that sets txtCampo3.Enabled.
                    txtCampo3.Enabled = False
                    cmbCalFator.Text = "6 - Calculo de Piso (Qtd / F1)"
                End If

                Dim pEstatus As String = TextoCampo(dr("estatus"))
                If pEstatus = "A" Then

                    cmbEstatus.Text = "Ativo"

                Else

                    cmbEstatus.Text = "Inativo"

                End If

                Try
                    Dim Foto As Byte() = DirectCast(dr("FotoProduto"), Byte())
                    Dim ms As New MemoryStream(Foto)

                    picFoto.Image = Bitmap.FromStream(ms)
                Catch ex As Exception

                    picFoto.Image = My.Resources.Interr
                End Try

            Else
                ' No matching row: the same partial reset as in the click handler.
                txtCodigo.Clear()
                txtDescricao.Clear()
                txtObservacao.Clear()
                txtReferencia.Clear()
                txtObservacao.Clear()

                txtQtd.Text = 0
                txtMin.Text = 0
                txtMax.Text = 0

            End If
            End Using


            ' Enabled only if the product stage completed without an exception.
            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True
        Catch ex As Exception

        End Try

        ' Again independent of the product stage, so wgru may still hold an earlier product's
        ' group.
        Try
            Dim gru As New ClnGrupos
            Using dr As SqlClient.SqlDataReader = gru.PesqGrupo(wgru)
            If dr.Read Then

                cmbGrupo.Text = dr("cod_gru") & "   " & dr("grupo")

            End If
            End Using

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' txtCusto and the five handlers below share this logic. Enter normalizes and moves on, a
    ''' period becomes a comma, and any other key but a digit, backspace or a first comma is
    ''' dropped.
    ''' </summary>
    Private Sub txtCusto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCusto.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            ' Marks Enter as handled so the box does not act on it. The checks further down also
            ' turn Enter into a null char, because its code is below "0".
            e.Handled = True
            If txtCusto.Text = "" Then
                ' An empty box becomes "0" before focus leaves it.
                txtCusto.Text = 0
            End If

            ' SendKeys sends a Tab keystroke, so Enter moves focus to the next control in tab
            ' order.
            SendKeys.Send("{TAB}")


        End If

        If e.KeyChar = "."c Then
            ' Lets a period typed on the numeric keypad act as the decimal comma; it then passes
            ' through the single-comma check below.
            e.KeyChar = ","c
        End If

        ' A comma is dropped if the text already contains one, e.g. with "12,5" a typed period
        ' becomes a comma and is discarded. Setting KeyChar to the null char means nothing is
        ' inserted.
        If e.KeyChar = ","c And InStr(txtCusto.Text, ",") <> 0 Then

            e.KeyChar = ControlChars.NullChar

        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then

            ' Letters, symbols and the like are replaced with the null char; digits, backspace and
            ' a first comma pass through.
            e.KeyChar = ControlChars.NullChar

        End If

    End Sub

    ''' <summary>
    ''' Same rules as txtCusto_KeyPress, applied to txtIcm.
    ''' </summary>
    Private Sub txtIcm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIcm.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            e.Handled = True
            If txtIcm.Text = "" Then
                txtIcm.Text = 0
            End If

            SendKeys.Send("{TAB}")


        End If

        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If

        If e.KeyChar = ","c And InStr(txtIcm.Text, ",") <> 0 Then

            e.KeyChar = ControlChars.NullChar

        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then

            e.KeyChar = ControlChars.NullChar

        End If

    End Sub

    ''' <summary>
    ''' Same rules as txtCusto_KeyPress, applied to txtMargem.
    ''' </summary>
    Private Sub txtMargem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMargem.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            e.Handled = True
            If txtMargem.Text = "" Then
                txtMargem.Text = 0
            End If

            SendKeys.Send("{TAB}")


        End If

        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If

        If e.KeyChar = ","c And InStr(txtMargem.Text, ",") <> 0 Then

            e.KeyChar = ControlChars.NullChar

        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then

            e.KeyChar = ControlChars.NullChar

        End If

    End Sub

    ''' <summary>
    ''' Same rules as txtCusto_KeyPress, applied to txtMarVenda.
    ''' </summary>
    Private Sub txtMarVenda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMarVenda.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            e.Handled = True
            If txtMarVenda.Text = "" Then
                txtMarVenda.Text = 0
            End If

            SendKeys.Send("{TAB}")


        End If

        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If

        If e.KeyChar = ","c And InStr(txtMarVenda.Text, ",") <> 0 Then

            e.KeyChar = ControlChars.NullChar

        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then

            e.KeyChar = ControlChars.NullChar

        End If

    End Sub
    ''' <summary>
    ''' Same rules as txtCusto_KeyPress, applied to txtVenda.
    ''' </summary>
    Private Sub txtVenda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVenda.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            e.Handled = True
            If txtVenda.Text = "" Then
                txtVenda.Text = 0
            End If

            SendKeys.Send("{TAB}")


        End If

        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If

        If e.KeyChar = ","c And InStr(txtVenda.Text, ",") <> 0 Then

            e.KeyChar = ControlChars.NullChar

        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then

            e.KeyChar = ControlChars.NullChar

        End If

    End Sub

    ''' <summary>
    ''' Same rules as txtCusto_KeyPress, applied to txtQtd, so quantities also accept one decimal
    ''' comma.
    ''' </summary>
    Private Sub txtQtd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQtd.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            e.Handled = True
            If txtQtd.Text = "" Then
                txtQtd.Text = 0
            End If

            SendKeys.Send("{TAB}")


        End If

        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If

        If e.KeyChar = ","c And InStr(txtQtd.Text, ",") <> 0 Then

            e.KeyChar = ControlChars.NullChar

        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then

            e.KeyChar = ControlChars.NullChar

        End If

    End Sub

End Class
