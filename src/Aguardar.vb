''' <summary>
''' Wait window. Callers Show and Refresh it before slow work on the UI thread and Close it when
''' done, as with Emitindo; it has no code of its own.
''' </summary>
Public NotInheritable Class Aguardar

End Class
