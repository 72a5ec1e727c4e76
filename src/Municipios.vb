''' <summary>
''' Picks the NF-e recipient's municipality for Cupom: its UF, its 7-digit code and name go into
''' Cupom's txtNFeUF, txtNFeCMu and txtNFeMun, which the user cannot type in.
''' </summary>
Public Class Municipios

    Private Sub CarregaGrid()
        Try
            Dim cln As New ClnVendas
            dgv.DataSource = cln.ListaMunicipios(txtMunicipio.Text).Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            dgv.Columns("UF").Width = 35
            dgv.Columns("CodigoM").Width = 80
            dgv.Columns("Municipio").Width = 260
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro")
        End Try
    End Sub

    Private Sub Municipios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts from the name Cupom already holds; an empty name lists every municipality. A
        ' changed text reloads the grid through TextChanged.
        If txtMunicipio.Text = Trim(Cupom.txtNFeMun.Text) Then
            CarregaGrid()
        Else
            txtMunicipio.Text = Trim(Cupom.txtNFeMun.Text)
        End If
        txtMunicipio.Focus()
    End Sub

    Private Sub txtMunicipio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMunicipio.TextChanged
        CarregaGrid()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click, dgv.DoubleClick
        If dgv.CurrentRow Is Nothing Then
            MessageBox.Show("Selecione o Município na Lista", "Pesquisar Municipios")
            txtMunicipio.Focus()
            Exit Sub
        End If
        Cupom.txtNFeUF.Text = Trim(CStr(dgv.CurrentRow.Cells("UF").Value))
        Cupom.txtNFeCMu.Text = Trim(CStr(dgv.CurrentRow.Cells("CodigoM").Value))
        Cupom.txtNFeMun.Text = Trim(CStr(dgv.CurrentRow.Cells("Municipio").Value))
        Me.Close()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
