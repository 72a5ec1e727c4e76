' Lets a user record cash entries for the date in dtpData, either as employee entries against a
' person picked in dgv or as company expenses, and print receipts for them. Load fills the bank
' and payment-form combos and the three grids. dgv2 and dgv3 are reloaded from dtpData whenever
' the date changes or an entry is saved or deleted. A save in btnGravar_Click runs in a fixed
' order: post the bank movement, then write either the employee entry or the expense, then adjust
' the bank balance. Combo items are strings that begin with their code, and several steps cut that
' code out by character position.
Imports System.Data.SqlClient
Public Class DespFun

    ''' <summary>
    ''' Checked only at the start of btnGravar_Click, where a value of 1 forces the amount to 0
    ''' before anything is saved.
    ''' </summary>
    Dim V_TipoGravacao As Integer
    ''' <summary>
    ''' Declared WithEvents so that the new PrintDocument assigned in btnRecibo_Click is wired to
    ''' m_PrintDocument1_PrintPage without an explicit AddHandler.
    ''' </summary>
    Private WithEvents m_PrintDocument1 As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Fills the employee grid. Any exception is swallowed, so a failed load leaves whatever the
    ''' grid already showed.
    ''' </summary>
    Sub CarregaGrid()
        Try
            'carrega 1.º dgv
            Dim cln As New clnFuncionarios
            ' Only the first table of the returned DataSet is bound. The named columns below must
            ' exist in it, or the width settings throw and the rest of the styling is skipped.
            dgv.DataSource = cln.Lista3(Trim("")).Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgv.Columns("Codigo").Width = 40
            dgv.Columns("Nome").Width = 170
            dgv.Columns("cargo").Width = 120
            dgv.Columns("Apelido").Width = 110

            ' Styling goes by position. dgv_DoubleClick reads cells 0 and 3 of this grid, so the
            ' column order from Lista3 is part of the contract.
            With dgv.Columns(3).DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills dgv2 with the entries for the date in dtpData. Unlike CarregaGrid, a failure clears
    ''' the grid, so stale rows from another date are not left on screen.
    ''' </summary>
    Sub CarregaGrid2()
        'carrega 2.º dgv
        Try
            Dim cln2 As New ClnContas
            ' The date is passed as a dd/MM/yyyy string. For example, 5 March 2024 is sent as
            ' "05/03/2024".
            dgv2.DataSource = cln2.ListaCx(Trim(Format(dtpData.Value, "dd/MM/yyyy"))).Tables(0)
            dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgv2.Columns("tipo").Width = 30
            dgv2.Columns("seq").Width = 30
            dgv2.Columns("descricao").Width = 170
            dgv2.Columns("nome").Width = 150
            dgv2.Columns("valor").DefaultCellStyle.Format = "C2"
            dgv2.Columns("valor").Width = 75

            ' Positional styling. Elsewhere cell 1 and cell 3 feed messages and receipts, cell 2
            ' holds the amount and cell 4 is the key passed to ExcluirFu, so these indexes must
            ' follow the column order of ListaCx.
            With dgv2.Columns(0).DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv2.Columns(2).DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv2.Columns(4).DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception
            dgv2.DataSource = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills dgv3 with the expense rows for the date in dtpData, and clears it on failure.
    ''' </summary>
    Sub CarregaGrid3()
        'carrega 3.º dgv
        Try
            Dim cln3 As New ClnVendas
            With cln3
                ' The date is set on the object and is also passed as the argument to
                ' ListaDespLoja.
                .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            End With
            dgv3.DataSource = cln3.ListaDespLoja(Trim(Format(dtpData.Value, "dd/MM/yyyy"))).Tables(0)
            dgv3.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgv3.Columns("Seq").Width = 40
            dgv3.Columns("descricao").Width = 150
            dgv3.Columns("Saida").DefaultCellStyle.Format = "C2"
            dgv3.Columns("Saida").Width = 70
            dgv3.Columns("Entrada").DefaultCellStyle.Format = "C2"
            dgv3.Columns("Entrada").Width = 70
            dgv3.Columns("Documento").Width = 70

            ' Cell 0 is the key used by btnExcluiDesp_Click. Cells 2 and 3 are the two amounts
            ' compared in dgv3_DoubleClick, which is why both are right-aligned.
            With dgv3.Columns(0).DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv3.Columns(2).DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv3.Columns(3).DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
            dgv3.DataSource = Nothing
        End Try
    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Startup order: fill the bank combo, select its first bank, load all three grids, then fill
    ''' the payment forms for that bank.
    ''' </summary>
    Private Sub DespFun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clnB As New ClnBancos
        Dim dr As SqlDataReader
        ' Each item is "codigo   Banco", with three spaces between the two parts. Later steps read
        ' the code back from the first three characters of the item text.
        dr = clnB.ListarBanco("")
        Do While dr.Read
            cmbBanco.Items.Add(dr("codigo") & "   " & dr("Banco"))
        Loop
        dr.Close()
        ' This line has no Try, so at least one bank must be listed for the form to load.
        cmbBanco.SelectedIndex = 0
        RB2.Checked = True
        Call CarregaGrid()
        Call CarregaGrid2()
        Call CarregaGrid3()

        'carrega comboBox Forma Pgto
        cmbFormaPgto.Items.Clear()
        Dim cln3 As New ClnFormaPgt
        Dim DR2 As SqlDataReader

        DR2 = cln3.ListarForma("")
        While DR2.Read
            ' A payment form is kept only if its status is "A", its type is "C" and its bank
            ' equals the trimmed first three characters of the selected bank item. For example,
            ' the item "12   Caixa" gives "12 ", which trims to "12".
            If DR2("estatus") = "A" And DR2("tipoforma") = "C" And _
            DR2("Banco") = Trim(cmbBanco.Text.Substring(0, 3)) Then
                ' Items are "codigo  forma", with two spaces. btnGravar_Click slices the first two
                ' or three characters of this text as the code.
                cmbFormaPgto.Items.Add(DR2("codigo") & "  " & DR2("forma"))
            End If
        End While
        DR2.Close()

        ' With no matching payment form the list is empty and setting index 0 throws. The error is
        ' ignored and the combo is left with no selection.
        Try
            cmbFormaPgto.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Locks the entry controls and clears the chosen employee, so nothing can be saved until a new
    ''' row is double-clicked in dgv or RB1 is chosen.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        cmbFormaPgto.Enabled = False
        cmbTipLan.Enabled = False
        txtValor.Enabled = False
        txtDescricao.Enabled = False
        btnGravar.Enabled = False
        lblFunc.Text = "...."
        lblCodigo.Text = 0
    End Sub

    ''' <summary>
    ''' Saves one entry. The steps run in order: validate, normalise the amount, post the bank
    ''' movement, write the employee entry (RB2) or the expense (RB1), then adjust the bank balance
    ''' and reload dgv2 and dgv3.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        If V_TipoGravacao = 1 Then
            txtValor.Text = 0
        End If

        If txtDescricao.Text = "" Then
            MessageBox.Show("Digite uma Descricao")
            txtDescricao.Focus()
            Exit Sub
        End If

        ' Requiring at least three characters also guarantees that the Substring(0, 3) calls
        ' further down cannot fail.
        If cmbFormaPgto.Text.Length < 3 Then
            MessageBox.Show("Selecione uma Forma de Pagamento")
            cmbFormaPgto.Focus()
            Exit Sub
        End If

        Dim valorpg As String

        ' The text is converted to a number with the current culture, negated, and turned back
        ' into text. With a comma decimal separator, "12,50" becomes "-12,5".
        valorpg = txtValor.Text * -1
        ' Removing dots, which are thousands separators in this format, and then turning the comma
        ' into a dot gives a dot-decimal string. For example, "1.234,50" becomes "1234.50" in
        ' txtValor and "-1234.5" in valorpg.
        valorpg = Replace(valorpg, ".", "")
        valorpg = Replace(valorpg, ",", ".")
        txtValor.Text = Replace(txtValor.Text, ".", "")
        txtValor.Text = Replace(txtValor.Text, ",", ".")

        Dim Credito As String
        Dim Debito As String
        Dim Tp As String
        ' The entry is a credit only when the combo text is exactly "Crédito". Any other text,
        ' including an empty one, is a debit.
        If cmbTipLan.Text = "Crédito" Then
            Credito = txtValor.Text
            Debito = 0
            Tp = "C"
        Else
            Credito = 0
            Debito = txtValor.Text
            Tp = "D"
        End If

        'PESQUISA FORMA DE PGTO, PARA SABER EM QUE BANCO FOI O RECIBO
        Dim wBanco As String
        Dim drForma As SqlDataReader
        Dim cln As New ClnFormaPgt
        wBanco = "0"
        ' The first two characters of the item "codigo  forma" are used as the lookup key. A
        ' missing payment form is rejected at the start of this method.
        drForma = cln.PesqForma(Trim(cmbFormaPgto.Text.Substring(0, 2)))
        ' If no payment form matches, wBanco stays "0" and the bank movement is posted with that
        ' code.
        If drForma.Read Then
            wBanco = drForma("banco")
        End If
        drForma.Close()

        'grava lancamento na movimentação bancaria
        Dim clnb As New ClnBancos
        With clnb
            .Registro = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            .Credito = Credito
            .Debito = Debito
            ' The time stamp is built from day, month, hour and minute with no padding. For
            ' example, 5 March at 09:07 gives "Cx5397". Two saves in the same minute produce the
            ' same prefix.
            .Descricao = "Cx" & Microsoft.VisualBasic.Day(Date.Now) & Month(Date.Now) & Hour(Date.Now) & Minute(Date.Now) & " - " & txtDescricao.Text
            .Nome = "Lanç. Cta Receber"
            .Fator = "x>"
            .Usuario = Login.UsernameTextBox.Text
            ' Month and Year take a Date, so the formatted string is converted back to a date
            ' here.
            .Mes = Month(Trim(Format(dtpData.Value, "dd/MM/yyyy")))
            .Ano = Year(Trim(Format(dtpData.Value, "dd/MM/yyyy")))
            .Banco = wBanco
            .Tipo = "$"
        End With
        ' A failure posting the bank movement is reported and ends the save, so the ledger entry
        ' and the balance change below do not run.
        Try
            clnb.GraLancFolhaCaixa()
        Catch ex As Exception
            ' Turns the decimal dot back into a comma so that the field shows the amount as the
            ' user typed it before the failed save. Thousands separators removed earlier do not
            ' come back.
            txtValor.Text = Replace(txtValor.Text, ".", ",")
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' RB2 selects an employee entry, using lblCodigo from dgv_DoubleClick. RB1 selects a
        ' company expense.
        If RB2.Checked = True Then 'lançamento da folha
            'grava lancamento no contas a receber
            Dim clnCta As New ClnContas
            With clnCta
                .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))

                ' A debit stores the negated amount as ValorPg, while Valor stays positive. For
                ' example, a debit of "12,50" gives ValorPg "-12.5" and Valor "12.50".
                If Tp = "D" Then
                    .ValorPg = valorpg
                Else
                    .ValorPg = txtValor.Text

                End If
                .Valor = txtValor.Text
                .Descricao = txtDescricao.Text
                .Codigo = lblCodigo.Text
                .Controle = "P"
                .Obs = ""
                .DataPg = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                .Documento = "Cx" & Microsoft.VisualBasic.Day(Date.Now) & Month(Date.Now) & Hour(Date.Now) & Minute(Date.Now)
                .Tipo = Tp
                ' The bank field here is the first three characters of the payment-form item, not
                ' the bank code looked up into wBanco.
                .banco = cmbFormaPgto.Text.Substring(0, 3)
                .Comissao = 0


                .Empresa = Login.wEmpNumer
            End With
            clnCta.GravarFun()
        Else
            ' grava lancamento de despesas da empresa
            Dim cln2 As New ClnVendas
            With cln2
                ' The payment-form code is the first two characters of the item, untrimmed.
                .formapgto = cmbFormaPgto.Text.Substring(0, 2)
                ' The expense is dated with the date in dtpData.
                .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
                ' Exactly one of the two amounts is non-zero, chosen by the same "Crédito" test
                ' used for Credito and Debito.
                If cmbTipLan.Text = "Crédito" Then
                    .ValorCred = txtValor.Text
                    .valor = 0
                Else
                    .ValorCred = 0
                    .valor = txtValor.Text
                End If
                .Controle = "P"
                .Documento = "Cx" & Microsoft.VisualBasic.Day(Date.Now) & Month(Date.Now) & Hour(Date.Now) & Minute(Date.Now)
                .Usuario = Login.UsernameTextBox.Text
                .Descricao = txtDescricao.Text
                .TpLan = "R"
                .Lanc = "P"
                ' Inside this branch RB2 is unchecked, so .Codigo receives 0.
                If RB2.Checked = True Then
                    .Codigo = lblCodigo.Text
                Else
                    .Codigo = 0
                End If
                ' Stores the save time as a short time string in the current culture. The date
                ' itself comes from dtpData.
                .HorLanc = FormatDateTime(Date.Now, DateFormat.ShortTime)
                .NUnidade = Login.wEmpNumer
            End With
            cln2.GrDespesas()

        End If

        'pesquisa codigo banco p/ acrescentar ou diminuir valor no saldo
        Dim wBanco2 As String
        Dim drForma2 As SqlDataReader
        wBanco2 = ""
        Dim cln3 As New ClnFormaPgt
        ' This reader decides which account balance changes. If no payment form matches, wBanco2
        ' stays empty and that empty code is passed to the balance update.
        drForma2 = cln3.PesqForma(cmbFormaPgto.Text.Substring(0, 3))
        If drForma2.Read Then
            wBanco2 = drForma2("banco")
        End If
        drForma2.Close()

        'acrescenta ou retira valor no saldo da conta
        Dim clnB3 As New ClnBancos
        With clnB3
            ' Saldo receives the dot-decimal amount, which is always positive. The direction of
            ' the change is chosen by which method is called below.
            .Saldo = txtValor.Text
            .Codigo = wBanco2
        End With

        If cmbTipLan.Text = "Crédito" Then ' acrescenta
            clnB3.AlterarSaldo()
        Else ' retira
            clnB3.RetiraSaldo()
        End If


        'exibe grid
        CarregaGrid2()
        CarregaGrid3()


        ' The inputs are locked again after a successful save. Another entry needs a new
        ' double-click in dgv or a click on RB1.
        cmbFormaPgto.Enabled = False
        cmbTipLan.Enabled = False
        txtValor.Enabled = False
        txtDescricao.Enabled = False
        btnGravar.Enabled = False
    End Sub

    ''' <summary>
    ''' Starts an employee entry for the current row of dgv. The amount is reset to 0, the second
    ''' entry type is selected and the first payment form is chosen.
    ''' </summary>
    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        dtpData.Enabled = True

        btnGravar.Enabled = True
        cmbTipLan.Enabled = True
        txtDescricao.Enabled = True
        txtValor.Enabled = True
        cmbFormaPgto.Enabled = True

        txtDescricao.Clear()
        ' The numeric literal 0 is converted to the text "0".
        txtValor.Text = 0E+00
        cmbTipLan.SelectedIndex = 1
        ' Unlike Load, this line has no Try around it, so it throws if the payment-form list is
        ' empty.
        cmbFormaPgto.SelectedIndex = 0
        cmbTipLan.Focus()

        ' Cell 0 is shown in lblFunc, and cell 3 becomes the code saved with the entry.
        lblFunc.Text = dgv.CurrentRow.Cells(0).Value
        lblCodigo.Text = dgv.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' Enter is swallowed and turned into Tab, so Enter moves to the next control. The three
    ''' handlers that follow do the same.
    ''' </summary>
    Private Sub cmbTipLan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipLan.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtDescricao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescricao.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmbFormaPgto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbFormaPgto.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtpData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpData.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Limits the amount to digits, backspace and one comma. A dot is turned into a comma, so
    ''' typing "12.5" gives "12,5". Enter fills an empty field with 0 and jumps to the payment-form
    ''' combo.
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            If txtValor.Text = "" Then
                txtValor.Text = 0
            End If
            cmbFormaPgto.Focus()
        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        ' A second comma is dropped. The Enter key also falls through to the test below and is
        ' nulled, since it is not a digit, backspace or comma.
        If e.KeyChar = "," And InStr(txtValor.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
        Else
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
                e.KeyChar = ControlChars.NullChar
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the employee grid. It has no Handles clause, so it runs only where it is attached to
    ''' an event.
    ''' </summary>
    Private Sub txtNome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' Asks for confirmation using cell 1 as the message and cell 3 as the caption, then deletes by
    ''' cell 4. Both grids reload whether or not the user agrees. Any failure, such as having no
    ''' current row, shows one generic message.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try
            Dim resposta As Integer
            resposta = MessageBox.Show("Deseja excluir o Lançamento? " & dgv2.CurrentRow.Cells(1).Value, dgv2.CurrentRow.Cells(3).Value, MessageBoxButtons.YesNo)
            If resposta = vbYes Then
                Dim cln As New ClnContas
                cln.ExcluirFu(dgv2.CurrentRow.Cells(4).Value)
                MessageBox.Show("Registro excluído com sucesso", "Ok.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            CarregaGrid2()
            CarregaGrid3()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    ''' <summary>
    ''' Expense mode: hides the employee grid and unlocks the inputs with no employee chosen, so
    ''' lblCodigo is 0.
    ''' </summary>
    Private Sub RB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB1.Click
        dgv.Visible = False
        dtpData.Enabled = True

        cmbFormaPgto.Enabled = True
        cmbBanco.Enabled = True
        cmbTipLan.Enabled = True
        txtValor.Enabled = True
        txtDescricao.Enabled = True
        btnGravar.Enabled = True


        lblFunc.Text = "...."
        lblCodigo.Text = 0
        txtDescricao.Clear()
        txtValor.Text = 0
        cmbTipLan.SelectedIndex = 1
        cmbFormaPgto.SelectedIndex = 0
        cmbTipLan.Focus()
    End Sub

    ''' <summary>
    ''' Employee mode: shows dgv and locks the inputs until an employee row is double-clicked.
    ''' </summary>
    Private Sub RB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB2.Click
        dgv.Visible = True

        cmbFormaPgto.Enabled = False
        cmbBanco.Enabled = False
        cmbTipLan.Enabled = False
        txtValor.Enabled = False
        txtDescricao.Enabled = False
        btnGravar.Enabled = False
        lblFunc.Text = "...."
        lblCodigo.Text = 0
    End Sub

    ''' <summary>
    ''' Builds a plain-text receipt for the current dgv2 row, writes it to Texto.txt in the folder
    ''' Login.wLocalImp and starts impre.bat. The text is upper-cased and the listed accented
    ''' capitals are replaced with plain letters. Accented letters not in the list are left
    ''' unchanged.
    ''' </summary>
    Private Sub dgv2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv2.DoubleClick
        Dim respondeu As Integer
        Dim SW As System.IO.StreamWriter

        If dgv2.RowCount > 0 Then
            respondeu = MessageBox.Show("Deseja Imprimir Comprovante? ", "Comprovante", MessageBoxButtons.YesNo)
            If respondeu = vbYes Then

                Dim SFD As New SaveFileDialog
                Dim cText As String = ""

                cText = cText + "------------------------------------------" + vbNewLine

                cText = cText + Login.wEmpreNome + vbNewLine
                cText = cText + Login.wEmpEnder + vbNewLine
                cText = cText + "   " + Login.wEmpTel + vbNewLine
                cText = cText + "------------------------------------------" + vbNewLine
                cText = cText + Chr(14) + "* * Comprovante * *" + vbNewLine
                cText = cText + "Lançamento do dia: " + Trim(Format(dtpData.Value, "dd/MM/yyyy")) + vbNewLine

                cText = cText + "+-----------------------------------------" + vbNewLine
                cText = cText + "| Funcionario " + vbNewLine
                cText = cText + "| ----------- " + vbNewLine
                cText = cText + "| " + CStr(dgv2.CurrentRow.Cells(3).Value) + vbNewLine
                cText = cText + "| " + vbNewLine
                cText = cText + "| " + CStr(dgv2.CurrentRow.Cells(1).Value) + vbNewLine
                cText = cText + "| " + vbNewLine
                ' The cell value is turned into text, parsed as a Double and formatted as currency
                ' with two decimals, so a non-numeric cell throws here.
                cText = cText + "| Valor.." + FormatCurrency(CDbl(CStr(dgv2.CurrentRow.Cells(2).Value)), 2) + vbNewLine
                cText = cText + "| " + vbNewLine
                cText = cText + "+----------------------------------------+" + vbNewLine
                cText = cText + "|                                        |" + vbNewLine
                cText = cText + "|                                        |" + vbNewLine
                cText = cText + "|                                        |" + vbNewLine
                cText = cText + "| ______________________________________ |" + vbNewLine
                cText = cText + "|       Assinatura do Funcionario        |" + vbNewLine
                cText = cText + "*----------------------------------------*" + vbNewLine

                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + "        " + Date.Now.ToString() + vbNewLine
                cText = cText + "Impresso por: " + Trim(Login.UsernameTextBox.Text) + vbNewLine
                cText = cText + "Exemplo Sistemas Comerciais" + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + "------------------------------------------" + vbNewLine

                ' Only the first call changes the case of the text. Each later ToUpper works on
                ' text that is already in upper case.
                cText = Replace(cText.ToUpper, "Ç", "C")
                cText = Replace(cText.ToUpper, "Ã", "A")
                cText = Replace(cText.ToUpper, "Õ", "O")
                cText = Replace(cText.ToUpper, "Ó", "O")
                cText = Replace(cText.ToUpper, "É", "E")
                cText = Replace(cText.ToUpper, "Í", "I")
                ' Each receipt overwrites the same file, which impre.bat is then expected to pick
                ' up.
                SW = New System.IO.StreamWriter(Login.wLocalImp + "\" + "Texto.txt")
                SW.Write(cText)
                SW.Close()

                ' Shell returns without waiting for the script to finish.
                Shell("impre.bat", vbMinimizedFocus)

                If System.IO.File.Exists(Application.StartupPath & "\texto.txt") Then

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same text receipt as dgv2_DoubleClick, but for the current dgv3 row. The layout depends on
    ''' cell 2: a positive value prints a "Recebimento" line, and zero or a negative value prints
    ''' cell 3 as "Pagamento" with a signature line.
    ''' </summary>
    Private Sub dgv3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv3.DoubleClick
        Dim respondeu As Integer
        Dim SW As System.IO.StreamWriter

        If dgv3.RowCount > 0 Then
            respondeu = MessageBox.Show("Deseja Imprimir Comprovante? ", "Comprovante", MessageBoxButtons.YesNo)
            If respondeu = vbYes Then

                Dim SFD As New SaveFileDialog
                Dim cText As String = ""

                cText = cText + "------------------------------------------" + vbNewLine

                cText = cText + Login.wEmpreNome + vbNewLine
                cText = cText + Login.wEmpEnder + vbNewLine
                cText = cText + "   " + Login.wEmpTel + vbNewLine
                cText = cText + "------------------------------------------" + vbNewLine
                cText = cText + Chr(14) + "* * Comprovante * *" + vbNewLine
                cText = cText + "Lançamento do dia: " + Trim(Format(dtpData.Value, "dd/MM/yyyy")) + vbNewLine
                cText = cText + "+-----------------------------------------" + vbNewLine
                cText = cText + "| Lancamento " + vbNewLine
                cText = cText + "| ----------- " + vbNewLine
                cText = cText + "| " + CStr(dgv3.CurrentRow.Cells(0).Value) + vbNewLine
                cText = cText + "| " + vbNewLine

                ' The cell value is compared with the number 0. An empty cell takes the Pagamento
                ' branch or throws, depending on the value it holds.
                If dgv3.CurrentRow.Cells(2).Value > 0 Then

                    cText = cText + "| Recebimento.." + FormatCurrency(CDbl(CStr(dgv3.CurrentRow.Cells(2).Value)), 2) + vbNewLine
                    cText = cText + "| " + vbNewLine
                    cText = cText + "+----------------------------------------+" + vbNewLine
                    cText = cText + "|                                        |" + vbNewLine
                    cText = cText + "|                                        |" + vbNewLine
                    cText = cText + "*----------------------------------------*" + vbNewLine
                Else

                    cText = cText + "| Pagamento.." + FormatCurrency(CDbl(CStr(dgv3.CurrentRow.Cells(3).Value)), 2) + vbNewLine
                    cText = cText + "| " + vbNewLine
                    cText = cText + "+----------------------------------------+" + vbNewLine
                    cText = cText + "|                                        |" + vbNewLine
                    cText = cText + "|                                        |" + vbNewLine
                    cText = cText + "|                                        |" + vbNewLine
                    cText = cText + "| ______________________________________ |" + vbNewLine
                    cText = cText + "|            Visto do Recebedor          |" + vbNewLine
                    cText = cText + "*----------------------------------------*" + vbNewLine
                End If

                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + "        " + Date.Now.ToString() + vbNewLine
                cText = cText + "Impresso por: " + Trim(Login.UsernameTextBox.Text) + vbNewLine
                cText = cText + "Exemplo Sistemas Comerciais" + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + " " + vbNewLine
                cText = cText + "------------------------------------------" + vbNewLine

                cText = Replace(cText.ToUpper, "Ç", "C")
                cText = Replace(cText.ToUpper, "Ã", "A")
                cText = Replace(cText.ToUpper, "Õ", "O")
                cText = Replace(cText.ToUpper, "Ó", "O")
                cText = Replace(cText.ToUpper, "É", "E")
                cText = Replace(cText.ToUpper, "Í", "I")
                SW = New System.IO.StreamWriter(Login.wLocalImp + "\" + "Texto.txt")
                SW.Write(cText)
                SW.Close()

                Shell("impre.bat", vbMinimizedFocus)

                If System.IO.File.Exists(Application.StartupPath & "\texto.txt") Then

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Confirms with cell 0 as the message and cell 1 as the caption, then deletes the expense by
    ''' cell 0. Both grids reload afterwards, as in btnExcluir_Click.
    ''' </summary>
    Private Sub btnExcluiDesp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluiDesp.Click
        Try
            Dim valor As Integer
            valor = MessageBox.Show("Deseja excluir o Lançamento? " & dgv3.CurrentRow.Cells(0).Value, dgv3.CurrentRow.Cells(1).Value, MessageBoxButtons.YesNo)
            If valor = vbYes Then
                Dim cln3 As New ClnVendas
                cln3.ExcluirDesp(dgv3.CurrentRow.Cells(0).Value)
                MessageBox.Show("Registro excluído com sucesso", "Ok.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            CarregaGrid2()
            CarregaGrid3()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    ''' <summary>
    ''' Only dgv2 and dgv3 depend on the date. The employee grid is not reloaded here.
    ''' </summary>
    Private Sub dtpData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpData.ValueChanged
        Call CarregaGrid2()
        Call CarregaGrid3()
    End Sub

    ''' <summary>
    ''' Rebuilds the payment-form list for the newly selected bank with the same filter as Load, so
    ''' forms of other banks cannot be chosen.
    ''' </summary>
    Private Sub cmbBanco_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBanco.SelectedValueChanged
        'carrega comboBox Forma Pgto
        cmbFormaPgto.Items.Clear()
        Dim cln3 As New ClnFormaPgt
        Dim DR2 As SqlDataReader

        DR2 = cln3.ListarForma("")
        While DR2.Read
            If DR2("estatus") = "A" And DR2("tipoforma") = "C" And _
            DR2("Banco") = Trim(cmbBanco.Text.Substring(0, 3)) Then
                cmbFormaPgto.Items.Add(DR2("codigo") & "  " & DR2("forma"))
            End If
        End While
        DR2.Close()
        Try
            cmbFormaPgto.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws a one-page receipt for the current dgv2 row. The header lines are centred at fixed y
    ''' positions 60 to 160, and the body moves down a running offset i that starts at 170.
    ''' </summary>
    Private Sub m_PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument1.PrintPage
        Dim Mfonte1, Mfonte2, wfontnf, wfontnf2, wfontnf3 As Font
        Dim MPen1 As Pen
        Dim i As Integer
        Dim L1, L2, P1, P2 As Single
        Dim wtit As String

        i = 0

        L1 = e.MarginBounds.Left - 100 ' ESQUERDO
        P1 = e.MarginBounds.Top + 100 ' TOPO
        L2 = e.MarginBounds.Right ' DIREITO
        P2 = e.MarginBounds.Bottom - 10 ' RODAPE

        MPen1 = New Pen(Color.Black, 1)

        ' When Login.wLinha4 is "04", every font except wfontnf is one point smaller.
        If Login.wLinha4 <> "04" Then
            Mfonte1 = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            wfontnf = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            wfontnf2 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            wfontnf3 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            Mfonte2 = New Font(Login.wFonteTipoPedido, 8)
        Else
            Mfonte1 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            wfontnf = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            wfontnf2 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            wfontnf3 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            Mfonte2 = New Font(Login.wFonteTipoPedido, 7)
        End If
        i = 170

        Dim x As Single

        ' Centring: half the page width minus half the measured text width. For example, a page
        ' 850 wide and text 200 wide give x = 325.
        x = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpreRazao, wfontnf2).Width / 2))
        e.Graphics.DrawString(Login.wEmpreRazao, wfontnf2, Brushes.Black, x, 60, New StringFormat()) 'linha 1

        x = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpEnder, Mfonte2).Width / 2))
        e.Graphics.DrawString(Login.wEmpEnder, Mfonte2, Brushes.Black, x, 80, New StringFormat()) 'linha 2

        wtit = "CNPJ: " + Login.wEmpreCnpj + " / IE: " + Login.wEmpreIE
        x = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(wtit, Mfonte2).Width / 2))
        e.Graphics.DrawString(wtit, Mfonte2, Brushes.Black, x, 100, New StringFormat()) 'linha 3

        x = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Login.wEmpTel, Mfonte2).Width / 2))
        e.Graphics.DrawString(Login.wEmpTel, Mfonte2, Brushes.Black, x, 120, New StringFormat()) 'linha 4

        e.Graphics.DrawString(dtpData.Text, Mfonte2, Brushes.Black, L1 + 10, 140, New StringFormat())

        x = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("COMPROVANTE DE PAGAMENTO", Mfonte2).Width / 2))
        e.Graphics.DrawString("COMPROVANTE DE PAGAMENTO", Mfonte2, Brushes.Black, x, 160, New StringFormat())

        ' i goes from 170 to 190, so the first rule sits just below the title at 160. Each text
        ' row after it steps down by 20.
        i = i + 20
        e.Graphics.DrawLine(MPen1, 0, i, 400, i) ' traço

        i = i + 10
        e.Graphics.DrawString("Nº: " & dgv2.CurrentRow.Cells(4).Value, Mfonte2, Brushes.Red, L1 + 10, i, New StringFormat())
        i = i + 20
        e.Graphics.DrawString(dgv2.CurrentRow.Cells(0).Value, Mfonte2, Brushes.Red, L1 + 10, i, New StringFormat())
        i = i + 20
        e.Graphics.DrawString(dgv2.CurrentRow.Cells(1).Value, Mfonte1, Brushes.Red, L1 + 10, i, New StringFormat())
        i = i + 20
        e.Graphics.DrawString("Nome..." & dgv2.CurrentRow.Cells(3).Value, wfontnf3, Brushes.Black, L1 + 10, i, New StringFormat())
        i = i + 20
        e.Graphics.DrawString("Valor..." & dgv2.CurrentRow.Cells(2).Value, Mfonte1, Brushes.Black, L1 + 10, i, New StringFormat())
        i = i + 20
        e.Graphics.DrawLine(MPen1, 0, i, 400, i) ' traço
        i = i + 10
        x = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("Sua Assinatura confirma o Recebimento", Mfonte2).Width / 2))
        e.Graphics.DrawString("Sua Assinatura confirma o Recebimento", Mfonte2, Brushes.Black, x, i, New StringFormat())
        i = i + 40
        x = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString("______________________________________", Mfonte2).Width / 2))
        e.Graphics.DrawString("______________________________________", Mfonte2, Brushes.Black, x, i, New StringFormat())
        i = i + 20
        e.Graphics.DrawLine(MPen1, 0, i, 400, i) ' traço
        i = i + 60
        x = Convert.ToSingle((e.PageBounds.Width / 2) - (e.Graphics.MeasureString(Date.Now.ToString(), Mfonte2).Width / 2))
        e.Graphics.DrawString(Date.Now.ToString(), Mfonte2, Brushes.Black, x, i, New StringFormat())

        i = i + 20
        e.Graphics.DrawString("*", Mfonte2, Brushes.Black, L1 + 10, i, New StringFormat())
        i = i + 20
        e.Graphics.DrawString("*", Mfonte2, Brushes.Black, L1 + 10, i, New StringFormat())

        Try
            ' The logo is drawn at (150, 0), scaled to 80 by 50. If the file is missing or
            ' unreadable, the error is ignored and the receipt prints without it.
            Using img As Image = Image.FromFile(Application.StartupPath & "\logo.jpg")
                e.Graphics.DrawImage(img, 150, 0, 80, 50)
            End Using
        Catch ex As Exception
        End Try
        ' Setting this to False limits printing to this single page.
        e.HasMorePages = False

        ' Each pen and font is created on every page event, so each is released here.
        MPen1.Dispose()
        Mfonte1.Dispose()
        Mfonte2.Dispose()
        wfontnf.Dispose()
        wfontnf2.Dispose()
        wfontnf3.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the graphic receipt of the current dgv2 row. The guard matters because PrintPage
    ''' reads CurrentRow without checking it.
    ''' </summary>
    Private Sub btnRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecibo.Click
        If dgv2.CurrentRow Is Nothing Then Exit Sub
        m_PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1.Text = "Vizualizando Impressão"
        m_PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = True

        ' A printer name is applied only if it has at least two characters. Otherwise the default
        ' printer is used.
        If Login.wNomeImpressoraCupom.Length >= 2 Then
            m_PrintDocument1.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
        End If

        Me.PrintPreviewDialog1.Document = m_PrintDocument1
        Me.PageSetupDialog1.Document = m_PrintDocument1
        ' Assigning Document makes PageSettings the document's DefaultPageSettings, so the printed
        ' page uses this portrait setting.
        PageSetupDialog1.PageSettings.Landscape = False

        ' Prints straight to the printer. The preview dialog is only given the document here.
        m_PrintDocument1.Print()
    End Sub
End Class
