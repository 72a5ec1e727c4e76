' A cash-book form that lists the entries for the date in dtpCaixa, filtered by txtNome, alongside
' employee and supplier grids and the active payment forms. Double-clicking an entry loads it into
' the edit tab (LCaixa index 1). Novo and Alterar set V_TipoGravacao, and btnGravar_Click reads it
' to choose between insert and update before reloading the list. txtSeq and txtCodigo carry the
' selected entry between the double-click, save and delete handlers. The two print buttons each
' write a text layout to Texto.txt under Princi.wLocalImp and then run impre.bat.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Public Class Caixa
    ''' <summary>
    ''' Holds 0 until a button sets it, 1 after btnNovo_Click and 2 after btnAlterar_Click; only
    ''' btnGravar_Click reads it.
    ''' </summary>
    Dim V_TipoGravacao As Integer
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Reloads dgvCaixa for the picker's date and the txtNome filter. It runs on load, on each
    ''' keystroke in txtNome, on date change, and after save and delete. Any exception is swallowed,
    ''' so a failed query leaves the previous rows on screen.
    ''' </summary>
    Sub CarregaGrid()
        Try

            Dim clnV As New ClnVendas

            With clnV
                ' The date is passed as a day-first string with two-digit day and month, not as a
                ' DateTime.
                .Data = Trim(Format(dtpCaixa.Value, "dd/MM/yyyy"))
            End With

            ' ListaLancCaixa returns a DataSet, and only its first table is bound.
            dgvCaixa.DataSource = clnV.ListaLancCaixa(Trim(txtNome.Text)).Tables(0)
            dgvCaixa.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvCaixa.Columns("Seq").Width = 50
            dgvCaixa.Columns("Data").Width = 70
            dgvCaixa.Columns("descricao").Width = 180
            dgvCaixa.Columns("Doc").Width = 50
            dgvCaixa.Columns("forma").Width = 100
            dgvCaixa.Columns("Credito").Width = 60
            dgvCaixa.Columns("Debito").Width = 60
            dgvCaixa.Columns("Tipo").Width = 30
            dgvCaixa.Columns("Lancamento").Width = 60
            ' Alignments are set by column position (3 to 8), while the widths above are set by
            ' name, so a change in the query's column order moves these alignments onto other
            ' columns.
            With dgvCaixa.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvCaixa.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvCaixa.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgvCaixa.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgvCaixa.Columns(7)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvCaixa.Columns(8)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has no Try, so a failing employee query raises straight out of Caixa_Load.
    ''' </summary>
    Private Sub CarregaGrid2()
        Dim clnF As New clnFuncionarios

        ' The empty string is passed as the filter, so the whole list is loaded.
        dgvFuncionario.DataSource = clnF.Lista3("").Tables(0)
        dgvFuncionario.Columns("Nome").Width = 210
        dgvFuncionario.Columns("cargo").Width = 150
        dgvFuncionario.Columns("Codigo").Width = 60

    End Sub
    Private Sub CarregaGrid3()
        Dim clnF As New clnFornecedor

        dgvFornecedor.DataSource = clnF.Lista("").Tables(0)
        dgvFornecedor.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
        dgvFornecedor.Columns("razao").Width = 240
        dgvFornecedor.Columns("Telefone").Width = 100
        dgvFornecedor.Columns("cnpj").Width = 120
        dgvFornecedor.Columns("email").Width = 170
        dgvFornecedor.Columns("codigo").Width = 60

        ' The fifth column is right-aligned by position, not by name.
        With dgvFornecedor.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three grids load first. The payment-form combo is then filled only with rows whose
    ''' estatus is "A", each shown as code, two spaces and name.
    ''' </summary>
    Private Sub Caixa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()

        Dim cln As New ClnFormaPgt
        Dim dre As SqlClient.SqlDataReader

        dre = cln.ListarForma("")
        While dre.Read()
            If dre("estatus") = "A" Then
                cmbForma.Items.Add(dre("codigo") & "  " & dre("forma"))
            End If
        End While


    End Sub

    ''' <summary>
    ''' Each keystroke runs a new query through CarregaGrid.
    ''' </summary>
    Private Sub txtNome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' Deletes the entry whose sequence is in txtSeq, which dgvCaixa_DoubleClick filled. The grid
    ''' reload and the switch back to the list tab run whether the user answers Yes or No. Any
    ''' exception, such as one from CancePgCaixa, shows a single generic message.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try
            Dim r As Integer
            Dim seq As String

            seq = txtSeq.Text

            r = MessageBox.Show("Deseja excluir o registro? " & txtCodigo.Text, txtRef.Text, MessageBoxButtons.YesNo)

            ' vbYes and DialogResult.Yes share the value 6, so the Integer comparison works.
            If r = vbYes Then
                Dim clnV As New ClnVendas
                clnV.CancePgCaixa(seq)

                MessageBox.Show("Registro excluído com sucesso", seq, MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnExcluir.Enabled = False

            Else
                btnExcluir.Enabled = True
            End If
            CarregaGrid()
            LCaixa.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the clicked row's entry, looked up by the sequence in cell 0, into the edit tab and
    ''' enables delete and receipt printing. Any failure, for example no current row or a DBNull
    ''' column assigned to a String, is swallowed silently, after the tab has already switched.
    ''' </summary>
    Private Sub dgvCaixa_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvCaixa.DoubleClick
        Try

            Dim clnV As ClnVendas
            Dim dataR As SqlClient.SqlDataReader
            Dim formaP As String
            Dim Lanc As String
            Dim tpLanc As String
            Dim seq As String

            btnExcluir.Enabled = True

            LCaixa.SelectedIndex = 1

            seq = dgvCaixa.CurrentRow.Cells(0).Value
            clnV = New ClnVendas

            dataR = clnV.PesqLanCaixa(seq)

            If dataR.Read Then

                btnComprov.Enabled = True
                txtSeq.Text = dataR("sequencia")
                txtCodigo.Text = dataR("codigo")
                txtDoc.Text = dataR("documento")
                txtRef.Text = dataR("descricao")

                ' rbRecebe is checked only for entries of type "R"; every other type leaves it
                ' unchecked, which btnGravar_Click then treats as a payment.
                If CStr(dataR("tiplan")) = "R" Then
                    rbRecebe.Checked = True
                Else
                    rbRecebe.Checked = False

                End If
                formaP = dataR("formapgt")
                Lanc = dataR("lanc")
                tpLanc = dataR("tiplan")

                ' Type "P" entries take their amount from valorsaida, hide both lookup grids and
                ' offer the Funcionarios/Fornecedores choices. Every other type uses valor, offers
                ' Pedido/Outros, and shows the employee grid when lanc is "F", or the supplier
                ' grid otherwise.
                If CStr(dataR("tiplan")) = "P" Then


                    dgvFornecedor.Visible = False
                    dgvFuncionario.Visible = False
                    cmbLanc.Items.Clear()
                    cmbLanc.Items.Add("Funcionarios")
                    cmbLanc.Items.Add("Fornecedores")
                    txtValor.Text = dataR("valorsaida")
                Else
                    txtValor.Text = dataR("valor")
                    cmbLanc.Items.Clear()
                    cmbLanc.Items.Add("Pedido")
                    cmbLanc.Items.Add("Outros")
                    If Lanc = "F" Then
                        dgvFuncionario.Visible = True
                        dgvFornecedor.Visible = False
                    Else
                        dgvFornecedor.Visible = True
                        dgvFuncionario.Visible = False
                    End If

                End If
                ' The stored launch code is shown by its name, the reverse of btnGravar_Click's mapping.
                If Lanc = "F" Then
                    cmbLanc.Text = "Funcionarios"
                ElseIf Lanc = "R" Then
                    cmbLanc.Text = "Fornecedores"
                ElseIf Lanc = "P" Then
                    cmbLanc.Text = "Pedido"
                Else
                    cmbLanc.Text = "Outros"
                End If


                Dim cln As New ClnFormaPgt
                Dim dre As SqlClient.SqlDataReader
                Dim cod, frm As String

                ' Looks up the entry's payment form by code and appends it to cmbForma's items in
                ' the same format Caixa_Load uses. The combo's current selection is not changed
                ' here.
                dre = cln.PesqForma(formaP)
                If dre.Read Then
                    cod = dre("codigo")
                    frm = dre("forma")

                    cmbForma.Items.Add(dre("codigo") & "  " & dre("forma"))

                End If
                dre.Close()

            End If
            dataR.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Prepares a blank entry: the code, document and value fields become 0, and the input controls
    ''' are unlocked. Setting SelectedIndex to 0 needs at least one active payment form in cmbForma,
    ''' or it throws. txtSeq is not cleared, so it still holds the last loaded sequence when Gravar
    ''' sends it as Sequencia.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click


        LCaixa.SelectedIndex = 1

        txtCodigo.Text = 0
        txtDoc.Text = 0
        txtRef.Clear()
        txtValor.Text = 0

        txtDoc.Enabled = True
        txtRef.Enabled = True
        txtValor.Enabled = True
        cmbForma.Enabled = True
        cmbLanc.Enabled = True
        cmbForma.SelectedIndex = 0

        btnNovo.Enabled = False
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False

        V_TipoGravacao = 1
    End Sub

    Private Sub cmbTipLan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Saves the form as a cash entry. The comma-to-dot swap happens first because Val stops at a
    ''' comma: "0,50" reads as 0 and would be rejected, while "0.50" reads as 0.5 and passes the
    ''' zero check.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        txtValor.Text = Replace(txtValor.Text, ",", ".")

        If Val(txtValor.Text) = 0 Then

            MessageBox.Show("Não é possivel realizar a Gravação com Valor Zero")

            txtRef.Focus()
            Exit Sub
        End If
        txtValor.Text = Replace(txtValor.Text, ",", ".")

        Dim valorC As String
        Dim saidaV As String
        Dim codLan As String

        ' A receipt puts the amount in the credit value and "0" in the outgoing value; a payment
        ' does the reverse. Both are strings, so the Integer 0 becomes "0".
        If rbRecebe.Checked = True Then
            valorC = txtValor.Text
            saidaV = 0
        Else
            valorC = 0
            saidaV = txtValor.Text
        End If

        ' Any combo text outside the three names, including an empty one, is stored as "O".
        If cmbLanc.Text = "Funcionarios" Then
            codLan = "F"
        ElseIf cmbLanc.Text = "Fornecedores" Then
            codLan = "R"
        ElseIf cmbLanc.Text = "Pedido" Then
            codLan = "P"
        Else
            codLan = "O"
        End If


        Dim clnV As ClnVendas = New ClnVendas

        With clnV
            .Data = Trim(Format(dtpCaixa.Value, "dd/MM/yyyy"))
            .ValorCred = valorC
            .valorSaida = saidaV
            .Controle = " "
            .NumPedido = txtDoc.Text
            ' The user name is read from the Login form's text box, so that form must still exist.
            .Usuario = Login.UsernameTextBox.Text
            .Descricao = txtRef.Text
            .TpLan = ""
            .Lanc = codLan
            .Codigo = txtCodigo.Text
            .Sequencia = txtSeq.Text
            .Troco = 0
        End With


        ' V_TipoGravacao is 1 after Incluir and 2 after Alterar. Any other value, including the
        ' initial 0, takes the AlterarCaixa branch.
        ' A failed write is shown, and the entry stays open on screen to be saved again.
        If V_TipoGravacao = 1 Then 'Cadastro Novo
            Try
                clnV.GravarCaixa()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

        Else 'Alterar
            Try

                clnV.AlterarCaixa()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If

        ' Once saved, the value goes back to comma form for display, matching what
        ' txtValor_KeyPress produces.
        txtValor.Text = Replace(txtValor.Text, ".", ",")

        ' After a save, the inputs are locked again and the view returns to the refreshed list; a
        ' failed save exits earlier and skips all of this.
        txtDoc.Enabled = False
        txtRef.Enabled = False
        txtValor.Enabled = False
        cmbForma.Enabled = False
        cmbLanc.Enabled = False
        LCaixa.SelectedIndex = 0
        btnGravar.Enabled = False
        btnNovo.Enabled = True
        btnExcluir.Enabled = True
        btnAlterar.Enabled = True
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' Keeps txtValor numeric with a single comma. A typed dot becomes a comma, a second comma is
    ''' discarded, and any other non-digit except Backspace is replaced with NullChar. Typing 1,
    ''' dot, 5 gives "1,5", and a further dot is then dropped. On Enter an empty box becomes 0
    ''' before focus moves on, and the Return character itself then falls through to the non-digit
    ''' check and is nulled.
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True

            If txtValor.Text = "" Then
                txtValor.Text = 0

            End If

            SendKeys.Send("{TAB}")

        End If
        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If

        If e.KeyChar = ","c And InStr(txtValor.Text, ",") <> 0 Then

            e.KeyChar = ControlChars.NullChar
            Exit Sub
        End If
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then

            e.KeyChar = ControlChars.NullChar
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Enter is marked handled so the text box ignores it, and a Tab keystroke is sent to move
    ''' focus along the tab order; the KeyPress handlers below do the same.
    ''' </summary>
    Private Sub txtDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDoc.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")

        End If
    End Sub

    Private Sub txtRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRef.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")

        End If
    End Sub


    Private Sub txtSeq_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSeq.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub


    Private Sub cmbLanc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbLanc.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")

        End If
    End Sub

    ''' <summary>
    ''' Enter in the payment combo jumps straight to the save button instead of tabbing.
    ''' </summary>
    Private Sub cmbForma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbForma.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            btnGravar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Row index and line counter for the print loops; both print handlers reset them to 0 before
    ''' building their text.
    ''' </summary>
    Dim wdados As Integer = 0
    Dim L As Integer = 0

    ''' <summary>
    ''' Builds the receipt for the entry on the edit tab as one string: company header, title,
    ''' Label7's text, a block chosen by the entry's type, the amount as displayed in txtValor, a
    ''' signature line, the current time and the user. The string is written over Texto.txt in
    ''' Princi.wLocalImp.
    ''' </summary>
    Private Sub btnComprov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComprov.Click
        Dim arquivoTXT As StreamWriter
        Dim salvaArquivo As SaveFileDialog = New SaveFileDialog()
        Dim conteudo As String = ""

        wdados = 0
        L = 0
        paginaAtual = 1

        arquivoTXT = New StreamWriter(Princi.wLocalImp & "\Texto.txt")

        conteudo = conteudo + Login.wEmpreNome & vbNewLine
        conteudo = conteudo + Login.wEmpEnder & vbNewLine
        conteudo = conteudo + "   " & Login.wEmpTel & vbNewLine

        ' Body lines end with LF followed by CR, while the three header lines above use vbNewLine
        ' (CR then LF).
        conteudo = conteudo & "----------------------------------------------" & vbLf & vbCr

        conteudo = conteudo & Chr(14) & " MOVIMENTACAO DE CAIXA " & vbLf & vbCr

        conteudo = conteudo & "----------------------------------------------" & vbLf & vbCr
        conteudo = conteudo & "Nome." & vbLf & vbCr
        conteudo = conteudo & Label7.Text & vbLf & vbCr

        conteudo = conteudo & "----------------------------------------------" & vbLf & vbCr

        ' Only receipts with Pedido or Outros and payments with Funcionarios get their own
        ' heading. Every other combination, including a receipt tied to Funcionarios, falls to the
        ' supplier-payment block.
        If rbRecebe.Checked = True And cmbLanc.Text = "Pedido" Then
            conteudo = conteudo & "*--------- Recebimento de Cliente -----------*" & vbLf & vbCr
            conteudo = conteudo & " " & vbLf & vbCr
            conteudo = conteudo & txtRef.Text & vbLf & vbCr
            conteudo = conteudo & " " & vbLf & vbCr

            conteudo = conteudo & "*============================================*" & vbLf & vbCr

        ElseIf rbRecebe.Checked = True And cmbLanc.Text = "Outros" Then

            conteudo = conteudo & "*---------- Recebimentos Diversos -----------*" & vbLf & vbCr
            conteudo = conteudo & " " & vbLf & vbCr
            conteudo = conteudo & txtRef.Text & vbLf & vbCr
            conteudo = conteudo & " " & vbLf & vbCr

            conteudo = conteudo & "*============================================*" & vbLf & vbCr

        ElseIf rbRecebe.Checked = False And cmbLanc.Text = "Funcionarios" Then

            conteudo = conteudo & "*--------- Pagamento de Funcionario ---------*" & vbLf & vbCr
            conteudo = conteudo & " " & vbLf & vbCr
            conteudo = conteudo & txtRef.Text & vbLf & vbCr
            conteudo = conteudo & " " & vbLf & vbCr

            conteudo = conteudo & "*============================================*" & vbLf & vbCr

        Else

            conteudo = conteudo & "*-------- Pagamento de Fornecedores ---------*" & vbLf & vbCr
            conteudo = conteudo & " " & vbLf & vbCr
            conteudo = conteudo & txtRef.Text & vbLf & vbCr
            conteudo = conteudo & " " & vbLf & vbCr

            conteudo = conteudo & "*============================================*" & vbLf & vbCr


        End If

        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & Chr(14) & "    < " & txtValor.Text & " >" & vbLf & vbCr

        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr

        conteudo = conteudo & "____________________________________________" & vbLf & vbCr
        conteudo = conteudo & "            Assinatura" & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr

        conteudo = conteudo & "        " & Date.Now.ToString & vbLf & vbCr
        conteudo = conteudo & "Atendido por : " & Login.UsernameTextBox.Text & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr


        conteudo = conteudo & "----------------------------------------------" & vbLf & vbCr

        arquivoTXT.Write(conteudo)
        arquivoTXT.Close()

        ' The file is closed before Shell runs impre.bat, so its content has been flushed. Shell
        ' returns without waiting for the batch to finish, and impre.bat is looked up relative to
        ' the current directory.
        Shell("impre.bat")

        If File.Exists(Application.StartupPath & "\texto.txt") = True Then
        End If

    End Sub

    ''' <summary>
    ''' Builds the daily closing report from the rows already loaded in dgvCaixa, reading cells 0 to
    ''' 6 and 9 by position. Each matching row prints as three lines, and the file is written and
    ''' sent to impre.bat the same way as the receipt.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

        Dim wseq, wDat, wHist, wForm, wDebi, wCred, wObs, wTip As String
        Dim arquivoTXT As StreamWriter
        Dim salvaArquivo As SaveFileDialog = New SaveFileDialog()
        Dim conteudo As String = ""

        wdados = 0
        L = 0
        paginaAtual = 1

        arquivoTXT = New StreamWriter(Princi.wLocalImp & "\Texto.txt")

        conteudo = conteudo + Login.wEmpreNome & vbNewLine
        conteudo = conteudo + Login.wEmpEnder & vbNewLine
        conteudo = conteudo + "   " & Login.wEmpTel & vbNewLine

        conteudo = conteudo & "----------------------------------------------" & vbLf & vbCr

        conteudo = conteudo & Chr(14) & "* FECHAMENTO DE CAIXA *" & vbLf & vbCr

        conteudo = conteudo & "----------------------------------------------" & vbLf & vbCr


        While wdados <= dgvCaixa.RowCount - 1

            L = L + 1

            wseq = dgvCaixa.Rows(wdados).Cells(0).Value
            wDat = dgvCaixa.Rows(wdados).Cells(1).Value
            wHist = dgvCaixa.Rows(wdados).Cells(2).Value
            wForm = dgvCaixa.Rows(wdados).Cells(3).Value
            wDebi = dgvCaixa.Rows(wdados).Cells(4).Value
            wCred = dgvCaixa.Rows(wdados).Cells(5).Value
            wObs = dgvCaixa.Rows(wdados).Cells(6).Value
            wTip = dgvCaixa.Rows(wdados).Cells(9).Value
            ' The match is between strings, so a row prints only when its Data cell text is
            ' exactly the picker's displayed text.
            If wDat = dtpCaixa.Text Then 'Quero que liste no fechamento somente o dia corrente
                ' Descriptions longer than 35 characters are cut: a 40-character text keeps its
                ' first 35.
                If wHist.Length > 35 Then
                    wHist = wHist.Substring(0, 35)
                End If
                conteudo = conteudo & wDat & " " & wHist & vbLf & vbCr

                ' Cells 5 and 6 go through CDbl before currency formatting, so a blank or
                ' non-numeric cell throws here and the report is not written.
                conteudo = conteudo & wForm & " " & wDebi & " " & FormatCurrency(CDbl(wCred), 2) _
                     & " " & FormatCurrency(CDbl(wObs), 2) & vbLf & vbCr
                conteudo = conteudo & wTip & vbLf & vbCr

            End If

            wdados = wdados + 1
        End While

        conteudo = conteudo & "----------------------------------------------" & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & "---------Totalizando por Forma Pgto ----------" & vbLf & vbCr

        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr

        conteudo = conteudo & "____________________________________________" & vbLf & vbCr
        conteudo = conteudo & "            Assinatura" & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr

        conteudo = conteudo & "        " & Date.Now.ToString & vbLf & vbCr
        conteudo = conteudo & "Atendido por : " & Login.UsernameTextBox.Text & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr
        conteudo = conteudo & " " & vbLf & vbCr


        conteudo = conteudo & "----------------------------------------------" & vbLf & vbCr

        arquivoTXT.Write(conteudo)
        arquivoTXT.Close()

        Shell("impre.bat")

        If File.Exists(Application.StartupPath & "\texto.txt") = True Then
        End If
    End Sub

    ''' <summary>
    ''' Reopens the loaded entry for editing, including txtCodigo and txtNome. Typing in txtNome
    ''' still re-filters the list grid through its TextChanged handler. Setting V_TipoGravacao to 2
    ''' makes the next save call AlterarCaixa.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click

        txtDoc.Enabled = True
        cmbForma.Enabled = True
        cmbLanc.Enabled = True
        txtNome.Enabled = True
        txtRef.Enabled = True
        txtValor.Enabled = True
        txtCodigo.Enabled = True

        btnNovo.Enabled = False
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        txtNome.Focus()
        LCaixa.SelectedIndex = 1
        V_TipoGravacao = 2
    End Sub

    ''' <summary>
    ''' Picking another date reloads the list for that day through CarregaGrid.
    ''' </summary>
    Private Sub dtpCaixa_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCaixa.ValueChanged

        CarregaGrid()

    End Sub
End Class
