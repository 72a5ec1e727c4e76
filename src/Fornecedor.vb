''' <summary>
''' Windows Forms screen that lists suppliers, edits them, and records payments against a supplier's
''' open bills. The dgv grid is filtered by txtNomes or TextBox1. Column index 4 of its current row
''' is the key that CarregaGrid2 and CarregaGrid3 use to load that supplier's purchases and bills,
''' and the key that the double-click uses to load the edit fields. btnNovo and btnAlterar set
''' V_TipoGravacao, which btnGravar reads to choose between insert and update. The lbl* labels copy
''' the current bill row, and Button1 reads them to post a payment, make a cash-book debit and
''' optionally open a new bill for any remainder.
''' </summary>
Public Class Fornecedor
    ''' <summary>
    ''' Save mode read by btnGravar. btnNovo sets it to 1 (insert) and btnAlterar sets it to 2. Any
    ''' value other than 1, including the initial 0, makes btnGravar call Alterar.
    ''' </summary>
    Dim V_TipoGravacao As Integer
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Close()
    End Sub
    Private Sub CarregaGrid()

        Dim Fornecedor As New clnFornecedor

        ' TextBox1 takes priority. When it holds text, Lista2 filters by it. Otherwise Lista runs
        ' with txtNomes, which may be empty. Each box's TextChanged handler clears the other box,
        ' so normally only one filter is active.
        If TextBox1.Text.Length <= 0 Then
            dgv.DataSource = Fornecedor.Lista(txtNomes.Text).Tables(0)
        Else
            dgv.DataSource = Fornecedor.Lista2(TextBox1.Text).Tables(0)
        End If
        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
        ' Every named column must exist in the returned table for these width assignments to work.
        ' Unlike CarregaGrid2 and CarregaGrid3, this method catches nothing, so a failure reaches
        ' its caller.
        dgv.Columns("razao").Width = 240
        dgv.Columns("Telefone").Width = 100
        dgv.Columns("cnpj").Width = 120
        dgv.Columns("email").Width = 170
        dgv.Columns("codigo").Width = 60
        ' Index 4 is the same column that the other methods read as the supplier key.
        With dgv.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

        End With

    End Sub
    ''' <summary>
    ''' Loads the purchases of the supplier selected in dgv. Any exception, including one raised
    ''' because dgv has no current row, hides the grid instead of clearing it.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try

            ' Set visible on every call, so a grid hidden by an earlier failure reappears once a
            ' load succeeds.
            dgvCompras.Visible = True

            Dim Fornecedor As New ClnCompra


            ' CurrentRow is Nothing when dgv is empty, and reading Cells from it throws into the
            ' Catch below.
            dgvCompras.DataSource = Fornecedor.Lista(CStr(dgv.CurrentRow.Cells(4).Value)).Tables(0)
            dgvCompras.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvCompras.Columns("Pedido").Width = 50
            dgvCompras.Columns("Data").Width = 80
            dgvCompras.Columns("Representante").Width = 150
            ' The "C2" format shows the value as currency with two decimals in the current
            ' culture.
            dgvCompras.Columns("valor").DefaultCellStyle.Format = "C2"
            dgvCompras.Columns("valor").Width = 80
            With dgvCompras.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            End With
            With dgvCompras.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            End With
        Catch ex As Exception

            dgvCompras.Visible = False
        End Try

    End Sub
    ''' <summary>
    ''' Loads the payable bills of the supplier selected in dgv. The label-refresh blocks later read
    ''' cells 0 to 4 of this grid's current row, and Button1 acts on those labels.
    ''' </summary>
    Private Sub CarregaGrid3()
        Try

            Dim Fornecedor As New ClnContas


            ' Depends on dgv's current row in the same way. Any failure empties this grid.
            dgvContasP.DataSource = Fornecedor.ListaP(CStr(dgv.CurrentRow.Cells(4).Value)).Tables(0)
            dgvContasP.AlternatingRowsDefaultCellStyle.BackColor = Color.Wheat
            dgvContasP.Columns("Pedido").Width = 50
            dgvContasP.Columns("Data").Width = 70
            dgvContasP.Columns("descricao").Width = 150
            dgvContasP.Columns("valor").DefaultCellStyle.Format = "C2"
            dgvContasP.Columns("valor").Width = 90
            With dgvContasP.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            End With
            ' Columns 2 and 3 are the ones copied into lblVenc and lblValor.
            With dgvContasP.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            End With
            With dgvContasP.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            End With
        Catch ex As Exception
            dgvContasP.DataSource = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Starts a new record. It clears and enables every edit field, leaves only Gravar active,
    ''' moves to the edit tab and selects insert mode. TextBox3 and dtpData are not reset here, but
    ''' btnGravar sets TextBox3 to 0 in insert mode.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        txtBairro.Clear()
        mskCEP.Clear()
        txtCidade.Clear()
        mskCPF_CNPJ.Clear()
        txtEmail.Clear()
        mskFax.Clear()
        txtSite.Clear()
        mskTelefone.Clear()
        txtNome.Clear()
        txtEndereco.Clear()
        txtcontato.Clear()
        txtNomeFant.Clear()
        ' Setting SelectedIndex to 0 needs cmbEstado to have at least one item, otherwise it
        ' raises an exception.
        cmbEstado.SelectedIndex = 0
        txtBairro.Enabled = True
        cmbEstado.Enabled = True
        mskCEP.Enabled = True
        txtCidade.Enabled = True
        mskCPF_CNPJ.Enabled = True
        txtEmail.Enabled = True
        mskFax.Enabled = True
        txtSite.Enabled = True
        mskTelefone.Enabled = True
        txtNomeFant.Enabled = True
        txtNome.Enabled = True
        txtEndereco.Enabled = True
        txtcontato.Enabled = True
        txtcontato.Enabled = True
        txtSite.Enabled = True
        mskFax.Enabled = True

        ' While a record is being entered, only Gravar is enabled, so Novo, Alterar and Excluir
        ' cannot run in the middle of an edit.
        btnNovo.Enabled = False
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        txtNome.Focus()
        TabControl1.SelectedIndex = 1
        V_TipoGravacao = 1
    End Sub

    ''' <summary>
    ''' Enables editing of the values already in the fields, which normally come from
    ''' dgv_DoubleClick. TextBox3 keeps that supplier's code for the update.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click

        txtBairro.Enabled = True
        cmbEstado.Enabled = True
        mskCEP.Enabled = True
        txtCidade.Enabled = True
        mskCPF_CNPJ.Enabled = True
        txtEmail.Enabled = True
        mskFax.Enabled = True
        txtSite.Enabled = True
        mskTelefone.Enabled = True
        txtNome.Enabled = True
        txtEndereco.Enabled = True
        txtcontato.Enabled = True
        txtcontato.Enabled = True
        txtSite.Enabled = True
        mskFax.Enabled = True
        txtNomeFant.Enabled = True
        btnNovo.Enabled = False
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        txtNome.Focus()
        TabControl1.SelectedIndex = 1
        ' Any value other than 1 makes btnGravar call Alterar with the code in TextBox3.
        V_TipoGravacao = 2
    End Sub

    ''' <summary>
    ''' Deletes the supplier whose code is in TextBox3, after a Yes/No confirmation whose caption
    ''' shows that code. Any exception, including one raised while reloading the grids, ends in the
    ''' generic error message.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try
            Dim Extra As Integer

            Extra = MessageBox.Show("Deseja excluir o registro? " & txtNome.Text, TextBox3.Text, MessageBoxButtons.YesNo)
            ' The grids are reloaded whether or not the deletion was confirmed.
            If Extra = DialogResult.Yes Then
                Dim Fornecedor As New clnFornecedor

                Fornecedor.Excluir(TextBox3.Text)
                MessageBox.Show("Registro excluído com sucesso", TextBox3.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            TabControl1.SelectedIndex = 0
            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    ''' <summary>
    ''' Validates, copies the fields into a clnFornecedor, inserts or updates according to
    ''' V_TipoGravacao, then locks the form and reloads all three grids.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click

        If V_TipoGravacao = 1 Then

            ' The integer 0 becomes the text "0", so an insert sends "0" as codigo.
            TextBox3.Text = 0
        End If
        ' Razão social is checked first, then nome fantasia. Both exits happen before any data is
        ' sent and leave the mode and the enabled fields as they were, so the user can correct the
        ' value and press Gravar again.
        If txtNome.Text = "" Then
            MessageBox.Show("Digite a Razão Social")
            txtNome.Focus()
            Exit Sub
        End If

        If txtNomeFant.Text = "" Then
            MessageBox.Show("Digite o Nome Fantasia")
            txtNomeFant.Focus()
            Exit Sub
        End If

        Dim Fornecedor As New clnFornecedor
        With Fornecedor
            ' Double spaces become one, so "A  B" becomes "A B". "&"
            ' becomes "e" and quote characters are dropped. Only the two names and the address get
            ' this treatment.
            .nome = Trim(txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", ""))
            .nomefantasia = Trim(txtNomeFant.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", ""))
            .bairro = Trim(txtBairro.Text)
            .estado = Trim(cmbEstado.Text)
            .cep = Trim(mskCEP.Text)
            ' The date is sent as dd/MM/yyyy text, for example "05/03/2024".
            .data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            .cidade = Trim(txtCidade.Text)
            .cpf_cnpj = Trim(mskCPF_CNPJ.Text)
            .telefone = Trim(mskTelefone.Text)
            .email = Trim(txtEmail.Text)
            .site = Trim(txtSite.Text)
            .contato = Trim(txtcontato.Text)
            .endereco = Trim(txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace(ControlChars.Quote, "").Replace("´", "").Replace("`", ""))
            ' On insert this is "0". On update it is the code loaded by dgv_DoubleClick.
            .codigo = Trim(TextBox3.Text)
        End With
        ' Only mode 1 inserts. Every other mode updates.
        If V_TipoGravacao = 1 Then
            Fornecedor.Gravar()
        Else
            Fornecedor.Alterar()
        End If
        ' The fields are locked again, so a new edit needs Novo or Alterar, which set the mode
        ' afresh.
        txtBairro.Enabled = False
        cmbEstado.Enabled = False
        txtNomeFant.Enabled = False
        mskCEP.Enabled = False
        txtCidade.Enabled = False
        mskCPF_CNPJ.Enabled = False
        txtEmail.Enabled = False
        mskFax.Enabled = False
        txtSite.Enabled = False
        mskTelefone.Enabled = False
        txtNome.Enabled = False
        txtEndereco.Enabled = False
        txtcontato.Enabled = False
        TabControl1.SelectedIndex = 0
        btnGravar.Enabled = False
        btnNovo.Enabled = True
        ' Val returns 0 for text that is not numeric, so an empty or non-numeric access level
        ' leaves Excluir and Alterar disabled. Only a level of 3 or more enables them.
        btnExcluir.Enabled = Val(Login.wAcesso) >= 3
        btnAlterar.Enabled = Val(Login.wAcesso) >= 3
        ' The main grid is reloaded first because the two detail grids read its current row.
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
    End Sub

    ''' <summary>
    ''' Reloads the detail grids and the bill labels every time the form is activated. The main grid
    ''' is not reloaded here.
    ''' </summary>
    Private Sub Fornecedor_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        CarregaGrid2()
        CarregaGrid3()
        Try
            ' Copies the current bill's cells 0 to 4 into the labels that Button1 reads. When
            ' dgvContasP has no current row, the Catch sets number, sequence and value to "0" and
            ' the texts to empty, and Button1's check that lblSeq is above 0 then blocks a
            ' payment.
            lblNum.Text = dgvContasP.CurrentRow.Cells(0).Value
            lblDesc.Text = dgvContasP.CurrentRow.Cells(1).Value
            lblVenc.Text = dgvContasP.CurrentRow.Cells(2).Value
            lblValor.Text = dgvContasP.CurrentRow.Cells(3).Value
            lblSeq.Text = dgvContasP.CurrentRow.Cells(4).Value

        Catch ex As Exception
            lblNum.Text = 0
            lblSeq.Text = 0
            lblDesc.Text = ""
            lblVenc.Text = ""
            lblValor.Text = 0
        End Try

    End Sub

    ''' <summary>
    ''' If TextBox1 held text, clearing it raises TextBox1_TextChanged, which reloads the grids but
    ''' finds TextBox1 empty and leaves txtNomes alone, so the two handlers do not call each other
    ''' endlessly.
    ''' </summary>
    Private Sub txtNomes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNomes.TextChanged
        If txtNomes.Text.Length > 0 Then TextBox1.Clear()
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        Try
            ' Same label refresh as in Fornecedor_Activated, run after the reload so the labels
            ' match the new first bill.
            lblNum.Text = dgvContasP.CurrentRow.Cells(0).Value
            lblDesc.Text = dgvContasP.CurrentRow.Cells(1).Value
            lblVenc.Text = dgvContasP.CurrentRow.Cells(2).Value
            lblValor.Text = dgvContasP.CurrentRow.Cells(3).Value
            lblSeq.Text = dgvContasP.CurrentRow.Cells(4).Value

        Catch ex As Exception
            lblNum.Text = 0
            lblSeq.Text = 0
            lblDesc.Text = ""
            lblVenc.Text = ""
            lblValor.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' A click moves dgv's current row, so only the two detail grids and the labels are refreshed.
    ''' The supplier list itself is left as it is.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        CarregaGrid2()
        CarregaGrid3()
        Try
            lblNum.Text = dgvContasP.CurrentRow.Cells(0).Value
            lblDesc.Text = dgvContasP.CurrentRow.Cells(1).Value
            lblVenc.Text = dgvContasP.CurrentRow.Cells(2).Value
            lblValor.Text = dgvContasP.CurrentRow.Cells(3).Value
            lblSeq.Text = dgvContasP.CurrentRow.Cells(4).Value

        Catch ex As Exception
            lblNum.Text = 0
            lblSeq.Text = 0
            lblDesc.Text = ""
            lblVenc.Text = ""
            lblValor.Text = 0
        End Try

    End Sub


    ''' <summary>
    ''' Fills the edit fields from the supplier keyed by column 4 of the double-clicked row and
    ''' stores its cod_for in TextBox3 for Alterar and Excluir. Any exception is swallowed, leaving
    ''' whatever fields were already filled.
    ''' </summary>
    Private Sub dgv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        Try
            Dim sCodigo As String
            sCodigo = dgv.CurrentRow.Cells(4).Value
            Dim Fornecedor As New clnFornecedor

            Dim rst As SqlClient.SqlDataReader


            rst = Fornecedor.PesquisaFornec(sCodigo)

            ' Only the first row is read. If none is returned, the fields keep their previous
            ' values, but the tab still switches and the buttons are still enabled.
            If rst.Read Then
                TextBox3.Text = rst("cod_for")
                txtNome.Text = rst("razao").ToString()
                txtNomeFant.Text = rst("nomefantasia").ToString()
                txtEndereco.Text = rst("endereco").ToString()
                txtBairro.Text = rst("bairro").ToString()
                txtCidade.Text = rst("cidade").ToString()
                txtEmail.Text = rst("email").ToString()
                txtcontato.Text = rst("contato").ToString()
                cmbEstado.Text = rst("estado").ToString()
                mskCEP.Text = rst("cep").ToString()
                mskCPF_CNPJ.Text = rst("cnpj").ToString()
                ' Spaces are removed before the value goes into the masked box, so the stored
                ' digits line up with the mask's positions.
                mskTelefone.Text = rst("telefone").ToString().Replace(" ", "")
                ' Formatting to dd/MM/yyyy and parsing back with CDate keeps only the date part of
                ' the stored value.
                dtpData.Value = CDate(Format(rst("Data"), "dd/MM/yyyy"))
                txtSite.Text = rst("site").ToString()
                mskFax.Text = rst("fax").ToString().Replace(" ", "")
            End If
            rst.Close()
            TabControl1.SelectedIndex = 1
            btnAlterar.Enabled = Val(Login.wAcesso) >= 3
            btnExcluir.Enabled = Val(Login.wAcesso) >= 3
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the bank list, loads the grids and labels, and applies the access-level limits.
    ''' </summary>
    Private Sub Fornecedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rst As SqlClient.SqlDataReader

        Dim Bcos As New ClnBancos

        rst = Bcos.ListarBanco("")

        While rst.Read
            ' Each item starts with the bank codigo followed by two spaces. Button1 takes the
            ' first two characters and trims them, so an item "7  123 - X" gives bank "7".
            cmbBanco.Items.Add(rst("codigo") & "  " & rst("Conta") & " - " & rst("Banco"))

        End While
        rst.Close()

        ' Left unselected if no bank was listed, since index 0 then does not exist.
        If cmbBanco.Items.Count > 0 Then cmbBanco.SelectedIndex = 0
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        Try
            lblNum.Text = dgvContasP.CurrentRow.Cells(0).Value
            lblDesc.Text = dgvContasP.CurrentRow.Cells(1).Value
            lblVenc.Text = dgvContasP.CurrentRow.Cells(2).Value
            lblValor.Text = dgvContasP.CurrentRow.Cells(3).Value
            lblSeq.Text = dgvContasP.CurrentRow.Cells(4).Value

        Catch ex As Exception
            lblNum.Text = 0
            lblSeq.Text = 0
            lblDesc.Text = ""
            lblVenc.Text = ""
            lblValor.Text = 0
        End Try
        ' Below level 3, changing, deleting and paying are disabled. btnGravar and dgv_DoubleClick
        ' apply the same limit again when they re-enable buttons.
        If Val(Login.wAcesso) < 3 Then
            btnAlterar.Enabled = False
            btnExcluir.Enabled = False
            btnPgtoCta.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of txtNomes_TextChanged. Text here selects the Lista2 search in CarregaGrid.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text.Length > 0 Then txtNomes.Clear()
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        Try
            lblNum.Text = dgvContasP.CurrentRow.Cells(0).Value
            lblDesc.Text = dgvContasP.CurrentRow.Cells(1).Value
            lblVenc.Text = dgvContasP.CurrentRow.Cells(2).Value
            lblValor.Text = dgvContasP.CurrentRow.Cells(3).Value
            lblSeq.Text = dgvContasP.CurrentRow.Cells(4).Value

        Catch ex As Exception
            lblNum.Text = 0
            lblSeq.Text = 0
            lblDesc.Text = ""
            lblVenc.Text = ""
            lblValor.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Only the labels follow the clicked bill. No grid is reloaded.
    ''' </summary>
    Private Sub dgvContasP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvContasP.Click
        Try
            lblNum.Text = dgvContasP.CurrentRow.Cells(0).Value
            lblDesc.Text = dgvContasP.CurrentRow.Cells(1).Value
            lblVenc.Text = dgvContasP.CurrentRow.Cells(2).Value
            lblValor.Text = dgvContasP.CurrentRow.Cells(3).Value
            lblSeq.Text = dgvContasP.CurrentRow.Cells(4).Value

        Catch ex As Exception
            lblNum.Text = 0
            lblSeq.Text = 0
            lblDesc.Text = ""
            lblVenc.Text = ""
            lblValor.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Opens the payment entry. The Double 0.0 becomes the text "0". The value box and the bank
    ''' list stay enabled until Button1 disables them.
    ''' </summary>
    Private Sub btnPgtoCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPgtoCta.Click
        txtValPgto.Enabled = True
        txtValPgto.Text = 0.0
        txtValPgto.Focus()
        cmbBanco.Enabled = True
    End Sub

    ''' <summary>
    ''' Enter is swallowed, and any character other than a digit, backspace or the one allowed comma
    ''' is replaced by the null char, which the TextBox ignores. For example, typing "12.5." gives
    ''' "12,5", because the second dot is turned into a comma and then rejected.
    ''' </summary>
    Private Sub txtValPgto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValPgto.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
        End If
        'Transforma ponto do teclado numérico em vírgula
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If (e.KeyChar = "," And InStr(txtValPgto.Text, ",") <> 0) Then
            e.KeyChar = ControlChars.NullChar
        ElseIf ((e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> Chr(Keys.Back) And e.KeyChar <> ",") Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Posts a payment for the bill shown in the labels. It runs only when lblSeq and the typed
    ''' value both read as positive through Val, which stops at the first comma, so "150,75" counts
    ''' as 150 for this check.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cmbBanco.Enabled = False
        If Val(lblSeq.Text) > 0 And Val(txtValPgto.Text) > 0 Then
            Dim VVal As String
            Dim vValPg As String
            VVal = lblValor.Text
            vValPg = txtValPgto.Text


            'Atualiza Finaceiro Normal

            VVal = Replace(VVal, ".", "")
            ' Converts Brazilian-format text to dot-decimal: "1.234,56" loses its "." to give
            ' "1234,56", and the comma then becomes a dot to give "1234.56".
            VVal = Replace(VVal, ",", ".")
            vValPg = Replace(vValPg, ".", "")
            vValPg = Replace(vValPg, ",", ".")
            Dim ObjCTAP As New ClnContas
            With ObjCTAP
                ' lblVenc holds the bill's due date from cell 2, which is parsed and re-sent as
                ' dd/MM/yyyy.
                .Data = Format(CDate(lblVenc.Text), "dd/MM/yyyy")
                .Sequencia = lblSeq.Text
                .Valor = VVal
                .Descricao = lblDesc.Text
                .Codigo = dgv.CurrentRow.Cells(4).Value
                ' The paid record is marked "P", while the remainder record created below is
                ' marked "A".
                .Controle = "P"
                .Obs = ""
                .ValorPg = vValPg
                .DataPg = Format(Date.Now, "dd/MM/yyyy")
                .Documento = lblNum.Text
            End With

            ' The bill is updated before the cash-book entry, so a failure in the entry below
            ' leaves the bill already marked as paid.
            ObjCTAP.AlterarPg()


            'Atualiza o banco
            If Val(txtValPgto.Text) > 0 Then

                Dim ObjBcos As New ClnBancos
                With ObjBcos
                    .Registro = Format(Date.Now, "dd/MM/yyyy")
                    .Credito = 0
                    ' The amount paid goes out as a debit in dot-decimal text, with a credit of 0.
                    .Debito = vValPg
                    ' The description is cell 0 of the supplier grid's current row.
                    .Descricao = dgv.CurrentRow.Cells(0).Value
                    .Nome = "Lanç. Cta a Pagar"
                    .Fator = "x>"
                    .Usuario = Login.UsernameTextBox.Text
                    .Mes = Date.Now.Month
                    .Ano = Date.Now.Year
                    ' The bank code is the first two characters of the chosen item, trimmed, which
                    ' matches the format built in Fornecedor_Load.
                    .Banco = Trim(Strings.Left(Me.cmbBanco.Text, 2))
                    .Tipo = "$"
                End With
                Try

                    ' Errors from the cash-book entry are reported, but the bill update made by
                    ' AlterarPg above is not undone.
                    ObjBcos.GraLancFolhaCaixa()
                Catch ex As Exception
                    MessageBox.Show("Ocorreu um erro, Efetuar o lançamento no caixa manualmente..")
                End Try

            End If
            ' A partial payment leaves VVal above vValPg, and only then is the user offered a new
            ' open bill for the difference.
            If Val(vValPg) > 0 And Val(VVal) > Val(vValPg) Then
                Dim sMnsg As Integer
                Dim sValRes As String
                Try
                    sMnsg = MessageBox.Show("A Diferença ficará em aberto? " & dgvContasP.CurrentRow.Cells(2).Value, txtValPgto.Text, MessageBoxButtons.YesNo)
                    If sMnsg = DialogResult.Yes Then
                        ' Both strings are now dot-decimal, so Val reads them in full: "1234.56"
                        ' minus "1000" gives 234.56. Putting the Double into a String uses the
                        ' current culture, and the two Replace calls turn a result such as
                        ' "234,56" back into "234.56".
                        sValRes = Val(VVal) - Val(vValPg)
                        sValRes = Replace(sValRes, ".", "")
                        sValRes = Replace(sValRes, ",", ".")
                        Dim ObjCTAPR As New ClnContas
                        With ObjCTAPR
                            .Data = Format(Date.Now, "dd/MM/yyyy")
                            .Sequencia = lblSeq.Text
                            .Valor = sValRes
                            .Descricao = lblDesc.Text
                            .Codigo = dgv.CurrentRow.Cells(4).Value
                            .Controle = "A"
                            .Obs = ""
                            .ValorPg = 0
                            .DataPg = Format(Date.Now, "dd/MM/yyyy")
                            .Documento = lblNum.Text
                        End With

                        ' The remainder is written as a new bill with today's date, the same
                        ' sequence and document number, and a paid value of 0.
                        ObjCTAPR.GravarPg()
                    End If
                    TabControl1.SelectedIndex = 0
                    CarregaGrid3()
                Catch ex As Exception
                    MessageBox.Show("Ocorreu um erro, Efetuar o lançamento do saldo Residual manualmente..")

                End Try

                'Atualiza o LBL, após inserir um novo registro para atualizar o código e sequencia.
                Try
                    ' After the grid reload, the labels are taken from the new current bill, so
                    ' the next payment uses the new code and sequence.
                    lblNum.Text = dgvContasP.CurrentRow.Cells(0).Value
                    lblDesc.Text = dgvContasP.CurrentRow.Cells(1).Value
                    lblVenc.Text = dgvContasP.CurrentRow.Cells(2).Value
                    lblValor.Text = dgvContasP.CurrentRow.Cells(3).Value
                    lblSeq.Text = dgvContasP.CurrentRow.Cells(4).Value

                Catch ex As Exception
                    lblNum.Text = 0
                    lblSeq.Text = 0
                    lblDesc.Text = ""
                    lblVenc.Text = ""
                    lblValor.Text = 0
                End Try
            End If

            ' The value box is reset and locked, and the bills are reloaded whether or not a
            ' remainder was created.
            txtValPgto.Text = 0.0
            txtValPgto.Enabled = False
            CarregaGrid3()
        End If

    End Sub


    Private Sub btnRelCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelCta.Click

    End Sub
End Class
