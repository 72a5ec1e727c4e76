' Windows Forms form whose constructor builds its designer-declared menu items and picture box via
' InitializeComponent, and whose Dispose frees the designer's component container before the base
' form cleanup; four public fields hold values for other code to set.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pessoal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses receive these items' events, following whichever object the
    ''' field holds.
    ''' </summary>
    Friend WithEvents RegistroDoSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabelaNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntradaDeProdutosViaNFeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicNFe As System.Windows.Forms.PictureBox
    Friend WithEvents CancelamentoDeNFeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorrecaoDeCaixaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatorioTributarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapaDePosicaoDeEstoqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimentaçãoAvulsaDeProdutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' wLocalImp has no initializer, so it stays Nothing until assigned, unlike wAtiv, which starts
    ''' empty.
    ''' </summary>
    Public wApre As Integer = 0
    Public wApre2 As Integer = 0
    Public wLocalImp As String
    Public wAtiv As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on finalizer calls, when managed components must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs unconditionally so the base form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
