' Partial designer half of the Funcionarios form: the constructor builds its controls, Dispose
' frees the component container and then the base form, and the fields hold a page setup dialog,
' an image and counters.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing until the designer adds one, and it is freed only on explicit
        ' disposal, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PicLCEP As System.Windows.Forms.PictureBox
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog

    Private ImageAUsar As Image

    Private objWord As Object

    Dim V_TipoGravacao As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set for each new instance, starting at 1, while wdados starts at 0.
    ''' </summary>
    Private paginaAtual As Integer = 1
    Private wdados As Integer = 0
    Private wValorExtenso, wwV_VT, wwQ_VT As String

End Class
