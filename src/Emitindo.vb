''' <summary>
''' Sealed class whose base Load event handler runs no code when loading.
''' </summary>
Public NotInheritable Class Emitindo

    Private Sub Emitindo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
