''' <summary>
''' Lists NCM records in a grid filtered by the typed description, and lets users whose access level
''' is above 3 change a record's value by double-clicking its row. Each change is saved through
''' ClnProduto and then logged through ClnLogin. The grid is rebuilt after every save and on every
''' search keystroke.
''' </summary>
Public Class CadNCM

    ''' <summary>
    ''' Rebinds the grid from scratch on each call, so the widths, currency formats and alignments
    ''' below are set again every time.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim Cln As New ClnProduto

        With Cln
            .PesqCampo = cmbPesquisa.Text
        End With

        dgv.DataSource = Cln.ListaNCM(txtDescricao.Text).Tables(0)
        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
        dgv.Columns("codigo").Width = 70
        dgv.Columns("Descricao").Width = 290
        dgv.Columns("Impost1").DefaultCellStyle.Format = "C2"
        dgv.Columns("Impost1").Width = 80
        dgv.Columns("Impost2").DefaultCellStyle.Format = "C2"
        dgv.Columns("Impost2").Width = 80
        dgv.Columns("Atualizacao").Width = 100
        dgv.Columns("Seq").Width = 60

        With dgv.Columns(0)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With

        With dgv.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

        With dgv.Columns(3)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With

        With dgv.Columns(5)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub CadNCM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting the first search option before the first load means PesqCampo is never empty
        ' on the initial query.
        cmbPesquisa.SelectedIndex = 0
        CarregaGrid()
    End Sub

    ''' <summary>
    ''' Requeries on every keystroke, with no delay between them.
    ''' </summary>
    Private Sub txtDescricao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescricao.TextChanged
        CarregaGrid()
    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        If dgv.RowCount > 0 Then
            If Login.wAcesso > 3 Then
                Dim Impost1 As String = 0
                Dim Impost2 As String = 0
                Dim Valor As String

                Dim Prompt As String = "Informe o Valor: "
                Dim Codigo As String
                Valor = ""
                Dim Result
                Dim Seq As String

                ' The sequence in cell 5 identifies the record to update. Cell 1 supplies the
                ' dialog title and cell 2 the suggested value.
                Seq = dgv.CurrentRow.Cells(5).Value

                Codigo = dgv.CurrentRow.Cells(1).Value
                Valor = dgv.CurrentRow.Cells(2).Value
                Result = InputBox(Prompt, Codigo, Valor, 200, 200)
                Valor = Result

                ' InputBox returns an empty string on Cancel, so nothing is saved or logged in
                ' that case.
                If Result <> "" Then
                    ' Converts comma-decimal input to dot-decimal, e.g. "1.234,56" becomes
                    ' "1234,56" and then "1234.56".
                    Valor = Replace(Valor, ".", "")
                    Valor = Replace(Valor, ",", ".")
                    Result = Replace(Result, ".", "")
                    Result = Replace(Result, ",", ".")

                    Try
                        With New ClnProduto
                            .Sequencia = Seq
                            .AcertaVNCM(Valor).Close()
                        End With
                        CarregaGrid()

                    Catch ex As Exception
                        MessageBox.Show("Não foi possível gravar o valor: " & ex.Message, "Opa..")
                        Exit Sub
                    End Try

                    With New ClnLogin
                        .Usuario = Login.UsernameTextBox.Text
                        .Ocorrencia = "Alterado Valor NCM: " & Seq & " para: " & Valor
                        .GravOcorrencia()
                    End With
                End If

            Else
                MessageBox.Show("Você não tem permissão para realizar tal Alteração..", "Opa..")
                Exit Sub
            End If
        End If

    End Sub
End Class
