''' <summary>
''' Shows delivery rows between two picked dates in a grid and exports the rows not marked
''' "RETIRADO" to a tagged text file in the root of a chosen drive. Loading the form sets the drive
''' letter and fills the grid, and either date picker refills it through CarregaGrid. The export
''' reads the grid itself by column position, so the file matches what is on screen only while
''' ListaArq keeps its column order. The file name depends on Login.wLinha4, and the footer carries
''' the logged-in user name.
''' </summary>
Public Class GerArqEntrega
    ''' <summary>
    ''' Row cursor for the export loop, reset to 0 at the start of every export.
    ''' </summary>
    Dim wdados As Integer = 0
    ''' <summary>
    ''' Runs on load and on every date change. On any error the grid is emptied and the remaining
    ''' steps are skipped without a message.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim oEntrega As New ClnEntregas
            With oEntrega
                ' The end date goes in as a property and the start date as the ListaArq argument,
                ' both as the pickers' display text.
                .DataFinal = dtpFinal.Text
            End With
            dgvEntrega.DataSource = oEntrega.ListaArq(Trim(Format(dtpInicio.Text, ""))).Tables(0)
            dgvEntrega.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            ' If a named column is absent, the lookup fails, and the Catch empties the grid even
            ' though the data was already bound.
            dgvEntrega.Columns("Pedido").Width = 40
            dgvEntrega.Columns("Descricao").Width = 160
            dgvEntrega.Columns("qtd").Width = 60
            dgvEntrega.Columns("unid").Width = 40
            dgvEntrega.Columns("endereco").Width = 180
            dgvEntrega.Columns("obs").Width = 70
            dgvEntrega.Columns("cod_pro").Width = 40
            dgvEntrega.Columns("sequencia").Width = 40
            dgvEntrega.Columns("ordem").Width = 20
            dgvEntrega.Columns("st").Width = 20
            ' These two columns are styled by position rather than by name, so they depend on the
            ' query's column order.
            With dgvEntrega.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgvEntrega.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
            dgvEntrega.DataSource = Nothing

        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub GerArqEntrega_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Drive letter that btnGerar uses to build the output path.
        txtLocal.Text = "D"
        CarregaGrid()
    End Sub

    Private Sub dtpInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpInicio.ValueChanged
        CarregaGrid()
    End Sub

    Private Sub dtpFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFinal.ValueChanged
        CarregaGrid()
    End Sub

    Private Sub btnGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGerar.Click
        Dim file As System.IO.StreamWriter = Nothing
        Try
            wdados = 0
            Dim local As New SaveFileDialog
            Dim wtexto As String = ""
            ' "01" selects SuEntFig.txt and any other value selects SuEntCia.txt; an existing file
            ' is overwritten.
            If Login.wLinha4 = "01" Then
                file = New System.IO.StreamWriter(txtLocal.Text & ":\SuEntFig.txt")
            Else
                file = New System.IO.StreamWriter(txtLocal.Text & ":\SuEntCia.txt")
            End If
            ' Each record is a four-character tag, its value and a space, ended by vbLf followed
            ' by vbCr.
            wtexto &= "RCSD" & dtpInicio.Text & " " & vbLf & vbCr
            wtexto &= "RCSD" & dtpFinal.Text & " " & vbLf & vbCr
            wtexto &= "----------------------------------------------" & vbLf & vbCr
            ' Visits indexes 0 to RowCount-1; for example, 3 rows gives 0, 1 and 2.
            While wdados <= dgvEntrega.RowCount - 1
                ' A DBNull status makes CStr throw, which ends the export with the failure
                ' message.
                If CStr(dgvEntrega.Rows(wdados).Cells(10).Value) <> "RETIRADO" Then
                    ' Cells 1, 3 and 5 are never written; cell 11 goes under "RCS/" and the status
                    ' is written last.
                    wtexto &= "RCSP" & CStr(dgvEntrega.Rows(wdados).Cells(0).Value) & " " & vbLf & vbCr
                    wtexto &= "RCSQ" & CStr(dgvEntrega.Rows(wdados).Cells(2).Value) & " " & vbLf & vbCr
                    wtexto &= "RCSX" & CStr(dgvEntrega.Rows(wdados).Cells(4).Value) & " " & vbLf & vbCr
                    wtexto &= "RCSC" & CStr(dgvEntrega.Rows(wdados).Cells(6).Value) & " " & vbLf & vbCr
                    wtexto &= "RCSS" & CStr(dgvEntrega.Rows(wdados).Cells(7).Value) & " " & vbLf & vbCr
                    wtexto &= "RCSO" & CStr(dgvEntrega.Rows(wdados).Cells(8).Value) & " " & vbLf & vbCr
                    wtexto &= "RCSI" & CStr(dgvEntrega.Rows(wdados).Cells(9).Value) & " " & vbLf & vbCr
                    wtexto &= "RCS/" & CStr(dgvEntrega.Rows(wdados).Cells(11).Value) & " " & vbLf & vbCr
                    wtexto &= "RCSM" & CStr(dgvEntrega.Rows(wdados).Cells(10).Value) & " " & vbLf & vbCr
                End If
                wdados += 1
            End While
            wtexto &= " " & vbLf & vbCr
            wtexto &= "**********************************************" & vbLf & vbCr
            wtexto &= "*        ARQUIVO GERADO COM SUCESSO          *" & vbLf & vbCr
            wtexto &= "**********************************************" & vbLf & vbCr
            wtexto &= "RCS " & vbLf & vbCr
            wtexto &= "RCSF" & Login.UsernameTextBox.Text & vbLf & vbCr
            wtexto &= "FIM" & vbLf & vbCr
            ' The text is written in one call, so a failure before this point leaves the created
            ' file empty.
            file.Write(wtexto)
            file.Close()
            MessageBox.Show("Arquivo Gerado com Sucesso.")
        Catch ex As Exception
            If file IsNot Nothing Then file.Dispose()
            MessageBox.Show("Falha ao Gerar Arquivo.")
        End Try
    End Sub
End Class
