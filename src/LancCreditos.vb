' Generates future credits from a period's sales and shows them on a form with two grids. dgv
' lists the sales and dgv2 lists the credits already recorded, and both reload on load and
' whenever either date picker changes. Generating walks each sales row and looks up its payment
' form, which gives day offsets, a fee percentage, a bank and a flag. It writes one credit per
' offset, dated the sale date plus that offset and worth the fee-discounted value split evenly,
' and adds it to the bank's balance unless the flag is "N". Every ClnVendas call takes the period
' as Data (end) plus a method argument (start).
Imports BemaFiscal
Imports System.Drawing
Public Class LancCreditos
    ''' <summary>
    ''' Row index for the btnGerar loop; it is reset to 0 at the start of each generation.
    ''' </summary>
    Private wdados As Integer = 0
    ''' <summary>
    ''' Progress counter shown in lblEspereUmPouco; it wraps at 20 and is not reset between runs.
    ''' </summary>
    Private wEspereUmpouco As Integer = 0
    ''' <summary>
    ''' Fills the sales grid for the chosen range: the end date goes in through Data, the start date
    ''' as the argument. btnGerar reads this grid by index (0 date, 1 payment code, 3 value, 4
    ''' document), so the column order must stay. Any error is swallowed and the grid is left
    ''' empty.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim minhaClasse As New ClnVendas
            With minhaClasse
                .Data = dtpFinal.Text
            End With

            Me.dgv.DataSource = minhaClasse.ListaFCaixa3(dtpInicio.Text).Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver


            dgv.Columns("Data").Width = 90
            dgv.Columns("Cod").Width = 50
            dgv.Columns("forma").Width = 120
            dgv.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgv.Columns("Valor").Width = 100
            dgv.Columns("Doc").Width = 80

            With dgv.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception
            Me.dgv.DataSource = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads the credits already stored for the same period, using the same Data/argument
    ''' convention as CarregaGrid. btnGerar refuses to run when this grid has rows, so its contents
    ''' decide whether generation is allowed.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            Dim minhaClasse As New ClnVendas
            With minhaClasse
                .Data = dtpFinal.Text

            End With

            Me.dgv2.DataSource = minhaClasse.ListaCredFut(dtpInicio.Text).Tables(0)
            dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

            dgv2.Columns("sequencia").Width = 60
            dgv2.Columns("forma").Width = 220
            dgv2.Columns("credito").Width = 80
            dgv2.Columns("valor").DefaultCellStyle.Format = "C2"
            dgv2.Columns("valor").Width = 90
            dgv2.Columns("Documento").Width = 85

            ' These alignments address columns by position, so the query's column order matters
            ' here as well as the names above.
            With dgv2.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv2.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv2.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv2.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

        Catch ex As Exception
            ' Any failure here empties both grids, not just dgv2.
            Me.dgv2.DataSource = Nothing
            Me.dgv.DataSource = Nothing
        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both grids start from the pickers' initial values.
    ''' </summary>
    Private Sub LancCreditos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CarregaGrid()
        Call CarregaGrid2()
    End Sub

    ''' <summary>
    ''' Re-querying on every date change keeps both grids matched to the visible period before Gerar
    ''' checks them.
    ''' </summary>
    Private Sub dtpFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFinal.ValueChanged
        Call CarregaGrid()
        Call CarregaGrid2()
    End Sub

    Private Sub dtpInicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpInicio.ValueChanged
        Call CarregaGrid()
        Call CarregaGrid2()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Dim op As Integer
        Try

            ' MessageBox.Show returns a DialogResult; vbYes and DialogResult.Yes share the same
            ' value, so the comparison holds.
            op = MessageBox.Show("Deseja realmente Excluir os Creditos? ", "Atenção", MessageBoxButtons.YesNo)
            If op = vbYes Then

                Dim minhaClasse As New ClnVendas
                With minhaClasse
                    .Data = dtpFinal.Text
                End With
                ' Deletion covers the period given by the end date in Data and the start date as
                ' the argument.
                minhaClasse.ExcluirPerCred(dtpInicio.Text)
                MessageBox.Show("Creditos excluídos com sucesso", "Ok", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
        ' dgv2 is reloaded whether the user answered No, the delete succeeded or it failed.
        Call CarregaGrid2()
    End Sub
    Private Sub btnGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGerar.Click
        Dim op As Integer
        ' Existing credits block generation first; only after that is an empty sales grid checked.
        If dgv2.RowCount > 0 Then
            MessageBox.Show("Ja existem Créditos para este período", "Esta operação não pode ser Realizada")
            Exit Sub
        Else
            ' RowCount - 1 < 0 is true only when the sales grid has no rows.
            If dgv.RowCount - 1 < 0 Then
                MessageBox.Show("Perído sem Movimentação", "Impossivel")
                Exit Sub
            End If
        End If

        op = MessageBox.Show("Deseja Gerar os Creditos? ", "Créditos do Periodo de :" & dtpInicio.Text & " a " & dtpFinal.Text, MessageBoxButtons.YesNo)

        If op = vbYes Then
            wdados = 0
            While wdados <= dgv.RowCount - 1
                Dim inpdat As String = dgv.Rows.Item(wdados).Cells(0).Value
                Dim credito As String = ""
                Dim Disp As String = ""
                Dim Banco As String = ""
                ' Every offset slot defaults to "0" and is overwritten only when the payment
                ' form's slot is non-blank.
                Dim taxa As String = CStr(0)
                Dim qp1 As String = (0)
                Dim qp2 As String = (0)
                Dim qp3 As String = (0)
                Dim qp4 As String = (0)
                Dim qp5 As String = (0)
                Dim qp6 As String = (0)
                Dim qp7 As String = (0)
                Dim qp8 As String = (0)
                Dim qp9 As String = (0)
                Dim qp10 As String = (0)
                Dim tot As String = (0)

                ' vcr keeps the grid value for the arithmetic below, while valor is rewritten into
                ' dot-decimal text.
                Dim vcr As String = dgv.Rows.Item(wdados).Cells(3).Value
                Dim valor As String = dgv.Rows.Item(wdados).Cells(3).Value
                ' Removing thousands dots and turning the decimal comma into a dot changes
                ' "1.234,56" into "1234.56".
                valor = Replace(valor, ".", "")
                valor = Replace(valor, ",", ".")


                Dim mcl As New ClnFormaPgt
                ' The payment code in column 1 selects the form; the reader is closed before any
                ' other database call in the row.
                Dim dr As SqlClient.SqlDataReader = mcl.PesqForma(dgv.Rows.Item(wdados).Cells(1).Value)
                If dr.Read Then
                    ' Padding to 39 characters keeps short strings readable up to the last slot. The fields
                    ' are 3-character slots at offsets 0, 4, 8 … 36. If no form is found, credito
                    ' is "", and the first Substring throws, so the Catch below skips the row.
                    credito = (dr("credito") & "       ").PadRight(39)
                    taxa = dr("taxa")
                    Banco = dr("banco")
                    Disp = dr("disporc")
                End If
                dr.Close()

                Try
                    Dim Contador As Integer = 0
                    Dim wc As Integer
                    ' Contador counts the non-blank slots, and the loop below takes qp1…qpContador
                    ' in order. For "030 060" padded, slots 0 and 4 hold "030" and "060", so
                    ' qp1=30, qp2=60 and Contador=2.
                    If Trim(credito.Substring(0, 3)).Length > 0 Then
                        qp1 = credito.Substring(0, 3)
                        Contador = Contador + 1
                    End If
                    If Trim(credito.Substring(4, 3)).Length > 0 Then
                        qp2 = credito.Substring(4, 3)
                        Contador = Contador + 1
                    End If
                    If Trim(credito.Substring(8, 3)).Length > 0 Then
                        qp3 = credito.Substring(8, 3)
                        Contador = Contador + 1
                    End If
                    If Trim(credito.Substring(12, 3)).Length > 0 Then
                        qp4 = credito.Substring(12, 3)
                        Contador = Contador + 1
                    End If
                    If Trim(credito.Substring(16, 3)).Length > 0 Then
                        qp5 = credito.Substring(16, 3)
                        Contador = Contador + 1
                    End If
                    If Trim(credito.Substring(20, 3)).Length > 0 Then
                        qp6 = credito.Substring(20, 3)
                        Contador = Contador + 1
                    End If
                    If Trim(credito.Substring(24, 3)).Length > 0 Then
                        qp7 = credito.Substring(24, 3)
                        Contador = Contador + 1
                    End If
                    If Trim(credito.Substring(28, 3)).Length > 0 Then
                        qp8 = credito.Substring(28, 3)
                        Contador = Contador + 1
                    End If

                    If Trim(credito.Substring(32, 3)).Length > 0 Then
                        qp9 = credito.Substring(32, 3)
                        Contador = Contador + 1
                    End If
                    If Trim(credito.Substring(36, 3)).Length > 0 Then
                        qp10 = credito.Substring(36, 3)
                        Contador = Contador + 1
                    End If

                    Dim qp As Integer = 0

                    ' One credit per counted slot; when Contador is 0 the row produces no credit.
                    For wc = 1 To Contador
                        Dim vcrParcela As String = vcr

                        Select Case wc
                            Case 1
                                ' Assigning the string slot to the Integer qp converts it
                                ' implicitly, so "030" becomes 30.
                                qp = qp1
                            Case 2
                                qp = qp2
                            Case 3
                                qp = qp3
                            Case 4
                                qp = qp4
                            Case 5
                                qp = qp5
                            Case 6
                                qp = qp6
                            Case 7
                                qp = qp7
                            Case 8
                                qp = qp8
                            Case 9
                                qp = qp9
                            Case 10
                                qp = qp10
                        End Select

                        ' Fee comes off first, then the value is split evenly. With vcr 100, taxa
                        ' 2 and Contador 2, each installment is (100 − 2) / 2 = 49. CStr uses the
                        ' current culture, so the next two replaces turn "49,5" into "49.5".
                        vcrParcela = CStr((vcr - (vcr * (taxa / 100))) / Contador)
                        vcrParcela = Replace(vcrParcela, ".", "")
                        vcrParcela = Replace(vcrParcela, ",", ".")
                        Dim MCAdd As New ClnVendas
                        With MCAdd

                            ' Data is the sale date; DataCred is that date moved forward by the
                            ' slot's days, e.g. 30 days for "030".
                            .Data = Trim(Format(CDate(inpdat), "dd/MM/yyyy"))
                            .DataCred = Trim(Format(CDate(inpdat).AddDays(qp), "dd/MM/yyyy"))
                            .ValorCred = vcrParcela
                            ' Document and payment code come from grid columns 4 and 1, and valor
                            ' is the row's full value, repeated on every installment.
                            .NumPedido = dgv.Rows.Item(wdados).Cells(4).Value
                            .formapgto = dgv.Rows.Item(wdados).Cells(1).Value
                            .valor = valor
                            .Empresa = 0

                        End With
                        ' With Disp "N" nothing is written for the installment: neither the credit
                        ' nor the balance change.
                        If Disp <> "N" Then

                            ' The credit is written before the balance changes. An exception
                            ' between the two leaves the credit without its balance change and
                            ' drops the row's remaining installments; the error is shown.
                            MCAdd.GravarCredito()

                            ' The bank balance is changed by the installment amount on the bank
                            ' code taken from the payment form.
                            Dim mClass3 As New ClnBancos
                            With mClass3
                                .Saldo = vcrParcela
                                .Codigo = Banco
                            End With
                            mClass3.AlterarSaldo()
                        End If
                    Next

                Catch ex As Exception
                    ' A failure is reported for this row only; the loop goes on with the next
                    ' sales row.
                    MessageBox.Show(ex.Message, "Créditos do Periodo :" & dtpInicio.Text & " a " & dtpFinal.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                wdados = wdados + 1
                wEspereUmpouco = wEspereUmpouco + 1
                lblEspereUmPouco.Text = wEspereUmpouco
                ' The loop runs on the UI thread, so Refresh is what makes the counter repaint
                ' while rows are processed.
                Me.lblEspereUmPouco.Refresh()
                ' Every 20 rows the counter resets, the label shows a waiting text and a garbage
                ' collection is forced.
                If wEspereUmpouco >= 20 Then
                    wEspereUmpouco = 0
                    lblEspereUmPouco.Text = "...Aguardando..."
                    GC.Collect()
                End If
            End While
            ' After all rows, two adjustment calls run with empty arguments. Reloading dgv2 then
            ' fills it with the new credits, which blocks a second generation for the same period.
            Dim mcl1 As New ClnVendas
            Call mcl1.AjustaDataCrDom("")
            Call mcl1.AjustaDataCrSab("")
            Call CarregaGrid2()
            MessageBox.Show("Processo Finalizado", "Créditos do Periodo :" & dtpInicio.Text & " a " & dtpFinal.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
