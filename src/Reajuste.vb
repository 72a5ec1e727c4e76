''' <summary>
''' Reads a percentage, turns it into a price multiplier and passes it as Margem to ClnProduto's two
''' price-update methods before closing; typing is limited to digits, backspace and one comma.
''' </summary>
Public Class Reajuste

    Private Sub txtQtd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtd.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If txtQtd.Text.Trim() = "" Then txtQtd.Text = "0"
            ' Turns the percentage into a multiplier: "10" gives 1 + 10/100 = 1.1, shown as "1,1"
            ' under a comma-decimal culture. Removing points and then changing commas to points
            ' leaves "1.1".
            txtQtd.Text = 1 + (txtQtd.Text / 100)
            txtQtd.Text = Replace(txtQtd.Text, ".", "")
            txtQtd.Text = Replace(txtQtd.Text, ",", ".")
            ' Val reads the point form; a blank or zero percentage gives exactly 1, so no update
            ' runs.
            If Val(txtQtd.Text) > 1 Then
                Dim roda As New ClnProduto
                With roda
                    .Margem = txtQtd.Text
                End With
                roda.AtuaPrecos()
                roda.AtuaPrecos3()
            End If

            Me.Close()
        End If

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        If e.KeyChar = "," And InStr(txtQtd.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
            Exit Sub
        End If
        If ((e.KeyChar < "0") Or (e.KeyChar > "9")) _
            And e.KeyChar <> ControlChars.Back _
            And e.KeyChar <> "," Then
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    Private Sub Reajuste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtQtd.Text = 0.0#
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
