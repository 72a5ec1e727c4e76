' Declares the state and controls of the Windows Forms window Cupom, with its construction and
' disposal. Fields hold working values: a port object copied from Login when the form is built, an
' XML document and counters. The WithEvents control fields let event handlers attach through
' Handles clauses.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Xml
Imports BemaFiscal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

#Region "DECLARAÇÕES"
    Dim wdados As Integer = 0
    Dim wTempCupom As Integer = 0
    Public ret As String
    ''' <summary>
    ''' Field initializers run as each instance is constructed, before the constructor body, so this
    ''' keeps whatever Login.wPortaImpressora held at that moment.
    ''' </summary>
    Public wwPorta As Object = Login.wPortaImpressora
    ''' <summary>
    ''' The numeric initializers on this and the next two string fields are converted implicitly, so
    ''' each starts as the text "0".
    ''' </summary>
    Dim wwDescPed As String = 0
    Dim wTotTrib As String = 0
    Dim wSangria As String = 0.0
    ''' <summary>
    ''' Typed as Object, so member calls on this document are late-bound and resolved only at run
    ''' time.
    ''' </summary>
    Dim FTRetorno2 As Object = New System.Xml.XmlDocument()
    Dim LTRetorno As String  'String de retorno do XML
    Dim i As Integer = 0
    Dim WModeloFiscal As String = "" 'Modelo Fiscal da Nota
    Dim wvisualizaPDF As Integer = 0
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only on an explicit Dispose call, not during finalization, and
        ' only if it was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events with Handles clauses, and assigning a
    ''' new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtEmailCli As TextBox
    Friend WithEvents Label57 As Label
    Friend WithEvents lblVencCertificado As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents btnSangria As Button
    Friend WithEvents btnCEP As Button
    Friend WithEvents txtUFTransp As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents txtMunTransp As TextBox
    Friend WithEvents Label59 As Label
    Friend WithEvents txtEndTransp As TextBox
    Friend WithEvents Label58 As Label
    Friend WithEvents txtFrete As TextBox
    Friend WithEvents Label61 As Label
    Friend WithEvents txtDespAdic As TextBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label64 As Label
    Friend WithEvents btnUltEvento As Button
    Friend WithEvents Label74 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents btnConSefaz As Button
    Friend WithEvents btnEnviaSat As Button
    Friend WithEvents txtPFrete As TextBox
    Friend WithEvents Label75 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TextBox1 As TextBox
End Class
