' Declares the designer half of the Pedido form: the Windows Forms controls it shows, its printing
' components, and the private and public working fields it keeps as form state. The controls stay
' Nothing until the constructor calls InitializeComponent. Field initializers run before that
' call, so wwPorta reads from the Login form as soon as Pedido is constructed. Dispose releases
' the designer's component container before handing off to the base form.
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports Ionic.Zip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A true disposing means an explicit Dispose call rather than finalization, so managed
        ' components may be released. The components field stays Nothing when the designer added
        ' no container-held components, which is why it is checked first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called last, so the base Form releases its own resources only after the container's
        ' components are gone.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field wires any Handles-clause handlers to the control assigned to it, so
    ''' assigning a different control through the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents mskTelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCEP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPgto As System.Windows.Forms.DataGridView
    Friend WithEvents txtValPago As System.Windows.Forms.TextBox
    Friend WithEvents cmbForma As System.Windows.Forms.ComboBox
    Friend WithEvents lblTotalNota As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnImpPEnt As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPago As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents lblEstatus As System.Windows.Forms.Label
    Friend WithEvents btnPgto As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents mskCPF As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtProduto As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtFator2 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtFator1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtQtd As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents picFotPro As System.Windows.Forms.PictureBox
    Friend WithEvents lblFrete As System.Windows.Forms.Label

    ''' <summary>
    ''' The first two counters start at 1 instead of the Integer default of 0.
    ''' </summary>
    Private paginaAtual As Integer = 1
    Private wControleGrid As Integer = 1
    Private wdados As Integer = 0
    Private L As Integer = 0
    ''' <summary>
    ''' Assigning the integer 0 to these String fields converts it implicitly to the text "0". They
    ''' therefore start as "0", while wtotnota through wven start as Nothing.
    ''' </summary>
    Private wmin As String = 0
    Private wdesconto As String = 0
    Private waltentpro As String = 0
    Private wtotnota As String
    Private wFCal As String
    Private wOper As String
    Private wcdPro As String
    Private wVal As String
    Private wSit As String
    Private wDesc As String
    Private wDescItem As String
    Private wven As String
    ''' <summary>
    ''' Public, so other code holding this form instance can read or set it.
    ''' </summary>
    Public ret As String


    Private ww_Codcli As String
    ''' <summary>
    ''' Starts as an empty string, whereas the two codes around it start as Nothing.
    ''' </summary>
    Private ww_EmaildoCiente As String = ""
    Private ww_CodFun As String


    ''' <summary>
    ''' Also initialized from the integer 0, so both hold "0" until they are assigned.
    ''' </summary>
    Private wPedidoEntr As String = 0
    Private wTroco As String = 0

    Private wTabelaCliente As String = "V"

    ''' <summary>
    ''' Public like ret; wOcorCliente and wwcondPcli start as empty strings.
    ''' </summary>
    Public wOcorCliente As String = ""
    ''' <summary>
    ''' Evaluated when Pedido is constructed. My.Forms.Login returns the Login default instance,
    ''' creating it if none exists yet, and its current wPortaImpressora is read into this Object
    ''' field at that moment.
    ''' </summary>
    Public wwPorta As Object = My.Forms.Login.wPortaImpressora
    Public wwcondPcli As String = ""

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because it creates the
    ''' controls and assigns them to their WithEvents fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
