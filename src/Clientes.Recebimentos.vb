' Settles a client's receivables on the Clientes form. Rows are marked in the checkbox column of
' dgvContasR, and btnPgtoPar totals the marked rows into the payment panel, so it must run before
' btnConfirma, which refuses a zero document total. btnConfirma writes each marked document
' through ClnContas, posts any cash to the bank ledger and sales cash, consumes the client's
' credit, logs that use, and can book the unpaid remainder as a new open receivable. The shared
' field wdados serves as a row index in several handlers, so each one resets it to 0 before
' looping.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

#Region "Variaveis Publicas do Form"
#End Region

    ''' <summary>
    ''' Opens the payment panel and fills it from the grid. Columns 1, 2 and 5 of the current row go
    ''' into Label26–28, and btnConfirma later uses these labels when it books a residual balance.
    ''' Nothing happens when the grid is empty.
    ''' </summary>
    Private Sub btnPgtoPar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPgtoPar.Click
        If Me.dgvContasR.RowCount > 0 Then
            Me.GroupBox3.Visible = True
            Me.txtValDoc.Visible = True
            Me.txtValRec.Visible = True
            Me.txtVlCred.Visible = True
            Me.txtCreditoCli.Visible = True
            Me.dtpRecebido.Visible = True
            Me.btnConfirma.Visible = True
            Me.btnCancelar.Visible = True

            Me.Label26.Text = Me.dgvContasR.CurrentRow.Cells(1).Value
            Me.Label27.Text = Me.dgvContasR.CurrentRow.Cells(2).Value
            Me.Label28.Text = Me.dgvContasR.CurrentRow.Cells(5).Value

            ' The value boxes are zeroed here so that the loop below builds txtValDoc from the
            ' marked rows only, not on top of a previous total.
            Me.txtValDoc.Text = 0
            Me.txtValRec.Text = 0.0
            Me.txtVlCred.Text = 0


            Me.txtValRec.Focus()
            wdados = 0
            Me.lblMarcados.Text = 0
            ' Counts the marked rows into lblMarcados and adds each marked row's column 4 value
            ' into txtValDoc. Unmarked rows contribute nothing.
            Do While wdados <= Me.dgvContasR.RowCount - 1
                If Me.dgvContasR.Rows(wdados).Cells(0).Value = True Then
                    Me.lblMarcados.Text = CDbl(Me.lblMarcados.Text) + 1 ' contar registros marcados
                    Me.txtValDoc.Text = Me.txtValDoc.Text + Me.dgvContasR.Rows(wdados).Cells(4).Value ' Total de registros marcados
                End If
                wdados = wdados + 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Clears every mark and hides the panel, so a later btnPgtoPar starts with no document
    ''' selected.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        For Each row As DataGridViewRow In Me.dgvContasR.Rows
            row.Cells(0).Value = False
        Next
        Me.lblMarcados.Text = 0
        Me.GroupBox3.Visible = False
    End Sub

    ''' <summary>
    ''' Runs only after btnPgtoPar has filled txtValDoc with a positive total and a payment form is
    ''' chosen. Amounts are normalized to a dot decimal, because Val reads only "." as a separator:
    ''' Val("12,50") gives 12, but Val("12.50") gives 12.5.
    ''' </summary>
    Private Sub btnConfirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirma.Click
        Dim wValDoc As String
        Dim wPagarParc As String
        Dim wSobraParc As String
        Dim wSituacao As String
        Dim num_registros As Integer
        'Verificar se foi informado o Valor do Documento..
        If Val(Me.txtValDoc.Text) > 0 Then
        Else
            ' A zero or empty document total means no rows were marked when the panel was opened,
            ' so the write is aborted before anything is saved.
            MessageBox.Show("Não foi Selecionado um documento para Baixa", "Atenção")
            Exit Sub
        End If


        wValDoc = 0.0
        'varificar se forma foi preenchido
        If Me.cmbForma.Text = "" Then
            MessageBox.Show("Não foi informado a forma de Pgto")
            Me.cmbForma.Focus()
            Exit Sub
        End If
        Dim objConta As New ClnContas
        Me.txtValDoc.Text = Replace(Me.txtValDoc.Text, ",", ".") '(Valor do Documento)
        Me.txtValRec.Text = Replace(Me.txtValRec.Text, ",", ".") '(Valor recebido em Esp.)
        Me.txtVlCred.Text = Replace(Me.txtVlCred.Text, ",", ".") 'Valor Credito Recebido

        ' antes de gravar ver se o total é na vista ou parcial..
        wSituacao = "A"
        ' The two texts are joined before Val, so the test is true whenever either one holds a
        ' nonzero amount. For example, "0" and "5" give "05" = 5, so the situation becomes "P";
        ' "0" and "0" give "00" = 0, so it stays "A".
        If Val(Me.txtValRec.Text + Me.txtVlCred.Text) > 0 Then
            wSituacao = "P"
        End If
        'Verificar quantos registros tem selecionado.
        wdados = 0
        num_registros = 0 ' adicionado ( em 26.09.2017
        ' The count of marked rows decides below whether a multi-document update is possible.
        Do While wdados <= Me.dgvContasR.RowCount - 1
            If Me.dgvContasR.Rows(wdados).Cells(0).Value = True Then
                num_registros = num_registros + 1
            End If
            wdados = wdados + 1
        Loop

        ' Holds the amount paid (cash plus credit) that is still to be spread over the marked
        ' documents. The sum is turned into a string, which can carry the culture's comma, so that
        ' comma is replaced with a dot.
        wPagarParc = Replace(Val(Me.txtValRec.Text) + Val(Me.txtVlCred.Text), ",", ".")
        wSobraParc = Me.txtValDoc.Text
        wdados = 0
        Do While wdados <= Me.dgvContasR.RowCount - 1
            ' For each marked row, wSobraParc takes that document's own value (column 4), and the
            ' remaining payment is compared against it.
            If Me.dgvContasR.Rows(wdados).Cells(0).Value = True Then
                wSobraParc = Replace(Me.dgvContasR.Rows(wdados).Cells(4).Value, ",", ".")


                With objConta
                    .Data = Me.dgvContasR.Rows(wdados).Cells(3).Value
                    .Sequencia = Me.dgvContasR.Rows(wdados).Cells(5).Value
                    .Valor = wSobraParc
                    .Descricao = Me.dgvContasR.Rows(wdados).Cells(2).Value
                    ' The client code comes from column 4 of the current row of the client grid
                    ' dgv, not from dgvContasR.
                    .Codigo = Me.dgv.CurrentRow.Cells(4).Value
                    .Controle = wSituacao
                    .Obs = Me.cmbForma.Text
                    ' With several documents, ValorPg is the part of the payment still unspent.
                    ' With one document, it is the whole amount paid.
                    If num_registros > 1 Then
                        .ValorPg = Replace(wPagarParc, ",", ".")
                    Else
                        .ValorPg = Replace(Val(Me.txtValRec.Text) + Val(Me.txtVlCred.Text), ",", ".")
                    End If
                    .DataPg = Me.dtpRecebido.Text
                    .Documento = Me.dgvContasR.Rows(wdados).Cells(1).Value
                End With
                ' rotina alterada em 17.10.2016
                If Val(wPagarParc) > Val(wSobraParc) Then
                    If num_registros > 1 Then
                        objConta.AlterarCrMult()
                    Else
                        objConta.AlterarCr()
                    End If
                Else
                    objConta.AlterarCr()
                End If
                ' The document's value is deducted, so the remainder can go negative. In the
                ' example above it becomes -20 after the second row.
                wPagarParc = Replace(Val(wPagarParc) - Val(wSobraParc), ",", ".")

            End If
            wdados = wdados + 1
        Loop


        ' gravar Dinheiro em caixa
        If Val(Me.txtValRec.Text) > 0 Then
            Dim wLancP As String
            wLancP = "0"
            Dim objForma As New ClnFormaPgt
            Dim linha As SqlClient.SqlDataReader
            ' The first two characters of cmbForma are taken as the payment-form code, so the
            ' combo text must be at least two characters long or Substring throws. The bank comes
            ' from the "banco" column, and stays "0" when no form matches.
            linha = objForma.PesqForma(Trim(Me.cmbForma.Text.Substring(0, 2)))
            If linha.Read = True Then
                wLancP = linha("banco")
            End If
            ' The reader is closed before the next database objects are created and used.
            linha.Close()
            Dim objBanco As New ClnBancos
            With objBanco
                .Registro = Me.dtpRecebido.Text ' Data da Modificacao
                .Credito = Me.txtValRec.Text '--Valor do Saque
                .Debito = 0
                .Descricao = Me.dgv.CurrentRow.Cells(0).Value
                .Nome = "Lanç. Cta Receber"
                .Fator = "x>"
                .Usuario = Login.UsernameTextBox.Text
                ' Month and year are parsed from the picker's text, so they follow the received
                ' date, not today's date.
                .Mes = CDate(Me.dtpRecebido.Text).Month
                .Ano = CDate(Me.dtpRecebido.Text).Year
                .Banco = wLancP ' Banco lancado da forma de pgto
                .Tipo = "$" ' $ - Caixa informado automaticamente no dinheiro
            End With
            ' A failure here is reported, and the sales entry below is still written.
            Try
                objBanco.GraLancFolhaCaixa()
            Catch ex As Exception
                MessageBox.Show("Ocorreu um erro, Efetuar o lançamento no caixa manualmente..")
            End Try

            ' gravar em Vendas
            Dim objVendas As New ClnVendas
            ' The sales entry records only the cash amount under the two-character form code,
            ' stamped with the current time.
            With objVendas
                .formapgto = Me.cmbForma.Text.Substring(0, 2)
                .Data = Me.dtpRecebido.Text
                .ValorCred = Me.txtValRec.Text
                .valorSaida = 0
                .Controle = "V" ' Valor do Total das Vendas
                .NumPedido = 0
                .Usuario = Login.UsernameTextBox.Text
                .Descricao = "Movimentacao de Vendas"
                .TpLan = "R"
                .Lanc = "P" ' Lancamento Pedido a Receber      "CR"
                .Codigo = 0
                .Sequencia = 0
                .Troco = 0
                .Hora = FormatDateTime(Date.Now, DateFormat.ShortTime) '  Hora do Movimento 
            End With
            objVendas.GravarCaixa()
        End If

        'baixar credito utilizado de clientes ..
        wValDoc = Me.txtVlCred.Text
        Dim objClientes1 As New clnClientes
        With objClientes1
            .cpf_cnpj = Me.dgv.CurrentRow.Cells(2).Value
            .Credito = wValDoc
        End With

        objClientes1.BaixaCred()

        ' gravar ocorrencia cr utilizado 12.11.2016
        Dim objConta1 As New ClnContas
        ' The credit-use occurrence is also written unconditionally. It is dated Date.Now rather
        ' than the received date.
        With objConta1
            .Codigo = Me.dgv.CurrentRow.Cells(4).Value 'Codigo
            .Descricao = "Cr Utilizado para Baixa"
            .Valor = Me.txtVlCred.Text
            .Usuario = Login.UsernameTextBox.Text
            .Data = Date.Now
        End With
        objConta1.GravarOcorCredPed()

        'contas a Receber 
        If Val(Me.txtValRec.Text) + Val(Me.txtVlCred.Text) > 0 And Val(Me.txtValDoc.Text) > Val(Me.txtValRec.Text) + Val(Me.txtVlCred.Text) Then
            Try
                Dim razao As Integer
                razao = MessageBox.Show("A Diferença ficará em aberto? ", "", MessageBoxButtons.YesNo)
                If razao = vbYes Then
                    ' grava valor em aberto
                    Dim wValorAberto As String
                    ' The subtraction is converted to a string, any dot is stripped, and the comma
                    ' becomes a dot. Under a comma-decimal culture, 1234.5 becomes "1234,5" and
                    ' then "1234.5".
                    wValorAberto = Val(Me.txtValDoc.Text) - (Val(Me.txtValRec.Text) + Val(Me.txtVlCred.Text))
                    wValorAberto = Replace(wValorAberto, ".", "")  'tira . caso tenha
                    wValorAberto = Replace(wValorAberto, ",", ".")
                    Dim objConta2 As New ClnContas
                    With objConta2
                        .Data = Trim(Format(Date.Now, "dd/MM/yyyy"))
                        ' Sequence, description and document come from the labels set in
                        ' btnPgtoPar, so the residual is booked against the row that was current
                        ' when the panel opened. It is dated today with status "A".
                        .Sequencia = Me.Label28.Text
                        .Valor = wValorAberto
                        .Descricao = Me.Label27.Text
                        .Codigo = Me.dgv.CurrentRow.Cells(4).Value
                        .Controle = "A"
                        .Obs = ""
                        .TipoDoc = ""
                        .ValorPg = 0
                        .DataPg = Me.dtpRecebido.Text
                        .Documento = Me.Label26.Text
                    End With
                    objConta2.GravarCr()
                End If
                ' Returns to the first tab after the answer, whether it was Yes or No.
                Me.TabControl1.SelectedIndex = 0
            Catch ex As Exception
                MessageBox.Show("Ocorreu um erro, Efetuar o lançamento do saldo Residual manualmente..")
            End Try
        End If
        ' atualizar o Grid
        CarregaGrid3() ' ContasAreceber
        ' All dependent grids are reloaded so that balances, histories, credits and orders reflect
        ' the writes above.
        CarregaGrid4() ' Historico de Movimentações
        CarregaGrid5() ' Creditos em Aberto
        CarregaGrid6() ' historico de Creditos
        CarregaGrid7() ' Pedidos
        CarregaGrid8() ' Historico de Pedidos
        ' apagar infor selecao de documento
        Me.txtValDoc.Visible = False
        ' The panel inputs are hidden, so a new settlement needs btnPgtoPar again.
        Me.txtValRec.Visible = False
        Me.txtVlCred.Visible = False
        Me.txtCreditoCli.Visible = False
        Me.dtpRecebido.Visible = False
        Me.btnConfirma.Visible = False
        Me.btnCancelar.Visible = False
    End Sub

    ''' <summary>
    ''' Enter is swallowed, and a typed "." becomes ",", so the box holds comma-decimal text that
    ''' btnConfirma converts back to dots. A second comma, or any key other than a digit, Backspace
    ''' or comma, is replaced by an empty value.
    ''' </summary>
    Private Sub txtValRec_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValRec.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
        End If

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        ' virgula só pode aparecer uma vez
        If e.KeyChar = "," And InStr(Me.txtValRec.Text, ",") <> 0 Then
            e.KeyChar = ""
            ' so permite aceitar dados numéricos.
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            ' caracteres  de Extensão Ascii
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Reopens a paid receivable. It is ignored on an empty grid and allowed only when
    ''' Login.wAcesso is 3 or more.
    ''' </summary>
    Private Sub dgvCtaPagas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCtaPagas.DoubleClick
        If (Me.dgvCtaPagas.RowCount - 1) < 0 Then
            Exit Sub
        End If
        'Verifica se o acesso é restrito
        If (Val(Login.wAcesso) >= 3) Then
            Dim resposta As Integer
            resposta = MessageBox.Show("Deseja reabrir este Pagamento? ", "Pedido: " & Me.dgvCtaPagas.CurrentRow.Cells(0).Value, MessageBoxButtons.YesNo)
            If resposta = vbYes Then
                Dim wValorDoc As String
                Dim wControle As String
                Dim objConta1 As New ClnContas
                ' The row goes back to status "A" with nothing paid. Its value in column 5 is
                ' normalized, so "1.234,56" becomes "1234.56" before AlterarCrVolta.
                wControle = "A" ' ao reabrir volta para situação de aberto
                wValorDoc = Me.dgvCtaPagas.CurrentRow.Cells(5).Value
                wValorDoc = Replace(wValorDoc, ".", "")  'tira . caso tenha
                wValorDoc = Replace(wValorDoc, ",", ".")
                With objConta1
                    .Sequencia = Me.dgvCtaPagas.CurrentRow.Cells(6).Value
                    .Controle = wControle
                    .Obs = ""
                    .Valor = wValorDoc
                    .ValorPg = 0
                    .DataPg = Me.dgvCtaPagas.CurrentRow.Cells(2).Value
                End With
                objConta1.AlterarCrVolta()
                ' Only the receivable is reverted. The message tells the user to cancel the cash
                ' entry by hand.
                MessageBox.Show("Pagamento Reaberto..Cancelar no Caixa..", "Processo realizado", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            'atualizar o grid
            CarregaGrid3()
            ' Both grids reload for privileged users even when the answer was No.
            CarregaGrid4()
        End If
    End Sub

    ''' <summary>
    ''' Same filtering as txtValRec. Pressing Enter also fills an empty box with 0 and sends TAB to
    ''' move focus to the next control.
    ''' </summary>
    Private Sub txtDesconto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesconto.KeyPress
        ' bloqueia a tecla enter
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            ' se desconto não for indicado preenche com zero
            If Me.txtDesconto.Text = "" Then
                Me.txtDesconto.Text = 0
            End If

            ' comando do Api para envio da tecla (TAB)
            SendKeys.Send("{TAB}")
        End If

        ' virgula por ponto
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        ' virgula só pode aparecer uma vez
        If e.KeyChar = "," And InStr(Me.txtDesconto.Text, ",") <> 0 Then
            e.KeyChar = ""
            ' so permite aceitar dados numéricos.
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            ' caracteres  de Extensão Ascii
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Each click toggles the current row's mark and hides the panel, because its totals no longer
    ''' match the marks. btnPgtoPar must be pressed again to recompute them.
    ''' </summary>
    Private Sub dgvContasR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvContasR.Click
        'inserir x no controle se já não estiver inserido
        If Me.dgvContasR.RowCount - 1 >= 0 Then
            Me.GroupBox3.Visible = False
            If Me.dgvContasR.CurrentRow.Cells(0).Value = True Then
                Me.dgvContasR.CurrentRow.Cells(0).Value = False
            Else
                Me.dgvContasR.CurrentRow.Cells(0).Value = True
            End If
        End If
        ' Grids 2 and 6 reload on every click, even when the grid is empty.
        CarregaGrid2()
        CarregaGrid6()
    End Sub

    ''' <summary>
    ''' Prints the open-orders report. Answering Yes and then Yes builds plain text for a matrix
    ''' printer, Yes and then No prints the PrintDocument directly, and No opens page setup and
    ''' preview.
    ''' </summary>
    Private Sub btnImpRel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpRel.Click

        ' The page counter restarts at 1 before each print run.
        Me.paginaAtual = 1

        Dim answer1 As Integer
        wdados = 0

        CarregaGrid3()
        answer1 = MessageBox.Show("Deseja Imprimir? ", "Relatório de Pedidos em Aberto", MessageBoxButtons.YesNo)
        If answer1 = vbYes Then
            Dim answer2 As Integer
            answer2 = MessageBox.Show("Deseja Imprimir na Matricial? ", "Relatório de Pedidos em Aberto", MessageBoxButtons.YesNo)
            If answer2 = vbYes Then
                Dim wdadosp As String
                Dim SaveFile As New SaveFileDialog
                wdadosp = ""
                ' The text goes to Texto.txt in the folder from Login.wLocalImp. The Finally block
                ' closes the writer even if building the text fails.
                Dim objwriter As New StreamWriter(Login.wLocalImp + "\Texto.txt")
                Dim xx As Integer
                Try
                wdadosp = wdadosp + Login.wEmpreNome + vbNewLine
                wdadosp = wdadosp + Login.wEmpEnder + vbNewLine
                wdadosp = wdadosp + "   " + Login.wEmpTel + vbNewLine
                wdadosp = wdadosp + "--------------------------------------------" + vbNewLine
                ' The client name comes from column 0 of the current row in dgv, and the order
                ' number from column 1 of the current row in dgvContasR.
                wdadosp = wdadosp & Chr(14) & Me.dgv.CurrentRow.Cells(0).Value & vbNewLine
                wdadosp = wdadosp + "  " + vbNewLine
                wdadosp = wdadosp & Chr(14) & "  " & Date.Now & " ..." & vbNewLine
                Dim ccc As String
                ccc = "Pedido.." & Me.dgvContasR.CurrentRow.Cells(1).Value
                wdadosp = wdadosp + (ccc + " " + vbNewLine)
                wdados2 = 0
                ' Each dgvPedido row is printed as "column 0 --> column 1" and cut to 40
                ' characters to fit the paper width.
                Do While wdados2 <= Me.dgvPedido.RowCount - 1
                    ccc = Me.dgvPedido.Rows(wdados2).Cells(0).Value & " --> " & Me.dgvPedido.Rows(wdados2).Cells(1).Value
                    If ccc.Length > 40 Then
                        ccc = ccc.Substring(0, 40)
                    End If
                    wdadosp = wdadosp + (ccc + " " + vbNewLine)
                    wdados2 = wdados2 + 1
                Loop
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + "******************************************" + vbNewLine
                wdadosp = wdadosp + "*  Sistemas Exemplo Informatica Ltda.    *" + vbNewLine
                wdadosp = wdadosp + "*        suporte@sistemas.example        *" + vbNewLine
                wdadosp = wdadosp + "******************************************" + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + "Emitido por : " + Login.UsernameTextBox.Text + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + " " + vbNewLine
                wdadosp = wdadosp + "----------------------------------------------" + vbNewLine

                objwriter.Write(wdadosp) ' gravar em arquivo 

                Finally
                    objwriter.Close()
                End Try
                ' Printer model "5" receives the text directly through SI300_iImprimirTexto. Any
                ' other model runs impre.bat instead.
                If Login.wModeloImpressora = "5" Then
                    xx = Declaracao_Func_SAT.SI300_iImprimirTexto(wdadosp, 0)
                Else : Shell("impre.bat")
                End If
            Else
                wdados = 0
                ' wtP is set to 1 here and 2 in the No branch. The printed PrintDocument is then
                ' sent without preview.
                wtP = 1 'não é peça e servico
                m_PrintDocument3 = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument3.PrinterSettings.DefaultPageSettings.Landscape = False ' retrato
                Me.PrintPreviewDialog1.Document = m_PrintDocument3
                Me.PageSetupDialog1.Document = m_PrintDocument3
                Me.PageSetupDialog1.PageSettings.Landscape = False
                Me.m_PrintDocument3.Print()
            End If
        Else 'chamar rotina para formatar no padrao windows
            wdados = 0
            ' Even when the user declines printing, page setup and preview still open, so the
            ' report can be printed from the preview.
            wtP = 2
            m_PrintDocument3 = New PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument3.PrinterSettings.DefaultPageSettings.Landscape = False ' retrato
            Me.PrintPreviewDialog1.Document = m_PrintDocument3
            Me.PageSetupDialog1.Document = m_PrintDocument3
            Me.PageSetupDialog1.PageSettings.Landscape = False
            Me.PageSetupDialog1.ShowDialog()
            Me.PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

End Class
