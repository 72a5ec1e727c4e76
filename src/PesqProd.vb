' Looks up a product by barcode each time Enter is pressed in the text box, using ClnProduto, then
' shows its reference, description, price and code. It loads a photo named after the product code
' from the Foto folder beside the executable, falling back to Deposito.jpg. Pressing Enter on an
' empty box, or pressing Escape, closes the form.
Imports System.Data.SqlClient
Imports System.IO
Public Class PesqProd

    Private Sub txtBarras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarras.KeyPress
        ' Every keystroke turns the box pink, including Enter and Escape.
        txtBarras.BackColor = Color.Pink
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If txtBarras.Text.Length < 1 Then
                Me.Close()
            Else
                Dim pp As New ClnProduto
                Dim rd As SqlDataReader = pp.PesqProdBarras(txtBarras.Text)
                ' The old image is detached and disposed before a new lookup, because
                ' Image.FromFile keeps its file locked until the image is disposed.
                Dim fotoAnterior As Image = PicFoto.Image
                PicFoto.Image = Nothing
                If fotoAnterior IsNot Nothing Then fotoAnterior.Dispose()
                If rd.Read Then
                    lblBarras.Text = txtBarras.Text
                    lblRefer.Text = rd.Item("referencia")
                    lblDescricao.Text = rd.Item("descricao")
                    ' The value goes through CStr and then CDbl, so parsing follows the current
                    ' culture; for example, 12.5 shows as currency with two decimals.
                    lblValor.Text = FormatCurrency(CDbl(CStr(rd.Item("venda"))), 2)
                    lblCod.Text = rd.Item("codigo")
                    Dim venda As New ClnVendas
                    If File.Exists(Application.StartupPath & "\Foto\" & Trim(lblCod.Text) & ".jpg") = True Then
                        PicFoto.Visible = True
                        PicFoto.Image = Image.FromFile(Application.StartupPath & "\Foto\" & Trim(lblCod.Text) & ".jpg")
                        PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
                    Else
                        If File.Exists(Application.StartupPath & "\Foto\Deposito.jpg") = True Then
                            PicFoto.Visible = True
                            PicFoto.Image = Image.FromFile(Application.StartupPath & "\Foto\Deposito.jpg")
                            PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
                        End If
                    End If
                Else
                    ' When no product is found, placeholders are shown and the picture stays
                    ' empty, since the old image was already cleared.
                    lblBarras.Text = txtBarras.Text
                    lblRefer.Text = "???"
                    lblDescricao.Text = "????"
                    lblValor.Text = "0,00"
                    lblCod.Text = ""
                    PicFoto.Visible = True
                    PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
                End If
                ' The reader is closed on both branches, and the box is cleared and refocused for
                ' the next scan.
                rd.Close()
                txtBarras.Clear()
                txtBarras.Focus()
            End If
        End If
        If e.KeyChar = Convert.ToChar(Keys.Escape) Then
            txtBarras.Clear()
            Me.Close()
        End If
    End Sub

End Class
