' Shows one bank account's cash sheet for a chosen month in a grid, lets the user add, correct and
' delete entries, and prints the sheet in one of two layouts. Refreshing loads the rows with
' CarregaGrid and, when the month has no "Saldo Inicial" row yet, seeds the month through
' CriaFolhaCaixa and reloads. SomaRegistros then fills the daily sums, and a loop builds the
' running balance, colors and totals. The save, correct and delete handlers repeat that same
' reload, sum and recompute sequence. The shared row cursor wdados is reused by every loop and by
' both print handlers, so each loop resets it before use.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Public Class FolhaCaixa
    ''' <summary>
    ''' Page number drawn on each page of the paged print; reset to 1 when printing starts and after
    ''' the last page.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' wdados is the row cursor shared by all loops and by the paged print, which resumes from it
    ''' on each page; wtP records how printing was started (1 = straight to printer, 2 = preview).
    ''' </summary>
    Dim wdados, wLinhas, wtP As Integer
    ''' <summary>
    ''' WithEvents lets the Handles clauses below stay bound even though btnImprimir_Click assigns a
    ''' new PrintDocument on each print; this one drives the multi-page layout and m_PrintDocument2
    ''' the narrow single-page layout.
    ''' </summary>
    Private WithEvents m_PrintDocument As PrintDocument
    Private WithEvents m_PrintDocument2 As PrintDocument
    ''' <summary>
    ''' Declared String but used as a number: the balance loops rely on Visual Basic's implicit
    ''' conversion between string and number, so "0" plus a credit adds numerically.
    ''' </summary>
    Dim wSaldo As String = 0
    Dim wPrev As String = 0, wDia As String = 0, wLManu As String = 0, wProxData As String = ""
    ''' <summary>
    ''' Rebinds the grid to ClnBancos.ListaFolhaCaixa for the selected month and bank, then sets
    ''' widths, currency formats and alignments. Rebinding discards any balances or colors written
    ''' into the cells, so every caller runs SomaRegistros and the balance loop again afterward.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim dbMax As New ClnBancos
            With dbMax
                ' The month is the first two characters of cmbMes: if the text starts with "03",
                ' Val gives 3 and Trim turns it into "3", dropping the leading zero.
                .Mes = Trim(Val(Me.cmbMes.Text.Substring(0, 2)))
                .Ano = Me.cmbAno.Text
                .Unidade = 0
            End With
            ' The bank code is the first two characters of the combo item, which FolhaCaixa_Load
            ' builds as code, three spaces, bank and account; a one-digit code such as "7" gives
            ' "7 ", and Trim reduces it to "7".
            dgv.DataSource = dbMax.ListaFolhaCaixa(Trim(cmbBanco.Text.Substring(0, 2))).Tables(0)

            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro

            ' A missing column name throws here, and the Catch shows the message and leaves the
            ' grid partly formatted.
            dgv.Columns("Seq").Width = 40
            dgv.Columns("Data").Width = 70
            dgv.Columns("Descricao").Width = 200
            dgv.Columns("Credito").DefaultCellStyle.Format = "C2"
            dgv.Columns("Credito").Width = 80
            dgv.Columns("Debito").DefaultCellStyle.Format = "C2"
            dgv.Columns("Debito").Width = 80
            dgv.Columns("Saldo").DefaultCellStyle.Format = "C2"
            dgv.Columns("Saldo").Width = 90
            dgv.Columns("Tp").Width = 30
            dgv.Columns("Usuario").Width = 80

            ' Positions 0, 1 and 6 (sequence, date, type flag) are centered and 3 to 5 (credit,
            ' debit, balance) right-aligned; the description and user columns keep the default
            ' alignment.
            With dgv.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro")
        End Try

    End Sub

    ''' <summary>
    ''' Closes the form without saving anything pending in the entry boxes.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the combos to defaults and the current month and year, then fills the bank list from
    ''' ListarBanco, one item per row read.
    ''' </summary>
    Private Sub FolhaCaixa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbTipCor.SelectedIndex = 0
        cmbTipLan.SelectedIndex = 0
        cmbBanco.Items.Clear()
        cmbAno.SelectedIndex = 0
        ' Assumes cmbMes lists the twelve months in calendar order, so in March the index is 2.
        cmbMes.SelectedIndex = DateTime.Now.Month - 1
        ' Overwrites the SelectedIndex chosen just above with the current year as text.
        cmbAno.Text = (System.DateTime.Now.Year)
        Dim dr As SqlDataReader
        Dim dbs As New ClnBancos
        dr = dbs.ListarBanco("")
        While dr.Read = True
            cmbBanco.Items.Add(dr("codigo") & "   " & dr("Banco") & " - " & dr("Conta"))
        End While
        dr.Close()
        ' Selecting index 0 throws when ListarBanco returned no rows; the empty Catch leaves the
        ' combo blank in that case.
        Try
            cmbBanco.SelectedIndex = 0
        Catch ex As Exception

        End Try
        ' The amount boxes start at zero; their KeyPress handlers then allow only digits and a
        ' single comma.
        txtCredito.Text = 0.0
        txtDebito.Text = 0.0
        txtLanCred.Text = 0.0
        txtLanDeb.Text = 0.0

    End Sub

    ''' <summary>
    ''' Full refresh: reloads the month, seeds it if needed, recomputes daily sums and the running
    ''' balance, and shows the totals.
    ''' </summary>
    Private Sub btnAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtualizar.Click
        lblMes.Text = cmbMes.Text
        ' The header label keeps at most 15 characters of the bank item.
        If cmbBanco.Text.Length > 15 Then lblBanco.Text = cmbBanco.Text.Substring(0, 15) Else lblBanco.Text = cmbBanco.Text
        lblLoja.Text = "Matriz"
        lblSequencia.Text = 0


        CarregaGrid()

        Try
            ' Preselects the date of the current row so an entry can be saved without clicking the
            ' grid; with an empty grid CurrentRow is Nothing and the Catch skips this.
            lblData.Text = dgv.CurrentRow.Cells(1).Value
            lblDataCor.Text = dgv.CurrentRow.Cells(1).Value
        Catch ex As Exception

        End Try


        ' Looks for a row whose description is "Saldo Inicial" in any letter case; finding one
        ' means the month has already been seeded.
        Dim wsn As String = ""
        wdados = 0
        Do While wdados <= dgv.RowCount - 1
            If dgv.Rows(wdados).Cells(2).Value.ToString.ToUpper = "SALDO INICIAL" Then
                wsn = "S"
            End If
            wdados = wdados + 1
        Loop
        ' Seeds the month. On the first pass wData2 is already "1/MM/yyyy" when wx is reset to 0
        ' and wZero becomes "1", so a "Saldo Inicial" row with Fator 0 is created for day 1. Next
        ' then raises wx back to 1, and because wZero is no longer "0", days 1 to 31 each get a
        ' "Registro" row with Fator equal to the day: 32 calls in all.
        If wsn <> "S" Then
            Dim wZero As String, wx As Integer, wData2 As String = ""
            Dim dbs As ClnBancos
            wZero = "0"
            For wx = 1 To 31
                wData2 = wx & "/" & cmbMes.Text.Substring(0, 2) & "/" & cmbAno.Text
                dbs = New ClnBancos
                With dbs
                    .Registro = wData2
                    .Banco = Trim(cmbBanco.Text.Substring(0, 2))
                    .Mes = Trim(Val(Me.cmbMes.Text.Substring(0, 2)))
                    .Ano = Trim(cmbAno.Text)
                    .Unidade = 0
                    If wx = 1 And wZero = "0" Then
                        wx = 0 : wZero = 1
                        .Fator = 0
                        .Descricao = "Saldo Inicial"
                    Else
                        .Descricao = "Registro"
                        .Fator = wx

                    End If
                End With
                ' Any exception from CriaFolhaCaixa is swallowed, so the loop always continues
                ' through day 31.
                Try
                    dbs.CriaFolhaCaixa()
                Catch ex As Exception

                End Try
            Next
            ' Reloads so the seeded rows appear before the sums are computed.
            CarregaGrid()
        End If
        ' Daily sums must be in the credit and debit cells before the running balance below reads
        ' them.
        SomaRegistros()
        wdados = 0
        wSaldo = 0
        lblSaldo.Text = 0.0 : lblCredito.Text = 0.0 : lblDebito.Text = 0.0
        ' Running balance over the rows in grid order: credit 100 then debit 30 gives 100, then
        ' 70, in the balance column. The label totals add up the same way, since "0" plus 100
        ' yields 100 under implicit conversion.
        Do While wdados <= dgv.RowCount - 1
            wSaldo = wSaldo + (dgv.Rows(wdados).Cells(3).Value - dgv.Rows(wdados).Cells(4).Value)
            lblCredito.Text = lblCredito.Text + dgv.Rows(wdados).Cells(3).Value
            lblDebito.Text = lblDebito.Text + dgv.Rows(wdados).Cells(4).Value
            dgv.Rows(wdados).Cells(5).Value = wSaldo
            ' Only a negative balance is recolored; rows start with default colors because
            ' CarregaGrid rebinds the grid before every pass.
            If wSaldo < 0 Then dgv.Rows(wdados).Cells(5).Style.ForeColor = Color.Red

            ' Color code by type flag: forecast "?" shows debits brown and credits green;
            ' confirmed "$" shows debits red and credits blue; other flags keep the default color.
            If dgv.Rows(wdados).Cells(4).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "?" Then dgv.Rows(wdados).Cells(4).Style.ForeColor = Color.Brown
            If dgv.Rows(wdados).Cells(3).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "?" Then dgv.Rows(wdados).Cells(3).Style.ForeColor = Color.Green
            If dgv.Rows(wdados).Cells(4).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "$" Then dgv.Rows(wdados).Cells(4).Style.ForeColor = Color.Red
            If dgv.Rows(wdados).Cells(3).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "$" Then dgv.Rows(wdados).Cells(3).Style.ForeColor = Color.Blue


            wdados = wdados + 1
        Loop
        ' The labels become formatted text only after the loop, because the loop needs them as
        ' plain numbers; the separators follow the current culture.
        lblCredito.Text = Format(Convert.ToDouble(lblCredito.Text), "##,##0.00")
        lblDebito.Text = Format(Convert.ToDouble(lblDebito.Text), "##,##0.00")
        lblSaldo.Text = Format(Convert.ToDouble(wSaldo), "##,##0.00")

    End Sub

    ''' <summary>
    ''' Puts the day's credit and debit sums for the chosen bank into each "Registro" row, for the
    ''' refresh button and after an entry is saved, corrected or deleted.
    ''' </summary>
    Private Sub SomaRegistros()
        ' Works on the rows CarregaGrid just bound and reuses one ClnBancos for every day: each
        ' "Registro" row (any letter case) passes its own date, then SomaCreditos and SomaDebitos
        ' are called in turn.
        wdados = 0
        Dim dbc As New ClnBancos
        Dim dbs3 As SqlDataReader
        Do While wdados <= dgv.RowCount - 1
            If dgv.Rows(wdados).Cells(2).Value.ToString.ToUpper = "REGISTRO" Then
                With dbc
                    .Registro = dgv.Rows(wdados).Cells(1).Value
                    .Unidade = 0
                End With
                dbs3 = dbc.SomaCreditos(Trim(cmbBanco.Text.Substring(0, 2)))
                Try
                    ' When the reader has no row the cell keeps its loaded value; any exception
                    ' while reading sets the cell to zero instead.
                    If dbs3.Read = True Then
                        dgv.Rows(wdados).Cells(3).Value = dbs3("VCred")
                    End If
                Catch ex As Exception
                    dgv.Rows(wdados).Cells(3).Value = 0.0
                End Try
                ' Each reader is closed before the next query is issued through the same
                ' ClnBancos.
                dbs3.Close()
                dbs3 = dbc.SomaDebitos(Trim(cmbBanco.Text.Substring(0, 2)))
                Try
                    If dbs3.Read = True Then
                        dgv.Rows(wdados).Cells(4).Value = dbs3("VDeb")
                    End If
                Catch ex As Exception
                    dgv.Rows(wdados).Cells(4).Value = 0.0
                End Try
                dbs3.Close()
            End If

            wdados = wdados + 1
        Loop
    End Sub

    ''' <summary>
    ''' Saves a manual entry dated lblData, then reloads and recomputes the sheet and the day totals
    ''' for that date.
    ''' </summary>
    Private Sub btnGravLan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravLan.Click
        ' Needs a description and a valid date in lblData, which the refresh or a grid click
        ' fills; otherwise nothing is saved.
        If txtLancamento.Text = "" Or Not IsDate(lblData.Text) Then
            MessageBox.Show("Digite um Descrição", "Opa...")
            txtLancamento.Focus()
            Exit Sub
        End If

        If dgv.RowCount > 0 Then
            ' The KeyPress filters turn "." into ",", so "12,50" typed by the user is sent as
            ' "12.50".
            txtLanCred.Text = Replace(Me.txtLanCred.Text, ",", ".")
            txtLanDeb.Text = Replace(Me.txtLanDeb.Text, ",", ".")
            Dim dbw As New ClnBancos
            With dbw
                .Registro = lblData.Text
                .Credito = txtLanCred.Text
                .Debito = txtLanDeb.Text
                .Descricao = txtLancamento.Text
                .Nome = "Lanç. Manual"
                ' A non-numeric Fator marks a manual entry: the seeded rows use the numbers 0 to
                ' 31, and dgv_DoubleClick and btnExcluir_Click use IsNumeric on this value to
                ' decide what may be edited or deleted.
                .Fator = "x>"
                .Usuario = Login.UsernameTextBox.Text
                .Mes = CDate(lblData.Text).Month
                .Ano = CDate(lblData.Text).Year
                .Banco = cmbBanco.Text.Substring(0, 2)
                .Unidade = 0
                ' The type is the first character of cmbTipLan, "?" for forecast or "$" for
                ' confirmed, which the coloring and printing code test.
                .Tipo = cmbTipLan.Text.Substring(0, 1)
            End With
            Try
                ' On a save error the message is shown and the inputs are kept.
                dbw.GraLancFolhaCaixa()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Erro")
                Exit Sub
            End Try
            ' Inputs are cleared only after a successful save.
            txtLanDeb.Text = 0.0
            txtLanCred.Text = 0.0
            txtLancamento.Clear()
            CarregaGrid()
            ' Moves the current cell onto the saved date: the inner loop steps across every row
            ' with that date, leaving the last one current, and setting wdados to RowCount ends
            ' the outer loop.
            wdados = 0
            Do While wdados <= dgv.RowCount - 1
                If dgv.Rows(wdados).Cells(1).Value = lblData.Text Then
                    ' Because And evaluates both sides, the inner test also indexes the row after
                    ' the last one; the Try absorbs that exception.
                    Try
                        Do While wdados <= dgv.RowCount - 1 And dgv.Rows(wdados).Cells(1).Value = lblData.Text
                            dgv.CurrentCell = dgv(0, wdados)
                            wdados = wdados + 1
                        Loop
                    Catch ex As Exception

                    End Try
                    wdados = dgv.RowCount
                End If
                wdados = wdados + 1
            Loop
            ' Same sum and balance pass as the refresh, needed again because CarregaGrid wiped the
            ' computed cells.
            SomaRegistros()
            wdados = 0
            wSaldo = 0
            lblSaldo.Text = 0.0 : lblCredito.Text = 0.0 : lblDebito.Text = 0.0
            Do While wdados <= dgv.RowCount - 1
                wSaldo = wSaldo + (dgv.Rows(wdados).Cells(3).Value - dgv.Rows(wdados).Cells(4).Value)
                lblCredito.Text = lblCredito.Text + dgv.Rows(wdados).Cells(3).Value
                lblDebito.Text = lblDebito.Text + dgv.Rows(wdados).Cells(4).Value
                dgv.Rows(wdados).Cells(5).Value = wSaldo
                If wSaldo < 0 Then dgv.Rows(wdados).Cells(5).Style.ForeColor = Color.Red

                If dgv.Rows(wdados).Cells(4).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "?" Then dgv.Rows(wdados).Cells(4).Style.ForeColor = Color.Brown
                If dgv.Rows(wdados).Cells(3).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "?" Then dgv.Rows(wdados).Cells(3).Style.ForeColor = Color.Green
                If dgv.Rows(wdados).Cells(4).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "$" Then dgv.Rows(wdados).Cells(4).Style.ForeColor = Color.Red
                If dgv.Rows(wdados).Cells(3).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "$" Then dgv.Rows(wdados).Cells(3).Style.ForeColor = Color.Blue
                wdados = wdados + 1
            Loop
            lblCredito.Text = Format(Convert.ToDouble(lblCredito.Text), "##,##0.00")
            lblDebito.Text = Format(Convert.ToDouble(lblDebito.Text), "##,##0.00")
            lblSaldo.Text = Format(Convert.ToDouble(wSaldo), "##,##0.00")
            ' Day totals for the current row's date: lblValMan takes SomaCreDia's "Tot" and
            ' lblValAut takes SomaCreDiaC's "VCred"; for 50 and 120.5 the total is 170.5. Each
            ' label stays 0 when its query returns no row.
            lblValMan.Text = 0.0
            lblValAut.Text = 0.0
            Dim dbs As New ClnBancos
            With dbs
                .Mes = Month(dgv.CurrentRow.Cells(1).Value)
                .Ano = Year(dgv.CurrentRow.Cells(1).Value)
            End With
            Dim dr As SqlDataReader
            dr = dbs.SomaCreDia(dgv.CurrentRow.Cells(1).Value)
            If dr.Read = True Then lblValMan.Text = dr("Tot")
            dr.Close()
            dr = dbs.SomaCreDiaC(dgv.CurrentRow.Cells(1).Value)
            If dr.Read = True Then lblValAut.Text = dr("VCred")
            dr.Close()
            lblTotdDia.Text = CDbl(lblValMan.Text) + CDbl(lblValAut.Text)
            lblTotdDia.Text = Format(Convert.ToDouble(lblTotdDia.Text), "##,##0.00")
            lblValAut.Text = Format(Convert.ToDouble(lblValAut.Text), "##,##0.00")
            lblValMan.Text = Format(Convert.ToDouble(lblValMan.Text), "##,##0.00")
        End If

    End Sub

    ''' <summary>
    ''' Resets the correction inputs and disables delete until a double-click loads an entry. It
    ''' then copies the clicked row's date into both date labels and sets both type combos from the
    ''' row's flag. Finally it shows that day's totals.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Click
        txtLanCred.Text = 0.0
        txtLanDeb.Text = 0.0
        txtCredito.Text = 0.0
        txtDebito.Text = 0.0
        lblSequencia.Text = 0
        btnExcluir.Enabled = False
        ' The Try covers clicks on an empty grid or a header, where CurrentRow or a cell value is
        ' missing.
        Try
            lblData.Text = dgv.CurrentRow.Cells(1).Value
            lblDataCor.Text = dgv.CurrentRow.Cells(1).Value
            GroupBox4.Text = "Saldo em..: " & dgv.CurrentRow.Cells(1).Value
            ' Any flag other than "?" is shown as confirmed.
            If dgv.CurrentRow.Cells(6).Value = "?" Then
                cmbTipCor.Text = "? - Previsão"
                cmbTipLan.Text = "? - Previsão"
            Else
                cmbTipCor.Text = "$ - Confirmado"
                cmbTipLan.Text = "$ - Confirmado"
            End If
        Catch ex As Exception
        End Try
        If dgv.CurrentRow Is Nothing Then Exit Sub
        lblValMan.Text = 0.0
        lblValAut.Text = 0.0
        Dim dbs As New ClnBancos
        With dbs
            .Mes = Month(dgv.CurrentRow.Cells(1).Value)
            .Ano = Year(dgv.CurrentRow.Cells(1).Value)
        End With
        Dim dr As SqlDataReader
        ' Same day-total lookup as after saving an entry.
        dr = dbs.SomaCreDia(dgv.CurrentRow.Cells(1).Value)
        If dr.Read = True Then lblValMan.Text = dr("Tot")
        dr.Close()
        dr = dbs.SomaCreDiaC(dgv.CurrentRow.Cells(1).Value)
        If dr.Read = True Then lblValAut.Text = dr("VCred")
        dr.Close()
        lblTotdDia.Text = CDbl(lblValMan.Text) + CDbl(lblValAut.Text)
        lblTotdDia.Text = Format(Convert.ToDouble(lblTotdDia.Text), "##,##0.00")
        lblValAut.Text = Format(Convert.ToDouble(lblValAut.Text), "##,##0.00")
        lblValMan.Text = Format(Convert.ToDouble(lblValMan.Text), "##,##0.00")
    End Sub

    ''' <summary>
    ''' Loads the double-clicked entry by its sequence number through PesqCred into the correction
    ''' fields and enables delete.
    ''' </summary>
    Private Sub dgv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        If dgv.RowCount > 0 Then
            If dgv.CurrentRow.Cells(1).Value.ToString <> "Registro" Then
                btnExcluir.Enabled = True
                lblSequencia.Text = dgv.CurrentRow.Cells(0).Value
                Dim db As New ClnBancos
                Dim dr As SqlDataReader
                dr = db.PesqCred(Trim(lblSequencia.Text))
                If dr.Read = True Then
                    txtCredito.Text = dr("credito")
                    txtDebito.Text = dr("debito")
                    lblTipoLanc.Text = dr("fator")
                    txtDescCorre.Text = dr("descricao")
                End If
                dr.Close()
                ' A numeric fator means a seeded row ("Saldo Inicial" or a day "Registro"), whose
                ' description is locked; manual entries carry "x>" and stay editable.
                If IsNumeric(lblTipoLanc.Text) Then
                    txtDescCorre.Enabled = False
                Else
                    txtDescCorre.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the correction for the entry loaded by double-click, then reloads and recomputes like
    ''' the save handler.
    ''' </summary>
    Private Sub btnConfCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfCor.Click
        If txtDescCorre.Text = "" Or Not IsDate(lblDataCor.Text) Then
            MessageBox.Show("Digite um Descrição", "Opa...")
            txtDescCorre.Focus()
            Exit Sub
        End If

        If dgv.RowCount > 0 Then

            txtCredito.Text = Replace(Me.txtCredito.Text, ",", ".")
            txtDebito.Text = Replace(Me.txtDebito.Text, ",", ".")
            Dim dbw As New ClnBancos
            With dbw
                .Credito = txtCredito.Text
                .Debito = txtDebito.Text
                ' Fator "0" (the "Saldo Inicial" row) keeps the loaded description; other numeric
                ' fators are forced back to "Registro", which SomaRegistros matches when it fills
                ' daily sums.
                If IsNumeric(lblTipoLanc.Text) Then
                    If lblTipoLanc.Text = "0" Then
                        .Descricao = txtDescCorre.Text
                    Else
                        .Descricao = "Registro"
                    End If
                Else
                    .Descricao = txtDescCorre.Text
                End If
                .Tipo = cmbTipCor.Text.Substring(0, 1)
                ' Sequence loaded by dgv_DoubleClick; a grid click resets it to 0, so correcting
                ' without a double-click sends 0.
                .Sequencia = lblSequencia.Text
            End With
            Try
                dbw.AltFolhaCaixa()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Erro")
                Exit Sub
            End Try
            txtCredito.Text = 0.0
            txtDebito.Text = 0.0

            lblSequencia.Text = 0
            txtDescCorre.Clear()

            ' After reloading, selects the first row with the corrected date and ends the search
            ' by setting wdados to RowCount.
            CarregaGrid()
            wdados = 0
            Do While wdados <= dgv.RowCount - 1
                If dgv.Rows(wdados).Cells(1).Value = lblDataCor.Text Then
                    dgv.CurrentCell = dgv(0, wdados)
                    wdados = dgv.RowCount
                End If
                wdados = wdados + 1
            Loop

            SomaRegistros()

            wdados = 0
            wSaldo = 0
            lblSaldo.Text = 0.0 : lblCredito.Text = 0.0 : lblDebito.Text = 0.0
            Do While wdados <= dgv.RowCount - 1
                wSaldo = wSaldo + (dgv.Rows(wdados).Cells(3).Value - dgv.Rows(wdados).Cells(4).Value)
                lblCredito.Text = lblCredito.Text + dgv.Rows(wdados).Cells(3).Value
                lblDebito.Text = lblDebito.Text + dgv.Rows(wdados).Cells(4).Value
                dgv.Rows(wdados).Cells(5).Value = wSaldo
                If wSaldo < 0 Then dgv.Rows(wdados).Cells(5).Style.ForeColor = Color.Red
                If dgv.Rows(wdados).Cells(4).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "?" Then dgv.Rows(wdados).Cells(4).Style.ForeColor = Color.Brown
                If dgv.Rows(wdados).Cells(3).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "?" Then dgv.Rows(wdados).Cells(3).Style.ForeColor = Color.Green
                If dgv.Rows(wdados).Cells(4).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "$" Then dgv.Rows(wdados).Cells(4).Style.ForeColor = Color.Red
                If dgv.Rows(wdados).Cells(3).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "$" Then dgv.Rows(wdados).Cells(3).Style.ForeColor = Color.Blue

                wdados = wdados + 1
            Loop
            lblCredito.Text = Format(Convert.ToDouble(lblCredito.Text), "##,##0.00")
            lblDebito.Text = Format(Convert.ToDouble(lblDebito.Text), "##,##0.00")
            lblSaldo.Text = Format(Convert.ToDouble(wSaldo), "##,##0.00")
            lblValMan.Text = 0.0
            lblValAut.Text = 0.0
            Dim dbs As New ClnBancos
            With dbs
                .Mes = Month(dgv.CurrentRow.Cells(1).Value)
                .Ano = Year(dgv.CurrentRow.Cells(1).Value)
            End With
            Dim dr As SqlDataReader
            dr = dbs.SomaCreDia(dgv.CurrentRow.Cells(1).Value)
            If dr.Read = True Then lblValMan.Text = dr("Tot")
            dr.Close()
            dr = dbs.SomaCreDiaC(dgv.CurrentRow.Cells(1).Value)
            If dr.Read = True Then lblValAut.Text = dr("VCred")
            dr.Close()
            lblTotdDia.Text = CDbl(lblValMan.Text) + CDbl(lblValAut.Text)
            lblTotdDia.Text = Format(Convert.ToDouble(lblTotdDia.Text), "##,##0.00")
            lblValAut.Text = Format(Convert.ToDouble(lblValAut.Text), "##,##0.00")
            lblValMan.Text = Format(Convert.ToDouble(lblValMan.Text), "##,##0.00")
        End If

    End Sub

    ''' <summary>
    ''' Deletes the entry loaded by double-click after a Yes/No prompt captioned with the current
    ''' row's date. Only manual entries, those with a non-numeric fator, are deleted; seeded rows
    ''' are refused.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If dgv.RowCount > 0 Then
            ' Disabled right away, so another delete needs a new double-click.
            btnExcluir.Enabled = False
            Dim i As Integer
            i = MessageBox.Show("Deseja excluir o registro? " & lblSequencia.Text, dgv.CurrentRow.Cells(1).Value, MessageBoxButtons.YesNo)

            If i = vbYes Then
                Dim dbe As New ClnBancos
                If Not IsNumeric(lblTipoLanc.Text) Then
                    Try
                        dbe.ExcluirFolhaCaixa(lblSequencia.Text)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Erro")
                        Exit Sub
                    End Try
                    MessageBox.Show("Registro excluído com sucesso", lblSequencia.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    lblSequencia.Text = 0
                    ' After deletion the sheet is reloaded and recomputed exactly as after a save.
                    CarregaGrid()
                    SomaRegistros()

                    wdados = 0
                    wSaldo = 0
                    lblSaldo.Text = 0.0 : lblCredito.Text = 0.0 : lblDebito.Text = 0.0
                    Do While wdados <= dgv.RowCount - 1
                        wSaldo = wSaldo + (dgv.Rows(wdados).Cells(3).Value - dgv.Rows(wdados).Cells(4).Value)
                        lblCredito.Text = lblCredito.Text + dgv.Rows(wdados).Cells(3).Value
                        lblDebito.Text = lblDebito.Text + dgv.Rows(wdados).Cells(4).Value
                        dgv.Rows(wdados).Cells(5).Value = wSaldo
                        If wSaldo < 0 Then dgv.Rows(wdados).Cells(5).Style.ForeColor = Color.Red
                        If dgv.Rows(wdados).Cells(4).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "?" Then dgv.Rows(wdados).Cells(4).Style.ForeColor = Color.Brown
                        If dgv.Rows(wdados).Cells(3).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "?" Then dgv.Rows(wdados).Cells(3).Style.ForeColor = Color.Green
                        If dgv.Rows(wdados).Cells(4).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "$" Then dgv.Rows(wdados).Cells(4).Style.ForeColor = Color.Red
                        If dgv.Rows(wdados).Cells(3).Value > 0 And dgv.Rows(wdados).Cells(6).Value = "$" Then dgv.Rows(wdados).Cells(3).Style.ForeColor = Color.Blue
                        wdados = wdados + 1
                    Loop
                    lblCredito.Text = Format(Convert.ToDouble(lblCredito.Text), "##,##0.00")
                    lblDebito.Text = Format(Convert.ToDouble(lblDebito.Text), "##,##0.00")
                    lblSaldo.Text = Format(Convert.ToDouble(wSaldo), "##,##0.00")
                    lblValMan.Text = 0.0
                    lblValAut.Text = 0.0
                    Dim dbs As New ClnBancos
                    With dbs
                        .Mes = Month(dgv.CurrentRow.Cells(1).Value)
                        .Ano = Year(dgv.CurrentRow.Cells(1).Value)
                    End With
                    Dim dr As SqlDataReader
                    dr = dbs.SomaCreDia(dgv.CurrentRow.Cells(1).Value)
                    If dr.Read = True Then lblValMan.Text = dr("Tot")
                    dr.Close()
                    dr = dbs.SomaCreDiaC(dgv.CurrentRow.Cells(1).Value)
                    If dr.Read = True Then lblValAut.Text = dr("VCred")
                    dr.Close()
                    lblTotdDia.Text = CDbl(lblValMan.Text) + CDbl(lblValAut.Text)
                    lblTotdDia.Text = Format(Convert.ToDouble(lblTotdDia.Text), "##,##0.00")
                    lblValAut.Text = Format(Convert.ToDouble(lblValAut.Text), "##,##0.00")
                    lblValMan.Text = Format(Convert.ToDouble(lblValMan.Text), "##,##0.00")
                Else
                    ' Seeded rows carry the month's structure, so deleting them is refused here.
                    MessageBox.Show("Não é Permitido realizar esta Exclusão", "Operação Ilegal")
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters keystrokes into a decimal with comma: "." becomes ",", a second comma is blanked,
    ''' and any other non-digit except backspace is blanked. Typing "1.5." leaves "1,5" because the
    ''' last dot becomes a comma that already exists.
    ''' </summary>
    Private Sub txtCredito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredito.KeyPress
        If e.KeyChar = "." Then e.KeyChar = Chr(44)
        If e.KeyChar = "," And InStr(txtCredito.Text, ",") <> 0 Then
            e.KeyChar = ""
        Else
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtCredito_KeyPress, applied to the debit correction box.
    ''' </summary>
    Private Sub txtDebito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDebito.KeyPress
        If e.KeyChar = "." Then e.KeyChar = Chr(44)
        If e.KeyChar = "," And InStr(txtDebito.Text, ",") <> 0 Then
            e.KeyChar = ""
        Else
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter, for the new entry's credit.
    ''' </summary>
    Private Sub txtLanCred_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLanCred.KeyPress
        If e.KeyChar = "." Then e.KeyChar = Chr(44)
        If e.KeyChar = "," And InStr(txtLanCred.Text, ",") <> 0 Then
            e.KeyChar = ""
        Else
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter, for the new entry's debit.
    ''' </summary>
    Private Sub txtLanDeb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLanDeb.KeyPress
        If e.KeyChar = "." Then e.KeyChar = Chr(44)
        If e.KeyChar = "," And InStr(txtLanDeb.Text, ",") <> 0 Then
            e.KeyChar = ""
        Else
            If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Yes then Yes prints the narrow layout straight to the printer; Yes then No prints the paged
    ''' layout straight to the printer; No shows page setup and then a preview of the paged layout.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' The paged handler continues from wdados and paginaAtual, so both are reset before any
        ' printing starts.
        wdados = 0 : paginaAtual = 1
        Dim resposta As Integer = MessageBox.Show("Deseja Imprimir? ", "Folha Caixa", MessageBoxButtons.YesNo)
        If resposta = vbYes Then
            Dim respostaMatricial As Integer
            respostaMatricial = MessageBox.Show("Emitir em Impressora Matricial? ", "Impressora", MessageBoxButtons.YesNo)
            If respostaMatricial = vbYes Then
                wtP = 1
                m_PrintDocument2 = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument2.PrinterSettings.DefaultPageSettings.Landscape = False
                PrintPreviewDialog1.Document = m_PrintDocument2
                PageSetupDialog1.Document = m_PrintDocument2
                PageSetupDialog1.PageSettings.Landscape = False
                m_PrintDocument2.Print()
            Else
                wtP = 1
                m_PrintDocument = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
                PrintPreviewDialog1.Document = m_PrintDocument
                PageSetupDialog1.Document = m_PrintDocument
                PageSetupDialog1.PageSettings.Landscape = False
                m_PrintDocument.Print()
            End If

        Else
            ' wtP = 2 makes the paged handler start its line counter at 3, leaving extra space
            ' under the header in preview.
            wtP = 2
            m_PrintDocument = New PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
            PrintPreviewDialog1.Document = m_PrintDocument
            PageSetupDialog1.Document = m_PrintDocument
            PageSetupDialog1.PageSettings.Landscape = False
            ' The page setup result is not checked; the preview opens either way.
            PageSetupDialog1.ShowDialog()
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Draws one page of the paged report: a header with company data from Login, the user, the
    ''' time, month and bank, and the totals. It then prints rows from wdados onward until the
    ''' page's line budget is used. It asks for another page while rows remain.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim currY As Single = 0.0, printerFont As Font, printerFont2 As Font, printerFont3 As Font, printerFont4 As Font, printerFont5 As Font, lineCounter As Integer
        Dim maxY As Single = 0.0
        Dim topY As Single = 0.0
        Dim leftX As Single, riteX As Single, botY As Single
        Dim i As Integer, prod As Integer
        i = 0 : prod = 0
        Dim textdia, textdescricao, textvalor, textsaldo, textusu, wlanto, wauth As String
        ' leftX is overwritten with a fixed 40 below, so only the top, right and bottom margins
        ' take effect.
        leftX = e.MarginBounds.Left : topY = e.MarginBounds.Top + 100
        riteX = e.MarginBounds.Right : botY = e.MarginBounds.Bottom
        Dim pen As New Pen(Color.Black, 1.0F)
        leftX = 40
        ' When Login.wLinha4 is "04", smaller sizes are used for every font except the 12-point
        ' title.
        If Login.wLinha4 <> "04" Then
            printerFont = New Font(Login.wFonteTipoPedido, 9.0, FontStyle.Bold)
            printerFont2 = New Font(Login.wFonteTipoPedido, 12.0, FontStyle.Bold)
            printerFont3 = New Font(Login.wFonteTipoPedido, 8.0, FontStyle.Bold)
            printerFont4 = New Font(Login.wFonteTipoPedido, 8.0, FontStyle.Italic)
            printerFont5 = New Font(Login.wFonteTipoPedido, 8.0)
        Else
            printerFont = New Font(Login.wFonteTipoPedido, 8.0, FontStyle.Bold)
            printerFont2 = New Font(Login.wFonteTipoPedido, 12.0, FontStyle.Bold)
            printerFont3 = New Font(Login.wFonteTipoPedido, 7.0, FontStyle.Bold)
            printerFont4 = New Font(Login.wFonteTipoPedido, 7.0, FontStyle.Italic)
            printerFont5 = New Font(Login.wFonteTipoPedido, 7.0)
        End If
        If wtP = 2 Then i = 3 Else i = 0
        lineCounter = 0
        Dim text As String = ""

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Far
        e.Graphics.DrawString(Login.wEmpreNome.ToUpper, printerFont, Brushes.Black, leftX + 170, 25.0, New StringFormat)
        e.Graphics.DrawString("CNPJ: " & Login.wEmpreCnpj & " IE: " & Login.wEmpreIE, printerFont5, Brushes.Black, leftX + 100, 45.0, New StringFormat)
        e.Graphics.DrawString(Login.wEmpEnder & " - " & Login.wEmpMunicipio & " - " & Login.wEmpCEP, printerFont5, Brushes.Black, leftX + 70, 65.0, New StringFormat)
        e.Graphics.DrawString(Login.wEmpTel, printerFont5, Brushes.Black, leftX + 170, 85.0, New StringFormat)

        e.Graphics.DrawString("Usuario.:", printerFont5, Brushes.Blue, leftX + 560, 115.0, New StringFormat)
        e.Graphics.DrawString(Login.UsernameTextBox.Text, printerFont5, Brushes.Green, leftX + 620, 115.0, New StringFormat)

        e.Graphics.DrawString(System.DateTime.Now, printerFont5, Brushes.Brown, leftX + 560, 135.0, New StringFormat)

        e.Graphics.DrawString(cmbMes.Text & " / " & cmbAno.Text & " Conta: " & cmbBanco.Text, printerFont, Brushes.Black, leftX + 70, 115.0, New StringFormat)

        e.Graphics.DrawLine(pen, leftX, 160.0F, riteX, 160.0F)

        e.Graphics.DrawString("Créditos....", printerFont5, Brushes.Black, leftX + 560, 25.0, New StringFormat)
        e.Graphics.DrawString("Débitos.....", printerFont5, Brushes.Black, leftX + 560, 45.0, New StringFormat)
        e.Graphics.DrawString("Fechamento..", printerFont5, Brushes.Black, leftX + 560, 65.0, New StringFormat)

        ' Totals come from the labels, so they show what the last refresh or save computed; each
        ' is right-aligned in a 90-unit box.
        e.Graphics.DrawString(lblCredito.Text, printerFont5, Brushes.Green, New RectangleF(leftX + 650, 25.0, 90, printerFont5.Height), sf)
        e.Graphics.DrawString(lblDebito.Text, printerFont5, Brushes.Red, New RectangleF(leftX + 650, 45.0, 90, printerFont5.Height), sf)
        e.Graphics.DrawString(lblSaldo.Text, printerFont5, Brushes.Blue, New RectangleF(leftX + 650, 65.0, 90, printerFont5.Height), sf)

        e.Graphics.DrawString("Data", printerFont, Brushes.Black, leftX + 10, 170.0, New StringFormat)
        e.Graphics.DrawString("Descrição do Lançamento", printerFont, Brushes.Black, leftX + 70, 170.0, New StringFormat)
        e.Graphics.DrawString("Crédito", printerFont, Brushes.Black, leftX + 360, 170.0, New StringFormat)
        e.Graphics.DrawString("Débito", printerFont, Brushes.Black, leftX + 480, 170.0, New StringFormat)
        e.Graphics.DrawString("Saldo", printerFont, Brushes.Black, leftX + 600, 170.0, New StringFormat)
        e.Graphics.DrawString("Lançado por", printerFont, Brushes.Black, leftX + 660, 170.0, New StringFormat)


        currY = 90.0
        ' Line budget: the margin height divided by the small font's height, minus 10. For a
        ' margin height of 900 and a font height of 13 that is about 59. Each printed row uses two
        ' slots of i, one for its text and one for the line under it.
        maxY = e.MarginBounds.Height / printerFont5.GetHeight(e.Graphics) - 10
        i = i + 1
        Do While i < maxY AndAlso wdados <= dgv.RowCount - 1
            lineCounter = lineCounter + 1
            textdia = dgv.Rows(wdados).Cells(1).Value
            textdescricao = dgv.Rows(wdados).Cells(2).Value
            textvalor = dgv.Rows(wdados).Cells(3).Value
            wlanto = dgv.Rows(wdados).Cells(4).Value
            wauth = dgv.Rows(wdados).Cells(5).Value
            textusu = dgv.Rows(wdados).Cells(6).Value
            textsaldo = dgv.Rows(wdados).Cells(7).Value
            If textdescricao.Length > 40 Then textdescricao = textdescricao.Substring(0, 40)
            ' Rows with neither credit nor debit, such as days with no entries, are skipped but
            ' still advance wdados.
            If dgv.Rows(wdados).Cells(3).Value > 0 Or dgv.Rows(wdados).Cells(4).Value > 0 Then
                currY = topY + (i * printerFont5.GetHeight(e.Graphics))
                ' The date prints only when it differs from the last date printed on this page,
                ' since text starts empty on each page.
                If textdia <> text Then
                    e.Graphics.DrawString(Trim(Format(CDate(textdia), "dd/MM/yyyy")), printerFont4, Brushes.Black, leftX + 10, currY, New StringFormat)
                    text = textdia
                End If
                e.Graphics.DrawString(textdescricao, printerFont4, Brushes.Black, leftX + 70, currY, New StringFormat)
                If dgv.Rows(wdados).Cells(3).Value > 0 Then
                    ' Forecast credits get a blue "*" and blue amount; confirmed credits are
                    ' green.
                    If dgv.Rows(wdados).Cells(6).Value = "?" Then
                        e.Graphics.DrawString("*", printerFont4, Brushes.Blue, leftX + 335, currY, New StringFormat)
                        e.Graphics.DrawString(FormatCurrency(CDbl(textvalor)), printerFont4, Brushes.Blue, New RectangleF(leftX + 320, currY, 90, printerFont5.Height), sf)

                    Else
                        e.Graphics.DrawString(FormatCurrency(CDbl(textvalor)), printerFont4, Brushes.Green, New RectangleF(leftX + 320, currY, 90, printerFont5.Height), sf)
                    End If
                End If
                If dgv.Rows(wdados).Cells(4).Value > 0 Then
                    If dgv.Rows(wdados).Cells(6).Value = "?" Then
                        e.Graphics.DrawString("*", printerFont4, Brushes.Blue, leftX + 455, currY, New StringFormat)
                        e.Graphics.DrawString(FormatCurrency(CDbl(wlanto)), printerFont4, Brushes.Blue, New RectangleF(leftX + 440, currY, 90, printerFont5.Height), sf)
                    Else
                        e.Graphics.DrawString(FormatCurrency(CDbl(wlanto)), printerFont4, Brushes.Red, New RectangleF(leftX + 440, currY, 90, printerFont5.Height), sf)
                    End If

                End If
                ' The balance prints black when positive and red when zero or negative.
                If dgv.Rows(wdados).Cells(5).Value > 0 Then e.Graphics.DrawString(FormatCurrency(CDbl(wauth)), printerFont4, Brushes.Black, New RectangleF(leftX + 550, currY, 90, printerFont5.Height), sf) Else e.Graphics.DrawString(FormatCurrency(CDbl(wauth)), printerFont4, Brushes.Red, New RectangleF(leftX + 550, currY, 90, printerFont5.Height), sf)
                ' textsaldo carries column 7, which goes under the "Lançado por" header.
                e.Graphics.DrawString(textsaldo, printerFont4, Brushes.Black, leftX + 675, currY, New StringFormat)
                i = i + 1

                currY = currY + 20
                e.Graphics.DrawLine(pen, leftX, currY, riteX, currY)
                i = i + 1

            End If
            wdados = wdados + 1
        Loop
        ' Closing rule under the last row drawn on this page.
        currY = currY + 20
        e.Graphics.DrawLine(pen, leftX, currY, riteX, currY)
        currY = topY + (i * printerFont5.GetHeight(e.Graphics))
        currY = currY + 20
        i = i + 1
        ' Bottom rule at the bottom margin, with fixed footer text on the left and the page number
        ' on the right.
        e.Graphics.DrawLine(pen, leftX, botY, riteX, botY)
        e.Graphics.DrawString("Exemplo Sistemas Ltda.", printerFont4, Brushes.Black, leftX, botY, New StringFormat)
        i = i + (printerFont5.GetHeight(e.Graphics))
        i = i + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, printerFont4, Brushes.Black, riteX - 50, botY, New StringFormat)
        paginaAtual = paginaAtual + 1
        pen.Dispose()
        ' Fonts and pen are created for each page, so they are disposed at the end of each page.
        printerFont.Dispose() : printerFont2.Dispose() : printerFont3.Dispose() : printerFont4.Dispose() : printerFont5.Dispose()
        ' Resetting the cursor and page number after the last page lets a second run of the same
        ' document start again from the first row and page 1.
        If wdados >= dgv.RowCount Then
            e.HasMorePages = False
            wdados = 0 : paginaAtual = 1
        Else
            e.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Narrow single-page layout: centered header, then each entry with credit or debit as two
    ''' lines (description, then amount and balance), the final balance and a centered footer.
    ''' Everything goes on one page.
    ''' </summary>
    Private Sub m_PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument2.PrintPage
        Dim printerFont As Font, printerFont2 As Font, printerFont3 As Font, printerFont4 As Font, printerFont5 As Font, lineCounter As Integer

        Dim topY As Single = 0.0, leftX As Single, riteX As Single, botY As Single
        Dim pageWidth As Integer

        lineCounter = 0
        ' leftX sits 100 units left of the margin, and rule lines span a fixed 0 to 400, for a
        ' narrow paper width.
        leftX = e.MarginBounds.Left - 100 : topY = e.MarginBounds.Top + 100
        riteX = e.MarginBounds.Right : botY = e.MarginBounds.Bottom - 10
        Dim pen As New Pen(Color.Black, 1.0F)
        If Login.wLinha4 <> "04" Then
            printerFont = New Font(Login.wFonteTipoPedido, 9.0, FontStyle.Bold)
            printerFont2 = New Font(Login.wFonteTipoPedido, 14.0, FontStyle.Bold)
            printerFont3 = New Font(Login.wFonteTipoPedido, 12.0, FontStyle.Bold)
            printerFont4 = New Font(Login.wFonteTipoPedido, 8.0, FontStyle.Italic)
            printerFont5 = New Font(Login.wFonteTipoPedido, 9.0)
        Else
            printerFont = New Font(Login.wFonteTipoPedido, 8.0, FontStyle.Bold)
            printerFont2 = New Font(Login.wFonteTipoPedido, 14.0, FontStyle.Bold)
            printerFont3 = New Font(Login.wFonteTipoPedido, 7.0, FontStyle.Bold)
            printerFont4 = New Font(Login.wFonteTipoPedido, 7.0, FontStyle.Italic)
            printerFont5 = New Font(Login.wFonteTipoPedido, 7.0)
        End If
        ' pageWidth serves as the vertical cursor: it starts at 200 and grows by 10 or 20 per line
        ' drawn.
        pageWidth = 200
        Dim textdia As String = ""
        Dim text As String = ""
        Dim pos As Single
        Dim msgletreiro As String
        'CABEÇALHO
        pos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString(Login.wEmpreRazao, printerFont3).Width) / 2)
        e.Graphics.DrawString(Login.wEmpreRazao, printerFont3, Brushes.Black, pos, 60, New StringFormat)

        pos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString(Login.wEmpEnder, printerFont5).Width) / 2)
        e.Graphics.DrawString(Login.wEmpEnder, printerFont5, Brushes.Black, pos, 80, New StringFormat)
        pos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, printerFont5).Width) / 2)
        e.Graphics.DrawString("CNPJ: " & Login.wEmpreCnpj & " / IE: " & Login.wEmpreIE, printerFont5, Brushes.Black, pos, 100, New StringFormat)
        pos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString(Login.wEmpTel, printerFont5).Width) / 2)
        e.Graphics.DrawString(Login.wEmpTel, printerFont5, Brushes.Black, pos, 120, New StringFormat)

        msgletreiro = "* Folha Caixa *"
        pos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString(msgletreiro, printerFont).Width) / 2)
        e.Graphics.DrawString(msgletreiro, printerFont, Brushes.Black, pos, 160, New StringFormat)
        e.Graphics.DrawString(cmbMes.Text & "/" & cmbAno.Text, printerFont5, Brushes.Black, leftX + 10, 180, New StringFormat)
        Dim sf2 As New StringFormat
        sf2.Alignment = StringAlignment.Far

        pageWidth = pageWidth + 20
        e.Graphics.DrawLine(pen, 0, pageWidth, 400, pageWidth)
        pageWidth = pageWidth + 10
        e.Graphics.DrawString("Dia", printerFont5, Brushes.Black, leftX + 10, pageWidth, New StringFormat)
        e.Graphics.DrawString("Descrição do Lançamento", printerFont5, Brushes.Black, leftX + 50, pageWidth, New StringFormat)
        pageWidth = pageWidth + 20
        e.Graphics.DrawString("Valor", printerFont5, Brushes.Black, leftX + 110, pageWidth, New StringFormat)
        e.Graphics.DrawString("Saldo", printerFont5, Brushes.Black, New RectangleF(leftX + 190, pageWidth, 90, printerFont5.Height), sf2)
        pageWidth = pageWidth + 20
        e.Graphics.DrawLine(pen, 0, pageWidth, 400, pageWidth)
        pageWidth = pageWidth + 20
        ' This layout resets wdados itself and always prints every row.
        wdados = 0
        Do While wdados <= dgv.RowCount - 1
            text = dgv.Rows(wdados).Cells(1).Value
            If dgv.Rows(wdados).Cells(3).Value > 0 Or dgv.Rows(wdados).Cells(4).Value > 0 Then
                ' The day number appears once for each run of rows with the same date.
                If text <> textdia Then
                    e.Graphics.DrawString(Trim(CDate(dgv.Rows(wdados).Cells(1).Value).Day), printerFont4, Brushes.Black, leftX + 10, pageWidth, New StringFormat)
                    textdia = text
                End If
                e.Graphics.DrawString(dgv.Rows(wdados).Cells(2).Value, printerFont5, Brushes.Black, leftX + 50, pageWidth, New StringFormat)
                pageWidth = pageWidth + 20
                ' A credit prints as an amount; otherwise the debit prints in italic with a " Deb"
                ' suffix.
                If dgv.Rows(wdados).Cells(3).Value > 0 Then e.Graphics.DrawString(FormatCurrency(CDbl(dgv.Rows(wdados).Cells(3).Value), 2), printerFont5, Brushes.Black, leftX + 120, pageWidth, New StringFormat) Else e.Graphics.DrawString(FormatCurrency(CDbl(dgv.Rows(wdados).Cells(4).Value), 2) & " Deb", printerFont4, Brushes.Black, leftX + 120, pageWidth, New StringFormat)
                ' Forecast entries get "Previsto" at the left edge of the amount line.
                If dgv.Rows(wdados).Cells(6).Value = "?" Then e.Graphics.DrawString("Previsto", printerFont4, Brushes.Black, leftX, pageWidth, New StringFormat)
                e.Graphics.DrawString(FormatCurrency(CDbl(dgv.Rows(wdados).Cells(5).Value), 2), printerFont5, Brushes.Black, New RectangleF(leftX + 190, pageWidth, 90, printerFont5.Height), sf2)
                pageWidth = pageWidth + 20
            End If
            wdados = wdados + 1
        Loop
        pageWidth = pageWidth + 20
        ' The final balance is read from lblSaldo, so it reflects the last refresh or recompute.
        e.Graphics.DrawString("Saldo Final.. " & lblSaldo.Text, printerFont, Brushes.Black, New RectangleF(leftX + 20, pageWidth, 260, printerFont5.Height), sf2)
        pageWidth = pageWidth + 20
        pageWidth = pageWidth + 20
        e.Graphics.DrawLine(pen, 0, pageWidth, 400, pageWidth)
        pageWidth = pageWidth + 10
        'RODAPÉ
        Dim xpos As Single
        ' Fixed footer lines are centered the same way as the header.
        xpos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString("Exemplo Sistemas.", printerFont5).Width) / 2)
        e.Graphics.DrawString("Exemplo Sistemas.", printerFont5, Brushes.Black, xpos, pageWidth, New StringFormat)
        pageWidth = pageWidth + 20
        xpos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString("Não Criamos Programas, Desenvolvemos Soluções", printerFont5).Width) / 2)
        e.Graphics.DrawString("Não Criamos Programas, Desenvolvemos Soluções", printerFont5, Brushes.Black, xpos, pageWidth, New StringFormat)

        pageWidth = pageWidth + 20
        e.Graphics.DrawLine(pen, 0, pageWidth, 400, pageWidth)
        pageWidth = pageWidth + 20
        xpos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString(Date.Now.ToString, printerFont5).Width) / 2)
        e.Graphics.DrawString(Date.Now.ToString, printerFont5, Brushes.Black, xpos, pageWidth, New StringFormat)
        pageWidth = pageWidth + 20
        xpos = CDbl(e.PageBounds.Width() / 2) - ((e.Graphics.MeasureString("Atendido..: " & Trim(Login.UsernameTextBox.Text), printerFont5).Width) / 2)
        e.Graphics.DrawString("Atendido..: " & Trim(Login.UsernameTextBox.Text), printerFont5, Brushes.Black, xpos, pageWidth, New StringFormat)
        pageWidth = pageWidth + 20
        ' Two trailing "*" lines add blank feed after the content.
        e.Graphics.DrawString("*", printerFont5, Brushes.Black, leftX + 10, pageWidth, New StringFormat)
        pageWidth = pageWidth + 20
        e.Graphics.DrawString("*", printerFont5, Brushes.Black, leftX + 10, pageWidth, New StringFormat)
        ' Draws logo.jpg from the application folder at the top when it can be loaded; any
        ' exception is ignored, and Using disposes the image.
        Try
            Using logo As Image = Image.FromFile(Application.StartupPath & "\logo.jpg")
                e.Graphics.DrawImage(logo, 100, 0, 80, 50)
            End Using
        Catch ex As Exception

        End Try
        pen.Dispose()
        printerFont.Dispose() : printerFont2.Dispose() : printerFont3.Dispose() : printerFont4.Dispose() : printerFont5.Dispose()
        ' No further page is ever requested, so all rows and the footer go on this single page.
        e.HasMorePages = False
    End Sub


End Class
