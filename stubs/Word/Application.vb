' Stand-in for Microsoft Word's automation object, which Clientes and Funcionarios get through
' CreateObject("Word.Application"): Mono's CreateObject makes the class of the program's folder whose
' ProgId fits. Only the members they call: open a copied template, find its markers one after another
' and paste the clipboard over each, then show the document or close it. A document is the file's
' text. Showing it (Visible = True) hands it to the user; with no Word window here, that writes the
' filled-in text into the opened file. Close(False) and Quit discard it, as Word does.
<Runtime.InteropServices.ProgId("Word.Application")>
Public Class Application
    Public ReadOnly Property Documents As New Documents(Me)
    Public Property ActiveDocument As Document

    Public ReadOnly Property Selection As Selection
        Get
            Return ActiveDocument.Selection
        End Get
    End Property

    Public WriteOnly Property Visible As Boolean
        Set(ByVal value As Boolean)
            If value AndAlso ActiveDocument IsNot Nothing Then ActiveDocument.Save()
        End Set
    End Property

    Public Sub Quit()
        ActiveDocument = Nothing
    End Sub
End Class

Public Class Documents
    Private ReadOnly mWord As Application

    Friend Sub New(ByVal word As Application)
        mWord = word
    End Sub

    Public Function Open(ByVal FileName As String) As Document
        mWord.ActiveDocument = New Document(mWord, FileName)
        Return mWord.ActiveDocument
    End Function

    ' Word's open documents: here the active one, if any.
    Public ReadOnly Property Count As Integer
        Get
            Return If(mWord.ActiveDocument Is Nothing, 0, 1)
        End Get
    End Property
End Class

Public Class Document
    Private ReadOnly mWord As Application
    Private ReadOnly mCaminho As String
    Friend Texto As String
    Friend ReadOnly Selection As Selection

    Friend Sub New(ByVal word As Application, ByVal caminho As String)
        mWord = word
        mCaminho = caminho
        Texto = IO.File.ReadAllText(caminho)
        Selection = New Selection(Me)
    End Sub

    Public Sub Save()
        IO.File.WriteAllText(mCaminho, Texto)
    End Sub

    ' SaveChanges False (wdDoNotSaveChanges) drops what was changed since the document was shown.
    Public Sub Close(ByVal SaveChanges As Boolean)
        If SaveChanges Then Save()
        If mWord.ActiveDocument Is Me Then mWord.ActiveDocument = Nothing
    End Sub
End Class

' The selection is a span [Inicio, Fim) of the document's text; a new document starts with the
' insertion point at its beginning.
Public Class Selection
    Friend ReadOnly Documento As Document
    Friend Inicio, Fim As Integer
    Public ReadOnly Property Find As Find

    Friend Sub New(ByVal documento As Document)
        Me.Documento = documento
        Find = New Find(Me)
    End Sub

    ' The selection is already selected.
    Public Sub [Select]()
    End Sub

    ' Replaces the selection with the clipboard's text and leaves the insertion point after it.
    Public Sub Paste()
        Dim texto = Windows.Forms.Clipboard.GetText()
        Documento.Texto = Documento.Texto.Substring(0, Inicio) & texto & Documento.Texto.Substring(Fim)
        Inicio += texto.Length
        Fim = Inicio
    End Sub
End Class

' Execute finds Text from the end of the selection towards the end of the document and selects it;
' when none is left it answers False and the selection stays. The callers set Forward, no formatting,
' no wildcards and no word forms; those settings are what this does. Without a Replace argument,
' Replacement.Text is not applied.
Public Class Find
    Private ReadOnly mSelecao As Selection
    Public Property Text As String
    Public ReadOnly Property Replacement As New Replacement
    Public Property Forward As Boolean
    Public Property Format As Boolean
    Public Property MatchCase As Boolean
    Public Property MatchWholeWord As Boolean
    Public Property MatchWildcards As Boolean
    Public Property MatchSoundsLike As Boolean
    Public Property MatchAllWordForms As Boolean

    Friend Sub New(ByVal selecao As Selection)
        mSelecao = selecao
    End Sub

    Public Function Execute() As Boolean
        Dim achado = mSelecao.Documento.Texto.IndexOf(Text, mSelecao.Fim, If(MatchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase))
        If achado < 0 Then Return False
        mSelecao.Inicio = achado
        mSelecao.Fim = achado + Text.Length
        Return True
    End Function
End Class

Public Class Replacement
    Public Property Text As String
End Class
