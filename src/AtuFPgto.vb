''' <summary>
''' Changes the payment form and/or the value of the cash entry double-clicked in FecCaixa's
''' dgv6. FecCaixa passes nothing: the entry's sequence is read from dgv6's current row.
''' </summary>
Public Class AtuFPgto

    Private Sub AtuFPgto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbForma.Items.Clear()
        txtSeq.Clear()
        txtValor.Clear()
        txtTroco.Clear()
        Try
            Dim cln As New ClnFormaPgt
            Dim dre As SqlClient.SqlDataReader = cln.ListarForma("")
            While dre.Read()
                ' Only active forms are offered, as "code  name" like Caixa.
                If Trim(dre("estatus") & "") = "A" Then
                    cmbForma.Items.Add(dre("codigo") & "  " & dre("forma"))
                End If
            End While
            dre.Close()

            txtSeq.Text = CStr(FecCaixa.dgv6.CurrentRow.Cells("Seq").Value)
            Dim clnV As New ClnVendas
            Dim dr As SqlClient.SqlDataReader = clnV.PesqLanCaixa(txtSeq.Text)
            If dr.Read Then
                txtValor.Text = Format(dr("valor"), "##,##0.00")
                ' The closing shows valor minus troco; troco itself is not changed here.
                txtTroco.Text = Format(If(IsDBNull(dr("troco")), 0, dr("troco")), "##,##0.00")
                ' The entry's own form is listed even when it is no longer active.
                Dim drf As SqlClient.SqlDataReader = cln.PesqForma(Trim(CStr(dr("formapgt"))))
                If drf.Read Then
                    Dim wItem As String = drf("codigo") & "  " & drf("forma")
                    If Not cmbForma.Items.Contains(wItem) Then
                        cmbForma.Items.Add(wItem)
                    End If
                    cmbForma.SelectedItem = wItem
                End If
                drf.Close()
            End If
            dr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro")
        End Try
        cmbForma.Focus()
    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        If cmbForma.SelectedIndex < 0 Then
            MessageBox.Show("Selecione a Forma de Pagamento", "Alterar Forma de Pgto")
            cmbForma.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtValor.Text) OrElse CDbl(txtValor.Text) = 0 Then
            MessageBox.Show("Não é possivel realizar a Gravação com Valor Zero")
            txtValor.Focus()
            Exit Sub
        End If

        Dim cln As New ClnVendas
        With cln
            .formapgto = Split(cmbForma.Text, "  ")(0)
            ' Typed in the user's culture, stored with a dot as the decimal separator.
            .ValorCred = CDbl(txtValor.Text).ToString(Globalization.CultureInfo.InvariantCulture)
            .Sequencia = txtSeq.Text
        End With
        Try
            cln.AtuCaixa()
        Catch ex As Exception
            MessageBox.Show("Erro ao Gravar" & vbCrLf & ex.Message, "Alterar Forma de Pgto")
            Exit Sub
        End Try

        MessageBox.Show("Lançamento Alterado", "Alterar Forma de Pgto")
        Me.Close()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
