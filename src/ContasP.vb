''' <summary>
''' Accounts-payable form: the first tab lists bills (dgvCp) and suppliers (dgvFornec), and the
''' second tab edits a single bill. Double-clicking a supplier starts a new bill with V_TipoGravacao
''' set to 1. Double-clicking a bill loads it, and Alterar or Pagar then set V_TipoGravacao to 2.
''' btnGravar reads that field to choose between inserting and updating. Saving an update with a
''' paid amount also posts a debit to the cash sheet, takes the amount off the bank balance and can
''' open a new bill for the unpaid rest. Both grids reload after a save and whenever the name filter
''' changes.
''' </summary>
Public Class ContasP

    ''' <summary>
    ''' Any value other than 1, including the initial 0, sends btnGravar down the update path.
    ''' </summary>
    Dim V_TipoGravacao As Integer     '1=Gravacao Nova ; 2=Alterar

    ''' <summary>
    ''' Fills the bills grid: open bills ("A") by due date, or paid ones ("P") by payment date,
    ''' from 5 days before the picked date to 30 days after it, for suppliers whose name starts
    ''' with txtNome.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim Objsistema As ClnContas
        Dim wTipo As String
        Try
            ' The checkbox switches the list between open bills and paid ones.
            wTipo = "A"
            If ChkBaixada.Checked Then
                wTipo = "P"
            End If
            Objsistema = New ClnContas()
            With Objsistema
                .Tipo = wTipo
                ' The window runs from 5 days before the picked day to 30 days after it. For
                ' example, the 10th of a 31-day month gives the 5th through the 9th of the next
                ' month.
                .DataIni = Trim(Format(dtpPesqData.Value.AddDays(-5), "dd/MM/yyyy"))
                .DataFin = Trim(Format(dtpPesqData.Value.AddDays(30), "dd/MM/yyyy"))
            End With
            dgvCp.DataSource = Objsistema.ListaPg(Trim(txtNome.Text)).Tables(0)
            dgvCp.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvCp.Columns("Seq").Width = 50
            dgvCp.Columns("Tipo").Width = 80
            dgvCp.Columns("Documento").Width = 80
            dgvCp.Columns("Data").Width = 80
            dgvCp.Columns("Descricao").Width = 220
            dgvCp.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvCp.Columns("Valor").Width = 90
            dgvCp.Columns("Recebido").DefaultCellStyle.Format = "C2"
            dgvCp.Columns("Recebido").HeaderText = "Pago"
            dgvCp.Columns("Recebido").Width = 90
            dgvCp.Columns("razao").Width = 240
            ' Columns 4 and 5 are right-aligned by position, in addition to the formats set by
            ' name above.
            With dgvCp.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgvCp.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub CarregaGrid2()
        Dim ObjFornec As clnFornecedor
        Try
            ObjFornec = New clnFornecedor()
            ' The same txtNome text filters the supplier list.
            dgvFornec.DataSource = ObjFornec.ListaFornec(txtNome.Text).Tables(0)
            dgvFornec.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvFornec.Columns("cod_for").Width = 50
            dgvFornec.Columns("razao").Width = 250
            dgvFornec.Columns("nomefantasia").Width = 160
            dgvFornec.Columns("telefone").Width = 100
            dgvFornec.Columns("cnpj").Width = 120
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub ContasP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ObjCp As New ClnBancos
        Dim Dr As SqlClient.SqlDataReader
        cmbBanco.Items.Clear()
        Dr = ObjCp.ListarBanco("")
        While Dr.Read
            ' The bank code is taken back from the start of this text when a bill is paid.
            cmbBanco.Items.Add(Dr("codigo") & "  " & Dr("conta") & "  " & Dr("banco"))
        End While
        ' The reader is closed before the grid loads start their own queries.
        Dr.Close()
        CarregaGrid()
        CarregaGrid2()
    End Sub

    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        ' Alterar enables only the bill's own fields. The payment fields stay disabled and keep
        ' the values loaded by the double-click.
        TabControl1.SelectedIndex = 1
        dtpData.Enabled = True
        txtDescricao.Enabled = True
        txtValor.Enabled = True
        txtDocumento.Enabled = True
        cmbTipoDoc.Enabled = True
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        btnPagar.Enabled = False
        dtpData.Focus()
        ' Update mode: btnGravar will call AlterarPg.
        V_TipoGravacao = 2
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Dim wResp As Integer
        Dim ObjCp As ClnContas
        Dim ObjLogin As ClnLogin
        Try
            ' The message box shows cells 0 and 1, with cell 3 as its title.
            wResp = MessageBox.Show("Deseja excluir o registro? " & CStr(dgvCp.CurrentRow.Cells(0).Value) & " " & CStr(dgvCp.CurrentRow.Cells(1).Value), dgvCp.CurrentRow.Cells(3).Value, MessageBoxButtons.YesNo)
            If wResp = DialogResult.Yes Then
                ObjCp = New ClnContas()
                ' Cell 7 is the bill's sequence.
                ObjCp.ExcluirPg(dgvCp.CurrentRow.Cells(7).Value)
                ' The grid has not been reloaded yet, so CurrentRow still reads the deleted bill's
                ' cells for this message and for the log.
                MessageBox.Show("Registro excluído com sucesso", dgvCp.CurrentRow.Cells(2).Value, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ObjLogin = New ClnLogin()
                With ObjLogin
                    .Usuario = Login.UsernameTextBox.Text
                    .Ocorrencia = "Contas a Pagar Doc.: " & CStr(dgvCp.CurrentRow.Cells(1).Value) & " foi Excluido"
                End With
                ObjLogin.GravOcorrencia()
            End If
            ' This returns to the list and reloads whether the user answered Yes or No.
            TabControl1.SelectedIndex = 0
            CarregaGrid()
        Catch ex As Exception
            ' Any exception ends here, for example when no row is current and CurrentRow is
            ' Nothing.
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    ''' <summary>
    ''' Pay mode: the update path of btnGravar with the payment fields enabled.
    ''' </summary>
    Private Sub btnPagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPagar.Click
        TabControl1.SelectedIndex = 1
        dtpPaga.Enabled = True
        txtObs.Enabled = True
        txtValPago.Enabled = True
        cmbBanco.Enabled = True
        ' The paid amount starts at 0 for the user to type, and the first bank is preselected when
        ' any exists.
        txtValPago.Text = 0.0
        If cmbBanco.Items.Count > 0 Then
            cmbBanco.SelectedIndex = 0
        End If
        txtObs.Clear()
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        btnPagar.Enabled = False
        txtObs.Focus()
        ' This is the same update mode as Alterar. The modes differ only in which fields are
        ' enabled.
        V_TipoGravacao = 2
    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Dim ObjCp As ClnContas
        Dim wControle As String
        Dim ObjBanco As ClnBancos
        ' A new bill is sent with sequence 0.
        If V_TipoGravacao = 1 Then
            txtSequencia.Text = 0
        End If
        If txtDescricao.Text = "" Then
            MessageBox.Show("Digite uma Descricao")
            txtDescricao.Focus()
        ElseIf Val(Replace(txtValPago.Text, ",", ".")) > 0 And cmbBanco.Text = "" Then
            MessageBox.Show("Selecione o Banco do Pagamento")
            cmbBanco.Focus()
        Else
            ' pt-BR text to the form Val and the server read: "1.234,56" becomes "1234.56".
            txtValor.Text = Replace(txtValor.Text, ".", "")
            txtValor.Text = Replace(txtValor.Text, ",", ".")
            txtValPago.Text = Replace(txtValPago.Text, ".", "")
            txtValPago.Text = Replace(txtValPago.Text, ",", ".")
            ' Any paid amount above zero marks the bill as paid ("P"), even a partial one. The
            ' unpaid rest can be reopened below.
            wControle = "A"
            If Val(txtValPago.Text) > 0 Then
                wControle = "P"
            End If
            ObjCp = New ClnContas()
            With ObjCp
                .Data = Format(dtpData.Value, "dd/MM/yyyy")
                .Sequencia = txtSequencia.Text
                .Valor = txtValor.Text
                .Descricao = txtDescricao.Text
                .Codigo = Trim(txtCodigo.Text)
                .Controle = wControle
                .Obs = Trim(txtObs.Text)
                .ValorPg = txtValPago.Text
                .DataPg = Format(dtpPaga.Value, "dd/MM/yyyy")
                .Documento = txtDocumento.Text
                .TipoDoc = cmbTipoDoc.Text
            End With
            ' V_TipoGravacao chooses between the insert and the update. Bank postings happen only
            ' on the update path.
            If V_TipoGravacao = 1 Then
                ObjCp.GravarPg()
            Else
                ObjCp.AlterarPg()
                If Val(txtValPago.Text) > 0 Then     'pagamento: sai do banco e lança na folha de caixa
                    ' The bank code is the first space-separated word of the combo text built in
                    ' ContasP_Load.
                    Dim wBanco As String = Trim(cmbBanco.Text.Split(" "c)(0))
                    ObjBanco = New ClnBancos()
                    With ObjBanco
                        .Registro = Format(dtpPaga.Value, "dd/MM/yyyy")
                        .Credito = 0
                        .Debito = txtValPago.Text
                        ' The cash entry text is made of the document type, the document number
                        ' and the supplier name held in Label11.
                        .Descricao = cmbTipoDoc.Text & " " & txtDocumento.Text & " " & Label11.Text
                        .Nome = "Lanç. Cta a Pagar"
                        .Fator = "x>"
                        .Usuario = Login.UsernameTextBox.Text
                        .Mes = dtpPaga.Value.Month
                        .Ano = dtpPaga.Value.Year
                        .Banco = wBanco
                        .Tipo = "$"
                    End With
                    ' A cash-sheet failure only shows a message. The balance withdrawal and the
                    ' remainder step below still run.
                    Try
                        ObjBanco.GraLancFolhaCaixa()
                    Catch ex As System.Exception
                        MessageBox.Show("Ocorreu um erro, Efetuar o lançamento no caixa manualmente..")
                    End Try
                    ObjBanco = New ClnBancos()
                    ObjBanco.Saldo = txtValPago.Text
                    ObjBanco.Codigo = wBanco
                    ObjBanco.RetiraSaldo()
                    ' Partial payment: the difference can stay open as a new bill with the same
                    ' due date, document and supplier.
                    If Val(txtValor.Text) > Val(txtValPago.Text) Then
                        Dim wVal As String
                        Dim wResp As Integer
                        Dim ObjCp4 As ClnContas
                        Try
                            wResp = MessageBox.Show("A Diferença ficará em aberto? " & txtDescricao.Text, txtValPago.Text, MessageBoxButtons.YesNo)
                            If wResp = DialogResult.Yes Then
                                ' The subtraction uses Decimal and writes two decimals with a
                                ' point. For example, 100.00 minus 60.50 gives "39.50".
                                wVal = (CDec(Val(txtValor.Text)) - CDec(Val(txtValPago.Text))).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                                ObjCp4 = New ClnContas()
                                With ObjCp4
                                    .Data = Format(dtpData.Value, "dd/MM/yyyy")
                                    .Sequencia = txtSequencia.Text
                                    .Valor = wVal
                                    .Descricao = txtDescricao.Text
                                    .Codigo = Trim(txtCodigo.Text)
                                    .Controle = "A"
                                    .Obs = ""
                                    ' A paid amount of 0 with Controle "A" makes the remainder an
                                    ' open bill.
                                    .ValorPg = 0
                                    .DataPg = Format(dtpPaga.Value, "dd/MM/yyyy")
                                    .Documento = txtDocumento.Text
                                End With
                                ObjCp4.GravarPg()
                            End If
                        Catch ex As System.Exception
                            MessageBox.Show("Ocorreu um erro, Efetuar o lançamento do saldo Residual manualmente..")
                        End Try
                    End If
                End If
            End If
            ' After any save, the edit fields are locked and the list tab is shown again.
            dtpData.Enabled = False
            txtDescricao.Enabled = False
            txtValor.Enabled = False
            txtValPago.Enabled = False
            dtpPaga.Enabled = False
            cmbBanco.Enabled = False
            cmbTipoDoc.Enabled = False
            txtDocumento.Enabled = False
            txtObs.Enabled = False
            TabControl1.SelectedIndex = 0
            btnGravar.Enabled = False
            btnExcluir.Enabled = True
            btnAlterar.Enabled = False
            ' Both grids reload, so a bill that was just paid leaves the open list.
            CarregaGrid()
            CarregaGrid2()
        End If
    End Sub

    ''' <summary>
    ''' This is shared by the bill value and the paid amount. Enter moves focus to Gravar.
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress, txtValPago.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            btnGravar.Focus()
        End If
        ' A typed "." is turned into "," before the checks below.
        If e.KeyChar = "." Then ' . decimal
            e.KeyChar = ","
        End If
        ' A second comma and any key other than a digit, backspace or comma become a null
        ' character and are not inserted. For example, typing "1.5." leaves "1,5".
        If e.KeyChar = "," And InStr(sender.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And Not e.KeyChar = Convert.ToChar(Keys.Back) And Not e.KeyChar = "," Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Loads the bill whose sequence is in cell 7 into the detail tab, with the supplier's name.
    ''' </summary>
    Private Sub dgvCp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCp.DoubleClick
        Dim Dr As SqlClient.SqlDataReader
        Dim Dr1 As SqlClient.SqlDataReader
        Dim wControle As String
        Try
            wControle = ""
            Dim ObjCp2 As New ClnContas
            ' Cell 7 holds the sequence, and only the first row read is loaded.
            Dr = ObjCp2.PesqContasP(dgvCp.CurrentRow.Cells(7).Value)
            If Dr.Read Then
                dtpData.Value = Dr("data")
                txtValor.Text = Dr("valor")
                txtSequencia.Text = Dr("sequencia")
                txtCodigo.Text = Dr("codigo")
                txtDescricao.Text = Dr("descricao")
                ' The payment date and amount are loaded for open bills as well.
                dtpPaga.Value = Dr("datapgto")
                txtValPago.Text = Dr("valorpgto")
                txtObs.Text = Trim(Dr("obspgto").ToString)
                cmbTipoDoc.Text = Trim(Dr("tipodoc").ToString)
                ' If the stored document type is not in the list, the first entry is selected.
                If cmbTipoDoc.SelectedIndex < 0 Then
                    cmbTipoDoc.SelectedIndex = 0
                End If
                ' If no row was read, wControle stays "", so Alterar and Pagar remain disabled.
                wControle = Trim(Dr("controle"))
                txtDocumento.Text = Trim(Dr("documento").ToString)
            End If
            Dr.Close()

            ' The supplier name is looked up by the code in txtCodigo, which keeps its old value
            ' if no bill was read.
            Dr1 = New clnFornecedor().ListarUsuario(txtCodigo.Text)
            If Dr1.Read() Then
                Label11.Text = Dr1("razao")
            End If
            Dr1.Close()

            TabControl1.SelectedIndex = 1
            ' Only open bills can be edited or paid; any bill can be deleted.
            btnAlterar.Enabled = (wControle = "A")
            btnPagar.Enabled = (wControle = "A")
            btnExcluir.Enabled = True
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' This single handler reloads the bill list for both the checkbox and the search date.
    ''' </summary>
    Private Sub ChkBaixada_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBaixada.CheckedChanged, dtpPesqData.ValueChanged
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' Each keystroke in the name box reloads both grids.
    ''' </summary>
    Private Sub txtNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        CarregaGrid()
        CarregaGrid2()
    End Sub

    ''' <summary>
    ''' In these three boxes, Enter moves focus to the next control like Tab.
    ''' </summary>
    Private Sub txtDocumento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDocumento.KeyPress, txtDescricao.KeyPress, txtObs.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Starts a new bill for the double-clicked supplier (cell 0 code, cell 1 name). GravarPg does
    ''' not store the document type, so it is chosen when the bill is edited.
    ''' </summary>
    Private Sub dgvFornec_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvFornec.DoubleClick
        TabControl1.SelectedIndex = 1
        dtpData.Enabled = True
        txtDescricao.Enabled = True
        txtValor.Enabled = True
        txtDocumento.Enabled = True
        cmbTipoDoc.Enabled = False
        ' New bills start with value 0, document "0" and paid amount 0.
        txtValor.Text = 0.0
        txtCodigo.Text = dgvFornec.CurrentRow.Cells(0).Value
        Label11.Text = dgvFornec.CurrentRow.Cells(1).Value
        txtDocumento.Text = 0
        txtDescricao.Clear()
        txtValPago.Text = 0
        cmbTipoDoc.SelectedIndex = 0
        txtObs.Clear()
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        btnPagar.Enabled = False
        txtDocumento.Focus()
        ' Insert mode: btnGravar will call GravarPg.
        V_TipoGravacao = 1
    End Sub

    ''' <summary>
    ''' Clicking the tab control locks the bill fields and Gravar, but V_TipoGravacao keeps its
    ''' value.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        dtpData.Enabled = False
        txtDescricao.Enabled = False
        txtValor.Enabled = False
        txtDocumento.Enabled = False
        cmbTipoDoc.Enabled = False
        btnGravar.Enabled = False
    End Sub
End Class
