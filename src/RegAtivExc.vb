''' <summary>
''' Fills a grid with entries between two dates and reloads it when the form loads and whenever
''' either date picker changes.
''' </summary>
Public Class RegAtivExc
#Region "Carrega GRID"
    Private Sub CarregaGrid()
        Try 'Carrega GRID vendas
            Dim ocln As New ClnVendas
            With ocln
                ' The end date goes one day later and is converted with CStr, so its text format
                ' follows the current culture. For example, a 12th picked here is sent as the
                ' 13th.
                .Data = CStr(dtpDataFin.Value.AddDays(1))
            End With
            ' The start date is sent one day earlier, so 10th to 12th becomes 9th and 13th. The
            ' first table of the result becomes the grid's source.
            dgv.DataSource = ocln.Lista4(CStr(dtpDataIni.Value.AddDays(-1))).Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Khaki
            ' These column names must exist in the returned table, or an exception goes to the
            ' Catch.
            dgv.Columns("Data").Width = 100
            dgv.Columns("Registro").Width = 370
            dgv.Columns("Usuario").Width = 90
            With dgv.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
        Catch ex As Exception
            ' Any failure is shown in an error dialog titled with the form's caption.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub RegAtivExc_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' Each change in either picker triggers a new query.
    ''' </summary>
    Private Sub dtpDataFin_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpDataFin.ValueChanged
        CarregaGrid()
    End Sub

    Private Sub dtpDataIni_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpDataIni.ValueChanged
        CarregaGrid()
    End Sub
End Class
