''' <summary>
''' Adds a cash amount under a payment form on the closing date (FecCaixa's dtpIni). The entry
''' goes into Caixa with codigo 0, which is what FecCaixa's lists (ListaFCaixa, ListaFCxRes) sum.
''' </summary>
Public Class AcerCaixa

    Private Sub AcerCaixa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpData.Value = FecCaixa.dtpIni.Value
        txtValor.Clear()
        cmbForma.Items.Clear()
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
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro")
        End Try
    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        If cmbForma.SelectedIndex < 0 Then
            MessageBox.Show("Selecione a Forma de Pagamento", "Incluir Forma de Pgto")
            cmbForma.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtValor.Text) OrElse CDbl(txtValor.Text) = 0 Then
            MessageBox.Show("Não é possivel realizar a Gravação com Valor Zero")
            txtValor.Focus()
            Exit Sub
        End If

        ' A manual receipt as Caixa records one: no order, no employee (codigo 0), lanc "O".
        Dim cln As New ClnVendas
        With cln
            .formapgto = Split(cmbForma.Text, "  ")(0)
            .Data = Format(dtpData.Value, "dd/MM/yyyy")
            .ValorCred = CDbl(txtValor.Text).ToString(Globalization.CultureInfo.InvariantCulture)
            .valorSaida = 0
            .Controle = " "
            .NumPedido = 0
            .Usuario = Login.UsernameTextBox.Text
            .Descricao = "Acerto de Caixa"
            .TpLan = ""
            .Lanc = "O"
            .Codigo = 0
            .Troco = 0
            .Hora = FormatDateTime(Date.Now, DateFormat.ShortTime)
        End With
        Try
            cln.GravarCaixa()
        Catch ex As Exception
            MessageBox.Show("Erro ao Gravar" & vbCrLf & ex.Message, "Incluir Forma de Pgto")
            Exit Sub
        End Try

        MessageBox.Show("Valor Incluído", "Incluir Forma de Pgto")
        txtValor.Clear()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
