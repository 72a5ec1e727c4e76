''' <summary>
''' Windows form for bills receivable, with three flows: listing bills and clients in two grids,
''' editing or settling one bill, and printing a receipt for a paid bill. Double-clicking a client
''' starts a new bill (mode 1). Double-clicking a bill loads it, and Alterar or Receber then switch
''' to update mode (mode 2). btnGravar_Click reads V_TipoGravacao to choose between insert and
''' update. On update with an amount received, it also posts a cash entry and a bank balance change,
''' and can split off the unpaid rest as a new open bill. Grid cells are mostly read by position, so
''' the column order returned by ListaCr and ListaCli must stay stable.
''' </summary>
Public Class ContasR

    ''' <summary>
    ''' Set to 1 by dgvClientes_DoubleClick and to 2 by btnAlterar_Click and btnReceber_Click. Only
    ''' btnGravar_Click reads it. Loading a bill by double-click leaves it unchanged.
    ''' </summary>
    Dim V_TipoGravacao As Integer     '1=Gravacao Nova ; 2=Alterar

    ''' <summary>
    ''' Recreated on each receipt request; WithEvents is what routes its PrintPage event to
    ''' m_PrintDocument_PrintPage.
    ''' </summary>
    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Holds the amount in words for the receipt being drawn; it is overwritten for each of the two
    ''' copies on the page.
    ''' </summary>
    Dim wValorExtenso As String

    ''' <summary>
    ''' Refills the bills grid for the name typed in txtNome. When ChkBaixada is checked, only paid
    ''' bills ("P") are listed and the receipt button is enabled; otherwise open bills ("A") are
    ''' listed and receipts are blocked.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim Objsistema As ClnContas
        Dim wTipo As String
        Try
            wTipo = "A"
            If ChkBaixada.Checked Then
                wTipo = "P"
                btnRecibo.Enabled = True
            Else
                btnRecibo.Enabled = False
            End If
            Objsistema = New ClnContas()
            With Objsistema
                .Tipo = wTipo
                ' The date window runs from five days before to thirty days after the chosen
                ' search date. Both ends are passed as dd/MM/yyyy text.
                .DataIni = Trim(Format(dtpPesqData.Value.AddDays(-5), "dd/MM/yyyy"))
                .DataFin = Trim(Format(dtpPesqData.Value.AddDays(30), "dd/MM/yyyy"))
            End With
            dgvCr.DataSource = Objsistema.ListaCr(Trim(txtNome.Text)).Tables(0)
            dgvCr.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvCr.Columns("Seq").Width = 50
            dgvCr.Columns("Tipo").Width = 80
            dgvCr.Columns("Documento").Width = 80
            dgvCr.Columns("Data").Width = 80
            dgvCr.Columns("Descricao").Width = 220
            dgvCr.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvCr.Columns("Valor").Width = 90
            dgvCr.Columns("Recebido").DefaultCellStyle.Format = "C2"
            dgvCr.Columns("Recebido").Width = 90
            dgvCr.Columns("nome").Width = 240
            ' Alignment is set by column position, not by name. Position 7 is also the record key
            ' used by delete and by the double-click lookup.
            With dgvCr.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvCr.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvCr.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvCr.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgvCr.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgvCr.Columns(7)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Refills the clients grid with the same txtNome filter. Position 4 is read later as the
    ''' client code and position 0 as the client name.
    ''' </summary>
    Private Sub CarregaGrid2()
        Dim ObjCliente As clnClientes
        Try
            ObjCliente = New clnClientes()
            dgvClientes.DataSource = ObjCliente.ListaCli(txtNome.Text).Tables(0)
            dgvClientes.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvClientes.Columns("Nome").Width = 250
            dgvClientes.Columns("Bairro").Width = 160
            dgvClientes.Columns("Telefone").Width = 100
            dgvClientes.Columns("Contato").Width = 120
            dgvClientes.Columns("Codigo").Width = 50
            With dgvClientes.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
        Catch ex As System.Exception
        End Try

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each bank is added as "codigo  conta  banco" text. btnGravar_Click later takes leading
    ''' characters of this text as the bank key, so the item format and the save code must change
    ''' together.
    ''' </summary>
    Private Sub ContasR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ObjCp As New ClnBancos
        Dim Dr As SqlClient.SqlDataReader
        Dr = ObjCp.ListarBanco("")
        While Dr.Read
            cmbBanco.Items.Add(Dr("codigo") & "  " & Dr("conta") & "  " & Dr("banco"))
        End While
        Dr.Close()
        CarregaGrid()
        CarregaGrid2()
    End Sub

    ''' <summary>
    ''' Opens only the bill fields for editing; receipt fields stay locked. Mode 2 routes the save
    ''' to AlterarCr.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        TabControl1.SelectedIndex = 1
        dtpData.Enabled = True
        txtDescricao.Enabled = True
        txtValor.Enabled = True
        txtDocumento.Enabled = True
        cmbTipoDoc.Enabled = True
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        btnReceber.Enabled = False
        dtpData.Focus()
        V_TipoGravacao = 2
    End Sub

    ''' <summary>
    ''' Deletes the selected bill by its position-7 key, then writes an audit entry under the user
    ''' name from the login form. With no current row, the CurrentRow access throws and the catch
    ''' shows the generic message.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Dim wResp As Integer
        Dim ObjCr As ClnContas
        Dim ObjLogin As ClnLogin
        Try
            wResp = MessageBox.Show("Deseja excluir o registro? " & CStr(dgvCr.CurrentRow.Cells(0).Value) & " " & CStr(dgvCr.CurrentRow.Cells(1).Value), dgvCr.CurrentRow.Cells(3).Value, MessageBoxButtons.YesNo)
            If wResp = DialogResult.Yes Then
                ObjCr = New ClnContas()
                ObjCr.ExcluirCr(dgvCr.CurrentRow.Cells(7).Value)
                MessageBox.Show("Registro excluído com sucesso", dgvCr.CurrentRow.Cells(2).Value, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ObjLogin = New ClnLogin()
                With ObjLogin
                    .Usuario = Login.UsernameTextBox.Text
                    ' The logged document number comes from the grid row just deleted.
                    .Ocorrencia = "Contas a Receber Doc.: " & CStr(dgvCr.CurrentRow.Cells("Documento").Value) & " foi Excluido"
                End With
                ObjLogin.GravOcorrencia()
            End If
            ' The grid is reloaded whether or not the user confirmed.
            TabControl1.SelectedIndex = 0
            CarregaGrid()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    ''' <summary>
    ''' Opens only the receipt fields and resets the received amount to 0. Saving with a value above
    ''' 0 marks the bill as paid.
    ''' </summary>
    Private Sub btnReceber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceber.Click
        TabControl1.SelectedIndex = 1
        dtpRecebe.Enabled = True
        txtObs.Enabled = True
        txtValRec.Enabled = True
        cmbBanco.Enabled = True
        txtValRec.Text = 0.0
        ' Left unselected if no bank was loaded in Load. Selecting an item also makes
        ' cmbBanco.Text non-empty, so btnGravar_Click will run its balance step.
        If cmbBanco.Items.Count > 0 Then cmbBanco.SelectedIndex = 0
        txtObs.Clear()
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        btnReceber.Enabled = False
        txtObs.Focus()
        V_TipoGravacao = 2
    End Sub

    ''' <summary>
    ''' Saves the edited bill. Mode 1 inserts a new bill. Mode 2 updates the bill and, for a
    ''' receipt, also posts the cash entry, updates the bank balance and may open a residual bill.
    ''' Afterwards all fields are locked and both grids are reloaded.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Dim ObjCr As ClnContas
        Dim wControle As String
        Dim ObjBanco As ClnBancos
        ' New records are sent with sequence 0.
        If V_TipoGravacao = 1 Then
            txtSequencia.Text = 0
        End If
        If txtDescricao.Text = "" Then
            MessageBox.Show("Digite uma Descricao")
            txtNome.Focus()
        Else
            ' Converts Brazilian-formatted text to the dot-decimal form Val and the data layer
            ' read. For example, "1.234,56" first loses the thousands dot to become "1234,56",
            ' then becomes "1234.56". The dots must be removed before the comma is swapped, or the
            ' two kinds of separator would merge.
            txtValor.Text = Replace(txtValor.Text, ".", "")
            txtValor.Text = Replace(txtValor.Text, ",", ".")
            txtValRec.Text = Replace(txtValRec.Text, ".", "")
            txtValRec.Text = Replace(txtValRec.Text, ",", ".")
            wControle = "A"
            ' Any received amount above zero marks the bill as paid ("P"); zero or blank keeps it
            ' open ("A"). The same flag later decides whether Alterar stays available.
            If Val(txtValRec.Text) > 0 Then
                wControle = "P"
            End If
            ObjCr = New ClnContas()
            With ObjCr
                .Data = dtpData.Text
                .Sequencia = txtSequencia.Text
                .Valor = txtValor.Text
                .Descricao = txtDescricao.Text
                .Codigo = Trim(txtCodigo.Text)
                .Controle = wControle
                .Obs = Trim(txtObs.Text)
                .ValorPg = txtValRec.Text
                .DataPg = dtpRecebe.Text
                .Documento = txtDocumento.Text
                .TipoDoc = cmbTipoDoc.Text
            End With
            If V_TipoGravacao = 1 Then
                ObjCr.GravarCr()
            Else
                ObjCr.AlterarCr()
                ' The cash entry is posted only after the update above. If GraLancFolhaCaixa
                ' fails, the user is told to post it by hand and the updated bill stays as saved.
                If Val(txtValRec.Text) > 0 Then     'achou saldo a receber grava no caixa
                    ' The cash entry credits the received amount on the receipt date. Month and
                    ' year are taken from that date, and the bank is the first two characters of
                    ' the selected bank item.
                    ObjBanco = New ClnBancos()
                    With ObjBanco
                        .Registro = dtpRecebe.Text
                        .Credito = txtValRec.Text
                        .Debito = 0
                        .Descricao = cmbTipoDoc.Text & " " & txtDocumento.Text
                        .Nome = "Lanç. Cta Receber"
                        .Fator = "x>"
                        .Usuario = Login.UsernameTextBox.Text
                        .Mes = CDate(dtpRecebe.Text).Month
                        .Ano = CDate(dtpRecebe.Text).Year
                        .Banco = Strings.Left(cmbBanco.Text, 2)
                        .Tipo = "$"
                    End With
                    Try
                        ObjBanco.GraLancFolhaCaixa()
                    Catch ex As System.Exception
                        MessageBox.Show("Ocorreu um erro, Efetuar o lançamento no caixa manualmente..")
                    End Try
                End If
                ' Runs whenever the bank combo has text, even when nothing was received. The
                ' balance change then uses the received text, which may be 0.
                If cmbBanco.Text.Length > 0 Then
                    Dim wBanco As String = ""
                    Dim wDr As SqlClient.SqlDataReader
                    Dim ObjPgt As ClnFormaPgt
                    ObjPgt = New ClnFormaPgt()
                    ' Looks up the payment form by the first three characters of the bank item and
                    ' reads its "banco" column. If no row matches, wBanco stays empty and
                    ' AlterarSaldo is still called with that empty code.
                    wDr = ObjPgt.PesqForma(cmbBanco.Text.Substring(0, 3))
                    If wDr.Read() Then
                        wBanco = wDr.Item("banco")
                    End If
                    wDr.Close()
                    ObjBanco = New ClnBancos()
                    ObjBanco.Saldo = txtValRec.Text
                    ObjBanco.Codigo = wBanco
                    ObjBanco.AlterarSaldo()
                    ' A partial receipt can leave the rest open. For example, a value of 100.00
                    ' with 60.00 received asks the user, and on Yes records a new open bill of
                    ' 40.00 with the same description, document and client.
                    If Val(txtValRec.Text) > 0 And Val(txtValor.Text) > Val(txtValRec.Text) Then
                        Dim wVal As String
                        Dim wResp As Integer
                        Dim ObjCr4 As ClnContas
                        Try
                            wResp = MessageBox.Show("A Diferença ficará em aberto? " & CStr(dgvCr.CurrentRow.Cells(2).Value), txtValRec.Text, MessageBoxButtons.YesNo)
                            If wResp = DialogResult.Yes Then
                                ' The Double difference is turned into text and passed through the
                                ' same separator swap as the entry fields before it is stored as
                                ' Valor.
                                wVal = Val(txtValor.Text) - Val(txtValRec.Text)
                                wVal = Replace(wVal, ".", "")
                                wVal = Replace(wVal, ",", ".")
                                ObjCr4 = New ClnContas()
                                With ObjCr4
                                    .Data = dtpData.Text
                                    .Sequencia = txtSequencia.Text
                                    .Valor = wVal
                                    .Descricao = txtDescricao.Text
                                    .Codigo = Trim(txtCodigo.Text)
                                    .Controle = "A"
                                    .Obs = ""
                                    .ValorPg = 0
                                    .DataPg = dtpRecebe.Text
                                    .Documento = txtDocumento.Text
                                    .TipoDoc = cmbTipoDoc.Text
                                End With
                                ObjCr4.GravarCr()
                            End If
                            TabControl1.SelectedIndex = 0
                            CarregaGrid()
                        Catch ex As System.Exception
                            MessageBox.Show("Ocorreu um erro, Efetuar o lançamento do saldo Residual manualmente..")
                        End Try
                    End If
                End If
            End If
            ' Every editable field is locked after a save, so further changes need Alterar,
            ' Receber or a new double-click.
            dtpData.Enabled = False
            txtCodigo.Enabled = False
            txtDescricao.Enabled = False
            txtValor.Enabled = False
            txtValRec.Enabled = False
            dtpRecebe.Enabled = False
            cmbBanco.Enabled = False
            cmbTipoDoc.Enabled = False
            txtDocumento.Enabled = False
            txtObs.Enabled = False
            ' The amounts go back to the comma form the conversion above expects.
            txtValor.Text = Replace(txtValor.Text, ".", ",")
            txtValRec.Text = Replace(txtValRec.Text, ".", ",")
            TabControl1.SelectedIndex = 0
            btnGravar.Enabled = False
            btnExcluir.Enabled = True
            ' A bill saved as paid cannot be edited again from here; an open one can.
            btnAlterar.Enabled = (wControle = "A")
            CarregaGrid()
            CarregaGrid2()
        End If
    End Sub

    ''' <summary>
    ''' Masks amount entry. Enter jumps to the save button, and "." is turned into ",". A second
    ''' comma and any other non-digit except Backspace are blanked. For example, typing 1, 2, ".", 5
    ''' yields "12,5".
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            btnGravar.Focus()
        End If
        If e.KeyChar = "." Then ' . decimal 
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtValor.Text, ",") <> 0 Then
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And Not e.KeyChar = Convert.ToChar(Keys.Back) And Not e.KeyChar = "," Then
            e.KeyChar = ""
        End If
    End Sub
    ''' <summary>
    ''' Same masking as txtValor_KeyPress, except that Enter is only swallowed and does not move
    ''' focus.
    ''' </summary>
    Private Sub txtValRec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValRec.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If
        If e.KeyChar = "." Then ' . decimal 
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtValRec.Text, ",") <> 0 Then
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And Not e.KeyChar = Convert.ToChar(Keys.Back) And Not e.KeyChar = "," Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Spells an amount as Brazilian currency words. The whole part comes from getInteger and the
    ''' cents from getDecimal. Cents are rounded half to even, so 10.005 gives 0 cents and 10.015
    ''' gives 2. Trace for 1234.56: cents 56, and getInteger(1234) gives "Mil, Duzentos e Trinta e
    ''' Quatro ". The result is that text + "Reais e Cinquenta e Seis  centavos". Any exception
    ''' yields an empty string.
    ''' </summary>
    Public Function NumeroToExtenso(ByVal number As Decimal) As String
        Dim cents As Integer
        Try
            If (number = 0) Then
                Return "Zero Reais"
            End If

            cents = CInt(Decimal.Round((number - Int(number)) * 100, MidpointRounding.ToEven))
            number = Int(number)

            If (cents > 0) Then
                If (number = 1) Then
                    Return ("Um Real e " & getDecimal(CByte(cents)) & "centavos")
                ElseIf (number = 0) Then
                    Return (getDecimal(CByte(cents)) & "centavos")
                Else
                    Return (getInteger(number) & "Reais e " & getDecimal(CByte(cents)) & "centavos")
                End If
            Else
                If (number = 1) Then
                    Return "Um Real"
                Else
                    Return (getInteger(number) & "Reais")
                End If
            End If
        Catch ex As Exception
            Return ("")
        End Try
    End Function

    ' Get the extended value for 2 digits
    Public Function getDecimal(ByVal number As Byte) As String
        ' Indexed from 0, so units(n - 1) is the word for n and tens(n \ 10 - 2) starts at twenty.
        Dim units As String() = New String(18) {"Um", "Dois", "Três", "Quatro", _
        "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", _
        "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", _
        "Dezessete", "Dezoito", "Dezenove"}
        Dim tens As String() = New String(7) {"Vinte", "Trinta", _
        "Quarenta", "Cinquenta", "Sessenta", "Setenta", _
        "Oitenta", "Noventa"}
        Try
            ' Covers 0 to 99 only: 0 and anything above 99 return an empty string. Each non-empty
            ' result ends with a space, so callers append the next word directly. For example, 56
            ' gives "Cinquenta e " + "Seis " + " ".
            Select Case (number)
                Case 0
                    Return ("")
                Case 1 To 19
                    Return units(number - 1) & " "
                Case 20 To 99
                    If (number Mod 10 = 0) Then
                        Return tens(number \ 10 - 2) & " "
                    Else
                        Return (tens(number \ 10 - 2) & " e " & _
                        getDecimal(CByte(number Mod 10)) & " ")
                    End If
                Case Else
                    Return ("")
            End Select
        Catch
            Return ("")
        End Try
    End Function

    ''' <summary>
    ''' Spells a whole number recursively by splitting it into thousands, millions and billions. A
    ''' remainder of 100 or less is joined with " e "; a larger one is joined with ", ". For
    ''' example, 2050 gives "Dois Mil e Cinquenta " and 2150 gives "Dois Mil, Cento e Cinquenta ".
    ''' The fraction is dropped, negatives get a leading "-", and 0 returns an empty string, so
    ''' round thousands add nothing after "Mil ".
    ''' </summary>
    Public Function getInteger(ByVal number As Decimal) As String
        Dim units As String() = New String(18) {"Um", "Dois", "Três", "Quatro", _
        "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", _
        "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", _
        "Dezessete", "Dezoito", "Dezenove"}
        Dim tens As String() = New String(7) {"Vinte", "Trinta", _
        "Quarenta", "Cinquenta", "Sessenta", "Setenta", _
        "Oitenta", "Noventa"}
        Dim hundreds As String() = New String(8) {"Cento", _
        "Duzentos", "Trezentos", "Quatrocentos", "Quinhentos", _
        "Seiscentos", "Setecentos", "Oitocentos", "Novecentos"}

        Dim rest As Decimal
        Dim rest1 As Decimal
        Dim rest2 As Decimal
        Dim rest3 As Decimal
        Dim rest4 As Decimal
        Dim rest5 As Decimal

        Try
            number = Int(number)
            Select Case (number)
                Case Is < 0
                    Return ("-" & getInteger(Decimal.Negate(number)))
                Case 0
                    Return ("")
                Case 1 To 19
                    Return units(number - 1) & " "
                Case 20 To 99
                    If (number Mod 10 = 0) Then
                        Return tens(number \ 10 - 2) & " "
                    Else
                        Return (tens(number \ 10 - 2) & " e " & _
                        getInteger(number Mod 10))
                    End If
                ' Exactly 100 is "Cem"; 101 to 199 use "Cento" from the hundreds table.
                Case 100
                    Return ("Cem ")
                Case 101 To 999
                    If (number Mod 100 = 0) Then
                        Return hundreds(number \ 100 - 1) & " "
                    Else
                        Return (hundreds(number \ 100 - 1) & " e " & _
                        getInteger(number Mod 100))
                    End If
                ' One thousand has no multiplier word. From 2000 on, the thousands count is
                ' spelled by recursion, for example "Dois Mil".
                Case 1000 To 1999
                    rest = number Mod 1000
                    If rest = 0 Then
                        Return "Mil "
                    ElseIf rest <= 100 Then
                        Return ("Mil e " & getInteger(number Mod 1000))
                    Else
                        Return ("Mil, " & getInteger(number Mod 1000))
                    End If
                Case 2000 To 999999
                    rest1 = number Mod 1000
                    If rest1 = 0 Then
                        Return (getInteger(number \ 1000) & "Mil ")
                    ElseIf rest1 <= 100 Then
                        Return (getInteger(number \ 1000) & "Mil e " & _
                        getInteger(number Mod 1000))
                    Else
                        Return (getInteger(number \ 1000) & "Mil, " & _
                        getInteger(number Mod 1000))
                    End If

                ' For this range the quotient is always 1, so the recursive call supplies "Um "
                ' before "Milhão".
                Case 1000000 To 1999999
                    rest2 = number Mod 1000000
                    If rest2 = 0 Then
                        Return "Um Milhão "
                    ElseIf rest2 <= 100 Then
                        Return (getInteger(number \ 1000000) & "Milhão e " & _
                        getInteger(number Mod 1000000))
                    Else
                        Return (getInteger(number \ 1000000) & "Milhão, " & _
                        getInteger(number Mod 1000000))
                    End If
                Case 2000000 To 999999999
                    rest3 = number Mod 1000000
                    If rest3 = 0 Then
                        Return (getInteger(number \ 1000000) & "Milhões ")
                    ElseIf rest3 <= 100 Then
                        Return (getInteger(number \ 1000000) & "Milhões e " & _
                        getInteger(number Mod 1000000))
                    Else
                        Return (getInteger(number \ 1000000) & "Milhões, " & _
                        getInteger(number Mod 1000000))
                    End If
                Case 1000000000 To 1999999999
                    rest4 = number Mod 1000000000
                    If rest4 = 0 Then
                        Return "Um Bilhão "
                    ElseIf rest4 <= 100 Then
                        Return (getInteger(number \ 1000000000) & "Bilhão e " & _
                        getInteger(number Mod 1000000000))
                    Else
                        Return (getInteger(number \ 1000000000) & "Bilhão, " & _
                        getInteger(number Mod 1000000000))
                    End If
                ' Covers two billion and above, using the plural "Bilhões" with a spelled-out
                ' billion count.
                Case Else
                    rest5 = number Mod 1000000000
                    If rest5 = 0 Then
                        Return (getInteger(number \ 1000000000) & "Bilhões ")
                    ElseIf rest5 <= 100 Then
                        Return (getInteger(number \ 1000000000) & "Bilhões e " & _
                        getInteger(number Mod 1000000000))
                    Else
                        Return (getInteger(number \ 1000000000) & "Bilhões, " & _
                        getInteger(number Mod 1000000000))
                    End If
            End Select
        Catch
            Return ("")
        End Try
    End Function
    ''' <summary>
    ''' Prints only when the received value in grid position 5 is above zero. The page setup dialog
    ''' is shown before the preview, and the preview raises PrintPage through the recreated
    ''' m_PrintDocument. Errors, including a missing current row, are swallowed.
    ''' </summary>
    Private Sub btnRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecibo.Click
        Try
            If Val(CStr(dgvCr.CurrentRow.Cells(5).Value)) > 0 Then
                m_PrintDocument = New System.Drawing.Printing.PrintDocument()
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = False
                PrintPreviewDialog1.Document = m_PrintDocument
                PageSetupDialog1.Document = m_PrintDocument
                PageSetupDialog1.PageSettings.Landscape = False
                PageSetupDialog1.ShowDialog()
                PrintPreviewDialog1.ShowDialog()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws two identical receipts on one page, the second about 475 to 485 units below the first.
    ''' Both read the same current grid row: position 5 the amount, 6 the payer, 3 the description,
    ''' 2 another grid value, and 1 the number. Text is placed at fixed page coordinates from a left
    ''' edge of 40 rather than from the printer margins.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim yPos As Single = 0
        Dim leftMargin As Single
        Dim rightMargin As Single
        Dim topMargin As Single
        Dim bottomMargin As Single
        Dim xPos As Single = 0
        Dim CountLines As Int32 = 0
        Dim X As Int32

        CountLines = 0
        leftMargin = e.MarginBounds.Left
        topMargin = e.MarginBounds.Top + 100
        rightMargin = e.MarginBounds.Right
        bottomMargin = e.MarginBounds.Bottom

        Dim myPen As New Pen(Drawing.Color.Black, 1)   ' cor
        leftMargin = 40
        Dim printFont As System.Drawing.Font
        Dim printFont1 As System.Drawing.Font
        Dim printFont2 As System.Drawing.Font
        Dim printFont3 As System.Drawing.Font
        Dim printFont4 As System.Drawing.Font
        printFont = New Font("Arial", 9, FontStyle.Bold)
        printFont1 = New Font("Arial", 15, FontStyle.Bold)
        printFont2 = New Font("Arial", 12, FontStyle.Bold)
        printFont3 = New Font("Arial", 8)
        printFont4 = New Font("Arial", 9)

        CountLines = 0
        X = 0
        e.Graphics.DrawString(Login.wEmpreRazao, printFont2, Brushes.Black, leftMargin + 220, 45, New StringFormat)
        e.Graphics.DrawString(Login.wEmpreCnpj, printFont4, Brushes.Black, leftMargin + 220, 65, New StringFormat)
        e.Graphics.DrawString("< < RECIBO > >", printFont, Brushes.Black, leftMargin + 250, 120, New StringFormat)

        e.Graphics.DrawString("Valor :", printFont4, Brushes.Black, leftMargin + 400, 173, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(5).Value, printFont2, Brushes.Black, leftMargin + 480, 170, New StringFormat)
        e.Graphics.DrawString("Recebemos de:", printFont4, Brushes.Black, leftMargin, 207, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(6).Value, printFont, Brushes.Black, leftMargin + 105, 205, New StringFormat)

        e.Graphics.DrawString("A quantia de  ", printFont4, Brushes.Black, leftMargin, 237, New StringFormat)
        ' The received cell is converted to text and then to the Decimal parameter before
        ' NumeroToExtenso runs.
        wValorExtenso = NumeroToExtenso(CStr(dgvCr.CurrentRow.Cells(5).Value))
        e.Graphics.DrawString(wValorExtenso, printFont, Brushes.Black, leftMargin + 75, 237, New StringFormat)

        e.Graphics.DrawString("Correspondente à", printFont4, Brushes.Black, leftMargin, 270, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(3).Value, printFont, Brushes.Black, leftMargin + 110, 270, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(2).Value, printFont4, Brushes.Black, leftMargin + 460, 320, New StringFormat)
        e.Graphics.DrawString("Numero:", printFont4, Brushes.Black, leftMargin, 350, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(1).Value, printFont, Brushes.Black, leftMargin + 60, 350, New StringFormat)
        e.Graphics.DrawString("________________________________", printFont4, Brushes.Black, leftMargin + 450, 350, New StringFormat)
        e.Graphics.DrawLine(myPen, leftMargin, 470, rightMargin, 470)
        e.Graphics.DrawString("_________________", printFont3, Brushes.Black, leftMargin, 430, New StringFormat)
        e.Graphics.DrawString("E-mail: contato@empresa.example", printFont3, Brushes.Black, leftMargin, 450, New StringFormat)
        '---------------------------------------------------------------------------------------------------------------------------------
        e.Graphics.DrawString(Login.wEmpreRazao, printFont2, Brushes.Black, leftMargin + 220, 530, New StringFormat)
        e.Graphics.DrawString(Login.wEmpreCnpj, printFont4, Brushes.Black, leftMargin + 220, 550, New StringFormat)
        e.Graphics.DrawString("< < RECIBO > >", printFont, Brushes.Black, leftMargin + 250, 605, New StringFormat)

        e.Graphics.DrawString("Valor :", printFont4, Brushes.Black, leftMargin + 400, 648, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(5).Value, printFont2, Brushes.Black, leftMargin + 480, 645, New StringFormat)
        e.Graphics.DrawString("Recebemos de:", printFont4, Brushes.Black, leftMargin, 682, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(6).Value, printFont, Brushes.Black, leftMargin + 105, 680, New StringFormat)

        e.Graphics.DrawString("A quantia de  ", printFont4, Brushes.Black, leftMargin, 712, New StringFormat)
        wValorExtenso = NumeroToExtenso(CStr(dgvCr.CurrentRow.Cells(5).Value))
        e.Graphics.DrawString(wValorExtenso, printFont, Brushes.Black, leftMargin + 75, 712, New StringFormat)

        e.Graphics.DrawString("Correspondente à", printFont4, Brushes.Black, leftMargin, 745, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(3).Value, printFont, Brushes.Black, leftMargin + 110, 745, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(2).Value, printFont4, Brushes.Black, leftMargin + 460, 795, New StringFormat)
        e.Graphics.DrawString("Numero:", printFont4, Brushes.Black, leftMargin, 823, New StringFormat)
        e.Graphics.DrawString(dgvCr.CurrentRow.Cells(1).Value, printFont, Brushes.Black, leftMargin + 60, 825, New StringFormat)
        e.Graphics.DrawString("________________________________", printFont4, Brushes.Black, leftMargin + 450, 825, New StringFormat)
        e.Graphics.DrawLine(myPen, leftMargin, 885, rightMargin, 885)
        e.Graphics.DrawString("______________", printFont3, Brushes.Black, leftMargin, 895, New StringFormat)
        e.Graphics.DrawString("E-mail: contato@empresa.example", printFont3, Brushes.Black, leftMargin, 905, New StringFormat)
        '---------------------------------------------------------------------------------------------------------------------------------
        Try
            ' The logo is read from Logo.jpg relative to the working directory. If it is missing
            ' or unreadable, the receipts print without it.
            Using wLogo As Image = Image.FromFile("Logo.jpg")
                e.Graphics.DrawImage(wLogo, 45, 40)
                e.Graphics.DrawImage(wLogo, 45, 525)
            End Using
        Catch ex As System.Exception
        End Try

        CountLines = CountLines + CInt(printFont4.GetHeight(e.Graphics))
        CountLines = CountLines + 1

        myPen.Dispose()
        printFont.Dispose()
        printFont1.Dispose()
        printFont2.Dispose()
        printFont3.Dispose()
        printFont4.Dispose()

        ' Everything fits on one page, so printing always stops after this page.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Loads the bill keyed by grid position 7 into the edit tab and shows the client name looked
    ''' up by its code. Alterar and Receber are offered only for open bills ("A"); Excluir is always
    ''' offered. Fields stay locked until one of those buttons is pressed.
    ''' </summary>
    Private Sub dgvCr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCr.DoubleClick
        Dim Dr As SqlClient.SqlDataReader
        Dim Dr1 As SqlClient.SqlDataReader
        Dim ObjCc As clnClientes
        Dim wControle As String
        Try
            wControle = ""
            Dim ObjCr2 As ClnContas
            ObjCr2 = New ClnContas()
            Dr = ObjCr2.PesqContasR(dgvCr.CurrentRow.Cells(7).Value)
            If Dr.Read Then
                dtpData.Value = Dr("data")
                txtValor.Text = Dr("valor")
                txtSequencia.Text = Dr("sequencia")
                txtCodigo.Text = Dr("codigo")
                txtDescricao.Text = Dr("descricao")
                dtpRecebe.Value = Dr("datapgto")
                txtValRec.Text = Dr("valorpgto")
                txtObs.Text = Dr("obspgto")
                ' A tipodoc value that cannot be assigned falls back to "Recibo" instead of
                ' aborting the load.
                Try
                    cmbTipoDoc.Text = Dr("tipodoc")
                Catch ex As System.Exception
                    cmbTipoDoc.Text = "Recibo"
                End Try
                wControle = Dr("controle")
                txtDocumento.Text = Dr("documento")
            End If
            Dr.Close()

            ObjCc = New clnClientes()
            Dr1 = ObjCc.ListarUsuario(txtCodigo.Text)
            If Dr1.Read() Then
                Label11.Text = Dr1("nome")
            End If
            Dr1.Close()

            TabControl1.SelectedIndex = 1
            If wControle = "A" Then
                btnAlterar.Enabled = True
                btnReceber.Enabled = True
            Else
                btnAlterar.Enabled = False
                btnReceber.Enabled = False
            End If
            btnExcluir.Enabled = True
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches the grid between open and paid bills; CarregaGrid also toggles the receipt button.
    ''' </summary>
    Private Sub ChkBaixada_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBaixada.CheckedChanged
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' Each keystroke in the name filter re-queries both grids.
    ''' </summary>
    Private Sub txtNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        CarregaGrid()
        CarregaGrid2()
    End Sub

    ''' <summary>
    ''' Only digits are typed here. Any other key, Enter included, is swallowed and moves focus to
    ''' the next control.
    ''' </summary>
    Private Sub cmbTipoDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoDoc.KeyPress
        If Not (Char.IsNumber(e.KeyChar)) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub


    ''' <summary>
    ''' Only Enter is intercepted, moving focus to the next control; all other keys are typed
    ''' normally.
    ''' </summary>
    Private Sub txtDocumento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDocumento.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Same digit-only rule as the document type combo: any non-digit key moves to the next
    ''' control.
    ''' </summary>
    Private Sub dtpData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpData.KeyPress
        If Not (Char.IsNumber(e.KeyChar)) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Same digit-only rule: a non-digit key advances focus instead of being typed.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        If Not (Char.IsNumber(e.KeyChar)) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Enter advances focus instead of inserting anything; other keys are typed normally.
    ''' </summary>
    Private Sub txtDescricao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescricao.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Enter advances focus; other keys are typed normally.
    ''' </summary>
    Private Sub txtObs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObs.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' A non-digit key advances focus instead of editing the date.
    ''' </summary>
    Private Sub dtpRecebe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpRecebe.KeyPress
        If Not (Char.IsNumber(e.KeyChar)) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' A non-digit key jumps straight to the save button.
    ''' </summary>
    Private Sub cmbBanco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbBanco.KeyPress
        If Not (Char.IsNumber(e.KeyChar)) Then
            e.Handled = True
            btnGravar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Starts a new bill for the double-clicked client, taking its code from position 4 and its
    ''' name from position 0. Amount, document and received value are reset to 0. Receipt fields
    ''' stay locked, so the new bill is saved as open. Mode 1 makes the save an insert.
    ''' </summary>
    Private Sub dgvClientes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvClientes.DoubleClick
        TabControl1.SelectedIndex = 1
        dtpData.Enabled = True
        txtDescricao.Enabled = True
        txtValor.Enabled = True
        txtDocumento.Enabled = True
        cmbTipoDoc.Enabled = True
        txtValor.Text = 0.0
        txtCodigo.Text = dgvClientes.CurrentRow.Cells(4).Value
        Label11.Text = dgvClientes.CurrentRow.Cells(0).Value
        txtDocumento.Text = 0
        txtDescricao.Clear()
        txtValRec.Text = 0
        cmbTipoDoc.SelectedIndex = 0
        txtObs.Clear()
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnExcluir.Enabled = False
        btnReceber.Enabled = False
        cmbTipoDoc.Focus()
        V_TipoGravacao = 1
    End Sub

    ''' <summary>
    ''' Any click on the tab strip locks the bill fields and disables saving, which drops a pending
    ''' edit. Receipt fields and V_TipoGravacao keep their current state.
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
