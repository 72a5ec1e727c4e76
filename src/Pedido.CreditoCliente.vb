' Handles events on the order form: color cues after field validation, Enter-key focus moves,
' applying the customer's stored credit as an order discount, filling the address from a postal
' code lookup, loading product details when a grid row is selected, opening the quote dialog,
' showing an item's photo and editing an item's quantity. Credit and quantity changes are written
' through ClnVendas, clnClientes and ClnContas, then the form reloads its grids with CarregaGrid,
' CarregaGrid2 and CarregaGrid3. The form-level wControleGrid gates selection handling, and wFCal
' keeps the product's calculation mode between events. Numbers move between label text, strings
' and Doubles through Visual Basic implicit conversions.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml

Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    Private Sub mskCPF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskCPF.Validated
        mskCPF.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub txtFator1_Validated(sender As Object, e As EventArgs) Handles txtFator1.Validated
        txtFator1.BackColor = Color.LightCyan
    End Sub

    Private Sub txtObservacao_Validated(sender As Object, e As EventArgs) Handles txtObservacao.Validated
        txtObservacao.BackColor = Color.LightCyan
    End Sub

    Private Sub txtProduto_Validated(sender As Object, e As EventArgs) Handles txtProduto.Validated
        txtProduto.BackColor = Color.LightCyan
    End Sub

    ''' <summary>
    ''' Pink stays only if validation is cancelled; otherwise the Validated handler above replaces
    ''' it with LightCyan.
    ''' </summary>
    Private Sub txtProduto_Validating(sender As Object, e As CancelEventArgs) Handles txtProduto.Validating
        txtProduto.BackColor = Color.Pink

    End Sub

    Private Sub dtpDatProg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtpDatProg.KeyPress
        ' Marking the key handled keeps the Enter keystroke from reaching the date picker before
        ' focus jumps to the item quantity.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            txtQtdItem.Focus()
        End If
    End Sub


    Private Sub btnCred_Click(sender As Object, e As EventArgs) Handles btnCred.Click
        ' Labels are compared with numbers through implicit conversion, so credit must be positive
        ' and the order total above 1 before the user is asked.
        If lblCredito.Text > 0 And lblTotalNota.Text > 1 Then
            Dim titulo As String
            titulo = MessageBox.Show("Deseja Utilizar o Credito do Cliente para este Pedido? " + txtPedido.Text, txtNome.Text, MessageBoxButtons.YesNo)

            If titulo = vbYes Then
                'ESTA AREA IRA FAZER PEGAR O TOTAL DE CREDITO POR CLIENTE BUSCAR PELO CPF 
                Dim criadoremail As New clnClientes
                Dim Credito As SqlDataReader
                Dim codCli As String

                ' codCli stays 0 when no customer row is found or the cod_cli column cannot be
                ' read, and that value is still stored on the occurrence record below.
                codCli = 0
                Credito = criadoremail.TotalCredito(mskCPF.Text)
                If Credito.Read Then
                    Try
                        codCli = Credito("cod_cli")
                    Catch ex As Exception

                    End Try
                End If
                Credito.Close()

                ' Disabled right after confirmation and before any write, so the button stays off
                ' even when a later step fails.
                btnCred.Enabled = False
                Dim tCredito As String
                Dim tTot As String
                tCredito = 0
                tTot = 0

                ' Credit covering the whole order leaves 0.01 unpaid: credit 100 and total 80 give
                ' a discount of 79.99 and a debit of 80. Smaller credit is used in full: credit 50
                ' and total 80 give 50 for both.
                If CDbl(lblCredito.Text) >= CDbl(lblTotalNota.Text) Then
                    tCredito = lblTotalNota.Text - 0.01
                    tTot = CDbl(lblTotalNota.Text)
                Else
                    tCredito = CDbl(lblCredito.Text)
                    tTot = CDbl(lblCredito.Text)
                End If

                ' The discount is saved and the grids are reloaded before the credit is debited
                ' and its use is recorded. If any step throws, the remaining steps are skipped and
                ' the error message is shown.
                Try
                    'QUAL FOI O CREDITO COM SEU VALOR
                    Dim ValorSt As String = tCredito
                    'GRAVA O CREDITO NA CONTA CORRENTE COMO SE FOSSE UMA ENTRADA
                    Dim gravarvend As New ClnVendas
                    'Replace Para Colocar o Valor Correto (Duas Casas Depois da Virgula)
                    ValorSt = Replace(ValorSt, ".", "")
                    ' Turns comma-decimal text into dot-decimal: "79,99" becomes "79.99", with any
                    ' dot first dropped as a thousands separator.
                    ValorSt = Replace(ValorSt, ",", ".")


                    With gravarvend
                        .NumPedido = Trim(txtPedido.Text)
                        .DescontoP = 0
                        .DescontoV = ValorSt
                    End With

                    ' DescPedido applies the discount to this order; the grids are reloaded so the
                    ' totals and payments on screen reflect it.
                    gravarvend.DescPedido()
                    CarregaGrid()
                    'RECARREGAR A GRID COM OS PAGAMENTO
                    CarregaGrid2()
                    CarregaGrid3()

                    ' Same dot-decimal conversion as ValorSt, applied to the amount taken from the
                    ' customer's balance.
                    tTot = Replace(tTot, ".", "")
                    tTot = Replace(tTot, ",", ".")

                    'RETIRAR OS CREDITOS DO CLIENTE
                    Dim cliadd As New clnClientes
                    With cliadd
                        .cpf_cnpj = mskCPF.Text
                        .Credito = tTot
                    End With
                    ' The customer is identified by the masked CPF text, not by codCli.
                    cliadd.BaixaCred()

                    'Gravar a Ocorrência
                    Dim wgrav As New ClnContas
                    With wgrav
                        .Codigo = codCli
                        .Descricao = "Crédito Utilizado no Pedido: " + txtPedido.Text
                        .Valor = ValorSt
                        .Usuario = Login.UsernameTextBox.Text
                        .Data = DateTime.Now
                    End With
                    ' The recorded value is the discount, which can be 0.01 below the amount
                    ' debited.
                    wgrav.GravarOcorCredPed()

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Erro")
                End Try

                'ATUALIZA A TELA COM O VALOR DO CREDITO 
                Credito = criadoremail.TotalCredito(mskCPF.Text)
                If Credito.Read Then
                    Try
                        ' A failed read leaves the label showing the credit from before this
                        ' operation.
                        lblCredito.Text = Credito("credito")
                    Catch ex As Exception

                    End Try
                End If
                Credito.Close()

            End If
        End If
    End Sub

    'CARREGAR OS ENDEREÇOS PELO CEP
    Private Sub btnCEP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCEP.Click
        ' The outer handler catches errors outside the lookup itself; lookup errors are caught by
        ' the inner block.
        Try

            Dim titulo As String
            titulo = MessageBox.Show("Deseja localizar o Endereço pelo CEP? ", mskCEP.Text, MessageBoxButtons.YesNo)

            If titulo = vbYes Then

                ' Only the hyphen is stripped from the masked text before it is placed in the
                ' query.
                Dim CEP As String = mskCEP.Text

                ' limpa os separadores
                CEP = Replace(CEP, "-", "")

                ' Any failure, whether network, malformed XML or a missing table or column, shows
                ' the exception message; fields assigned before the failure keep their new values.
                Try
                    ' instancia dataset
                    Dim dsCEP As New DataSet()
                    ' monta o link de retorno
                    Dim link As String = "http://cep.republicavirtual.com.br/web_cep.php?cep=@cep&formato=xml".Replace("@cep", CEP)

                    'indica o caminho do XML
                    Dim configXml As New XmlReaderSettings()
                    ' DTD processing is prohibited, so a response carrying a DTD makes the reader
                    ' throw instead of processing it.
                    configXml.DtdProcessing = DtdProcessing.Prohibit
                    Using leitorXml As XmlReader = XmlReader.Create(link, configXml)
                        dsCEP.ReadXml(leitorXml)
                    End Using

                    ' retorna os dados para a interface
                    txtEndereco.Text = dsCEP.Tables(0).Rows(0)("logradouro").ToString

                    txtBairro.Text = dsCEP.Tables(0).Rows(0)("bairro").ToString

                    txtCidade.Text = dsCEP.Tables(0).Rows(0)("cidade").ToString
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Erro")
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try

    End Sub
    ''' <summary>
    ''' Runs only when wControleGrid is 1, so selection changes at other times leave the product
    ''' fields untouched.
    ''' </summary>
    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged
        ' APENAS CONTROLAR A MATRIZ PARA NÃO EXECULTAR DUAS VEZES AO CLICAR NA GRID
        If wControleGrid = 1 Then
            ' TESTE PARA PEGAR A CELULA AMBAS TIVER PREENCHIDA ENTAO ELE PODE CARREGAR A BUSCA DO PRODUTO
            Try
                ' Columns 5, 2 and 4 of the search grid supply the product code, description and
                ' unit price.
                txtCodigo.Text = dgv.CurrentRow.Cells(5).Value
                lblDescricao.Text = dgv.CurrentRow.Cells(2).Value
                lblValUni.Text = dgv.CurrentRow.Cells(4).Value

                'BUSCA O PRODUTO PARA DESCOBRIR QUAL A FORMA DE CALCULO DELE 
                Dim nprod As New ClnProduto
                Dim leprod As SqlDataReader

                ' When no product row is found, wFCal keeps the mode of the previously selected
                ' product.
                leprod = nprod.PesqProd(txtCodigo.Text)
                If leprod.Read Then
                    wFCal = leprod("formacalculo")
                    txtFator1.Text = leprod("campo3")
                End If
                leprod.Close()

                ' Mode "0" hides both calculator inputs and their labels; every other value shows
                ' them.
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

                ' Esta Rotina ira fazer a troca da descrição da calculadora para melhor entendimento e agilidade
                If wFCal = "1" Then
                    ' Modes 3, 4 and 5 share the same labels; a mode outside 1 to 6 keeps whatever
                    ' labels were set before.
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

            End Try
        End If


    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The quote opens only for a saved order number with at least one item, and never for a
        ' closed order.
        If Val(txtPedido.Text) > 0 And dgvItens.RowCount > 0 Then
            If lblEstatus.Text <> "Pedido Fechado" Then
                'abre a tela do orçamento

                ImpOrcamento.ShowDialog()
            Else
                MessageBox.Show("Botão Orçamento não Liberado", "Pedido Fechado")

            End If

        End If
    End Sub

    Private Sub dgvItens_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItens.Click
        Try


            Dim bytes As Byte()
            ' Column 20 holds the image bytes; a null cell or data that is not an image falls back
            ' to the Interr resource.
            bytes = dgvItens.CurrentRow.Cells(20).Value
            Dim memobyte As New System.IO.MemoryStream(bytes)
            Me.PicFoto.Image = Image.FromStream(memobyte)
        Catch ex As Exception
            Me.PicFoto.Image = My.Resources.Interr
        End Try

    End Sub

    Private Sub dgvItens_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItens.DoubleClick

        ' Quantities can be edited only while the order has no payment rows and has at least one
        ' item.
        If dgvPgto.RowCount <= 0 And dgvItens.RowCount > 0 Then

            Dim ValorTotMesesdgv1 As String = 0
            Dim ValorTotMesesdgv2 As String = 0
            Dim ValorTotMesesCalculo As String = ""

            Dim prompt As String = "Informe a Quantidade: "
            Dim wseq As String
            Dim wdescr As String
            Dim valor As Object
            Dim nv As Object

            wseq = dgvItens.CurrentRow.Cells(0).Value
            wdescr = dgvItens.CurrentRow.Cells(1).Value
            valor = CStr(dgvItens.CurrentRow.Cells(3).Value)


            ' The prompt is prefilled with the current quantity from column 3; Cancel returns an
            ' empty string, which skips the update.
            nv = InputBox(prompt, wdescr, valor, 200, 200)

            If nv <> "" Then
                Try

                    ' Input is compared numerically, so zero or negative quantities are ignored
                    ' and non-numeric text throws into the empty handler, saving nothing.
                    If nv > 0 Then

                        'ATUALIZAR A QUANTIDADE
                        Dim instgrav As New ClnVendas
                        ValorTotMesesCalculo = Replace(ValorTotMesesCalculo, ".", "")
                        ValorTotMesesCalculo = Replace(ValorTotMesesCalculo, ",", ".")

                        valor = Replace(valor, ".", "")
                        valor = Replace(valor, ",", ".")

                        waltentpro = Replace(waltentpro, ",", ".")

                        ValorTotMesesdgv1 = Replace(ValorTotMesesdgv1, ",", ".")
                        ValorTotMesesdgv2 = Replace(ValorTotMesesdgv2, ",", ".")

                        With instgrav
                            .NumPedido = Trim(txtPedido.Text)
                            .qtd_prod = nv
                            .Sequencia = wseq
                        End With
                        ' AltQtdItem updates the item matched by order number and sequence wseq;
                        ' the three grids are then reloaded to show the recalculated values.
                        instgrav.AltQtdItem()

                        CarregaGrid()
                        CarregaGrid2()
                        CarregaGrid3()

                    End If
                Catch ex As Exception
                End Try
            End If

            ' The photo is refreshed the same way as on a single click, falling back to Interr
            ' when the bytes cannot be read.
            Try
                Dim bytes As Byte()
                bytes = dgvItens.CurrentRow.Cells(20).Value
                Dim memobyte As New System.IO.MemoryStream(bytes)
                Me.PicFoto.Image = Image.FromStream(memobyte)
            Catch ex As Exception
                Me.PicFoto.Image = My.Resources.Interr
            End Try

        End If

    End Sub

End Class
