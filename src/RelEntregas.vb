' Lists deliveries for a date range in a grid, lets the user flag rows, totals the flagged rows
' and prints them as a text report. btnBuscar_Click loads the grid through CarregaGrid, then
' counts the rows whose cell 6 is "S" and sums their cells 3 and 5 into Label4, Label5 and Label6.
' A double click flips that flag and redoes the same sums. btnImp_Click reads the flagged rows and
' the total already shown in Label6, writes the report to a file under Login.wLocalImp and sends
' it to a printer. The field wdados is the row cursor shared by all three loops, and each loop
' resets it to 0.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb

Public Class RelEntregas
    ''' <summary>
    ''' Each loop sets this to 0 and then walks it from row 0 to RowCount - 1, so its value between
    ''' events carries no meaning.
    ''' </summary>
    Dim wdados As Integer = 0

    ''' <summary>
    ''' Queries ClnVendas.RelEntrega for the chosen period, binds the first returned table to dgv,
    ''' then sizes and aligns the columns. Only btnBuscar_Click calls it.
    ''' </summary>
    Private Sub CarregaGrid()

        Try

            Dim resumo As New ClnVendas
            With resumo
                .Data = dtpFinal.Text
            End With
            ' The start date goes in as a dd/MM/yyyy argument and the end date through .Data.
            ' Cells 3, 5 and 6 are read later by index as Qtd, Total and I, so the query's column
            ' order must stay fixed. Any error while loading is shown and leaves the grid empty.
            dgv.DataSource = resumo.RelEntrega(Trim(Format(Me.dtpInicio.Value, "dd/MM/yyyy"))).Tables(0)
            ' Widths and C2 currency formats are set by column name, but alignment is set by
            ' index: columns 0, 1, 3 and 6 are centred and columns 4 and 5 are right-aligned.
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            dgv.Columns("Pedido").Width = 50
            dgv.Columns("Data").Width = 70
            dgv.Columns("Produto").Width = 240
            dgv.Columns("Qtd").Width = 50
            dgv.Columns("Custo").DefaultCellStyle.Format = "C2"
            dgv.Columns("Custo").Width = 80
            dgv.Columns("Total").DefaultCellStyle.Format = "C2"
            dgv.Columns("Total").Width = 90
            dgv.Columns("I").Width = 20
            'Alinhamento horizontal
            With dgv.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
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
            dgv.DataSource = Nothing
            MessageBox.Show(ex.Message, "Relatório de Entregas")
        End Try

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub RelEntregas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts cmbEstatus on its first entry.
        Me.cmbEstatus.SelectedIndex = 0
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Reloads the grid, then counts and sums only the rows whose cell 6 is "S". Rows with any
        ' other value, or an empty one, are skipped.
        CarregaGrid()
        ' These accumulators are Strings that start at "0", so each += goes through Visual Basic's
        ' late-bound conversion of the cell value. Label4.Text is used as a counter the same way,
        ' and CDbl turns the sums back into numbers for display.
        Dim wqtd As String = 0
        Dim wtotal As String = 0
        Me.Label4.Text = 0
        wdados = 0
        While wdados <= dgv.RowCount - 1
            If CStr(dgv.Rows(wdados).Cells(6).Value) = "S" Then
                Me.Label4.Text += 1
                wqtd += dgv.Rows(wdados).Cells(3).Value
                wtotal += dgv.Rows(wdados).Cells(5).Value
            End If
            wdados += 1
        End While

        ' Sums of 12 and 1234.5 show as 12.00 and 1,234.50, with the separators taken from the
        ' current culture.
        Me.Label5.Text = Format(CDbl(wqtd), "###,###.00")
        Me.Label6.Text = Format(CDbl(wtotal), "###,###.00")

    End Sub


    ''' <summary>
    ''' The period comes from the date pickers and the total from Label6. The printed total
    ''' therefore reflects the last search or double click and is not summed again here.
    ''' </summary>
    Private Sub btnImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImp.Click
        Dim texto As String = ""
        wdados = 0
        Dim wstatus, wcliente, wformapag, wnome, wqtd, wpreco, wtotal As String
        Dim objStream As StreamWriter
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim wret As Integer
        texto += "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
        texto = texto & Login.wEmpreNome & vbCrLf
        texto = texto & Login.wEmpEnder & vbCrLf
        texto = texto & "   " & Login.wEmpTel & vbCrLf
        texto += "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
        texto += "     Relacao de Pedidos Entregues" & ControlChars.Lf & ControlChars.Cr
        texto += "     ----------------------------" & ControlChars.Lf & ControlChars.Cr
        texto += "    Periodo: " & dtpInicio.Text & " / " & dtpFinal.Text & "" & ControlChars.Lf & ControlChars.Cr
        texto += "    Valor Total: " & FormatCurrency(CDbl(Me.Label6.Text), 2) & "" & ControlChars.Lf & ControlChars.Cr
        texto += "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
        While wdados <= dgv.RowCount - 1
            ' For each flagged row, the variables take cells 0 to 5 in index order. The text of
            ' cell 2 is cut to 55 characters, and cells 4 and 5 must convert with CDbl.
            If CStr(dgv.Rows(wdados).Cells(6).Value) = "S" Then
                wstatus = dgv.Rows(wdados).Cells(0).Value
                wcliente = dgv.Rows(wdados).Cells(1).Value
                wformapag = dgv.Rows(wdados).Cells(2).Value
                wnome = dgv.Rows(wdados).Cells(3).Value
                wpreco = dgv.Rows(wdados).Cells(4).Value
                wtotal = dgv.Rows(wdados).Cells(5).Value
                If wformapag.Length > 55 Then wformapag = wformapag.Substring(0, 55)
                texto += wstatus & " - " & wcliente & " - " & wformapag & " " & ControlChars.Lf & ControlChars.Cr
                texto += " Qtd.: " & wnome & " Custo.: " & FormatCurrency(CDbl(wpreco), 2) & " Total.: " & FormatCurrency(CDbl(wtotal), 2) & ControlChars.Lf & ControlChars.Cr
                texto += "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
            End If
            wdados += 1
        End While
        ' Blank lines pad the report before and after the footer, which holds the user name from
        ' the Login form and this machine's host name.
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr

        texto += "Emitido por : " & Login.UsernameTextBox.Text & ControlChars.Lf & ControlChars.Cr
        texto += " " & vbCrLf
        texto += " Terminal.." & System.Net.Dns.GetHostName() & vbCrLf
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr
        texto += " " & ControlChars.Lf & ControlChars.Cr


        texto += "------------------------------------------" & ControlChars.Lf & ControlChars.Cr
        ' Each print overwrites Texto.txt. Finally closes the writer even if Write throws, so the
        ' file is released before a printer is driven.
        objStream = New StreamWriter(Login.wLocalImp & "\Texto.txt")
        Try
            objStream.Write(texto)
        Finally
            objStream.Close()
        End Try
        ' Printer model "5" receives the text directly through SI300_iImprimirTexto. Any other
        ' model runs impre.bat without waiting for it, and the confirmation message appears in
        ' both cases.
        If Login.wModeloImpressora = "5" Then
            wret = Declaracao_Func_SAT.SI300_iImprimirTexto(texto, 0)
        Else
            Shell("impre.bat", AppWinStyle.MinimizedFocus, False)
        End If
        MessageBox.Show("Relatório enviado para Impressão", "Relatório de Entregas")
    End Sub

    ''' <summary>
    ''' Toggles the flag in cell 6 of the current row: "S" becomes "N", and any other value,
    ''' including empty, becomes "S". It then repeats the counting loop of btnBuscar_Click, so both
    ''' copies must change together if the column order changes.
    ''' </summary>
    Private Sub dgv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        If dgv.CurrentRow Is Nothing Then Exit Sub
        If CStr(dgv.CurrentRow.Cells(6).Value) = "S" Then
            dgv.CurrentRow.Cells(6).Value = "N"
        Else
            dgv.CurrentRow.Cells(6).Value = "S"
        End If
        Dim wqtd As String = 0
        Dim wtotal As String = 0
        Me.Label4.Text = 0
        wdados = 0
        While wdados <= dgv.RowCount - 1
            If CStr(dgv.Rows(wdados).Cells(6).Value) = "S" Then
                Me.Label4.Text += 1
                wqtd += dgv.Rows(wdados).Cells(3).Value
                wtotal += dgv.Rows(wdados).Cells(5).Value
            End If
            wdados += 1
        End While

        Me.Label5.Text = Format(CDbl(wqtd), "###,###.00")
        Me.Label6.Text = Format(CDbl(wtotal), "###,###.00")

    End Sub

End Class
