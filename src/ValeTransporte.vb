''' <summary>
''' A form for maintaining transport vouchers through clnFuncionarios. CarregaGrid lists the
''' vouchers matching txtPesquisa. MostraVale loads the current grid row into the fields and then
''' calls CarregaGrid2, which lists the employees linked to that voucher code, so each refresh runs
''' CarregaGrid and then MostraVale. Edita stores the insert or edit mode in V_TipoGravacao and
''' locks the grid and search box. btnGravar validates the input, calls GravarVt or AlterarVt, and
''' unlocks the form only when the save succeeds.
''' </summary>
Public Class ValeTransporte
    ' 1 = inclusão, 2 = alteração
    Private V_TipoGravacao As Integer

    Private Sub CarregaGrid()
        Try
            Dim cln As New clnFuncionarios
            ' The search text is sent as typed; txtPesquisa_TextChanged requeries on every
            ' keystroke.
            dgv.DataSource = cln.ListaVt(txtPesquisa.Text).Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            dgv.Columns("Nome").Width = 200
            ' "C2" formats the value as currency with two decimals in the current culture.
            dgv.Columns("valor").DefaultCellStyle.Format = "C2"
            dgv.Columns("valor").Width = 80
            dgv.Columns("valor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            dgv.Columns("codigo").Width = 60
            dgv.Columns("codigo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        Catch ex As Exception

        End Try
    End Sub

    ' Funcionários cujo tipovt é o código do vale
    Private Sub CarregaGrid2()
        Try
            Dim cln As New clnFuncionarios
            ' This reads txtCodigo, so it must run after MostraVale has filled or cleared it; a
            ' cleared code sends an empty string.
            dgvFun.DataSource = cln.ListaVtFun(txtCodigo.Text).Tables(0)
            dgvFun.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            dgvFun.Columns("Nome").Width = 280
            dgvFun.Columns("Cargo").Width = 160
            dgvFun.Columns("Empresa").Width = 200
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MostraVale()
        Try
            Dim cln As New clnFuncionarios
            Dim dr As SqlClient.SqlDataReader
            ' The code is found by column name, so a change in column order does not affect this
            ' lookup.
            dr = cln.ListarVale(dgv.CurrentRow.Cells("codigo").Value)
            If dr.Read Then
                txtCodigo.Text = dr("cod_vt")
                txtNome.Text = dr("nome")
                txtValor.Text = dr("valor")
                btnAlterar.Enabled = True
                btnExcluir.Enabled = True
            Else
                txtCodigo.Clear()
                txtNome.Clear()
                txtValor.Clear()
            End If
            dr.Close()
        Catch ex As Exception
            ' Grade vazia: nenhum vale selecionado
            txtCodigo.Clear()
            txtNome.Clear()
            txtValor.Clear()
            btnAlterar.Enabled = False
            btnExcluir.Enabled = False
        End Try
        ' This runs after the Try in every case, so the employee grid always follows the code now
        ' in txtCodigo.
        CarregaGrid2()
    End Sub

    Private Sub ValeTransporte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaGrid()
        MostraVale()
    End Sub

    Private Sub txtPesquisa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPesquisa.TextChanged
        CarregaGrid()
        ' After requerying, the fields show the row now current in the filtered grid, or are
        ' cleared when the grid is empty.
        MostraVale()
    End Sub

    ''' <summary>
    ''' This handles Click rather than CellClick, so a click anywhere on the grid, headers included,
    ''' reloads the current row.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        MostraVale()
    End Sub

    ' Libera os campos para o Gravar (1 = inclusão, 2 = alteração)
    Private Sub Edita(ByVal tipo As Integer)
        V_TipoGravacao = tipo
        dgv.Enabled = False
        txtPesquisa.Enabled = False
        btnNovo.Enabled = False
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        btnGravar.Enabled = True
        txtNome.Enabled = True
        txtValor.Enabled = True
        ' btnGravar stays enabled until a successful save; Edita itself never disables it.
        txtNome.Focus()
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        txtCodigo.Clear()
        txtNome.Clear()
        ' 0 is converted to the text "0". btnGravar rejects values of 0 or less, so the user must
        ' type a positive value.
        txtValor.Text = 0
        Edita(1)
    End Sub

    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        ' txtCodigo keeps the shown voucher's code, which is passed to AlterarVt as the key.
        Edita(2)
    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        ' O valor vai para o banco com ponto decimal, ex.: "4,50" vira "4.50"
        Dim wvalor As String = Replace(Trim(txtValor.Text), ",", ".")
        If Trim(txtNome.Text) = "" Then
            MessageBox.Show("Digite o nome do vale transporte")
            txtNome.Focus()
        ElseIf Not IsNumeric(wvalor) OrElse Val(wvalor) <= 0 Then
            MessageBox.Show("Digite o valor do vale transporte")
            txtValor.Focus()
        Else
            Try
                Dim cln As New clnFuncionarios
                With cln
                    ' On insert this code is empty, because btnNovo cleared it.
                    .Codigo = Trim(txtCodigo.Text)
                    .Nome = Trim(txtNome.Text)
                    .Valor = wvalor
                End With
                If V_TipoGravacao = 1 Then
                    cln.GravarVt()
                Else
                    cln.AlterarVt()
                End If
                ' The form is unlocked only after a successful save. On an exception it stays in
                ' edit mode, so the user can correct the input and retry.
                txtNome.Enabled = False
                txtValor.Enabled = False
                btnGravar.Enabled = False
                btnNovo.Enabled = True
                dgv.Enabled = True
                txtPesquisa.Enabled = True
                CarregaGrid()
                MostraVale()
            Catch ex As Exception
                MessageBox.Show("Erro ao gravar o vale transporte: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try
            ' The code is captured before the dialog and used for the title, the delete call and
            ' the confirmation.
            Dim wcodigo As String = txtCodigo.Text
            If MessageBox.Show("Deseja excluir o registro? " & wcodigo, txtNome.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim cln As New clnFuncionarios
                cln.ExcluirVT(wcodigo)
                MessageBox.Show("Registro excluído com sucesso", wcodigo, MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnExcluir.Enabled = False
                btnAlterar.Enabled = False
                CarregaGrid()
                ' MostraVale sets the buttons again for the row now current, or disables them
                ' through its Catch when the grid is empty.
                MostraVale()
            End If
        Catch ex As Exception
            ' Any exception, whether from the delete or from the refresh, shows this same message.
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
