' Records payroll credits and debits for the employees of the company chosen in cmbEmpresa, and
' prints pay slips and payroll listings from the loaded grids. CarregaGrid fills dgv with that
' company's employees. CarregaGrid2, CarregaGrid3 and CarregaGrid4 then use dgv's current row and
' the dtpInicio–dtpFinal range to load dgvCalculos, dgvLanc (with the net total in lblReceber) and
' the multi-employee rows in dgv2, and handlers rerun them whenever the company, employee, dates
' or mode change. A new entry is typed through an Enter-key chain from dtpData to btnGravar, which
' computes a signed and possibly pro-rated value and writes it through ClnContas. Three
' PrintDocument handlers share the form-level cursor wdados, paginaAtual and the running totals,
' so each report button resets them before printing starts.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing
Public Class FolhaPgto
    ''' <summary>
    ''' Set to 1 when btnIncluir starts a new entry.
    ''' </summary>
    Dim V_TipoGravacao As Integer
    ''' <summary>
    ''' Page number drawn in every report footer. Each report button sets it back to 1, and each
    ''' PrintPage call increments it after drawing.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Counts the calculation rows written by the text export in btnRela_Click, which sets it back
    ''' to 0 first.
    ''' </summary>
    Dim L As Integer = 0
    ''' <summary>
    ''' Row cursor shared by several loops. CarregaGrid3 and cmbDescricao_KeyPress walk dgvCalculos
    ''' with it. The text export and the first print handler also walk dgvCalculos with it, the
    ''' payroll print walks dgv, and the payment list walks dgv2. Because the print handlers never
    ''' reset it, the value left by one page is where the next page resumes. Any caller that starts
    ''' a report must set it to 0 first.
    ''' </summary>
    Private wdados As Integer = 0
    ''' <summary>
    ''' Inner cursor over dgv2 in the payroll print. It is set back to 0 for every employee, because
    ''' each employee's rows are found by scanning the whole grid.
    ''' </summary>
    Private wdados2 As Integer = 0
    ''' <summary>
    ''' Running total of the payment list. m_PrintDocument3_PrintPage starts each page from it and
    ''' stores the new sum back, so the last page can show the total across all pages.
    ''' </summary>
    Private wTotalRelacao As Double = 0
    Dim wLinhas As Integer = 0
    ''' <summary>
    ''' Month count used to pick the divisor for the 13th-salary averages. Nothing in this form
    ''' assigns another value, so cmbDescricao_KeyPress always takes its first branch and wTMes
    ''' stays 3.
    ''' </summary>
    Dim wQtdMes As Integer = 3
    ''' <summary>
    ''' Divisor for the averages shown in lblSalario and lblVendas. For example, a period sum of
    ''' 4500 is shown as 1500 with the value 3.
    ''' </summary>
    Dim wTMes As Integer = 3
    Dim wValorExtenso As String
    ''' <summary>
    ''' Gross payroll total for the payroll print. It is held as a String, so every accumulation
    ''' converts it with CDbl, adds a Double and stores the result back as text. btnFolha_Click and
    ''' the BeginPrint handler reset it to 0.
    ''' </summary>
    Dim wValorBrutoFolha As String = 0
    ''' <summary>
    ''' Net payroll total for the payroll print. It is kept as text in the same way as
    ''' wValorBrutoFolha and reset at the same points.
    ''' </summary>
    Dim wValorLiquidoFolha As String = 0
    ''' <summary>
    ''' Pay slip for the current employee. Because the field is declared WithEvents, assigning a new
    ''' PrintDocument to it attaches m_PrintDocument_PrintPage to that instance.
    ''' </summary>
    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Two-column payroll of every employee in dgv. Its PrintPage and BeginPrint handlers attach to
    ''' each new instance assigned in btnFolha_Click.
    ''' </summary>
    Private WithEvents m_PrintDocument2 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Payment list built from dgv2. It is created and printed in btnRelacao_Click.
    ''' </summary>
    Private WithEvents m_PrintDocument3 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Binds dgv to the employee list of the company whose code is the first three characters of
    ''' cmbEmpresa.Text. Substring throws when that text is shorter than three characters, and this
    ''' method does not catch it. The detail loaders read dgv.CurrentRow, so this method must run
    ''' before them whenever the company changes.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim ClnFun As New clnFuncionarios
        dgv.DataSource = ClnFun.ListaFolha(cmbEmpresa.Text.Substring(0, 3)).Tables(0)
        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
        ' Width is an Integer. The quoted numbers are converted implicitly, so a non-numeric
        ' string here would throw at run time.
        dgv.Columns.Item("Nome").Width = "205"
        dgv.Columns.Item("cargo").Width = "150"
        dgv.Columns.Item("cod_fun").Width = "30"
        dgv.Columns.Item("salario").DefaultCellStyle.Format = "C2"
        dgv.Columns.Item("salario").Width = "90"
        dgv.Columns.Item("Registro").Width = "70"

        ' Columns are addressed by position here and by name above. Positions 2 and 4 depend on
        ' the column order that ListaFolha returns.
        With dgv.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

        With dgv.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
    End Sub
    ''' <summary>
    ''' Loads the current employee's calculation rows into dgvCalculos. The employee code comes from
    ''' cell 3 of dgv's current row, and the dates are set on the data object before the query runs.
    ''' Folha mode uses ListaCalcu. 13th-salary mode uses ListaDecimo2 when CB2Par is checked and
    ''' ListaDecimo otherwise. Any exception, such as a missing current row or an absent column
    ''' name, hides the grid and disables the report buttons. The button state therefore reflects
    ''' whether the last load succeeded.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            dgvCalculos.Visible = True

            btnRela.Enabled = True
            btnFolha.Enabled = True
            btnIncluir.Visible = True

            Dim clnD As New clnFuncionarios
            ' qd refers to the same object as clnD, so the dates set through qd are the ones the
            ' following ListaCalcu, ListaDecimo or ListaDecimo2 call sees.
            Dim qd As clnFuncionarios = clnD
            ' The picker text, not its Date value, is passed, so the format depends on how the
            ' pickers display dates.
            qd.DataIni = Me.dtpInicio.Text
            qd.DataFin = Me.dtpFinal.Text

            If RBFolha.Checked Then
                dgvCalculos.DataSource = clnD.ListaCalcu(CStr(dgv.CurrentRow.Cells(3).Value)).Tables(0)
            Else
                If CB2Par.CheckState = CheckState.Checked Then
                    dgvCalculos.DataSource = clnD.ListaDecimo2(CStr(dgv.CurrentRow.Cells(3).Value)).Tables(0)
                Else
                    dgvCalculos.DataSource = clnD.ListaDecimo(CStr(dgv.CurrentRow.Cells(3).Value)).Tables(0)
                End If
            End If


            ' The named columns must exist in every one of the three result sets. If one is
            ' missing, the Catch below hides the grid.
            dgvCalculos.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            dgvCalculos.Columns.Item("Descricao").Width = "160"
            dgvCalculos.Columns.Item("T").Width = "20"
            dgvCalculos.Columns.Item("Perc").Width = "40"
            dgvCalculos.Columns.Item("Total").DefaultCellStyle.Format = "C2"
            dgvCalculos.Columns.Item("Total").Width = "90"

            With dgvCalculos.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgvCalculos.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
            dgvCalculos.Visible = False

            btnRela.Enabled = False
            btnFolha.Enabled = False
            btnIncluir.Visible = False

        End Try

    End Sub
    ''' <summary>
    ''' Loads the current employee's ledger entries into dgvLanc and writes the net amount to
    ''' lblReceber. That amount is summed from dgvCalculos, not from dgvLanc, so this method must
    ''' run after CarregaGrid2 has refreshed that grid. Every exception is swallowed. When one
    ''' occurs, the formatting or the sum stops where it failed, and lblReceber keeps its previous
    ''' text.
    ''' </summary>
    Private Sub CarregaGrid3()
        Try
            Dim clnLanc As New ClnContas
            Dim q As ClnContas = clnLanc
            q.DataIni = Me.dtpInicio.Text
            q.DataFin = Me.dtpFinal.Text

            ' ClnContas reads DataIni and DataFin, set through the alias q just above, for this
            ' query.
            dgvLanc.DataSource = clnLanc.ListaF2(CStr(dgv.CurrentRow.Cells(3).Value)).Tables(0)
            dgvLanc.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvLanc.Columns.Item("tipo").Width = "30"
            dgvLanc.Columns.Item("Data").Width = "80"
            dgvLanc.Columns.Item("Documento").Width = "70"
            dgvLanc.Columns.Item("descricao").Width = "150"
            dgvLanc.Columns.Item("valor").DefaultCellStyle.Format = "C2"
            dgvLanc.Columns.Item("valor").Width = "90"
            dgvLanc.Columns.Item("ValorPgto").DefaultCellStyle.Format = "C2"
            dgvLanc.Columns.Item("ValorPgto").Width = "90"
            dgvLanc.Columns.Item("Perc").Width = "60"

            With dgvLanc.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            With dgvLanc.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgvLanc.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgvLanc.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            ' The shared cursor is reset here because other handlers leave it wherever their own
            ' loops ended.
            wdados = 0
            Dim wvalor1 As Double = 0
            ' Sums column 3 of every calculation row except the sales rows, which are listed but
            ' are not part of the pay. For example, rows SALÁRIO 1500, VENDAS 20000 and VALE
            ' DINHEIRO -200 give 1300. Debits reduce the sum because btnGravar stores them as
            ' negative values.
            While wdados <= dgvCalculos.RowCount - 1
                If (Trim(dgvCalculos.Rows(wdados).Cells(0).Value) <> "VENDAS") And (Trim(dgvCalculos.Rows(wdados).Cells(0).Value) <> "VENDAS LOJA") Then
                    ' A cell that does not convert to a number raises an exception. The Catch then
                    ' leaves lblReceber unchanged.
                    wvalor1 = wvalor1 + CDbl(CStr(dgvCalculos.Rows(wdados).Cells(3).Value))
                End If
                wdados = wdados + 1
            End While

            ' The currency text follows the current culture. btnRela_Click reads this label back
            ' with CDbl for its total line.
            lblReceber.Text = Format(wvalor1, "c2")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Loads dgv2 with calculation rows that carry name, code and company columns. The payroll
    ''' print matches these rows to employees by cell 1, and the payment list filters them by cell
    ''' 6. Folha mode uses ListaCalcuG, and 13th-salary mode always uses LCalcuG13 whatever CB2Par
    ''' says. The payroll print applies the second-installment filter itself. On failure the grid is
    ''' hidden and the report buttons are disabled, as in CarregaGrid2.
    ''' </summary>
    Private Sub CarregaGrid4()
        Try
            dgv2.Visible = True
            btnRela.Enabled = True
            btnFolha.Enabled = True
            btnIncluir.Visible = True

            Dim clnD As New clnFuncionarios
            Dim qd As clnFuncionarios = clnD
            qd.DataIni = Me.dtpInicio.Text
            qd.DataFin = Me.dtpFinal.Text

            If RBFolha.Checked Then
                dgv2.DataSource = clnD.ListaCalcuG(CStr(dgv.CurrentRow.Cells(3).Value)).Tables(0)
            Else
                dgv2.DataSource = clnD.LCalcuG13(CStr(dgv.CurrentRow.Cells(3).Value)).Tables(0)
            End If

            dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            dgv2.Columns.Item("Descricao").Width = "150"
            dgv2.Columns.Item("Nome").Width = "170"
            dgv2.Columns.Item("T").Width = "20"
            dgv2.Columns.Item("Perc").Width = "40"
            dgv2.Columns.Item("Codigo").Width = "40"
            dgv2.Columns.Item("Total").DefaultCellStyle.Format = "C2"
            dgv2.Columns.Item("Total").Width = "90"
            dgv2.Columns.Item("Empresa").Width = "30"

            ' Positions 3 and 4 are the amount columns that the payroll print reads as cells 3 and
            ' 4.
            With dgv2.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            With dgv2.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
            dgv2.Visible = False

            btnRela.Enabled = False
            btnFolha.Enabled = False
            btnIncluir.Visible = False

        End Try

    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects the first company and loads the grids in dependency order: employees, then
    ''' calculation rows, then the ledger and net total, which read dgvCalculos. The value boxes
    ''' start at 0 so that Val in btnGravar_Click never sees empty text.
    ''' </summary>
    Private Sub FolhaPgto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbEmpresa.SelectedIndex = 0
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        txtValor.Text = 0
        txtComissao.Text = 0

    End Sub

    ''' <summary>
    ''' Any change to the company text reloads everything. The employee grid comes first because
    ''' every other loader reads dgv.CurrentRow.
    ''' </summary>
    Private Sub cmbEmpresa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEmpresa.TextChanged
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
    End Sub

    ''' <summary>
    ''' Clicking the employee grid changes the current row, so all three detail grids are reloaded
    ''' for the new employee.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Click
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
    End Sub

    ''' <summary>
    ''' The date range feeds every detail query, so a new start date refreshes all three detail
    ''' grids.
    ''' </summary>
    Private Sub dtpInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpInicio.ValueChanged
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
    End Sub

    ''' <summary>
    ''' Same refresh as for the start date, so both ends of the range stay in effect.
    ''' </summary>
    Private Sub dtpFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFinal.ValueChanged
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
    End Sub

    ''' <summary>
    ''' Opens the entry fields and leaves only btnGravar usable until the entry is saved or
    ''' cancelled. The expected path is Enter from dtpData to cmbTipoLan, then cmbDescricao, then
    ''' txtValor, then either txtComissao or btnGravar.
    ''' </summary>
    Private Sub btnIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncluir.Click
        dtpData.Enabled = True
        cmbDescricao.Enabled = True
        txtValor.Enabled = True
        txtComissao.Enabled = True
        cmbTipoLan.Enabled = True

        txtValor.Text = 0.0
        ' Setting SelectedIndex to 0 requires cmbDescricao to already hold items. The cmbTipoLan
        ' handlers fill it.
        cmbDescricao.SelectedIndex = 0
        cmbTipoLan.SelectedIndex = 0

        btnIncluir.Enabled = False
        btnGravar.Enabled = True
        btnExcluir.Enabled = False

        dtpData.Focus()

        V_TipoGravacao = 1
    End Sub

    ''' <summary>
    ''' Validates and saves one entry for dgv's current employee. It resolves the description, turns
    ''' the typed amount into a signed value, and pro-rates the two 13th-salary kinds by months
    ''' since admission. It refuses a transport-voucher entry for employees without that benefit. A
    ''' full 13th salary also writes a second entry for the first installment already paid. In every
    ''' path that gets past the value check, the fields are closed and the grids reloaded.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        ' Val stops at the first character it cannot read and treats "." as the decimal point.
        ' "1.234,56" reads as 1.234 and passes, while "0,50" reads as 0 and is rejected.
        If Val(txtValor.Text) <= 0 Then
            MessageBox.Show("Não foi Informado o Valor")
            dtpData.Focus()
            Exit Sub
        End If

        Dim Texto As String
        Dim wtext As String
        Dim wDescricao As String
        wDescricao = cmbDescricao.Text

        If (cmbDescricao.Text = "Outros(Créditos)") Or (cmbDescricao.Text = "Outros(Débitos)") Then
            Texto = "Informe a Descrição (Máx 15 Dig)"
            ' The dialog opens with the combo text as its default answer. Cancel returns an empty
            ' string, which the length check below replaces with the combo text.
            wtext = InputBox(Texto, "Lançamento Outros", wDescricao, 200, 200)
            wDescricao = wtext
        End If

        ' A description must be 1 to 15 characters. Longer text, for example a 23-character note,
        ' is discarded in favour of the combo text.
        If wDescricao.Length < 1 Or wDescricao.Length > 15 Then
            wDescricao = cmbDescricao.Text
        End If

        Label8.Visible = False
        Label7.Visible = False
        lblSalario.Visible = False
        lblVendas.Visible = False

        ' Turns the typed pt-style number into one Val can read: "1.234,56" becomes "1234,56" and
        ' then "1234.56". Only the comma is changed in the percentage, so "5,5" becomes "5.5".
        txtValor.Text = Replace(txtValor.Text, ".", "")
        txtValor.Text = Replace(txtValor.Text, ",", ".")
        txtComissao.Text = Replace(txtComissao.Text, ",", ".")

        Dim wValor1 As String

        ' Without a percentage the amount is stored as typed, and negated for a debit. With one,
        ' the amount is the base times percent/100: sales of 20000 at 3 gives 600 for a credit and
        ' -600 for a debit. A result assigned to this String is formatted with the current
        ' culture's decimal separator.
        If Val(txtComissao.Text) = 0 Then
            ' The first letter of the type text decides the sign. "C" is a credit, and any other
            ' letter is treated as a debit.
            If cmbTipoLan.Text.Substring(0, 1) = "C" Then
                wValor1 = txtValor.Text
            Else
                wValor1 = Val(txtValor.Text) * (-1)
            End If
        Else
            If cmbTipoLan.Text.Substring(0, 1) = "C" Then
                wValor1 = Val(txtValor.Text) * (Val(txtComissao.Text) / 100)
            Else
                wValor1 = Val(txtValor.Text) * (Val(txtComissao.Text) / 100) * (-1)
            End If
        End If

        ' First installment: months from the admission date in dgv cell 4 to 1 November of
        ' dtpFinal's year. CDate parses the literal with the current culture. DateDiff "m" counts
        ' month boundaries and ignores days. Below 12 months the value is pro-rated and halved,
        ' counting the admission month only when admission was on or before day 15. For a base of
        ' 1200 and admission on 10 May, there are 6 months, giving 100 × 7 / 2 = 350. With
        ' admission on 20 May the result is 100 × 6 / 2 = 300. From 12 months on, half the base,
        ' 600, is used.
        If cmbDescricao.Text = "1a Parcela 13o Sal" Then

            If DateDiff("m", CStr(dgv.CurrentRow.Cells(4).Value), CDate("01/11/" & Year(dtpFinal.Text))) < 12 Then
                If CDate(dgv.CurrentRow.Cells(4).Value).Day <= 15 Then
                    wValor1 = (Val(wValor1) / 12) * (DateDiff("m", CStr(dgv.CurrentRow.Cells(4).Value), CDate("01/11/" & Year(dtpFinal.Text))) + 1) / 2
                Else
                    wValor1 = (Val(wValor1) / 12) * DateDiff("m", CStr(dgv.CurrentRow.Cells(4).Value), CDate("01/11/" & Year(dtpFinal.Text))) / 2
                End If
            Else
                wValor1 = Val(wValor1) / 2
            End If
        End If

        ' Full 13th salary: the same rule measured to 1 December and without halving. For a base
        ' of 1200, admission on 10 May gives 7 months and so 100 × 8 = 800. Admission on 20 May
        ' gives 700. Twelve months or more gives 1200.
        If cmbDescricao.Text = "13o Salário" Then

            If DateDiff("m", CStr(dgv.CurrentRow.Cells(4).Value), CDate("01/12/" & Year(dtpFinal.Text))) < 12 Then
                If CDate(dgv.CurrentRow.Cells(4).Value).Day <= 15 Then
                    wValor1 = (Val(wValor1) / 12) * (DateDiff("m", CStr(dgv.CurrentRow.Cells(4).Value), CDate("01/12/" & Year(dtpFinal.Text))) + 1)
                Else
                    wValor1 = (Val(wValor1) / 12) * (DateDiff("m", CStr(dgv.CurrentRow.Cells(4).Value), CDate("01/12/" & Year(dtpFinal.Text))))
                End If
            Else
                wValor1 = Val(wValor1)
            End If
        End If

        ' Arithmetic on the String may have produced a comma under the current culture. This line
        ' turns it back into a point before the value reaches the data object.
        wValor1 = Replace(wValor1, ",", ".")

        ' q refers to clnCont, so these assignments configure the GravarFun call below. Valor and
        ' ValorPg both receive the signed value, and Empresa uses the same three-character code as
        ' the employee list.
        Dim clnCont As New ClnContas
        Dim q As ClnContas = clnCont
        q.Data = Me.dtpData.Text
        q.Valor = wValor1
        q.Descricao = wDescricao
        q.Codigo = dgv.CurrentRow.Cells(3).Value
        q.Controle = "P"
        q.Obs = ""
        q.Comissao = txtComissao.Text
        q.ValorPg = wValor1
        q.DataPg = Me.dtpData.Text
        q.Documento = ""
        q.Tipo = cmbTipoLan.Text.Substring(0, 1)
        q.Empresa = cmbEmpresa.Text.Substring(0, 3)
        q.Sequencia = 0

        Dim Wvale As String = ""
        Dim dr As SqlClient.SqlDataReader
        Dim DCli As New clnFuncionarios
        ' Reads the employee record to get the transport-voucher flag. A read failure gives " ",
        ' and a missing record leaves "". The check below treats both like any value other than
        ' "S".
        dr = DCli.ListarUsuario(dgv.CurrentRow.Cells(3).Value)

        If dr.Read Then
            Try
                Wvale = dr.Item("valetransp")
            Catch ex As Exception
                Wvale = " "
            End Try
        End If
        ' The reader is closed before any other query runs on the data layer.
        dr.Close()

        ' A refused voucher entry writes nothing. The field reset and grid reload after this block
        ' still run.
        If Wvale <> "S" And cmbDescricao.Text.ToUpper = "VALE TRANSPORTE" Then
            MessageBox.Show("Lançamento não Realizado, pois o Funcionário não Pega Vale Transporte.", dgv.CurrentRow.Cells(0).Value, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            clnCont.GravarFun()

            ' After the full 13th salary is saved, the first installment recorded in the date
            ' range is fetched and written back as a debit named "1a Parcela Paga". The net salary
            ' then accounts for what was already paid.
            If cmbDescricao.Text = "13o Salário" Then
                Dim clnRec As New ClnContas
                Dim qr As ClnContas = clnRec
                qr.DataIni = Me.dtpInicio.Text
                qr.DataFin = Me.dtpFinal.Text

                Dim dr2 As SqlClient.SqlDataReader
                dr2 = clnRec.Valor1Par(dgv.CurrentRow.Cells(3).Value)

                wValor1 = 0
                Try
                    If dr2.Read Then
                        ' The first row's value is negated, so a paid installment of 600 becomes
                        ' -600. A failed read leaves 0.
                        wValor1 = dr2.Item("valor") * (-1)
                    End If
                Catch ex As Exception
                    wValor1 = 0.0
                End Try
                dr2.Close()


                wValor1 = Replace(wValor1, ",", ".")

                ' The object that saved the first entry is reused, so any field not set again
                ' keeps its earlier value; Sequencia, for example, stays 0. Valor gets the
                ' normalized typed amount, while ValorPg gets the negated installment.
                Dim qc As ClnContas = clnCont
                qc.Data = Me.dtpData.Text
                qc.Valor = txtValor.Text
                qc.Descricao = "1a Parcela Paga"
                qc.Codigo = dgv.CurrentRow.Cells(3).Value
                qc.Controle = "P"
                qc.Obs = ""
                qc.Comissao = 0
                qc.ValorPg = wValor1
                qc.DataPg = Me.dtpData.Text
                qc.Documento = ""
                qc.Tipo = "D"
                qc.TipoDoc = ""
                qc.Empresa = cmbEmpresa.Text.Substring(0, 3)

                clnCont.GravarFun()

            End If
        End If

        ' Returns the fields to their read-only state and hides the percentage box, which the
        ' Validating handlers show again when needed.
        dtpData.Enabled = False
        cmbDescricao.Enabled = False
        txtValor.Enabled = False
        txtComissao.Visible = False
        Label3.Visible = False
        txtComissao.Text = 0
        cmbTipoLan.Enabled = False

        btnGravar.Enabled = False
        btnIncluir.Enabled = True
        btnExcluir.Enabled = True

        btnIncluir.Focus()

        ' Reloads the detail grids so the new entry shows in dgvCalculos, dgvLanc, lblReceber and
        ' dgv2.
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid4()
    End Sub

    ''' <summary>
    ''' Deletes the selected ledger entry after confirmation, passing cell 7 of dgvLanc's current
    ''' row to ExcluirFu. Cell 1 appears in the question and cell 3 as the caption. Any exception,
    ''' including an empty grid, shows one generic message. Only dgvCalculos and dgvLanc are
    ''' reloaded; dgv2 keeps its rows until another event reloads it.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try
            Dim wresp As Integer
            wresp = MessageBox.Show("Deseja excluir o registro? " & CStr(dgvLanc.CurrentRow.Cells(1).Value), dgvLanc.CurrentRow.Cells(3).Value, MessageBoxButtons.YesNo)
            ' The DialogResult is stored as an Integer and compared with vbYes, which has the same
            ' value as DialogResult.Yes.
            If wresp = vbYes Then
                Dim CLnF As New ClnContas
                CLnF.ExcluirFu(dgvLanc.CurrentRow.Cells(7).Value)
                MessageBox.Show("Registro excluído com sucesso", dgvLanc.CurrentRow.Cells(3).Value, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            CarregaGrid2()
            CarregaGrid3()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    ''' <summary>
    ''' Abandons the entry without writing. The typed values stay in the fields, and
    ''' btnIncluir_Click sets them again before the next entry.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Label8.Visible = False
        Label7.Visible = False
        lblSalario.Visible = False
        lblVendas.Visible = False

        dtpData.Enabled = False
        cmbDescricao.Enabled = False
        txtValor.Enabled = False
        txtComissao.Enabled = False
        cmbTipoLan.Enabled = False

        btnGravar.Enabled = False
        btnIncluir.Enabled = True
        btnExcluir.Enabled = True

        cmbEmpresa.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves to the next field of the entry chain. e.Handled stops the key from being
    ''' processed further.
    ''' </summary>
    Private Sub dtpData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpData.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            cmbTipoLan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter fills the description list for the chosen type and moves on. The same two lists are
    ''' built in cmbTipoLan_SelectedValueChanged and cmbTipoLan_Validating, so all three copies must
    ''' stay identical. btnGravar_Click and the other handlers compare exact item texts such as
    ''' "Vale Transporte", "Comissão", "1a Parcela 13o Sal", "13o Salário" and the two "Outros"
    ''' items.
    ''' </summary>
    Private Sub cmbTipoLan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoLan.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If cmbTipoLan.Text = "Crédito" Then
                cmbDescricao.Items.Clear()
                cmbDescricao.Items.Add("Vendas")
                cmbDescricao.Items.Add("Vendas Loja")
                cmbDescricao.Items.Add("Salário")
                cmbDescricao.Items.Add("Salário Família")
                cmbDescricao.Items.Add("1a Parcela 13o Sal")
                cmbDescricao.Items.Add("13o Salário")
                cmbDescricao.Items.Add("Férias")
                cmbDescricao.Items.Add("Premio(Extra)")
                cmbDescricao.Items.Add("Outros(Créditos)")
                cmbDescricao.Items.Add("Comissão")
            Else
                cmbDescricao.Items.Clear()
                cmbDescricao.Items.Add("Vale Dinheiro")
                cmbDescricao.Items.Add("Vale Mercadoria")
                cmbDescricao.Items.Add("Vale Transporte")
                cmbDescricao.Items.Add("Vale Refeição")
                cmbDescricao.Items.Add("INSS")
                cmbDescricao.Items.Add("INSS S/Férias")
                cmbDescricao.Items.Add("INSS S/13o Sal")
                cmbDescricao.Items.Add("Cont.Sindical")
                cmbDescricao.Items.Add("Cont.Assistencial")
                cmbDescricao.Items.Add("Cont. Confederativa")
                cmbDescricao.Items.Add("Quebra de Caixa")
                cmbDescricao.Items.Add("Pensão")
                cmbDescricao.Items.Add("IRRF")
                cmbDescricao.Items.Add("Outros(Débitos)")
                cmbDescricao.Items.Add("Faltas")

            End If
            ' Rebuilding the list clears the selection, so the first item is selected again.
            cmbDescricao.SelectedIndex = 0
            cmbDescricao.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter pre-fills txtValor for some descriptions before moving to it. For a transport voucher
    ''' the value is 6 % of the SALÁRIO or COMISSÃO row, so a salary of 1500 gives 90. For a
    ''' commission it is the VENDAS or VENDAS LOJA total, to which txtComissao then applies a
    ''' percentage. In both loops a later matching row overwrites an earlier one.
    ''' </summary>
    Private Sub cmbDescricao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbDescricao.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If cmbDescricao.Text = "Vale Transporte" Then
                wdados = 0
                While wdados <= dgvCalculos.RowCount - 1
                    If CStr(dgvCalculos.Rows(wdados).Cells(0).Value) = "SALÁRIO" Or CStr(dgvCalculos.Rows(wdados).Cells(0).Value) = "COMISSÃO" Then
                        ' Assigning a Double to Text formats it with the current culture.
                        ' btnGravar_Click later strips points and turns commas into points before
                        ' reading it.
                        txtValor.Text = CDbl(CStr(dgvCalculos.Rows(wdados).Cells(3).Value)) * 0.06
                    End If
                    wdados = wdados + 1
                End While
            End If
            If cmbDescricao.Text = "Comissão" Then

                wdados = 0
                While wdados <= dgvCalculos.RowCount - 1
                    If CStr(dgvCalculos.Rows(wdados).Cells(0).Value) = "VENDAS" Or CStr(dgvCalculos.Rows(wdados).Cells(0).Value) = "VENDAS LOJA" Then
                        txtValor.Text = dgvCalculos.Rows(wdados).Cells(3).Value
                    End If

                    wdados = wdados + 1
                End While
            End If


            ' For the 13th-salary kinds, the period averages of salary and sales are shown next to
            ' the entry to help choose the amount to type.
            If cmbDescricao.Text = "1a Parcela 13o Sal" Or cmbDescricao.Text = "13o Salário" Then
                Label8.Visible = True
                Label7.Visible = True
                lblSalario.Visible = True
                lblVendas.Visible = True


                Dim clnVal As New ClnContas
                Dim ql As ClnContas = clnVal

                ' Every branch sets the same start date; only wTMes, the divisor for the averages,
                ' differs between them.
                If wQtdMes = 3 Then
                    ql.DataIni = Me.dtpInicio.Text
                Else
                    If wQtdMes = 4 Then
                        ql.DataIni = Me.dtpInicio.Text
                        wTMes = 4
                    Else
                        ql.DataIni = Me.dtpInicio.Text
                        wTMes = wQtdMes
                    End If
                End If

                ql.DataFin = Me.dtpFinal.Text

                Dim dr As SqlClient.SqlDataReader
                dr = clnVal.Calc13S(dgv.CurrentRow.Cells(3).Value)

                Try
                    If dr.Read Then
                        ' The period sum is divided by wTMes and shown as currency, so 4500 with
                        ' the divisor 3 appears as 1500. If the read fails, the label shows 0.
                        lblSalario.Text = FormatCurrency(CStr(dr.Item("valor") / wTMes), 2)
                    End If
                Catch ex As Exception
                    lblSalario.Text = 0.0
                End Try
                ' The reader is closed before dr is reused for the sales query.
                dr.Close()


                dr = clnVal.Calc13V(dgv.CurrentRow.Cells(3).Value)
                Try
                    If dr.Read Then
                        lblVendas.Text = FormatCurrency(CStr(dr.Item("valor") / wTMes), 2)
                    End If
                Catch ex As Exception
                    lblVendas.Text = 0.0
                End Try
                dr.Close()

            Else
                Label8.Visible = False
                Label7.Visible = False
                lblSalario.Visible = False
                lblVendas.Visible = False
            End If

            txtValor.Focus()


        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the percentage box for the three percentage-based descriptions and to
    ''' btnGravar otherwise. The key filter then lets through only digits, backspace and a single
    ''' comma. A typed point is turned into a comma, so typing "12.5" yields "12,5".
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If cmbDescricao.Text = "Comissão" Or cmbDescricao.Text = "1a Parcela 13o Sal" Or cmbDescricao.Text = "13o Salário" Then
                txtComissao.Focus()
            Else
                btnGravar.Focus()
            End If
        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        ' A second comma is replaced when the text already contains one, so "12,5" cannot become
        ' "12,5,".
        If e.KeyChar = "," And InStr(txtValor.Text, ",") <> 0 Then
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' The percentage box is shown only for Comissão and the two 13th-salary kinds.
    ''' cmbDescricao_Validating applies the same rule, so the box is correct whichever of the two
    ''' controls is left last.
    ''' </summary>
    Private Sub txtValor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValor.Validating
        If cmbDescricao.Text = "Comissão" Or cmbDescricao.Text = "1a Parcela 13o Sal" Or cmbDescricao.Text = "13o Salário" Then
            txtComissao.Visible = True
            Label3.Visible = True
        Else
            txtComissao.Visible = False
            Label3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Enter goes straight to btnGravar. The filter uses the same rule as txtValor: digits,
    ''' backspace and one comma, with a point turned into a comma.
    ''' </summary>
    Private Sub txtComissao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComissao.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            btnGravar.Focus()
        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtComissao.Text, ",") <> 0 Then
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule as txtValor_Validating, applied when focus leaves the description
    ''' combo.
    ''' </summary>
    Private Sub cmbDescricao_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbDescricao.Validating
        If cmbDescricao.Text = "Comissão" Or cmbDescricao.Text = "1a Parcela 13o Sal" Or cmbDescricao.Text = "13o Salário" Then
            txtComissao.Visible = True
            Label3.Visible = True
        Else
            txtComissao.Visible = False
            Label3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Pay slip for dgv's current employee. "Yes" writes a 42-column text slip to Texto.txt in
    ''' Login.wLocalImp and runs impre.bat. "No" prints the graphical slip to the default printer
    ''' with no dialog or preview. Nothing happens when dgv has no rows.
    ''' </summary>
    Private Sub btnRela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRela.Click

        If dgv.RowCount - 1 < 0 Then
            Exit Sub
        End If
        Dim Texto, WTexto, Wcolunas1, compl As String
        ' The slip starts from the first calculation row in both branches, because
        ' m_PrintDocument_PrintPage resumes from wdados.
        wdados = 0
        paginaAtual = 1
        L = 0

        Dim wresp As Integer
        wresp = MessageBox.Show("Emitir em Formulário Resumido ? ", "Tipo da Impressão", MessageBoxButtons.YesNo)
        If wresp = vbYes Then

            Dim SaveFileDialog1 As New SaveFileDialog()
            Texto = ""
            ' Opening the writer this way replaces any earlier Texto.txt.
            Dim arquivo As New System.IO.StreamWriter(Login.wLocalImp & "\Texto.txt")
            Texto = Texto & "*----------------------------------------*" & vbCrLf
            Texto = Texto & Login.wEmpreNome & vbCrLf
            Texto = Texto & Login.wEmpEnder & vbCrLf
            Texto = Texto & "   " & Login.wEmpTel & vbCrLf
            Texto = Texto & "------------------------------------------" & vbCrLf
            Texto = Texto & "|           < < Holeritt > >             |" & vbCrLf
            Texto = Texto & "------------------------------------------" & vbCrLf
            Texto = Texto & " --> " & Me.dtpInicio.Text & " a " & Me.dtpFinal.Text & vbCrLf
            Texto = Texto & "------------------------------------------" & vbCrLf
            Texto = Texto & CStr(dgv.CurrentRow.Cells(0).Value) & vbCrLf
            Texto = Texto & CStr(dgv.CurrentRow.Cells(1).Value) & vbCrLf
            Texto = Texto & "------------------------------------------" & vbCrLf
            Texto = Texto & " Descrição                         Valor" & vbCrLf
            Texto = Texto & "------------------------------------------" & vbCrLf

            ' Each calculation row becomes one fixed-width line. The description is padded with
            ' dots and cut to 20 characters, cell 2 is added and padded with spaces up to 30, and
            ' the currency value follows. For "SALÁRIO" and "30", the line is "SALÁRIO" plus 13
            ' dots, then "30" and 8 spaces, then the amount. A cell 2 longer than 10 characters is
            ' cut.
            While wdados <= dgvCalculos.RowCount - 1


                L = L + 1

                WTexto = CStr(dgvCalculos.Rows(wdados).Cells(0).Value) & ".............................."
                Wcolunas1 = WTexto.Substring(0, 20) & CStr(dgvCalculos.Rows(wdados).Cells(2).Value) & "            "
                compl = Wcolunas1.Substring(0, 30) & FormatCurrency(CDbl(CStr(dgvCalculos.Rows(wdados).Cells(3).Value)), 2)
                Texto = Texto & compl & vbCrLf

                wdados = wdados + 1
            End While
            Texto = Texto & "------------------------------------------" & vbCrLf
            ' The total reuses the net amount that CarregaGrid3 wrote to lblReceber rather than
            ' summing again.
            Texto = Texto & "TOTAL.." & FormatCurrency(CDbl(Me.lblReceber.Text), 2) & vbCrLf
            Texto = Texto & "------------------------------------------" & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & "__________________________________________" & vbCrLf
            Texto = Texto & "    Visto do Funcionário" & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & " " & vbCrLf
            Texto = Texto & "------------------------------------------" & vbCrLf

            ' The text is upper-cased, and only the accented capitals Ç, Ã, Õ, É and Í are
            ' replaced. "Descrição" becomes "DESCRICAO", while Á in "SALÁRIO" is kept.
            Texto = Replace(Texto.ToUpper, "Ç", "C")
            Texto = Replace(Texto.ToUpper, "Ã", "A")
            Texto = Replace(Texto.ToUpper, "Õ", "O")
            Texto = Replace(Texto.ToUpper, "É", "E")
            Texto = Replace(Texto.ToUpper, "Í", "I")

            ' A printer-specific last line is appended: one sequence when Login.wModeloImpressora
            ' reads as 7, another for every other value.
            If Val(Login.wModeloImpressora) = 7 Then
                Texto = Texto & Chr(27) & "i" & vbCrLf
            Else
                Texto = Texto & "w" & vbCrLf
            End If

            arquivo.Write(Texto)
            arquivo.Close()

            ' impre.bat is resolved from the working directory and started without waiting, so
            ' this handler returns while the batch may still be running.
            Call Shell("impre.bat", AppWinStyle.MinimizedFocus, False)

            If System.IO.File.Exists(Application.StartupPath & "\texto.txt") = True Then
            End If

        Else

            ' The new instance attaches m_PrintDocument_PrintPage through WithEvents. Print sends
            ' the page to the default printer.
            m_PrintDocument = New System.Drawing.Printing.PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument.DefaultPageSettings.Landscape = False
            m_PrintDocument.Print()

        End If

    End Sub

    ''' <summary>
    ''' Draws the single-page slip. The employee name and user name come first, then one line per
    ''' dgvCalculos row from wdados on, showing description, cell 1, cell 2 when positive and the
    ''' currency value. The total from lblReceber, an optional logo, the footer and the page number
    ''' follow. HasMorePages is set False whatever the row count.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim YPos As Single = 0
        Dim lineHeight As Single = 0
        Dim leftMargin, topMargin, rightMargin, bottomMargin As Single


        Dim Qlinha4 As Integer = 0
        Dim Qlinha1 As Integer = 0
        leftMargin = e.MarginBounds.Left
        ' Rows start 100 units below the top margin.
        topMargin = e.MarginBounds.Top + 100
        rightMargin = e.MarginBounds.Right
        bottomMargin = e.MarginBounds.Bottom
        Dim LinePen As New Pen(Color.Black, 1)

        Dim textfont As Font
        Dim textfont1 As Font
        Dim textfontTit0 As Font
        Dim textfontTit3 As Font
        Dim textfontTit4 As Font

        ' The left edge is fixed at 20 whatever margins the page settings give.
        leftMargin = 20
        ' When Login.wLinha4 is "04", every font except the 12-point title is one point smaller.
        If Login.wLinha4 <> "04" Then
            textfont = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            textfontTit0 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            textfontTit3 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            textfontTit4 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            textfont1 = New Font(Login.wFonteTipoPedido, 8)
        Else
            textfont = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            textfontTit0 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            textfontTit3 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            textfontTit4 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            textfont1 = New Font(Login.wFonteTipoPedido, 7)
        End If

        Qlinha4 = 0
        Qlinha1 = 0
        e.Graphics.DrawString(dgv.CurrentRow.Cells(0).Value, textfont1, Brushes.Black, leftMargin + 80, 35, New StringFormat)

        e.Graphics.DrawString("Usuario.:", textfontTit4, Brushes.Blue, leftMargin + 510, 25, New StringFormat)
        e.Graphics.DrawString(Login.UsernameTextBox.Text.ToLower, textfontTit4, Brushes.Blue, leftMargin + 590, 25, New StringFormat)

        e.Graphics.DrawLine(LinePen, leftMargin, 50, rightMargin, 50)
        e.Graphics.DrawString("Demonstrativo de Pgto", textfontTit3, Brushes.Black, leftMargin, 70, New StringFormat)

        YPos = 80
        Dim lWDescr As String
        Dim lWReferen As String
        Dim lWProve As String
        Dim lWDesco As String


        While wdados <= dgvCalculos.RowCount - 1

            Qlinha1 = Qlinha1 + 1
            lWDescr = dgvCalculos.Rows(wdados).Cells(0).Value
            lWReferen = dgvCalculos.Rows(wdados).Cells(1).Value
            lWProve = dgvCalculos.Rows(wdados).Cells(2).Value
            lWDesco = dgvCalculos.Rows(wdados).Cells(3).Value

            ' Each row advances Qlinha4 twice, so rows sit two text lines apart. The extra 20
            ' units only place the rule under the row. With a top of 200 and a line height of 13,
            ' rows are drawn at 200, 226, 252 and so on.
            YPos = topMargin + (Qlinha4 * textfont1.GetHeight(e.Graphics))
            e.Graphics.DrawString(lWDescr, textfontTit4, Brushes.Black, leftMargin, YPos, New StringFormat)
            e.Graphics.DrawString(lWReferen, textfontTit4, Brushes.Black, leftMargin + 110, YPos, New StringFormat)
            ' The value in cell 2 is drawn only when Val reads it as positive, so zero or
            ' non-numeric values leave the column blank.
            If Val(lWProve) > 0 Then
                e.Graphics.DrawString(lWProve, textfontTit4, Brushes.Black, leftMargin + 150, YPos, New StringFormat)
            End If
            e.Graphics.DrawString(Format(CDbl(lWDesco), "c2"), textfontTit4, Brushes.Black, leftMargin + 190, YPos, New StringFormat)

            Qlinha4 = Qlinha4 + 1
            YPos = YPos + 20
            e.Graphics.DrawLine(LinePen, leftMargin, YPos, 280, YPos)

            Qlinha4 = Qlinha4 + 1
            wdados = wdados + 1
        End While
        ' The total line goes 20 units below the rule drawn under the last row.
        YPos = YPos + 20
        e.Graphics.DrawString("Valor a Receber: ", textfontTit4, Brushes.Black, leftMargin, YPos, New StringFormat)
        e.Graphics.DrawString(lblReceber.Text, textfontTit4, Brushes.Black, leftMargin + 90, YPos, New StringFormat)


        If System.IO.File.Exists(Application.StartupPath & "\fotos\logo.jpg") = True Then
            ' Image.FromFile keeps the file locked until the image is disposed. The Using block
            ' releases it right after drawing.
            Using logo As Image = Image.FromFile(Application.StartupPath & "\fotos\logo.jpg")
                e.Graphics.DrawImage(logo, 30, 20)
            End Using
        End If


        e.Graphics.DrawLine(LinePen, leftMargin, bottomMargin, rightMargin, bottomMargin)
        e.Graphics.DrawString("Empresa Exemplo Sistemas - contato@exemplo.example", textfontTit4, Brushes.Black, leftMargin, bottomMargin, New StringFormat)
        Qlinha4 = Qlinha4 + CInt(textfont1.GetHeight(e.Graphics))

        Qlinha4 = Qlinha4 + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, textfontTit4, Brushes.Black, rightMargin - 50, bottomMargin, New StringFormat)
        paginaAtual = paginaAtual + 1
        e.HasMorePages = False

        ' Pens and fonts are created anew on every page, so they are disposed on every page too.
        LinePen.Dispose()
        textfont.Dispose()
        textfont1.Dispose()
        textfontTit0.Dispose()
        textfontTit3.Dispose()
        textfontTit4.Dispose()
    End Sub

    ''' <summary>
    ''' Payroll of all employees in dgv. "Yes" shows page setup and prints only if that dialog is
    ''' confirmed. "No" shows page setup, ignores its result and opens the preview.
    ''' </summary>
    Private Sub btnFolha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolha.Click
        Dim wresp As Integer = MessageBox.Show("Confirma Impressão da Folha? " & cmbEmpresa.Text, "Periodo: " & Me.dtpInicio.Text & " a " & Me.dtpFinal.Text, MessageBoxButtons.YesNo)

        ' These resets cover the first run. BeginPrint repeats them because the preview renders
        ' the document, and printing from the preview runs it again.
        paginaAtual = 1
        wdados = 0
        wLinhas = 0
        wValorBrutoFolha = 0
        wValorLiquidoFolha = 0

        If wresp = vbYes Then
            m_PrintDocument2 = New System.Drawing.Printing.PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument2.PrinterSettings.DefaultPageSettings.Landscape = False
            PageSetupDialog1.Document = m_PrintDocument2
            PageSetupDialog1.PageSettings.Landscape = False
            If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            m_PrintDocument2.Print()
        Else
            m_PrintDocument2 = New System.Drawing.Printing.PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument2.PrinterSettings.DefaultPageSettings.Landscape = False
            PageSetupDialog1.Document = m_PrintDocument2
            PageSetupDialog1.PageSettings.Landscape = False
            PageSetupDialog1.ShowDialog()
            PrintPreviewDialog1.Document = (m_PrintDocument2)
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Runs at the start of every print or preview job, so each run starts from the first employee
    ''' with zero totals and page 1.
    ''' </summary>
    Private Sub m_PrintDocument2_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument2.BeginPrint
        paginaAtual = 1
        wdados = 0
        wLinhas = 0
        wValorBrutoFolha = 0
        wValorLiquidoFolha = 0
    End Sub
    ''' <summary>
    ''' Draws employees in two columns, switching sides with wTcod, until the estimated line
    ''' capacity is used up. Each block lists the employee's matching dgv2 rows, a credit subtotal,
    ''' at least eleven lines, the total of debits and the net. The net is the sum of all non-sales
    ''' rows, so debits stored negative reduce it: SALÁRIO 1500 and VALE -200 give a subtotal of
    ''' 1500, debits of -200 and a net of 1300. Pages continue while employees remain.
    ''' </summary>
    Private Sub m_PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument2.PrintPage
        Dim YPos As Single = 0
        Dim lineHeight As Single = 0
        Dim leftMargin, topMargin, rightMargin, bottomMargin As Single


        Dim Qlinha4 As Integer = 0
        Dim Qlinha1 As Integer = 0
        leftMargin = e.MarginBounds.Left
        topMargin = e.MarginBounds.Top + 100
        rightMargin = e.MarginBounds.Right
        bottomMargin = e.MarginBounds.Bottom
        Dim LinePen As New Pen(Color.Black, 1)

        Dim textfont As Font
        Dim textfont1 As Font
        Dim textfontTit0 As Font
        Dim textfontTit3 As Font
        Dim textfontTit4 As Font

        Dim wDescricao As String
        Dim wBase1 As String
        Dim wProv As String
        Dim wDesco As String
        Dim wLComplementa As String = " "
        Dim wRComplementa As String = " "
        Dim wTcod As String
        Dim wQtd As Integer
        Dim wEspecie1 As String
        ' Every page starts in the left column, because wTcod is a local reset on each call.
        wTcod = "A"
        wQtd = 0
        wEspecie1 = 0
        Dim wTDesco As Double = 0
        Dim wValor1 As Double = 0
        Dim wValor2 As Double = 0

        leftMargin = 20
        If Login.wLinha4 <> "04" Then
            textfont = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            textfontTit0 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            textfontTit3 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            textfontTit4 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            textfont1 = New Font(Login.wFonteTipoPedido, 8)
        Else
            textfont = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            textfontTit0 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            textfontTit3 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            textfontTit4 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            textfont1 = New Font(Login.wFonteTipoPedido, 7)
        End If

        ' Four lines are counted for the header before any employee is placed.
        Qlinha4 = 4
        Qlinha1 = 0

        If RBFolha.Checked Then
            e.Graphics.DrawString("Folha de Pgto", textfont, Brushes.Blue, leftMargin + 120, 15, New StringFormat)
        Else
            e.Graphics.DrawString("13º Salário", textfont, Brushes.Blue, leftMargin + 120, 15, New StringFormat)
        End If

        e.Graphics.DrawString(cmbEmpresa.Text, textfont, Brushes.Black, leftMargin + 120, 35, New StringFormat)

        e.Graphics.DrawString("Usuario.:", textfontTit4, Brushes.Blue, leftMargin + 580, 15, New StringFormat)
        e.Graphics.DrawString(Login.UsernameTextBox.Text.ToLower, textfontTit4, Brushes.Blue, leftMargin + 650, 15, New StringFormat)
        e.Graphics.DrawString(Date.Now, textfontTit4, Brushes.Black, leftMargin + 580, 35, New StringFormat)

        e.Graphics.DrawLine(LinePen, leftMargin, 60, rightMargin, 60)


        Dim QLregPQterminar As Single
        YPos = 70
        ' Capacity is the margin height divided by the line height, minus 4. A margin height of
        ' 900 with 13.6-unit lines gives about 62.2.
        QLregPQterminar = CSng(e.MarginBounds.Height / textfontTit4.GetHeight(e.Graphics)) - 4
        Qlinha4 = Qlinha4 + 1
        ' The vertical rule at x 370 separates the left and right columns down to the bottom
        ' margin.
        e.Graphics.DrawLine(LinePen, 370, YPos, 370, bottomMargin)

        wLinhas = 0
        While Qlinha4 < QLregPQterminar AndAlso wdados <= dgv.RowCount - 1

            ' On a page's first employee YPos is still 70, so no separator is drawn above it.
            If YPos > 70 Then
                YPos = YPos + 20
                e.Graphics.DrawLine(LinePen, leftMargin, YPos, rightMargin, YPos)
                YPos = YPos + 20
            End If

            Qlinha1 = 0
            Dim wFuncODE As String = dgv.Rows(wdados).Cells(3).Value
            wDescricao = dgv.Rows(wdados).Cells(0).Value
            ' Names are cut to 35 characters so they fit in one column.
            If wDescricao.Length > 35 Then
                wDescricao = wDescricao.Substring(0, 35)
            End If

            ' The left block records its starting Y and line count. The right block restores both
            ' so the two blocks start side by side.
            If wTcod = "A" Then
                e.Graphics.DrawString(wDescricao, textfont, Brushes.Black, leftMargin, YPos, New StringFormat)
                wQtd = YPos
                wEspecie1 = wLinhas

            Else
                YPos = wQtd
                wLinhas = wEspecie1
                e.Graphics.DrawString(wDescricao, textfont, Brushes.Black, leftMargin + 370, YPos, New StringFormat)

            End If
            YPos = YPos + 20

            Qlinha4 = Qlinha4 + 1
            wLinhas = wLinhas + 1

            ' Per-employee totals and subtotal flags start afresh for each block.
            wdados2 = 0
            wValor1 = 0
            wLComplementa = " "
            wRComplementa = " "
            wTDesco = 0
            wValor2 = 0

            ' dgv2 is scanned in full for every employee, so the work grows with employees times
            ' dgv2 rows.
            While wdados2 <= dgv2.RowCount - 1


                If CB2Par.CheckState = CheckState.Checked And RBDecimo.Checked Then 'Mostra apenas a 2a parcela do 13 salario
                    If CStr(dgv2.Rows(wdados2).Cells(0).Value) <> "1A PARCELA 13O SAL" Then
                        If wFuncODE = CStr(dgv2.Rows(wdados2).Cells(1).Value) Then
                            Qlinha1 = Qlinha1 + 1
                            Dim vWDescricao As String = dgv2.Rows(wdados2).Cells(0).Value
                            Dim vWBase As String = dgv2.Rows(wdados2).Cells(2).Value
                            Dim vWProv As String = dgv2.Rows(wdados2).Cells(3).Value
                            Dim vWDesco As String = dgv2.Rows(wdados2).Cells(4).Value

                            If wTcod = "A" Then
                                ' The credit subtotal is drawn and added to the gross at the first
                                ' "D" row. dgv2 must therefore list an employee's credits before
                                ' the debits. Credits after that point reach the net but not the
                                ' gross. An employee with no "D" row adds his credits below.
                                If vWBase = "D" And wLComplementa = " " Then
                                    YPos = YPos + 10
                                    e.Graphics.DrawLine(LinePen, leftMargin + 230, YPos, 350, YPos)
                                    Qlinha1 = Qlinha1 + 1
                                    YPos = YPos + 10
                                    Qlinha4 = Qlinha4 + 1
                                    e.Graphics.DrawString(Format(wValor1, "c2").PadLeft(16), textfont, Brushes.Black, leftMargin + 220, YPos, New StringFormat)
                                    wLComplementa = "*"
                                    YPos = YPos + 20
                                    Qlinha4 = Qlinha4 + 1

                                    wValorBrutoFolha = CDbl(wValorBrutoFolha) + wValor1
                                End If


                                ' Debits are summed separately only for the "Total de Débitos"
                                ' line. The net still comes from wValor1.
                                If vWBase = "D" Then
                                    wTDesco = wTDesco + vWDesco
                                End If

                                e.Graphics.DrawString(vWDescricao, textfontTit4, Brushes.Black, leftMargin, YPos, New StringFormat)
                                e.Graphics.DrawString(vWBase, textfontTit4, Brushes.Black, leftMargin + 140, YPos, New StringFormat)
                                ' vWProv is compared with a number by implicit conversion.
                                If vWProv > 0 Then
                                    e.Graphics.DrawString(vWProv, textfontTit4, Brushes.Black, leftMargin + 180, YPos, New StringFormat)
                                End If
                                e.Graphics.DrawString(Format(CDbl(vWDesco), "c2").PadLeft(16), textfontTit4, Brushes.Black, leftMargin + 230, YPos, New StringFormat)
                            Else
                                If vWBase = "D" And wRComplementa = " " Then
                                    YPos = YPos + 10
                                    e.Graphics.DrawLine(LinePen, leftMargin + 600, YPos, rightMargin, YPos)
                                    Qlinha1 = Qlinha1 + 1
                                    YPos = YPos + 10
                                    Qlinha4 = Qlinha4 + 1
                                    e.Graphics.DrawString(Format(wValor1, "c2").PadLeft(20), textfont, Brushes.Black, leftMargin + 600, YPos, New StringFormat)
                                    wRComplementa = "*"
                                    YPos = YPos + 20
                                    Qlinha4 = Qlinha4 + 1
                                    wValorBrutoFolha = CDbl(wValorBrutoFolha) + wValor1
                                End If

                                If vWBase = "D" Then
                                    wValor2 = wValor2 + vWDesco
                                End If

                                e.Graphics.DrawString(vWDescricao, textfontTit4, Brushes.Black, leftMargin + 370, YPos, New StringFormat)
                                e.Graphics.DrawString(vWBase, textfontTit4, Brushes.Black, leftMargin + 530, YPos, New StringFormat)
                                If Val(vWProv) > 0 Then
                                    e.Graphics.DrawString(vWProv, textfontTit4, Brushes.Black, leftMargin + 550, YPos, New StringFormat)
                                End If
                                e.Graphics.DrawString(Format(CDbl(vWDesco), "c2").PadLeft(20), textfontTit4, Brushes.Black, leftMargin + 600, YPos, New StringFormat)

                            End If

                            ' Each detail row takes 20 units and one capacity line.
                            YPos = YPos + 20
                            Qlinha4 = Qlinha4 + 1

                            ' Sales rows are shown but left out of the net, matching the sum in
                            ' CarregaGrid3.
                            If Trim(vWDescricao) <> "VENDAS" And Trim(vWDescricao) <> "VENDAS LOJA" Then
                                wValor1 = wValor1 + vWDesco
                            End If
                        End If
                    End If

                Else 'Mostra opções Folha + 13Sal das linhas de calculos 
                    ' Without the second-installment filter, every row of the employee is listed,
                    ' including first-installment rows. The T column is not drawn in this branch.
                    If wFuncODE = CStr(dgv2.Rows(wdados2).Cells(1).Value) Then
                        Qlinha1 = Qlinha1 + 1
                        Dim vWDescricao As String = dgv2.Rows(wdados2).Cells(0).Value
                        Dim vWBase As String = dgv2.Rows(wdados2).Cells(2).Value
                        Dim vWProv As String = dgv2.Rows(wdados2).Cells(3).Value
                        Dim vWDesco As String = dgv2.Rows(wdados2).Cells(4).Value


                        If wTcod = "A" Then
                            ' Same subtotal rule as in the filtered branch: drawn once per block
                            ' at the first "D" row and added to the gross.
                            If vWBase = "D" And wLComplementa = " " Then
                                YPos = YPos + 10
                                e.Graphics.DrawLine(LinePen, leftMargin + 230, YPos, 350, YPos)
                                Qlinha1 = Qlinha1 + 1
                                YPos = YPos + 10
                                Qlinha4 = Qlinha4 + 1
                                e.Graphics.DrawString(Format(wValor1, "c2").PadLeft(16), textfont, Brushes.Black, leftMargin + 220, YPos, New StringFormat)
                                wLComplementa = "*"
                                YPos = YPos + 20
                                Qlinha4 = Qlinha4 + 1
                                wValorBrutoFolha = CDbl(wValorBrutoFolha) + wValor1
                            End If

                            ' Same separate debit sum as in the filtered branch, used only for the
                            ' "Total de Débitos" line.
                            If vWBase = "D" Then
                                wTDesco = wTDesco + vWDesco
                            End If

                            e.Graphics.DrawString(vWDescricao, textfontTit4, Brushes.Black, leftMargin, YPos, New StringFormat)
                            If vWProv > 0 Then
                                e.Graphics.DrawString(vWProv, textfontTit4, Brushes.Black, leftMargin + 180, YPos, New StringFormat)
                            End If
                            e.Graphics.DrawString(Format(CDbl(vWDesco), "c2").PadLeft(16), textfontTit4, Brushes.Black, leftMargin + 230, YPos, New StringFormat)
                        Else
                            If vWBase = "D" And wRComplementa = " " Then
                                YPos = YPos + 10
                                e.Graphics.DrawLine(LinePen, leftMargin + 600, YPos, rightMargin, YPos)
                                Qlinha1 = Qlinha1 + 1
                                YPos = YPos + 10
                                Qlinha4 = Qlinha4 + 1
                                e.Graphics.DrawString(Format(wValor1, "c2").PadLeft(20), textfont, Brushes.Black, leftMargin + 600, YPos, New StringFormat)
                                wRComplementa = "*"
                                YPos = YPos + 20
                                Qlinha4 = Qlinha4 + 1
                                wValorBrutoFolha = CDbl(wValorBrutoFolha) + wValor1
                            End If

                            If vWBase = "D" Then
                                wValor2 = wValor2 + vWDesco
                            End If

                            e.Graphics.DrawString(vWDescricao, textfontTit4, Brushes.Black, leftMargin + 370, YPos, New StringFormat)
                            If Val(vWProv) > 0 Then
                                e.Graphics.DrawString(vWProv, textfontTit4, Brushes.Black, leftMargin + 550, YPos, New StringFormat)
                            End If
                            e.Graphics.DrawString(Format(CDbl(vWDesco), "c2").PadLeft(20), textfontTit4, Brushes.Black, leftMargin + 600, YPos, New StringFormat)

                        End If

                        ' Same row spacing and net rule as in the filtered branch: sales rows
                        ' excluded.
                        YPos = YPos + 20
                        Qlinha4 = Qlinha4 + 1

                        If Trim(vWDescricao) <> "VENDAS" And Trim(vWDescricao) <> "VENDAS LOJA" Then
                            wValor1 = wValor1 + vWDesco
                        End If
                    End If


                End If

                wdados2 = wdados2 + 1
            End While

            Dim wLC, wRC As String
            ' Pads the block until it reaches eleven lines so blocks have a common minimum height.
            ' An employee with 4 rows and one subtotal line has Qlinha1 = 5, so 6 blank lines (120
            ' units) are added.
            While Qlinha1 <= 10



                Qlinha1 = Qlinha1 + 1
                wLC = "  "
                wRC = "  "
                If wTcod = "A" Then
                    e.Graphics.DrawString(wLC, textfontTit4, Brushes.Black, leftMargin, YPos, New StringFormat)
                    e.Graphics.DrawString(wRC, textfontTit4, Brushes.Black, leftMargin + 140, YPos, New StringFormat)
                Else
                    e.Graphics.DrawString(wLC, textfontTit4, Brushes.Black, leftMargin + 370, YPos, New StringFormat)
                    e.Graphics.DrawString(wRC, textfontTit4, Brushes.Black, leftMargin + 530, YPos, New StringFormat)
                End If
                YPos = YPos + 20
                Qlinha4 = Qlinha4 + 1
            End While

            ' Net totals accumulate into wValorLiquidoFolha through a CDbl round trip because the
            ' field is text. The gross picks up the block's credits here only when its subtotal
            ' flag is still " ".
            YPos = YPos + 10
            If wTcod = "A" Then
                e.Graphics.DrawString("Total de Débitos: " + Format(wTDesco, "c2"), textfontTit4, Brushes.Black, leftMargin, YPos, New StringFormat)
                e.Graphics.DrawString("Valor a Receber: ", textfontTit4, Brushes.Black, leftMargin, YPos + 20, New StringFormat)
                e.Graphics.DrawString(Format(wValor1, "c2").PadLeft(16), textfont, Brushes.Black, leftMargin + 220, YPos + 20, New StringFormat)
                wValorLiquidoFolha = CDbl(wValorLiquidoFolha) + wValor1
                If wLComplementa = " " Then wValorBrutoFolha = CDbl(wValorBrutoFolha) + wValor1
            Else
                e.Graphics.DrawString("Total de Débitos: " + Format(wValor2, "c2"), textfontTit4, Brushes.Black, leftMargin + 370, YPos, New StringFormat)
                e.Graphics.DrawString("Valor a Receber: ", textfontTit4, Brushes.Black, leftMargin + 370, YPos + 20, New StringFormat)
                e.Graphics.DrawString(Format(wValor1, "c2").PadLeft(16), textfont, Brushes.Black, leftMargin + 600, YPos + 20, New StringFormat)
                wValorLiquidoFolha = CDbl(wValorLiquidoFolha) + wValor1
                If wRComplementa = " " Then wValorBrutoFolha = CDbl(wValorBrutoFolha) + wValor1
            End If

            YPos = YPos + 20
            Qlinha4 = Qlinha4 + 1
            ' The next employee goes to the other column; after a right-column block the next one
            ' starts on the left.
            If wTcod = "A" Then
                wTcod = "B"
            Else
                wTcod = "A"
            End If


            YPos = YPos + 20
            wdados = wdados + 1
        End While

        e.Graphics.DrawLine(LinePen, leftMargin, bottomMargin, rightMargin, bottomMargin)

        ' The grand gross and net totals replace the footer text only on the page where the last
        ' employee was drawn.
        If wdados <= dgv.RowCount - 1 Then
            e.Graphics.DrawString("Empresa Exemplo Sistemas - contato@exemplo.example", textfontTit4, Brushes.Black, leftMargin, bottomMargin, New StringFormat)
        Else
            e.Graphics.DrawString("* * * * * * TOTAL BRUTO -> " + Format(CDbl(wValorBrutoFolha), "c2").PadLeft(16) + "        /        TOTAL LIQUIDO: " + Format(CDbl(wValorLiquidoFolha), "c2").PadLeft(16) + " * * * * * *", textfontTit4, Brushes.Black, leftMargin, bottomMargin, New StringFormat)

        End If

        Qlinha4 = Qlinha4 + CInt(textfont1.GetHeight(e.Graphics))
        Qlinha4 = Qlinha4 + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, textfontTit4, Brushes.Black, rightMargin - 50, bottomMargin, New StringFormat)
        paginaAtual = paginaAtual + 1

        ' HasMorePages stays True while dgv rows remain, and wdados carries over so the next page
        ' resumes at the next employee.
        If wdados <= dgv.RowCount - 1 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        If wdados > dgv.RowCount - 1 Then
            e.HasMorePages = False
        End If

        LinePen.Dispose()
        textfont.Dispose()
        textfont1.Dispose()
        textfontTit0.Dispose()
        textfontTit3.Dispose()
        textfontTit4.Dispose()

    End Sub

    ''' <summary>
    ''' Payment list. This document has no BeginPrint handler, so the cursor, the carried total and
    ''' the page number are reset here. Cancelling page setup prints nothing, and otherwise the list
    ''' goes straight to the printer.
    ''' </summary>
    Private Sub btnRelacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.Click
        wdados = 0
        wTotalRelacao = 0

        paginaAtual = 1

        m_PrintDocument3 = New System.Drawing.Printing.PrintDocument
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        m_PrintDocument3.PrinterSettings.DefaultPageSettings.Landscape = False
        PageSetupDialog1.Document = m_PrintDocument3
        PageSetupDialog1.PageSettings.Landscape = False
        If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        m_PrintDocument3.Print()

    End Sub
    ''' <summary>
    ''' Lists the dgv2 rows whose cell 6 equals the first two characters of cmbEmpresa.Text,
    ''' trimmed, and whose description is a salary, commission or 13th-salary payment kind. Each
    ''' listed row shows cell 5, cell 3 for commissions, and cell 4 as currency, and cell 4 is added
    ''' to the total. Rows are read from wdados on, so a new page resumes where the last one
    ''' stopped.
    ''' </summary>
    Private Sub m_PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument3.PrintPage
        Dim YPos As Single = 0
        Dim lineHeight As Single = 0
        Dim leftMargin, topMargin, rightMargin, bottomMargin As Single


        Dim Qlinha4 As Integer = 0
        Dim Qlinha1 As Integer = 0
        leftMargin = e.MarginBounds.Left
        topMargin = e.MarginBounds.Top + 100
        rightMargin = e.MarginBounds.Right
        bottomMargin = e.MarginBounds.Bottom
        Dim LinePen As New Pen(Color.Black, 1)

        Dim textfont As Font
        Dim textfont1 As Font
        Dim textfontTit0 As Font
        Dim textfontTit3 As Font
        Dim textfontTit4 As Font

        Dim wDescricao As String
        Dim wBase1 As String
        Dim wProv As String
        Dim wDesco As String
        Dim wFuncODEAnterior As String = ""
        ' Starting from wTotalRelacao carries the sum across pages. It is stored back after the
        ' loop.
        Dim wCalculoTotal As Double = wTotalRelacao


        leftMargin = 20
        If Login.wLinha4 <> "04" Then
            textfont = New Font(Login.wFonteTipoPedido, 9, FontStyle.Bold)
            textfontTit0 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            textfontTit3 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            textfontTit4 = New Font(Login.wFonteTipoPedido, 8, FontStyle.Italic)
            textfont1 = New Font(Login.wFonteTipoPedido, 8)
        Else
            textfont = New Font(Login.wFonteTipoPedido, 8, FontStyle.Bold)
            textfontTit0 = New Font(Login.wFonteTipoPedido, 12, FontStyle.Bold)
            textfontTit3 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Bold)
            textfontTit4 = New Font(Login.wFonteTipoPedido, 7, FontStyle.Italic)
            textfont1 = New Font(Login.wFonteTipoPedido, 7)
        End If

        Qlinha4 = 0
        Qlinha1 = 0
        e.Graphics.DrawString(cmbEmpresa.Text, textfont1, Brushes.Black, leftMargin + 80, 35, New StringFormat)

        e.Graphics.DrawString("Usuario.:", textfontTit4, Brushes.Blue, leftMargin + 510, 25, New StringFormat)
        e.Graphics.DrawString(Login.UsernameTextBox.Text.ToLower, textfontTit4, Brushes.Blue, leftMargin + 590, 25, New StringFormat)
        e.Graphics.DrawLine(LinePen, leftMargin, 70, rightMargin, 70)

        ' The title names the list and period, using the folha, second-installment or
        ' first-installment wording according to the mode and CB2Par.
        If RBFolha.Checked Then
            e.Graphics.DrawString("Relação de Folha de Pagamento - Referente ao Periodo de: " & Me.dtpInicio.Text & " a " & Me.dtpFinal.Text, textfont1, Brushes.Blue, leftMargin + 110, 55, New StringFormat)
        Else
            If CB2Par.CheckState = CheckState.Checked Then
                e.Graphics.DrawString("Relação de 13 Salario (2a Parcela) - Ref. ao Periodo de: " & Me.dtpInicio.Text & " a " & Me.dtpFinal.Text, textfont1, Brushes.Blue, leftMargin + 110, 55, New StringFormat)
            Else
                e.Graphics.DrawString("Relação de 13 Salario (1a Parcela) - Ref. ao Periodo de: " & Me.dtpInicio.Text & " a " & Me.dtpFinal.Text, textfont1, Brushes.Blue, leftMargin + 110, 55, New StringFormat)

            End If
        End If

        YPos = 90

        ' The page stops when fewer than 80 units remain above the bottom margin. Each listed row
        ' takes 40 units: the text, a rule and a gap.
        While wdados <= dgv2.RowCount - 1 AndAlso YPos + 80 <= bottomMargin

            If CStr(dgv2.Rows(wdados).Cells(6).Value) = Trim(cmbEmpresa.Text.Substring(0, 2)) Then
                If CStr(dgv2.Rows(wdados).Cells(0).Value) = "COMISSÃO" Or CStr(dgv2.Rows(wdados).Cells(0).Value) = "SALÁRIO" Or CStr(dgv2.Rows(wdados).Cells(0).Value) = "13O SALÁRIO" _
              Or CStr(dgv2.Rows(wdados).Cells(0).Value) = "1A PARCELA 13O SAL" Or CStr(dgv2.Rows(wdados).Cells(0).Value) = "1A PARCELA PAGA" Then


                    Qlinha1 = 0
                    wDescricao = dgv2.Rows(wdados).Cells(3).Value
                    wBase1 = dgv2.Rows(wdados).Cells(4).Value
                    wProv = dgv2.Rows(wdados).Cells(5).Value
                    ' CDbl of cell 4 throws for a value that does not convert to a number, which
                    ' ends the page's drawing.
                    wCalculoTotal = wCalculoTotal + CDbl(wBase1)

                    e.Graphics.DrawString(wProv, textfontTit4, Brushes.Black, leftMargin, YPos, New StringFormat)
                    If CStr(dgv2.Rows(wdados).Cells(0).Value) = "COMISSÃO" Then
                        e.Graphics.DrawString(wDescricao, textfontTit4, Brushes.Black, leftMargin + 450, YPos, New StringFormat)
                    End If
                    e.Graphics.DrawString(Format(CDbl(wBase1), "c2"), textfontTit4, Brushes.Black, leftMargin + 600, YPos, New StringFormat)


                    YPos = YPos + 20
                    wLinhas = wLinhas + 1
                    e.Graphics.DrawLine(LinePen, leftMargin, YPos, rightMargin, YPos)
                    YPos = YPos + 20


                    Qlinha4 = Qlinha4 + 1
                End If
            End If


            wdados = wdados + 1
        End While
        wTotalRelacao = wCalculoTotal
        ' The grand total is drawn only on the page that reaches the end of dgv2.
        If wdados > dgv2.RowCount - 1 Then
            e.Graphics.DrawString(Format(wCalculoTotal, "c2"), textfontTit4, Brushes.Black, leftMargin + 470, YPos, New StringFormat)
        End If

        If System.IO.File.Exists(Application.StartupPath & "\fotos\logo.jpg") = True Then
            Using logo As Image = Image.FromFile(Application.StartupPath & "\fotos\logo.jpg")
                e.Graphics.DrawImage(logo, 20, 10)
            End Using
        End If

        e.Graphics.DrawLine(LinePen, leftMargin, bottomMargin, rightMargin, bottomMargin)
        e.Graphics.DrawString("Empresa Exemplo Sistemas - contato@exemplo.example", textfontTit4, Brushes.Black, leftMargin, bottomMargin, New StringFormat)
        Qlinha4 = Qlinha4 + CInt(textfont1.GetHeight(e.Graphics))

        Qlinha4 = Qlinha4 + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, textfontTit4, Brushes.Black, rightMargin - 50, bottomMargin, New StringFormat)
        paginaAtual = paginaAtual + 1
        ' The payment list continues on further pages while dgv2 rows remain.
        e.HasMorePages = wdados <= dgv2.RowCount - 1

        LinePen.Dispose()
        textfont.Dispose()
        textfont1.Dispose()
        textfontTit0.Dispose()
        textfontTit3.Dispose()
        textfontTit4.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps the description list in step with the type chosen by mouse or arrow keys. The lists
    ''' must match those in cmbTipoLan_KeyPress and cmbTipoLan_Validating.
    ''' </summary>
    Private Sub cmbTipoLan_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoLan.SelectedValueChanged
        If cmbTipoLan.Text = "Crédito" Then
            cmbDescricao.Items.Clear()
            cmbDescricao.Items.Add("Vendas")
            cmbDescricao.Items.Add("Vendas Loja")
            cmbDescricao.Items.Add("Salário")
            cmbDescricao.Items.Add("Salário Família")
            cmbDescricao.Items.Add("1a Parcela 13o Sal")
            cmbDescricao.Items.Add("13o Salário")
            cmbDescricao.Items.Add("Férias")
            cmbDescricao.Items.Add("Premio(Extra)")
            cmbDescricao.Items.Add("Outros(Créditos)")
            cmbDescricao.Items.Add("Comissão")
        Else
            cmbDescricao.Items.Clear()
            cmbDescricao.Items.Add("Vale Dinheiro")
            cmbDescricao.Items.Add("Vale Mercadoria")
            cmbDescricao.Items.Add("Vale Transporte")
            cmbDescricao.Items.Add("Vale Refeição")
            cmbDescricao.Items.Add("INSS")
            cmbDescricao.Items.Add("INSS S/Férias")
            cmbDescricao.Items.Add("INSS S/13o Sal")
            cmbDescricao.Items.Add("Cont.Sindical")
            cmbDescricao.Items.Add("Cont.Assistencial")
            cmbDescricao.Items.Add("Cont. Confederativa")
            cmbDescricao.Items.Add("Quebra de Caixa")
            cmbDescricao.Items.Add("Pensão")
            cmbDescricao.Items.Add("IRRF")
            cmbDescricao.Items.Add("Outros(Débitos)")
            cmbDescricao.Items.Add("Faltas")

        End If
        cmbDescricao.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the list when focus leaves the type combo. Like the other two copies, it resets the
    ''' description to the first item.
    ''' </summary>
    Private Sub cmbTipoLan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbTipoLan.Validating
        If cmbTipoLan.Text = "Crédito" Then
            cmbDescricao.Items.Clear()
            cmbDescricao.Items.Add("Vendas")
            cmbDescricao.Items.Add("Vendas Loja")
            cmbDescricao.Items.Add("Salário")
            cmbDescricao.Items.Add("Salário Família")
            cmbDescricao.Items.Add("1a Parcela 13o Sal")
            cmbDescricao.Items.Add("13o Salário")
            cmbDescricao.Items.Add("Férias")
            cmbDescricao.Items.Add("Premio(Extra)")
            cmbDescricao.Items.Add("Outros(Créditos)")
            cmbDescricao.Items.Add("Comissão")
        Else
            cmbDescricao.Items.Clear()
            cmbDescricao.Items.Add("Vale Dinheiro")
            cmbDescricao.Items.Add("Vale Mercadoria")
            cmbDescricao.Items.Add("Vale Transporte")
            cmbDescricao.Items.Add("Vale Refeição")
            cmbDescricao.Items.Add("INSS")
            cmbDescricao.Items.Add("INSS S/Férias")
            cmbDescricao.Items.Add("INSS S/13o Sal")
            cmbDescricao.Items.Add("Cont.Sindical")
            cmbDescricao.Items.Add("Cont.Assistencial")
            cmbDescricao.Items.Add("Cont. Confederativa")
            cmbDescricao.Items.Add("Quebra de Caixa")
            cmbDescricao.Items.Add("Pensão")
            cmbDescricao.Items.Add("IRRF")
            cmbDescricao.Items.Add("Outros(Débitos)")
            cmbDescricao.Items.Add("Faltas")

        End If
        cmbDescricao.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Folha mode reloads dgvCalculos and dgv2 and hides CB2Par, which applies only to the 13th
    ''' salary. CarregaGrid3 is not rerun, so lblReceber keeps its previous value until another
    ''' event reloads it.
    ''' </summary>
    Private Sub RBFolha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBFolha.Click
        CarregaGrid2()
        CarregaGrid4()
        CB2Par.Visible = False
    End Sub

    ''' <summary>
    ''' 13th-salary mode reloads the same two grids and shows CB2Par so the second installment can
    ''' be chosen.
    ''' </summary>
    Private Sub RBDecimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDecimo.Click
        CarregaGrid2()
        CarregaGrid4()
        CB2Par.Visible = True

    End Sub
    ''' <summary>
    ''' Only dgvCalculos depends on CB2Par. CarregaGrid4 ignores it, and the payroll print applies
    ''' the second-installment filter while drawing.
    ''' </summary>
    Private Sub CB2Par_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB2Par.Click
        CarregaGrid2()

    End Sub

End Class
