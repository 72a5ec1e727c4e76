' Designer-side part of a Windows Forms form. It declares the grids, tab pages, inputs, buttons
' and printing components the form works with, plus a few private fields holding form-level state.
' The constructor builds the controls through InitializeComponent before anything else can use
' them. Dispose releases the shared components container and then hands off to the base Form
' cleanup.
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports BemaFiscal
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D.Matrix
Imports System.Object
Imports System.Data.SqlClient
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True. On the finalizer path, where
        ' disposing is False, the container is left alone. A Nothing container means no designer
        ' components were created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form dispose runs in every case, so the window handle and child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses. Reassigning a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents dgvContasR As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents dgvCtaPagas As System.Windows.Forms.DataGridView
    Friend WithEvents cmbPesquisa As System.Windows.Forms.ComboBox
    Friend WithEvents txtDesconto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents dgvEntregas As System.Windows.Forms.DataGridView
    Friend WithEvents lblMarcados As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents chkColuna As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents dgvPedido As System.Windows.Forms.DataGridView
    Friend WithEvents btnImpRel As System.Windows.Forms.Button
    ''' <summary>
    ''' These are the standard printing components. A PrintPreviewDialog or PageSetupDialog works on
    ''' whichever PrintDocument is assigned to its Document property.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents chkItem As System.Windows.Forms.CheckBox
    Friend WithEvents btnCEP As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents dgvPedidoTod As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbOcorre As System.Windows.Forms.ComboBox
    Friend WithEvents txtOcorrencia As System.Windows.Forms.TextBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents dgvIE As System.Windows.Forms.DataGridView
    Friend WithEvents dtpDatIPesq As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnRecibo As System.Windows.Forms.Button
    Friend WithEvents btnRelatorio As System.Windows.Forms.Button
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents dgvOcor As System.Windows.Forms.DataGridView
    Friend WithEvents btnGravOcor As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtValOcor As System.Windows.Forms.TextBox
    Friend WithEvents cmbFormaOcor As System.Windows.Forms.ComboBox
    Friend WithEvents txtCreditoCli As System.Windows.Forms.TextBox
    Friend WithEvents txtVlCred As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbClienteT As System.Windows.Forms.ComboBox
    Friend WithEvents btnRecCred As System.Windows.Forms.Button

    ''' <summary>
    ''' Class-level Dim fields are Private to the form. Because objWord is typed Object, calls on it
    ''' are late-bound and resolved at run time.
    ''' </summary>
    Dim objWord As Object
    Dim paginaAtual As Integer = 1
    Dim wdados As Integer = 0
    Dim wdados2 As Integer = 0
    Dim WLinGrid As String = ""
    Dim V_TipoGravacao As Integer
    Dim w_formulario As String
    Dim wtP As String

    ''' <summary>
    ''' InitializeComponent must come first. Every WithEvents field above stays Nothing until it
    ''' runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
