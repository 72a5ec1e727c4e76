' Employee maintenance form: it lists employees filtered by company, status and a name fragment,
' shows the selected employee's account entries for a date range with a running balance, and runs
' a new/edit/save cycle over the detail fields. btnNovo clears and unlocks the fields, while
' btnAlterar unlocks them without clearing; each sets the shared V_TipoGravacao flag (1 for
' insert, 2 for update). btnGravar locks the fields, checks the name, copies every control into a
' clnFuncionarios object and calls Gravar or Alterar according to that flag, then resets it to 1.
' Typing in txtNomes reloads both grids, and the accounts grid is keyed on the employee grid's
' current row.
Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Subs with Handles clauses on this class receive each document's printing
    ''' events.
    ''' </summary>
    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument
    Private WithEvents m_PrintDocument2 As System.Drawing.Printing.PrintDocument
    Private WithEvents m_PrintDocument3 As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Rebuilds the employee grid from clnFuncionarios.Lista, filtered by company text, the first
    ''' letter of the status combo and the txtNomes fragment, and binds the first table of the
    ''' returned DataSet. cmbEst must hold non-empty text or Substring(0, 1) throws before any query
    ''' runs.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim clnFunc As New clnFuncionarios
        With clnFunc
            .Empresa = cmbPesEmp.Text
            .Estatus = cmbEst.Text.Substring(0, 1)
        End With
        dgv.DataSource = clnFunc.Lista(txtNomes.Text).Tables(0)
        '
        If cmbEst.Text.Substring(0, 1) = "A" Then '//// Azul c/ Branco
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.PowderBlue
        Else '/// Cinza c/ Branco
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
        End If
        '
        dgv.Columns("Nome").Width = 220
        dgv.Columns("cod_fun").Width = 30
        dgv.Columns("salario").DefaultCellStyle.Format = "C2"
        dgv.Columns("salario").Width = 90
        '
        With dgv.Columns(3)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgv.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgv.Columns(6)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        '
    End Sub
    ''' <summary>
    ''' Loads the account entries of the employee in the current employee-grid row between the two
    ''' date pickers, then sums them into the GroupBox2 caption. Call it after CarregaGrid, because
    ''' it reads dgv.CurrentRow.
    ''' </summary>
    Private Sub CarregaGrid3()
        'carregar o  Grid de Financeiro
        '//////////////////////
        'Financeiro
        '//////////////////////
        Dim pssoma As String
        '
        Try
            Dim con_fin As New ClnContas
            With con_fin
                .DataIni = dtpInicio.Text
                .DataFin = dtpFinal.Text
            End With
            ' Cell 5 of the current employee row is passed to ListaFun as the key; if there is no
            ' current row, CurrentRow is Nothing and control goes to the Catch.
            dgvContasFunc.DataSource = con_fin.ListaFun(CStr(dgv.CurrentRow.Cells(5).Value)).Tables(0)
            '
            dgvContasFunc.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            ' Column widths are set by name and alignments by position (0 for type, 2 for value),
            ' matching the cells the balance loop reads below.
            dgvContasFunc.Columns("descricao").Width = 130
            dgvContasFunc.Columns("Tipo").Width = 30
            dgvContasFunc.Columns("Documento").Width = 70
            dgvContasFunc.Columns("Seq").Width = 70
            dgvContasFunc.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvContasFunc.Columns("Valor").Width = 90
            '
            With dgvContasFunc.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvContasFunc.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            '
        Catch ex As Exception
            ' With no current employee, or when the query fails, no account is listed and the
            ' total below is 0, not the previous employee's.
            dgvContasFunc.DataSource = Nothing
        End Try
        '
        '
        wdados = 0
        ' pssoma is a String, so each step relies on VB's implicit String/Double conversion under
        ' the current culture, and the result is stored back as text.
        pssoma = 0
        ' Rows with type "C" add their value and every other type subtracts it. Example: rows
        ' ("C", 100) then ("D", 30) give "0" + 100 = "100", then "100" - 30 = "70".
        Do While wdados <= Me.dgvContasFunc.RowCount - 1
            If CStr(Me.dgvContasFunc.Rows(wdados).Cells(0).Value) = "C" Then
                pssoma = CDbl(pssoma) + CStr(Me.dgvContasFunc.Rows(wdados).Cells(2).Value)
            Else
                pssoma = pssoma - CStr(Me.dgvContasFunc.Rows(wdados).Cells(2).Value)
            End If
            wdados = wdados + 1
        Loop
        ' The total is appended as plain converted text, not in the "C2" currency format used by
        ' the Valor column.
        GroupBox2.Text = "Contas em Aberto --> " & pssoma
    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Close()
    End Sub
    ''' <summary>
    ''' Prepares a blank record for insertion: clears every input, sets each combo to its first item
    ''' (each needs at least one item), zeroes the numeric boxes and unlocks all fields.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        '
        ' Limpar
        '
        txtNome.Clear()
        txtEndereco.Clear()
        txtBairro.Clear()
        txtCidade.Clear()
        txtEmail.Clear()
        txtObservacao.Clear()
        txtSexo.Clear()
        mskCelular.Clear()
        mskCEP.Clear()
        mskCPF.Clear()
        mskTelefone.Clear()
        txtPis.Clear()
        txtApelido.Clear()
        txtctps.Clear()
        txtserie.Clear()
        txtLocalNasc.Clear()
        txtValeTransp.Clear()
        txtTitulo.Clear()
        txtReserv.Clear()
        txtCargo.Clear()
        txtRG.Clear()
        txtOrgEmiRG.Clear()
        txtZona.Clear()
        txtSecao.Clear()
        txtCategoria.Clear()
        cmbEstCiv.SelectedIndex = 0
        cmbEstado.SelectedIndex = 0
        cmbTipRemu.SelectedIndex = 0
        cmbTipVT.SelectedIndex = 0
        cmbEstatus.SelectedIndex = 0
        cmbGrau.SelectedIndex = 0
        cmbEmpresa.SelectedIndex = 0
        cmbContrato.SelectedIndex = 0
        cmbControle.SelectedIndex = 0
        ' Assigning the Double 0.0 to Text converts it to the string "0".
        txtSalario.Text = 0.0
        txtComissao.Text = 0.0
        mskHorTrabSA.Clear()
        mskHorTrabSS.Clear()
        mskHorTrabSe.Clear()
        mskAlmSS.Clear()
        mskAlmSA.Clear()
        mskAlmSE.Clear()
        txtPai.Clear()
        txtMae.Clear()
        txtNomDep1.Clear()
        txtNomDep2.Clear()
        txtNomDep3.Clear()
        txtNomDep4.Clear()
        txtNomDep5.Clear()
        txtParDep1.Clear()
        txtParDep2.Clear()
        txtParDep3.Clear()
        txtParDep4.Clear()
        txtParDep5.Clear()
        txtSalario.Text = 0.0
        ' The reference box starts at "0" for a new record.
        txtReferencia.Text = 0
        '
        '
        txtReferencia.Enabled = True
        '
        txtZona.Enabled = True
        txtSecao.Enabled = True
        txtCategoria.Enabled = True
        dtpPis.Enabled = True
        dtpEmiRG.Enabled = True
        dtpDemissao.Enabled = True
        cmbEstatus.Enabled = True
        cmbEmpresa.Enabled = True
        cmbContrato.Enabled = True
        cmbControle.Enabled = True
        cmbGrau.Enabled = True
        txtNomDep1.Enabled = True
        txtNomDep2.Enabled = True
        txtNomDep3.Enabled = True
        txtNomDep4.Enabled = True
        txtNomDep5.Enabled = True
        dtpDep1.Enabled = True
        dtpDep2.Enabled = True
        dtpDep3.Enabled = True
        dtpDep4.Enabled = True
        dtpDep5.Enabled = True
        txtParDep1.Enabled = True
        txtParDep2.Enabled = True
        txtParDep3.Enabled = True
        txtParDep4.Enabled = True
        txtParDep5.Enabled = True
        txtPai.Enabled = True
        txtMae.Enabled = True
        mskAlmSA.Enabled = True
        mskAlmSS.Enabled = True
        mskHorTrabSA.Enabled = True
        mskHorTrabSS.Enabled = True
        mskHorTrabSe.Enabled = True
        mskAlmSE.Enabled = True
        cmbTipVT.Enabled = True
        txtValeTransp.Enabled = True
        txtComissao.Enabled = True
        cmbTipRemu.Enabled = True
        txtLocalNasc.Enabled = True
        txtserie.Enabled = True
        txtctps.Enabled = True
        cmbEstCiv.Enabled = True
        txtApelido.Enabled = True
        txtNome.Enabled = True
        txtEndereco.Enabled = True
        txtBairro.Enabled = True
        txtCidade.Enabled = True
        txtEmail.Enabled = True
        txtObservacao.Enabled = True
        txtSexo.Enabled = True
        cmbEstado.Enabled = True
        txtCargo.Enabled = True
        mskCelular.Enabled = True
        mskCEP.Enabled = True
        mskCPF.Enabled = True
        dtpNascimento.Enabled = True
        dtpFerias.Enabled = True
        dtpRegistro.Enabled = True
        dtpExa.Enabled = True
        mskTelefone.Enabled = True
        cmbEstado.Enabled = True
        txtOrgEmiRG.Enabled = True
        txtRG.Enabled = True
        txtPis.Enabled = True
        dtpCtps.Enabled = True
        txtSalario.Enabled = True
        txtTitulo.Enabled = True
        txtReserv.Enabled = True
        ' Only Gravar stays usable while entering, so a new record cannot be abandoned for another
        ' new, edit or delete without saving.
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        btnNovo.Enabled = False
        txtNome.Focus()
        TabControl1.SelectedIndex = 1
        ' 1 tells btnGravar to insert rather than update.
        V_TipoGravacao = 1
    End Sub
    ''' <summary>
    ''' Locks every field before validating, so after a successful save the form is read-only until
    ''' Novo or Alterar is pressed again.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        txtReferencia.Enabled = False
        cmbEstatus.Enabled = False
        cmbEmpresa.Enabled = False
        cmbContrato.Enabled = False
        cmbControle.Enabled = False
        cmbGrau.Enabled = False
        txtNomDep1.Enabled = False
        txtNomDep2.Enabled = False
        txtNomDep3.Enabled = False
        txtNomDep4.Enabled = False
        txtNomDep5.Enabled = False
        dtpDep1.Enabled = False
        dtpDep2.Enabled = False
        dtpDep3.Enabled = False
        dtpDep4.Enabled = False
        dtpDep5.Enabled = False
        txtParDep1.Enabled = False
        txtParDep2.Enabled = False
        txtParDep3.Enabled = False
        txtParDep4.Enabled = False
        txtParDep5.Enabled = False
        txtPai.Enabled = False
        txtMae.Enabled = False
        mskAlmSA.Enabled = False
        mskAlmSS.Enabled = False
        mskHorTrabSA.Enabled = False
        mskHorTrabSS.Enabled = False
        mskHorTrabSe.Enabled = False
        mskAlmSE.Enabled = False
        cmbTipVT.Enabled = False
        txtValeTransp.Enabled = False
        txtComissao.Enabled = False
        cmbTipRemu.Enabled = False
        txtLocalNasc.Enabled = False
        txtserie.Enabled = False
        txtctps.Enabled = False
        cmbEstCiv.Enabled = False
        txtApelido.Enabled = False
        txtNome.Enabled = False
        txtEndereco.Enabled = False
        txtBairro.Enabled = False
        txtCidade.Enabled = False
        txtEmail.Enabled = False
        txtObservacao.Enabled = False
        txtSexo.Enabled = False
        cmbEstado.Enabled = False
        txtCargo.Enabled = False
        mskCelular.Enabled = False
        mskCEP.Enabled = False
        mskCPF.Enabled = False
        dtpNascimento.Enabled = False
        dtpFerias.Enabled = False
        dtpRegistro.Enabled = False
        dtpExa.Enabled = False
        dtpDemissao.Enabled = False
        mskTelefone.Enabled = False
        cmbEstado.Enabled = False
        txtOrgEmiRG.Enabled = False
        txtRG.Enabled = False
        txtPis.Enabled = False
        dtpCtps.Enabled = False
        txtSalario.Enabled = False
        txtTitulo.Enabled = False
        txtReserv.Enabled = False
        txtZona.Enabled = False
        txtSecao.Enabled = False
        txtCategoria.Enabled = False
        dtpPis.Enabled = False
        dtpEmiRG.Enabled = False
        '
        ' Testar todos os campos( campos preenchidos ) para gravação
        '
        If txtNome.Text = "" Then
            MessageBox.Show("Digite um nome")
            txtNome.Enabled = True
            txtNome.Focus()
            Exit Sub
        End If
        '
        txtSalario.Text = Replace(txtSalario.Text, ".", "")
        txtSalario.Text = Replace(txtSalario.Text, ",", ".")
        txtComissao.Text = Replace(txtComissao.Text, ".", "")
        txtComissao.Text = Replace(txtComissao.Text, ",", ".")
        '
        '
        Dim clnFunc As New clnFuncionarios
        With clnFunc
            .Nome = Trim(txtNome.Text)
            .Telefone = Trim(mskTelefone.Text)
            .Endereco = Trim(txtEndereco.Text)
            .Bairro = Trim(txtBairro.Text)
            .Estado = Trim(cmbEstado.Text)
            .Cep = Trim(mskCEP.Text)
            .Cidade = Trim(txtCidade.Text)
            .Observacao = Trim(txtObservacao.Text)
            .cpf = Trim(mskCPF.Text)
            .Telefone = Trim(mskTelefone.Text)
            .Sexo = Trim(txtSexo.Text)
            .Celular = Trim(mskCelular.Text)
            .Email = Trim(txtEmail.Text)
            .Cargo = Trim(txtCargo.Text)
            .EstCiv = cmbEstCiv.Text.Substring(0, 1)
            .Estatus = cmbEstatus.Text.Substring(0, 1)
            ' Dates from .Value are formatted as dd/MM/yyyy, while fields filled from a picker's
            ' .Text take whatever the picker displays.
            .Data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            .Nascimento = Trim(Format((dtpNascimento.Value), "dd/MM/yyyy"))
            .LocalNasc = Trim(txtLocalNasc.Text)
            ' Cnh and VenCnh are filled from txtOrgEmiRG and dtpCtps, so those controls' values
            ' are what the object holds under these names.
            .Cnh = Trim(txtOrgEmiRG.Text)
            .Ctps = Trim(txtctps.Text)
            .Serie = Trim(txtserie.Text)
            .VenCnh = ((dtpCtps.Text))
            .Empresa = cmbEmpresa.Text.Substring(0, 3)
            .rg = Trim(txtRG.Text)
            .pis = Trim(txtPis.Text)
            ' The employee code is taken from TextBox3 as it stands; btnNovo does not clear it.
            .Cod_Fun = (TextBox3.Text)
            .Registro = Trim(Format((dtpRegistro.Value), "dd/MM/yyyy"))
            .Ferias = Trim(Format((dtpFerias.Value), "dd/MM/yyyy"))
            .Apelido = txtApelido.Text
            .Salario = txtSalario.Text
            .Comissao = txtComissao.Text
            .TipoRem = (cmbTipRemu.Text).Substring(0, 1)
            .Pai = Trim(txtPai.Text)
            .Mae = Trim(txtMae.Text)
            .Horario1 = mskHorTrabSS.Text
            .Horario2 = mskHorTrabSA.Text
            .Horario3 = mskHorTrabSe.Text
            .Almoco1 = mskAlmSS.Text
            .Almoco2 = mskAlmSA.Text
            .Almoco3 = mskAlmSE.Text
            ' The dependant count is sent as 0 whatever dependant fields are filled.
            .qtdDep = 0
            '
            .NomeDep1 = Trim(txtNomDep1.Text)
            .NomeDep2 = Trim(txtNomDep2.Text)
            .NomeDep3 = Trim(txtNomDep3.Text)
            .NomeDep4 = Trim(txtNomDep4.Text)
            .NomeDep5 = Trim(txtNomDep5.Text)
            .DataDep1 = dtpDep1.Text
            .DataDep2 = dtpDep2.Text
            .DataDep3 = dtpDep3.Text
            .DataDep4 = dtpDep4.Text
            .DataDep5 = dtpDep5.Text
            .ParDep1 = txtParDep1.Text
            .ParDep2 = txtParDep2.Text
            .ParDep3 = txtParDep3.Text
            .ParDep4 = txtParDep4.Text
            .ParDep5 = txtParDep5.Text
            .Grau = cmbGrau.Text.Substring(0, 1)
            .Contrato = cmbContrato.Text.Substring(0, 1)
            .Controle = cmbControle.Text.Substring(0, 1)
            .ValeTransp = txtValeTransp.Text
            .Titulo = txtTitulo.Text
            .Reserv = txtReserv.Text
            .Exame = (dtpExa.Text)
            .TipoVt = (cmbTipVT.Text).Substring(0, 3)
            .Zona = txtZona.Text
            .Secao = txtSecao.Text
            .Categoria = txtCategoria.Text
            .DataRg = dtpEmiRG.Text
            .CadPis = dtpPis.Text
            .Referencia = txtReferencia.Text
            ' The update date is always stamped with today's date at save time, whichever mode
            ' runs.
            .Atualizacao = Trim(Format(Date.Now, "dd/MM/yyyy"))
            .Demissao = Trim(dtpDemissao.Text)
        End With
        ' 1 (set by btnNovo) inserts; any other value, in practice 2 from btnAlterar, updates the
        ' existing record.
        If V_TipoGravacao = 1 Then
            clnFunc.Gravar()
        Else
            clnFunc.Alterar()
        End If
        ' Resetting to 1 makes insertion the default until btnAlterar sets 2 again.
        V_TipoGravacao = 1
        btnNovo.Enabled = True
        btnAlterar.Enabled = True
        btnExcluir.Enabled = True
        btnGravar.Enabled = False
        ' The form returns to the list tab and reloads the employee grid so the saved record
        ' appears.
        TabControl1.SelectedIndex = 0
        '
        CarregaGrid()
    End Sub
    ''' <summary>
    ''' Every keystroke in the name filter reruns both queries; the accounts grid then follows
    ''' whichever row becomes current after the employee grid is rebound.
    ''' </summary>
    Private Sub txtNomes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNomes.TextChanged
        Call CarregaGrid()
        ' carregar o  Grid de Financeiro
        Call CarregaGrid3()
    End Sub
    ''' <summary>
    ''' Unlocks the fields for editing the record already loaded on the detail tab, without clearing
    ''' them, and switches the save mode to update.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        TabControl1.SelectedIndex = 1
        cmbEstatus.Enabled = True
        cmbEmpresa.Enabled = True
        cmbContrato.Enabled = True
        cmbControle.Enabled = True
        cmbGrau.Enabled = True
        txtNomDep1.Enabled = True
        txtNomDep2.Enabled = True
        txtNomDep3.Enabled = True
        txtNomDep4.Enabled = True
        txtNomDep5.Enabled = True
        dtpDep1.Enabled = True
        dtpDep2.Enabled = True
        dtpDep3.Enabled = True
        dtpDep4.Enabled = True
        dtpDep5.Enabled = True
        txtParDep1.Enabled = True
        txtParDep2.Enabled = True
        txtParDep3.Enabled = True
        txtParDep4.Enabled = True
        txtParDep5.Enabled = True
        txtPai.Enabled = True
        txtMae.Enabled = True
        mskAlmSA.Enabled = True
        mskAlmSS.Enabled = True
        mskHorTrabSA.Enabled = True
        mskHorTrabSS.Enabled = True
        mskHorTrabSe.Enabled = True
        mskAlmSE.Enabled = True
        cmbTipVT.Enabled = True
        txtValeTransp.Enabled = True
        txtComissao.Enabled = True
        cmbTipRemu.Enabled = True
        txtLocalNasc.Enabled = True
        txtserie.Enabled = True
        txtctps.Enabled = True
        cmbEstCiv.Enabled = True
        txtApelido.Enabled = True
        txtNome.Enabled = True
        txtEndereco.Enabled = True
        txtBairro.Enabled = True
        txtCidade.Enabled = True
        txtEmail.Enabled = True
        txtObservacao.Enabled = True
        txtSexo.Enabled = True
        cmbEstado.Enabled = True
        txtCargo.Enabled = True
        mskCelular.Enabled = True
        mskCEP.Enabled = True
        mskCPF.Enabled = True
        dtpNascimento.Enabled = True
        dtpFerias.Enabled = True
        dtpRegistro.Enabled = True
        dtpDemissao.Enabled = True
        dtpExa.Enabled = True
        mskTelefone.Enabled = True
        cmbEstado.Enabled = True
        txtOrgEmiRG.Enabled = True
        txtRG.Enabled = True
        txtPis.Enabled = True
        dtpCtps.Enabled = True
        txtSalario.Enabled = True
        txtTitulo.Enabled = True
        txtReserv.Enabled = True
        txtZona.Enabled = True
        txtSecao.Enabled = True
        txtCategoria.Enabled = True
        dtpPis.Enabled = True
        dtpEmiRG.Enabled = True
        '
        '
        txtReferencia.Enabled = True
        txtNome.Focus()
        btnNovo.Enabled = False
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        ' 2 makes the next btnGravar call clnFuncionarios.Alterar instead of Gravar.
        V_TipoGravacao = 2

    End Sub
End Class
