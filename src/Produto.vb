' Defines the designer-managed part of the Produto form: a constructor, a Dispose override, the
' form's control fields and a few form-level values. The constructor builds the controls; Dispose
' releases the designer's component container before the base form cleans up. WithEvents on the
' control fields lets handlers declared with Handles clauses bind to them.
Imports Ionic.Zip
Imports BemaFiscal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Produto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so the control fields below are set before any other code
    ''' in the form touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, because finalizer-time
        ' cleanup must not touch other managed objects, and it can be Nothing when the form owns
        ' no container-tracked components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's window handle and child controls are
        ' still released.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a different control to one moves its
    ''' Handles-bound handlers to the new instance.
    ''' </summary>
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgv3 As System.Windows.Forms.DataGridView
    Friend WithEvents dtpInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCodBarras As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblSaida As System.Windows.Forms.Label
    Friend WithEvents lblEntra As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCAProd As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbEstNeg As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgvTabNCM As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCest As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCFOP As System.Windows.Forms.TextBox
    Friend WithEvents btnCEST As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents dtpValidade As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnFoto As System.Windows.Forms.Button
    Friend WithEvents cmbValidade As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtValorFixo As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtAtacado As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnEtiqueta As System.Windows.Forms.Button
    Friend WithEvents txtQtdEtiq As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents btnOffLine As System.Windows.Forms.Button
    Friend WithEvents btnReplicar As System.Windows.Forms.Button
    Friend WithEvents txtDensidade As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label

    ''' <summary>
    ''' Holds Nothing until an image is assigned, so readers must allow for that.
    ''' </summary>
    Dim ImageAUsar As Image

    ''' <summary>
    ''' Starts at 0 by Integer default, unlike the explicitly initialised fields below.
    ''' </summary>
    Dim V_TipoGravacao As Integer

    Dim wgru As String
    Dim wDados As Integer = 0
    Dim L As Integer = 0
    ''' <summary>
    ''' Starts at 1 rather than 0, so the first value is one-based.
    ''' </summary>
    Dim paginaAtual As Integer = 1

End Class
