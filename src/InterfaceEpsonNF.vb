''' <summary>
''' Funções da InterfaceEpsonNF.dll (impressora Epson) chamadas pelo Pedido, Cupom e FechaCupom.
''' </summary>
Public Class InterfaceEpsonNF
    ''' <summary>
    ''' Opens the printer port named by pszPorta. Pedido_Load treats a return of 1 as success and
    ''' any other value as failure.
    ''' </summary>
    Public Declare Function IniciaPorta Lib "InterfaceEpsonNF.dll" (ByVal pszPorta As String) As Integer
    Public Declare Function FechaPorta Lib "InterfaceEpsonNF.dll" () As Integer
    Public Declare Function ImprimeTextoTag Lib "InterfaceEpsonNF.dll" (ByVal pszTexto As String) As Integer
    Public Declare Function AcionaGuilhotina Lib "InterfaceEpsonNF.dll" (ByVal dwTipoCorte As Integer) As Integer
    ''' <summary>
    ''' szXML and szTipo go to the DLL unchanged, and the Integer result is its status code.
    ''' </summary>
    Public Declare Function EPSON_SAT_Imprimir Lib "InterfaceEpsonNF.dll" (ByVal szXML As String, ByVal szTipo As String) As Integer
    Public Declare Function EPSON_SAT_Imprimir_Cancelamento Lib "InterfaceEpsonNF.dll" (ByVal szXML As String, ByVal szQRCodeVenda As String, ByVal szTeste As String) As Integer
End Class
