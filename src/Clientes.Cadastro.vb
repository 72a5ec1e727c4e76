' Loads the customer selected in dgv into the editing fields and into a set of related grids, and
' saves or deletes that customer through clnClientes. The grid loaders all read the customer key
' from dgv.CurrentRow. Each clears or hides its own grid on any error, so a missing row or column
' never stops the form. The field-level V_TipoGravacao decides whether a save inserts or updates:
' btnNovo sets it to 1 and btnAlterar to 2, and btnGravar reads it. TextBox3 holds the current
' customer code, which is filled when the tab control is clicked and used by save and delete. Edit
' and delete buttons are re-enabled only when Login.wAcesso is at least 3.
Imports System.Data.SqlClient
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills dgvCtaPagas from ClnContas.ListaR2, with the lower date set to 730 days (two 365-day
    ''' years) before now, passed as a dd/MM/yyyy string.
    ''' </summary>
    Private Sub CarregaGrid4()
        Try
            Dim CnsRMP As New ClnContas With {.Data = Trim(Format(Date.Now.AddDays(-730), "dd/MM/yyyy"))}

            ' The selected customer's key is read from grid column 4. With no current row, the
            ' exception is swallowed and the grid is emptied.
            dgvCtaPagas.DataSource = CnsRMP.ListaR2(dgv.CurrentRow.Cells(4).Value).Tables(0)
            dgvCtaPagas.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSkyBlue

            ' Columns are addressed by the names returned from ListaR2. If a name is absent, the
            ' lookup throws and the catch empties the grid, even though the data was already
            ' bound.
            dgvCtaPagas.Columns("Pedido").Width = 50
            dgvCtaPagas.Columns("Descricao").Width = 100
            dgvCtaPagas.Columns("Data").Width = 70

            ' "C2" shows the value as currency with two decimals, using the current culture's
            ' symbol and separators.
            dgvCtaPagas.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvCtaPagas.Columns("Valor").Width = 75

            dgvCtaPagas.Columns("Pgto").Width = 70

            dgvCtaPagas.Columns("VPgto").DefaultCellStyle.Format = "C2"
            dgvCtaPagas.Columns("VPgto").Width = 75

            dgvCtaPagas.Columns("Sequencia").Width = 45

            ' Alignment is set by position, so it depends on the column order of the returned
            ' table, not on the names sized above.
            With dgvCtaPagas.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvCtaPagas.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvCtaPagas.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgvCtaPagas.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvCtaPagas.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
            dgvCtaPagas.DataSource = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills dgvEntregas from ClnEntregas.LstViewEntCli, keyed by column 4 of the selected dgv row.
    ''' As in the other loaders, any failure unbinds the grid.
    ''' </summary>
    Private Sub CarregaGrid5()
        Try
            Dim CnsEntP As New ClnEntregas()

            dgvEntregas.DataSource = CnsEntP.LstViewEntCli(dgv.CurrentRow.Cells(4).Value).Tables(0)
            dgvEntregas.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGreen

            dgvEntregas.Columns("Pedido").Width = 50
            dgvEntregas.Columns("Entrega").Width = 70
            dgvEntregas.Columns("Qtd").Width = 50
            dgvEntregas.Columns("Descricao").Width = 210

            With dgvEntregas.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvEntregas.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvEntregas.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
            dgvEntregas.DataSource = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Runs only while chkItem is checked. When it is unchecked, dgvPedidoTod keeps whatever
    ''' visibility and data it already had.
    ''' </summary>
    Private Sub CarregaGrid6()
        If chkItem.Checked = True Then
            dgvPedidoTod.Visible = True
            Try
                Dim CnsPRMP As New clnClientes()

                dgvPedidoTod.DataSource = CnsPRMP.ListaPedidoTodos(dgv.CurrentRow.Cells(4).Value).Tables(0)
                dgvPedidoTod.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

                dgvPedidoTod.Columns("Pedido").Width = 70
                dgvPedidoTod.Columns("qtd").Width = 80

                dgvPedido.Columns("descricao").Width = 210


                With dgvPedidoTod.Columns(0)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With

                With dgvPedidoTod.Columns(1)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With

            Catch ex As Exception
                ' On failure this loader hides the grid instead of unbinding it, so stale rows
                ' remain bound behind the hidden control.
                dgvPedidoTod.Visible = False
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Unlike the other loaders, this one keys the query on column 2 of the selected dgv row. The
    ''' date filter is the picker's displayed Text, so its format follows the picker's Format
    ''' setting.
    ''' </summary>
    Private Sub CarregaGrid7()
        Try
            Dim CnsPRMP As New ClnEntregas With {.Data = dtpDatIPesq.Text}

            dgvIE.DataSource = CnsPRMP.LstEstoqueCli(dgv.CurrentRow.Cells(2).Value).Tables(0)
            dgvIE.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSkyBlue

            dgvIE.Columns("Pedido").Width = 50
            dgvIE.Columns("qtd").Width = 50
            dgvIE.Columns("Estoque").Width = 70
            dgvIE.Columns("descricao").Width = 230


            With dgvIE.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvIE.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgvIE.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
            dgvIE.DataSource = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills dgvOcor from ClnContas.ListaOcorCred for the selected customer. Only columns 0 and 2
    ''' get an explicit alignment.
    ''' </summary>
    Private Sub CarregaGrid8()
        Try
            Dim CnsPRMP As New ClnContas()

            dgvOcor.DataSource = CnsPRMP.ListaOcorCred(dgv.CurrentRow.Cells(4).Value).Tables(0)
            dgvOcor.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            dgvOcor.Columns("Data").Width = 100
            dgvOcor.Columns("Descricao").Width = 150
            dgvOcor.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvOcor.Columns("Valor").Width = 80
            dgvOcor.Columns("Usuario").Width = 80
            dgvOcor.Columns("Seq").Width = 50

            With dgvOcor.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvOcor.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
            dgvOcor.DataSource = Nothing
        End Try

    End Sub
    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prepares the form for a new record: clears and enables the fields, applies the
    ''' individual-person layout and switches to tab 1. The prefills of txtSexo and the registration
    ''' boxes are overwritten by the Clear calls further down, so those fields end empty.
    ''' </summary>
    Private Sub btnNovo_Click(sender As System.Object, e As System.EventArgs) Handles btnNovo.Click
        ' SelectedIndex 0 needs at least one item in cmbClienteT, otherwise this throws; the same
        ' holds for cmbEstado.
        cmbClienteT.SelectedIndex = 0
        txtInsc_Est.Text = " "
        txtInsc_Mun.Text = " "
        txtSexo.Text = "M"
        ' With implicit conversion, the Double 0.0 becomes the text "0".
        txtCredito.Text = 0.0
        txtDesconto.Text = 0.0
        txtBairro.Clear()
        mskCelular.Clear()
        mskCEP.Clear()
        txtCidade.Clear()
        mskCPF_CNPJ.Clear()
        txtEmail.Clear()
        mskFax.Clear()
        txtSexo.Clear()
        txtSite.Clear()
        mskTelefone.Clear()
        txtObservacao.Clear()
        txtNome.Clear()
        txtEndereco.Clear()
        txtContato.Clear()
        txtInsc_Est.Clear()
        txtInsc_Mun.Clear()
        txtApelido.Clear()
        cmbEstado.SelectedIndex = 0
        btnCEP.Enabled = True
        txtCredito.Enabled = True
        txtDesconto.Enabled = True
        txtBairro.Enabled = True
        mskCelular.Enabled = True
        cmbEstado.Enabled = True
        mskCEP.Enabled = True
        txtCidade.Enabled = True
        mskCPF_CNPJ.Enabled = True
        txtEmail.Enabled = True
        mskFax.Enabled = True
        txtSite.Enabled = True
        mskTelefone.Enabled = True
        txtObservacao.Enabled = True
        txtNome.Enabled = True
        txtApelido.Enabled = True
        txtEndereco.Enabled = True
        txtContato.Enabled = True
        txtInsc_Est.Enabled = True
        txtInsc_Mun.Enabled = True
        CheckBox1.Enabled = True
        CheckBox1.Checked = True
        cmbOcorre.Enabled = True
        cmbClienteT.Enabled = True
        txtOcorrencia.Clear()
        ' Setting CheckBox1.Checked in code does not raise its Click event, so the layout from the
        ' checked branch of CheckBox1_Click is repeated here by hand.
        Label12.Text = "CPF"
        txtInsc_Est.Enabled = False
        txtInsc_Mun.Enabled = False
        txtSexo.Enabled = True
        txtContato.Enabled = False
        txtSite.Enabled = False
        mskFax.Enabled = False
        btnNovo.Enabled = False
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        txtNome.Focus()
        TabControl1.SelectedIndex = 1
        ' Mode 1 makes btnGravar force the code to 0 and call Gravar instead of Alterar.
        V_TipoGravacao = 1

    End Sub
    ''' <summary>
    ''' Checked means an individual ("F", CPF): sex is editable, while the state and municipal
    ''' registrations, contact, site and fax are disabled. Unchecked means a company ("J", CNPJ),
    ''' with the reverse settings.
    ''' </summary>
    Private Sub CheckBox1_Click(sender As System.Object, e As System.EventArgs) Handles CheckBox1.Click
        If CheckBox1.Checked = True Then
            Label12.Text = "CPF"
            txtInsc_Est.Enabled = False
            txtInsc_Mun.Enabled = False
            txtSexo.Enabled = True
            txtContato.Enabled = False
            txtSite.Enabled = False
            mskFax.Enabled = False
        Else
            Label12.Text = "CNPJ"
            txtInsc_Est.Enabled = True
            txtInsc_Mun.Enabled = True
            txtSexo.Enabled = False
            txtContato.Enabled = True
            txtSite.Enabled = True
            mskFax.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Validates name and document, copies the cleaned fields into a clnClientes, inserts or
    ''' updates according to V_TipoGravacao, then locks the form and reloads every grid.
    ''' </summary>
    Private Sub btnGravar_Click(sender As System.Object, e As System.EventArgs) Handles btnGravar.Click
        If V_TipoGravacao = 1 Then
            ' TextBox3 may still hold the previously viewed customer's code; a new record is sent
            ' with code 0.
            TextBox3.Text = 0
        End If
        If txtNome.Text = "" Then
            MessageBox.Show("Digite um nome")
            txtNome.Focus()
            Exit Sub
        End If

        ' Only an empty value is rejected; the document's length and format are not checked.
        If mskCPF_CNPJ.Text = "" Then
            MessageBox.Show("Informe um numero de Documento")
            mskCPF_CNPJ.Focus()
            Exit Sub
        End If

        Dim V_tipo_pessoa As String
        If CheckBox1.Checked = True Then
            V_tipo_pessoa = "F"
        Else
            V_tipo_pessoa = "J"
        End If

        ' Decimal commas become dots before the values reach Credito and Desconto, so "12,50" is
        ' sent as "12.50". The commas are put back after the save.
        txtCredito.Text = Replace(txtCredito.Text, ",", ".")
        txtDesconto.Text = Replace(txtDesconto.Text, ",", ".")


        Dim CnsCLD As New clnClientes()
        With CnsCLD
            ' Each double space becomes one, so "A  B" becomes "A B". "&" becomes "e"
            ' ("Silva & Filhos" becomes "Silva e Filhos"), and quote and accent marks are dropped.
            .nome = Trim(txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", ""))
            .tipo_pessoa = V_tipo_pessoa
            .bairro = Trim(txtBairro.Text)
            .estado = Trim(cmbEstado.Text)
            .cep = Trim(mskCEP.Text)
            ' The date travels as a dd/MM/yyyy string, not as a DateTime.
            .data = Trim(Format(dtpData.Value, "dd/MM/yyyy"))
            .cidade = Trim(txtCidade.Text)
            .observacao = Trim(txtObservacao.Text)
            ' Punctuation is stripped from the document number, so "111.222.333-44" becomes
            ' "11122233344".
            .cpf_cnpj = Trim(mskCPF_CNPJ.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace("(", "").Replace(")", ""))
            .telefone = Trim(mskTelefone.Text)
            .celular = Trim(mskCelular.Text)
            .sexo = Trim(txtSexo.Text)
            .site = Trim(txtSite.Text)
            .fax = Trim(mskFax.Text)
            .email = Trim(txtEmail.Text)
            .contato = Trim(txtContato.Text)
            .inscmun = Trim(txtInsc_Mun.Text)
            .inscest = Trim(txtInsc_Est.Text)
            .endereco = Trim(txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", ""))
            .Apelido = Trim(txtApelido.Text)
            .tipo_pessoa = V_tipo_pessoa
            ' CInt throws if TextBox3 is not numeric. There is no Try here, so the exception
            ' escapes the Click handler.
            .codigo = CInt(TextBox3.Text)
            .Credito = txtCredito.Text
            .Desconto = txtDesconto.Text
            .cabecalho = txtOcorrencia.Text
            ' Only the first letter of each combo is stored: "Apresentar" gives "A" and "Varejo"
            ' gives "V", matching the tests in TabControl1_Click. An empty combo text makes
            ' Substring throw.
            .ApresentaOco = cmbOcorre.Text.Substring(0, 1)
            .TipoCliente = cmbClienteT.Text.Substring(0, 1)
        End With

        ' Any value other than 1, normally the 2 set by btnAlterar, updates the existing record.
        If V_TipoGravacao = 1 Then
            CnsCLD.Gravar()
        Else
            CnsCLD.Alterar()
        End If

        txtCredito.Text = Replace(txtCredito.Text, ".", ",")
        txtDesconto.Text = Replace(txtDesconto.Text, ".", ",")
        btnCEP.Enabled = False
        txtApelido.Enabled = False
        txtBairro.Enabled = False
        mskCelular.Enabled = False
        cmbEstado.Enabled = False
        mskCEP.Enabled = False
        txtCidade.Enabled = False
        mskCPF_CNPJ.Enabled = False
        txtEmail.Enabled = False
        mskFax.Enabled = False
        txtCredito.Enabled = False
        txtDesconto.Enabled = False
        txtSexo.Enabled = False
        txtSite.Enabled = False
        mskTelefone.Enabled = False
        txtObservacao.Enabled = False
        txtNome.Enabled = False
        txtEndereco.Enabled = False
        txtContato.Enabled = False
        txtInsc_Est.Enabled = False
        txtInsc_Mun.Enabled = False
        txtOcorrencia.Enabled = False
        cmbClienteT.Enabled = False
        cmbOcorre.Enabled = False
        CheckBox1.Enabled = False
        TabControl1.SelectedIndex = 0
        btnGravar.Enabled = False
        btnNovo.Enabled = True
        ' Val returns 0 for non-numeric text, so an unreadable access level leaves Alterar and
        ' Excluir disabled.
        If Val(Login.wAcesso) >= 3 Then
            btnAlterar.Enabled = True
            btnExcluir.Enabled = True
        End If
        CarregaGrid()
        CarregaGrid3()
        CarregaGrid2()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
    End Sub
    ''' <summary>
    ''' Acts only when Val(TextBox3.Text) &gt; 1: "0" and "1" are ignored, while "25" asks for
    ''' confirmation. The grids are reloaded even when the user answers No.
    ''' </summary>
    Private Sub btnExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluir.Click
        Dim V_Codigo As Integer
        If Val(TextBox3.Text) > 1 Then
            Try
                ' The DialogResult returned by MessageBox.Show is stored as its integer value and
                ' compared back to DialogResult.Yes.
                V_Codigo = MessageBox.Show("Deseja excluir o registro? " & txtNome.Text, TextBox3.Text, MessageBoxButtons.YesNo)
                If V_Codigo = DialogResult.Yes Then
                    Dim CnsCLD As New clnClientes()
                    CnsCLD.Excluir(TextBox3.Text)
                    MessageBox.Show("Registro excluído com sucesso", TextBox3.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
                TabControl1.SelectedIndex = 0
                CarregaGrid()
                CarregaGrid2()
                CarregaGrid3()
                CarregaGrid4()
                CarregaGrid5()
                CarregaGrid6()
                CarregaGrid7()
                CarregaGrid8()
            Catch ex As Exception
                MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Each keystroke in txtNomes resets the marked counter, hides GroupBox3 and reruns every grid
    ''' loader, so every query runs once per character typed.
    ''' </summary>
    Private Sub txtNomes_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNomes.TextChanged
        lblMarcados.Text = 0
        GroupBox3.Visible = False
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()

    End Sub
    ''' <summary>
    ''' Switches to update mode. Name, document, credit and discount become editable only at access
    ''' level 3 or higher. The company-only fields are enabled here whatever CheckBox1 says, unlike
    ''' in CheckBox1_Click.
    ''' </summary>
    Private Sub btnAlterar_Click(sender As System.Object, e As System.EventArgs) Handles btnAlterar.Click
        TabControl1.SelectedIndex = 1
        V_TipoGravacao = 2
        If Val(Login.wAcesso) >= 3 Then
            txtCredito.Enabled = True
            txtDesconto.Enabled = True
            txtNome.Enabled = True
            mskCPF_CNPJ.Enabled = True
        End If
        txtEndereco.Enabled = True
        btnCEP.Enabled = True
        txtBairro.Enabled = True
        txtCidade.Enabled = True
        txtEmail.Enabled = True
        txtApelido.Enabled = True
        txtObservacao.Enabled = True
        txtSexo.Enabled = True
        cmbEstado.Enabled = True
        mskCelular.Enabled = True
        mskCEP.Enabled = True
        mskTelefone.Enabled = True
        CheckBox1.Enabled = True
        cmbOcorre.Enabled = True
        txtOcorrencia.Enabled = True
        cmbClienteT.Enabled = True
        txtNome.Focus()
        btnNovo.Enabled = False
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        If CheckBox1.Checked = True Then
            Label12.Text = "CPF"
            txtSexo.Enabled = True
        Else
            Label12.Text = "CNPJ"
            txtSexo.Enabled = False
        End If
        txtInsc_Est.Enabled = True
        txtInsc_Mun.Enabled = True
        txtContato.Enabled = True
        txtSite.Enabled = True
        mskFax.Enabled = True
    End Sub
    ''' <summary>
    ''' Any click on the tab control locks the fields and disables btnGravar, so an edit started
    ''' with Novo or Alterar can no longer be saved. It then reloads the selected customer from the
    ''' database.
    ''' </summary>
    Private Sub TabControl1_Click(sender As System.Object, e As System.EventArgs) Handles TabControl1.Click
        txtCredito.Enabled = False
        txtDesconto.Enabled = False
        mskCelular.Enabled = False
        cmbEstado.Enabled = False
        mskCEP.Enabled = False
        txtCidade.Enabled = False
        mskCPF_CNPJ.Enabled = False
        txtEmail.Enabled = False
        mskFax.Enabled = False
        txtSexo.Enabled = False
        txtSite.Enabled = False
        mskTelefone.Enabled = False
        txtObservacao.Enabled = False
        txtNome.Enabled = False
        txtEndereco.Enabled = False
        txtContato.Enabled = False
        txtInsc_Est.Enabled = False
        txtInsc_Mun.Enabled = False
        CheckBox1.Enabled = False
        btnGravar.Enabled = False

        ' A failure anywhere below is reported, except no current row, which is swallowed. That
        ' includes a missing column or a null value assigned to a text field. The fields loaded so
        ' far stay filled, and the button reset at the end is skipped.
        Dim dr As SqlDataReader = Nothing
        Try

            Dim cln As New clnClientes
            dr = cln.ListarUsuario(dgv.CurrentRow.Cells(4).Value)
            If dr.Read() Then
                ' Each reader value is converted implicitly to text; a NULL column throws and ends
                ' loading, as described above.
                TextBox3.Text = dr("cod_cli")
                txtNome.Text = dr("nome")
                txtApelido.Text = dr("apelido")
                txtEndereco.Text = dr("endereco")
                txtBairro.Text = dr("bairro")
                txtCidade.Text = dr("cidade")
                txtEmail.Text = dr("email")
                txtSite.Text = dr("site")
                mskFax.Text = dr("fax")
                txtObservacao.Text = dr("observacao")
                txtSexo.Text = dr("sexo")
                txtContato.Text = dr("contato")
                cmbEstado.Text = dr("estado")
                ' Spaces are removed from the stored phone numbers before they are assigned to the
                ' masked boxes.
                mskCelular.Text = CStr(dr("celular")).Replace(" ", "")
                mskCEP.Text = dr("cep")
                mskCPF_CNPJ.Text = CStr(dr("cpf_cnpj")).ToString

                mskTelefone.Text = CStr(dr("telefone")).Replace(" ", "")

                ' The formatted string is converted back to a DateTime using the current culture,
                ' so the round trip relies on that culture reading day first.
                dtpData.Value = Format(dr("Data"), "dd/MM/yyyy")
                txtCredito.Text = dr("credito")
                txtDesconto.Text = dr("desconto")


                txtInsc_Est.Text = dr("ins_estadual")
                txtInsc_Mun.Text = dr("ins_municipal")
                ' Unlike the columns above, cabecalho and ApresentaOco are optional: if either is
                ' missing or NULL, the combo falls back to its first item and the text is cleared.
                Try
                    txtOcorrencia.Text = dr("cabecalho")
                    If CStr(dr("ApresentaOco")) = "A" Then
                        cmbOcorre.Text = "Apresentar"
                    Else
                        cmbOcorre.Text = "Não Apresentar"
                    End If

                Catch ex As Exception
                    cmbOcorre.SelectedIndex = 0
                    txtOcorrencia.Text = ""
                End Try
                ' "V" shows Varejo and any other value shows Atacado; a missing or NULL TipoCli
                ' selects the first item.
                Try
                    If CStr(dr("TipoCli")) = "V" Then
                        cmbClienteT.Text = "Varejo"
                    Else
                        cmbClienteT.Text = "Atacado"
                    End If

                Catch ex As Exception
                    cmbClienteT.SelectedIndex = 0
                End Try

                ' Setting Checked here raises no Click event, so Label12 and the person-type field
                ' layout are not updated to match the loaded customer.
                If CStr(dr("tipo_pessoa")) = "F" Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If

            End If
            dr.Close()
            txtCredito.Enabled = False
            txtDesconto.Enabled = False

            txtBairro.Enabled = False
            mskCelular.Enabled = False
            cmbEstado.Enabled = False
            mskCEP.Enabled = False
            txtCidade.Enabled = False
            mskCPF_CNPJ.Enabled = False
            txtEmail.Enabled = False
            mskFax.Enabled = False
            txtSexo.Enabled = False
            txtSite.Enabled = False
            mskTelefone.Enabled = False
            txtObservacao.Enabled = False
            txtNome.Enabled = False
            txtEndereco.Enabled = False
            txtContato.Enabled = False
            txtInsc_Est.Enabled = False
            txtInsc_Mun.Enabled = False
            cmbClienteT.Enabled = False
            CheckBox1.Enabled = False
            btnGravar.Enabled = False
            btnNovo.Enabled = True
            If Val(Login.wAcesso) >= 3 Then
                btnAlterar.Enabled = True
                btnExcluir.Enabled = True
            End If
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If dgv.CurrentRow IsNot Nothing Then MsgBox(ex.Message)
        End Try

    End Sub
End Class
