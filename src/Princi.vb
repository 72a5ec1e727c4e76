' Declares the main form's controls and the state fields shared across its event code, as a
' designer partial class. The constructor builds the controls through InitializeComponent, and
' Dispose releases the designer's component container before handing off to the base form. The
' fields below hold form-wide values: integer and string flags, a program timestamp, and a file
' writer declared without being opened.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Princi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents control field below stays Nothing until InitializeComponent assigns it, so
    ''' nothing in the constructor may touch a control before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False on the finalizer path, where managed objects must not be
        ' touched. The components container may be Nothing if the designer never created one,
        ' hence both checks.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, whichever branch was taken above, so the base form still releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls. Assigning a new instance to one of
    ''' these fields moves the attached handlers to the new object.
    ''' </summary>
    Friend WithEvents UsuariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvioDeArquivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrocaDeUsuárioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvPedido As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRank As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PicFecha As System.Windows.Forms.PictureBox
    Friend WithEvents PicEntre As System.Windows.Forms.PictureBox
    Friend WithEvents PicMaps As System.Windows.Forms.PictureBox
    Friend WithEvents PicCompra As System.Windows.Forms.PictureBox
    Friend WithEvents PicCupom As System.Windows.Forms.PictureBox
    Friend WithEvents PicCEP As System.Windows.Forms.PictureBox
    Friend WithEvents RelatórioDeEntregasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlterarSenhaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgvEntrePen As System.Windows.Forms.DataGridView
    Friend WithEvents cmbPesquisa As System.Windows.Forms.ComboBox
    Friend WithEvents PicLeitor As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegenda As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicDespesa As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PedidosDeTerceirosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The status strip's labels are separate fields, so code can set each label's text directly
    ''' without indexing the strip's Items collection.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NCMsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntradaDeProdutosViaNFeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSSLVerSistema As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PicNFe As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegistroDoSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSSLSATECF As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BuscarCupomSATCanceladoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatorioTributarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntradaAvulsaDeProdutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapaDeMovimentacaoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The integer flags start at 0 and several strings start at "". VB's = operator treats a
    ''' Nothing string as equal to "", so wLocalImp and ret, which have no initializer, still
    ''' compare equal to "" until assigned.
    ''' </summary>
    Public wDados As Integer = 0
    Public wApre As Integer = 0
    Public wApre2 As Integer = 0
    Public wLocalImp As String
    Public wAtiv As String = ""
    Public wQualCliente As String = ""
    ''' <summary>
    ''' Evaluated when the form is constructed, before InitializeComponent runs. It reads the
    ''' timestamp of SYREVEL.exe in the startup folder, so renaming the executable changes the
    ''' value. A missing file does not throw here; GetLastWriteTime returns a fixed very early date
    ''' instead.
    ''' </summary>
    Private DataAtualizacaoPrograma As Date = File.GetLastWriteTime(Application.StartupPath & "\SYREVEL.exe")
    ''' <summary>
    ''' Typed Object rather than String, so any value assigned later is stored as-is, and member
    ''' access on it is late-bound. It starts as an empty string.
    ''' </summary>
    Private wcaminhoarq As Object = ""
    Private wwlinhaSt As String = ""
    ''' <summary>
    ''' Only declared here, not opened. The Dispose method above releases only the component
    ''' container, so whichever code creates this writer must also close it.
    ''' </summary>
    Private ArqNFeST As StreamWriter
    ''' <summary>
    ''' A public string with no initializer, so it holds Nothing until some code assigns it.
    ''' </summary>
    Public ret As String

End Class
