' Part of the Princi form, whose handler closes the Login form and then this form.
Partial Public Class Princi
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Login.Close()
        Me.Close()
    End Sub
End Class
