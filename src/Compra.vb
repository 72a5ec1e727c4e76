' Windows form that holds a data grid, text boxes, labels and print preview and page setup
' dialogs, plus integer and string fields kept as working state. The constructor builds the
' controls through InitializeComponent, and Dispose releases the components container before the
' base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Compra
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose frees the container, and it can be Nothing when no
        ' container-owned components exist.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, so the form itself is always released.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvFornecedor As DataGridView
    Friend WithEvents txtCod_for As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtNota As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents txtFrete As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtDescarga As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents lblTotMaterial As Label
    Friend WithEvents lblTotFrete As Label
    Friend WithEvents lblTotDesc As Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As PageSetupDialog

    Dim L As Int32 = 0
    Dim wdados As Int32 = 0
    ''' <summary>
    ''' The Int32 literal converts implicitly, so these strings start as "0".
    ''' </summary>
    Dim wmin As String = 0
    Dim wdesconto As String = 0
    Dim waltentpro As String = 0
    ''' <summary>
    ''' These strings, unlike those above, start as Nothing.
    ''' </summary>
    Dim wtotnota As String
    Dim wFCal As String
    Dim wOper As String
    Dim wcdPro As String
    Dim wVal As String
    Dim wSit As String
    Dim wDesc As String
    Dim wDescItem As String
    Private wven As String
    Dim wPedidoEntr As String = 0

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
