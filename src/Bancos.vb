' Maintains bank account records on a form. A grid lists every bank from ClnBancos, and picking a
' row loads that bank into the text boxes, where Novo, Alterar, Gravar and Excluir insert, edit,
' save or delete it. V_TipoGravacao carries the mode chosen by Novo or Alterar over to Gravar. For
' the loaded bank, two more grids show future credits and cash-sheet entries from ClnVendas,
' filtered by the bank code and both date pickers, and they reload when either date changes.
' Extrato writes the credits grid as a plain-text statement to a file and starts impre.bat.
Imports System.Data.SqlClient
Imports System.IO

Public Class Bancos

    ''' <summary>
    ''' Row cursor for the Extrato loop. It is reset to 0 at the start of each statement so rows are
    ''' walked from the first.
    ''' </summary>
    Dim wdados As Integer = 0
    ''' <summary>
    ''' 1 means insert (set by Novo) and 2 means update (set by Alterar). Gravar calls Gravar only
    ''' for 1; any other value, including the initial 0, goes to Alterar.
    ''' </summary>
    Dim V_TipoGravacao As Integer

    Dim wtRec As Double = 0


    ''' <summary>
    ''' Fills the bank grid from ClnBancos.Lista with an empty filter, then sets widths and currency
    ''' format by column name. Any exception, such as a missing column name, is shown in a message
    ''' box and leaves the grid as far as it got.
    ''' </summary>
    Private Sub CarregaGrid()

        Dim obj As New ClnBancos
        Dim ds As DataSet

        Try

            ds = obj.Lista("")
            dgv.DataSource = ds.Tables(0)

            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGreen

            dgv.Columns("codigo").Width = 20
            dgv.Columns("banco").Width = 150
            dgv.Columns("agencia").Width = 60
            dgv.Columns("conta").Width = 70
            dgv.Columns("contato").Width = 75
            dgv.Columns("saldo").DefaultCellStyle.Format = "C2"
            dgv.Columns("saldo").Width = 90

            ' Addressed by position, so the alignment follows whatever column sits sixth in the
            ' returned table.
            With dgv.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch erro As Exception
            MessageBox.Show(erro.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Loads future credits for the bank in txtCodigo. Banco and Data are set on the ClnVendas
    ''' object before the query, so the call sees the code and both pickers' texts.
    ''' </summary>
    Private Sub CarregaGrid2()

        Dim obj As New ClnVendas
        Dim ds As DataSet

        Try

            With obj
                .Banco = txtCodigo.Text
                .Data = dtpData2.Text
            End With

            ' The method argument takes dtpData's text, while the Data property carries
            ' dtpData2's.
            ds = obj.ListaCreditoFut(Me.dtpData.Text)

            dgvCreditos.DataSource = ds.Tables(0)

            dgvCreditos.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

            dgvCreditos.Columns("sequencia").Width = 60
            dgvCreditos.Columns("forma").Width = 100
            dgvCreditos.Columns("Data").Width = 75

            dgvCreditos.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvCreditos.Columns("Valor").Width = 80

            ' Indexes 1 to 3 are positional: reordering the result columns moves these alignments,
            ' while the name-based widths above stay put.
            With dgvCreditos.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvCreditos.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgvCreditos.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With



        Catch erro As Exception
            MessageBox.Show(erro.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as CarregaGrid2, but it loads the credit and debit entries from ListaFolCaixa
    ''' into dgvFCaixa.
    ''' </summary>
    Private Sub CarregaGrid3()

        Dim obj As New ClnVendas
        Dim ds As DataSet

        Try

            With obj
                .Banco = txtCodigo.Text
                .Data = dtpData2.Text
            End With

            ds = obj.ListaFolCaixa(Me.dtpData.Text)

            dgvFCaixa.DataSource = ds.Tables(0)

            dgvFCaixa.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

            dgvFCaixa.Columns("forma").Width = 70
            dgvFCaixa.Columns("Data").Width = 60

            dgvFCaixa.Columns("Credito").DefaultCellStyle.Format = "C2"
            dgvFCaixa.Columns("Credito").Width = 70

            dgvFCaixa.Columns("Debito").DefaultCellStyle.Format = "C2"
            dgvFCaixa.Columns("Debito").Width = 70

            dgvFCaixa.Columns("Descricao").Width = 150
            dgvFCaixa.Columns("Documento").Width = 60

            With dgvFCaixa.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvFCaixa.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgvFCaixa.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgvFCaixa.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With


        Catch erro As Exception
            MessageBox.Show(erro.Message)

        End Try

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The bank grid is filled first so CurrentRow points at a row whose code, in cell 0, can be
    ''' looked up. The empty Catch means an empty grid or a failing field read ends the load
    ''' silently, leaving the other grids and buttons unset.
    ''' </summary>
    Private Sub Bancos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CarregaGrid()

        Dim cod_c As String

        Try

            cod_c = dgv.CurrentRow.Cells(0).Value

            Dim obj As New ClnBancos
            Dim reg As SqlDataReader

            reg = obj.PesqBanco(cod_c)

            ' When no record matches the code, the fields are cleared and the saldo shows 0.
            If reg.Read Then
                txtCodigo.Text = reg("codigo")
                txtAgencia.Text = reg("agencia")
                txtBanco.Text = reg("banco")
                txtConta.Text = reg("conta")
                txtContato.Text = reg("contato")
                txtSaldo.Text = reg("saldo")
            Else
                txtCodigo.Clear()
                txtAgencia.Clear()
                txtBanco.Clear()
                txtConta.Clear()
                txtContato.Clear()
                txtSaldo.Text = 0
            End If
            ' The reader is closed before CarregaGrid2 and CarregaGrid3 run their own queries.
            reg.Close()

            CarregaGrid2()
            CarregaGrid3()

            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click

        ' Insert mode: the fields are cleared and unlocked, and only Gravar stays enabled until
        ' the save finishes.
        V_TipoGravacao = 1

        btnAlterar.Enabled = False
        btnNovo.Enabled = False
        btnExcluir.Enabled = False

        btnGravar.Enabled = True

        txtAgencia.Clear()
        txtBanco.Clear()
        txtConta.Clear()
        txtContato.Clear()
        txtSaldo.Text = 0

        txtAgencia.Enabled = True
        txtBanco.Enabled = True
        txtConta.Enabled = True
        txtContato.Enabled = True
        txtSaldo.Enabled = True

        txtBanco.Focus()

    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click


        ' In insert mode the code is sent as 0; the real code is read back after the insert.
        If V_TipoGravacao = 1 Then
            txtCodigo.Text = 0
        End If

        If txtBanco.Text = "" Then
            MessageBox.Show("Digite o Nome do Banco")
            txtBanco.Focus()
            Exit Sub
        End If

        ' Swaps the decimal comma for a dot before the value goes to ClnBancos, e.g. "1500,75"
        ' becomes "1500.75". The comma is put back after saving.
        txtSaldo.Text = Replace(Me.txtSaldo.Text, ",", ".")

        Dim obj As New ClnBancos
        With obj
            .Agencia = Trim(txtAgencia.Text)
            .Banco = Trim(txtBanco.Text)
            .Codigo = Trim(txtCodigo.Text)
            .Saldo = Trim(txtSaldo.Text)
            .Conta = Trim(txtConta.Text)
            .Contato = Trim(txtContato.Text)
        End With

        If V_TipoGravacao = 1 Then
            obj.Gravar()
            ' UltimoRegistro returns the last record. Its codigo is shown so that Alterar and
            ' Excluir then act on the new bank.
            Dim dru As SqlClient.SqlDataReader = obj.UltimoRegistro("")
            If dru.Read Then txtCodigo.Text = dru("codigo")
            dru.Close()
        Else
            obj.Alterar()
        End If

        txtSaldo.Text = Replace(Me.txtSaldo.Text, ".", ",")

        ' Back to view state: fields locked, Gravar off, the other actions on, and the grid
        ' reloaded to show the saved row.
        txtAgencia.Enabled = False
        txtBanco.Enabled = False
        txtConta.Enabled = False
        txtContato.Enabled = False
        txtSaldo.Enabled = False

        btnGravar.Enabled = False
        btnNovo.Enabled = True
        btnExcluir.Enabled = True
        btnAlterar.Enabled = True

        CarregaGrid()

    End Sub

    ''' <summary>
    ''' Loads the clicked row's bank the same way as Bancos_Load, then recomputes lblSaldo. Errors
    ''' are swallowed here too.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click

        Dim cod_c As String

        Try

            cod_c = dgv.CurrentRow.Cells(0).Value

            Dim obj As New ClnBancos
            Dim reg As SqlDataReader

            reg = obj.PesqBanco(cod_c)

            If reg.Read Then
                txtCodigo.Text = reg("codigo")
                txtAgencia.Text = reg("agencia")
                txtBanco.Text = reg("banco")
                txtConta.Text = reg("conta")
                txtContato.Text = reg("contato")
                txtSaldo.Text = reg("saldo")
                lblSaldo.Text = Val(txtSaldo.Text) - Val(lblSaldo.Text)
            Else
                txtCodigo.Clear()
                txtAgencia.Clear()
                txtBanco.Clear()
                txtConta.Clear()
                txtContato.Clear()
                txtSaldo.Text = 0
            End If
            reg.Close()

            CarregaGrid2()
            CarregaGrid3()

            ' lblSaldo ends as saldo minus wtRec, e.g. saldo 1000 with wtRec 0 gives 1000. This
            ' replaces the value set inside the reader block.
            lblSaldo.Text = CDbl(txtSaldo.Text) - wtRec

            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the bank in txtCodigo only after Yes on the confirmation, which shows the code in
    ''' its text and the bank name as its caption. The grid is reloaded after either answer, and any
    ''' exception shows a generic message.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click

        Try

            Dim cod_p As String
            Dim Resp As Integer

            cod_p = txtCodigo.Text

            Resp = CType(MessageBox.Show("Deseja excluir o registro? " & txtCodigo.Text, txtBanco.Text, MessageBoxButtons.YesNo), String)

            If Resp = vbYes Then

                Dim obj As New ClnBancos
                obj.Excluir(cod_p)
                MessageBox.Show("Registro excluído com sucesso", cod_p, MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnExcluir.Enabled = False
            Else
                btnExcluir.Enabled = True
            End If

            CarregaGrid()

        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try

    End Sub

    ''' <summary>
    ''' Both dependent grids use both dates, so a change in either picker reloads both.
    ''' </summary>
    Private Sub dtpData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpData.ValueChanged

        CarregaGrid2()

        CarregaGrid3()

    End Sub

    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click

        ' Edit mode keeps the current values and code, unlike Novo, which clears them; Gravar then
        ' updates that code.
        V_TipoGravacao = 2

        btnAlterar.Enabled = False
        btnNovo.Enabled = False
        btnExcluir.Enabled = False

        btnGravar.Enabled = True

        txtAgencia.Enabled = True
        txtBanco.Enabled = True
        txtConta.Enabled = True
        txtContato.Enabled = True
        txtSaldo.Enabled = True

        txtBanco.Focus()

    End Sub

    ''' <summary>
    ''' Builds the statement text in order: company header from Login, bank fields, the current
    ''' timestamp, one line per credit row, then an issuer footer with blank padding lines.
    ''' </summary>
    Private Sub btnExtrato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtrato.Click

        wdados = 0

        Dim id, dt, vl, dc As String

        Dim saveFileDialog As New SaveFileDialog()

        Dim txt As String = ""

        Dim tw As IO.StreamWriter

        txt = txt & Login.wEmpreNome & vbCrLf
        txt = txt & Login.wEmpEnder & vbCrLf
        txt = txt & "   " & Login.wEmpTel & vbCrLf

        txt = txt & "----------------------------------------------" & vbCrLf
        txt = txt & "     * * * *  E X T R A T O  * * * *" & vbCrLf
        txt = txt & "----------------------------------------------" & vbCrLf

        txt = txt & "Banco: " & txtBanco.Text & vbCrLf
        txt = txt & "Age: " & txtAgencia.Text & " Conta: " & txtConta.Text & vbCrLf
        txt = txt & "Saldo: " & txtSaldo.Text & vbCrLf

        txt = txt & "----------------------------------------------" & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & "     * * * * Lancamentos * * * *" & vbCrLf
        txt = txt & "     ---------------------------" & vbCrLf
        txt = txt & " " & vbCrLf

        txt = txt & "  " & DateTime.Now.ToString & vbCrLf

        txt = txt & "----------------------------------------------" & vbCrLf

        ' RowCount - 1 is the last row index, so with zero rows the loop body never runs.
        While wdados <= dgvCreditos.RowCount - 1

            id = dgvCreditos.Rows(wdados).Cells(0).Value
            dt = dgvCreditos.Rows(wdados).Cells(1).Value
            vl = dgvCreditos.Rows(wdados).Cells(2).Value
            dc = dgvCreditos.Rows(wdados).Cells(3).Value

            ' Each line prints column 0, the day number and abbreviated weekday of column 1, and
            ' column 2, e.g. "12 05 <weekday> 150". A column 1 value that CDate cannot convert
            ' throws, and the file is then not written.
            txt = txt & id & " " & Format(CDate(dt), "dd") & " " & Format(CDate(dt), "ddd") & " " & vl & vbCrLf

            wdados += 1

        End While

        txt = txt & "----------------------------------------------" & vbCrLf

        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & "----------------------------------------------" & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & "Emitido por : " & Login.UsernameTextBox.Text & vbCrLf

        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & " " & vbCrLf
        txt = txt & "----------------------------------------------" & vbCrLf

        ' Texto.txt in the Login.wLocalImp folder is overwritten on each run. Shell starts
        ' impre.bat minimized and returns without waiting for it.
        tw = New IO.StreamWriter(Login.wLocalImp & "\" & "Texto.txt")

        tw.Write(txt)
        tw.Close()

        Shell("impre.bat", AppWinStyle.MinimizedFocus)

    End Sub

    Private Sub dtpData2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpData2.ValueChanged

        CarregaGrid2()

        CarregaGrid3()

    End Sub

End Class
