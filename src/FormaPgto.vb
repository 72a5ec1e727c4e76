''' <summary>
''' Maintains payment-method records through ClnFormaPgt, using bank codes from ClnBancos, on a form
''' that switches between browsing and editing. On load and on each grid click, the code in the
''' grid's current row is looked up with PesqForma and its fields are copied into the controls, and
''' Label8 shows the matching bank name. btnNovo and btnAlterar unlock the fields and set
''' V_TipoGravacao to 1 or 2, and btnGravar reads it to choose between Gravar (insert) and Alterar
''' (update), then locks the fields again. Decimal fields are typed with a comma, switched to a
''' period just for saving, and switched back afterwards.
''' </summary>
Public Class FormaPgto
    ' Definindo Variável
    Private V_TipoGravacao As Integer

    ''' <summary>
    ''' Rebinds the grid to the full list, passing an empty filter to Lista, then styles columns by
    ''' name. Any exception, such as a column name missing from the result, ends the styling at that
    ''' point without a message.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim cln As New ClnFormaPgt
            ' Only the first table of the returned DataSet is shown.
            dgv.DataSource = cln.Lista("").Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            dgv.Columns("codigo").Width = 40
            dgv.Columns("forma").Width = 150
            dgv.Columns("prazo").Width = 170
            ' "C2" shows currency with two decimals in the current culture, which only takes
            ' effect when the column holds numbers.
            dgv.Columns("taxa").DefaultCellStyle.Format = "C2"
            dgv.Columns("taxa").Width = 70
            dgv.Columns("credito").Width = 170
            dgv.Columns("datadisp").Width = 70
            ' This column is chosen by position, so which one gets right alignment depends on the
            ' column order Lista returns.
            With dgv.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the grid is reloaded after returning
    ''' from any other window.
    ''' </summary>
    Private Sub FormaPgto_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        CarregaGrid()
    End Sub

    Private Sub FormaPgto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Exibir Botao Excluir
        If Login.wAcesso >= 7 Then
            ' Access level 7 or higher reveals the delete button; lower levels leave it as the
            ' designer set it.
            btnExcluir.Visible = True
        End If

        'Carregar Combo com os Bancos
        Dim clbn As New ClnBancos
        Dim dbn As SqlClient.SqlDataReader
        dbn = clbn.ListarBanco("")
        While dbn.Read
            ' Only bank codes go into the combo, so cmbBanco.Text holds a code, which PesqBanco
            ' later turns into the name in Label8.
            cmbBanco.Items.Add(dbn("codigo"))
        End While
        dbn.Close()

        CarregaGrid()
        Try
            ' Takes the first cell of the current row. With an empty grid CurrentRow is Nothing,
            ' so control jumps to the Catch, leaving the fields and buttons unchanged.
            Dim wcodigo As String = dgv.CurrentRow.Cells(0).Value
            Dim cln As New ClnFormaPgt
            Dim dr As SqlClient.SqlDataReader
            dr = cln.PesqForma(wcodigo)
            ' When no record matches, only the code and name are cleared and the rate set to 0;
            ' the other fields keep their earlier values.
            If dr.Read Then
                txtCodigo.Text = dr("codigo")
                txtForma.Text = dr("forma")
                txtTipoForma.Text = dr("tipoforma")
                txtOpcCupom.Text = dr("opccupom")
                txtTaxa.Text = dr("taxa")
                txtAluguel.Text = dr("aluguel")
                txtDesconto.Text = dr("desconto")
                mskCredito.Text = dr("credito")
                mskPrazo.Text = dr("prazo")

                cmbDtDisp.Text = dr("datadisp")
                cmbBanco.Text = dr("banco")
                txtGerCredito.Text = dr("gercred")
                cmbSFec.Text = dr("somafec")
                txtDispOrc.Text = dr("disporc")
                txtDescricao.Text = dr("descricao")
                Dim wstatus As String = dr("estatus")
                ' Status is stored as one letter: "A" shows as Ativo and any other value as
                ' Inativo, matching how btnGravar saves the first letter of the combo text.
                If wstatus = "A" Then
                    cmbEstatus.Text = "Ativo"
                Else
                    cmbEstatus.Text = "Inativo"
                End If
            Else
                txtCodigo.Clear()
                txtForma.Clear()

                txtTaxa.Text = 0
            End If
            dr.Close()
            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True
        Catch ex As Exception

        End Try

        Dim dr2 As SqlClient.SqlDataReader

        Try
            Dim l As New ClnBancos
            ' Reads the bank name for the code now in the combo; an unknown code shows "..".
            dr2 = l.PesqBanco(cmbBanco.Text)
            If dr2.Read Then
                Label8.Text = dr2("Banco")
            Else
                Label8.Text = ".."
            End If
            dr2.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try
            Dim wcodigo As String = txtCodigo.Text
            ' The Integer result is compared with DialogResult.Yes, so only the Yes button
            ' deletes.
            Dim wconf As Integer = MessageBox.Show("Deseja excluir o registro? " & txtCodigo.Text, txtForma.Text, MessageBoxButtons.YesNo)
            If wconf = DialogResult.Yes Then
                Dim cln As New ClnFormaPgt
                ' Deletes by the code in txtCodigo, not by the grid row, so the record removed is
                ' the last one loaded into the fields.
                cln.Excluir(wcodigo)
                MessageBox.Show("Registro excluído com sucesso", wcodigo, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Delete stays disabled until a grid click enables it again. The grid is reloaded
                ' whether the user confirmed or cancelled.
                btnExcluir.Enabled = False
            Else
                btnExcluir.Enabled = True
            End If
            CarregaGrid()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")

        End Try

    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        If V_TipoGravacao = 1 Then
            ' Insert mode sends 0 as the code; the real code is read back after Gravar.
            txtCodigo.Text = 0
        End If
        'Gravando dados de exercicio
        If txtForma.Text = "" Then
            MessageBox.Show("Digite a forma de Pgto")
            txtForma.Focus()
        Else
            txtTaxa.Text = Replace(txtTaxa.Text, ",", ".")
            txtAluguel.Text = Replace(txtAluguel.Text, ",", ".")
            txtDesconto.Text = Replace(txtDesconto.Text, ",", ".")
            ' Appending a space makes Substring(0, 1) safe on empty text, which then saves " ".
            ' The space stays in the combo text, e.g. "Ativo" becomes "Ativo ".
            cmbEstatus.Text += " "
            Dim cln As New ClnFormaPgt
            With cln
                .Banco = cmbBanco.Text
                .Codigo = Trim(txtCodigo.Text)
                .Credito = Trim(mskCredito.Text)
                .Prazo = Trim(mskPrazo.Text)
                .Estatus = cmbEstatus.Text.Substring(0, 1)
                .Forma = txtForma.Text
                .Taxa = Trim(txtTaxa.Text)
                .Aluguel = Trim(txtAluguel.Text)
                .DataDisp = Trim(cmbDtDisp.Text)
                .Desconto = Trim(txtDesconto.Text)
                .tipoForma = Trim(txtTipoForma.Text)
                .OpcCupom = Trim(txtOpcCupom.Text)
                .GerCredito = Trim(txtGerCredito.Text)
                .DispOrc = Trim(txtDispOrc.Text)
                ' Unlike the status combo this text is not padded, so it must hold at least one
                ' character for Substring to succeed.
                .SomaFec = cmbSFec.Text.Substring(0, 1)
                .Descricao = Trim(txtDescricao.Text)
                ' The update stamp is today's date as text in dd/MM/yyyy form.
                .Atualizacao = Trim(Format(Date.Now, "dd/MM/yyyy"))
            End With

            If V_TipoGravacao = 1 Then
                cln.Gravar()
                ' After an insert, UltimoRegistro supplies the new code so that a following
                ' Alterar or Excluir targets the new record.
                Dim dru As SqlClient.SqlDataReader = cln.UltimoRegistro("")
                If dru.Read Then txtCodigo.Text = dru("codigo")
                dru.Close()
            Else
                cln.Alterar()
            End If

            txtTaxa.Text = Replace(txtTaxa.Text, ".", ",")
            txtDesconto.Text = Replace(txtDesconto.Text, ".", ",")
            txtAluguel.Text = Replace(txtAluguel.Text, ".", ",")
            ' Locks the fields and re-enables the grid, returning the form to browse mode.
            txtForma.Enabled = False
            txtTaxa.Enabled = False
            txtTipoForma.Enabled = False
            txtOpcCupom.Enabled = False
            txtAluguel.Enabled = False
            txtDesconto.Enabled = False
            mskCredito.Enabled = False
            mskPrazo.Enabled = False
            cmbBanco.Enabled = False
            cmbDtDisp.Enabled = False
            cmbEstatus.Enabled = False
            cmbSFec.Enabled = False
            txtDescricao.Enabled = False
            txtGerCredito.Enabled = False
            txtDispOrc.Enabled = False
            btnGravar.Enabled = False
            btnNovo.Enabled = True
            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            CarregaGrid()
            dgv.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Enters insert mode with defaults. txtCodigo is not cleared here; btnGravar replaces it with
    ''' 0. Setting cmbBanco.SelectedIndex to 0 needs at least one bank in the combo, and it raises
    ''' SelectedValueChanged, which refreshes Label8.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        cmbEstatus.Text = "Ativo"
        dgv.Enabled = False
        V_TipoGravacao = 1
        btnAlterar.Enabled = False
        btnNovo.Enabled = False
        btnExcluir.Enabled = False
        btnGravar.Enabled = True
        txtForma.Clear()
        txtDescricao.Clear()
        ' A numeric value assigned to Text is converted implicitly, so these fields show "0".
        txtTaxa.Text = 0.0
        txtAluguel.Text = 0.0
        txtDesconto.Text = 0.0
        txtTipoForma.Text = "V"
        txtOpcCupom.Text = "01"
        txtGerCredito.Text = "S"
        txtDispOrc.Text = "N"
        mskCredito.Clear()
        mskPrazo.Clear()
        ' Selecting index 0 replaces the "Ativo" text set above with the combo's first item.
        cmbEstatus.SelectedIndex = 0
        cmbDtDisp.SelectedIndex = 0
        cmbSFec.SelectedIndex = 0
        cmbBanco.SelectedIndex = 0
        txtTipoForma.Enabled = True
        txtOpcCupom.Enabled = True
        txtForma.Enabled = True
        txtTaxa.Enabled = True
        txtDesconto.Enabled = True
        txtAluguel.Enabled = True
        mskCredito.Enabled = True
        mskPrazo.Enabled = True
        cmbDtDisp.Enabled = True
        cmbBanco.Enabled = True
        cmbEstatus.Enabled = True
        cmbSFec.Enabled = True
        txtGerCredito.Enabled = True
        txtDispOrc.Enabled = True
        txtDescricao.Enabled = True
        txtForma.Focus()
    End Sub

    ''' <summary>
    ''' Unlocks the same fields as btnNovo but keeps their values and sets update mode. The record
    ''' updated is whatever code txtCodigo holds when btnGravar runs.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        dgv.Enabled = False
        btnAlterar.Enabled = False
        btnNovo.Enabled = False
        btnExcluir.Enabled = False
        btnGravar.Enabled = True
        txtTipoForma.Enabled = True
        txtOpcCupom.Enabled = True
        txtForma.Enabled = True
        txtTaxa.Enabled = True
        txtDesconto.Enabled = True
        txtAluguel.Enabled = True
        mskCredito.Enabled = True
        mskPrazo.Enabled = True
        cmbDtDisp.Enabled = True
        cmbBanco.Enabled = True
        cmbEstatus.Enabled = True
        cmbSFec.Enabled = True
        txtDescricao.Enabled = True
        txtGerCredito.Enabled = True
        txtDispOrc.Enabled = True
        txtForma.Focus()
        V_TipoGravacao = 2

    End Sub

    ''' <summary>
    ''' Loads the clicked row's record the same way the Load handler does. It differs only in how
    ''' failures are handled.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        Try
            Dim wcodigo As String = dgv.CurrentRow.Cells(0).Value
            Dim cln As New ClnFormaPgt
            Dim dr As SqlClient.SqlDataReader
            dr = cln.PesqForma(wcodigo)
            If dr.Read Then
                txtCodigo.Text = dr("codigo")
                txtForma.Text = dr("forma")
                txtTipoForma.Text = dr("tipoforma")
                txtOpcCupom.Text = dr("opccupom")
                txtTaxa.Text = dr("taxa")
                txtAluguel.Text = dr("aluguel")
                txtDesconto.Text = dr("desconto")
                mskCredito.Text = dr("credito")
                mskPrazo.Text = dr("prazo")

                cmbDtDisp.Text = dr("datadisp")
                cmbBanco.Text = dr("banco")
                txtGerCredito.Text = dr("gercred")
                cmbSFec.Text = dr("somafec")
                txtDispOrc.Text = dr("disporc")
                txtDescricao.Text = dr("descricao")
                Dim wstatus As String = dr("estatus")
                If wstatus = "A" Then
                    cmbEstatus.Text = "Ativo"
                Else
                    cmbEstatus.Text = "Inativo"
                End If
            Else
                txtCodigo.Clear()
                txtForma.Clear()

                txtTaxa.Text = 0
            End If
            dr.Close()
            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True
        Catch ex As Exception
            ' A message appears only when a row is current. In every failure case Alterar and
            ' Excluir are disabled, so nothing can be edited or deleted from a failed load.
            If dgv.CurrentRow IsNot Nothing Then MessageBox.Show(ex.Message)
            btnExcluir.Enabled = False
            btnAlterar.Enabled = False
        End Try

        Dim dr2 As SqlClient.SqlDataReader

        Try
            Dim l As New ClnBancos
            dr2 = l.PesqBanco(cmbBanco.Text)
            If dr2.Read Then
                Label8.Text = dr2("Banco")
            Else
                Label8.Text = ".."
            End If
            dr2.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Also fires when code sets Text or SelectedIndex. An unknown code shows "Bancos" here,
    ''' whereas the lookups in Load and dgv_Click show "..".
    ''' </summary>
    Private Sub cmbBanco_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBanco.SelectedValueChanged
        Try
            Dim cln As New ClnBancos
            Dim dr As SqlClient.SqlDataReader
            dr = cln.PesqBanco(cmbBanco.Text)
            If dr.Read Then
                Label8.Text = dr("banco")
            Else
                Label8.Text = "Bancos"
            End If
            dr.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtDesconto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesconto.KeyPress
        ' A period key is turned into a comma, so either key enters the decimal separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        ' InStr returns 0 when the text has no comma. A second comma is dropped by replacing it
        ' with NullChar, e.g. typing "1.5," yields "1,5".
        If e.KeyChar = "," And InStr(txtDesconto.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
        Else
            ' Any other key that is not a digit, Backspace or the comma is suppressed.
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
                e.KeyChar = ControlChars.NullChar
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filtering rules as txtDesconto: period becomes comma, at most one comma, and only
    ''' digits and Backspace otherwise.
    ''' </summary>
    Private Sub txtAluguel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAluguel.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtAluguel.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
        Else
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
                e.KeyChar = ControlChars.NullChar
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filtering rules as txtDesconto, applied to the rate field that btnGravar converts to
    ''' period form before saving.
    ''' </summary>
    Private Sub txtTaxa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxa.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtTaxa.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
        Else
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
                e.KeyChar = ControlChars.NullChar
            End If
        End If
    End Sub
End Class
