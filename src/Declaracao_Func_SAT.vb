' Declares the native entry points of two libraries so that .NET code can call them directly. Most
' SAT.DLL functions take a session number first and an activation code string next, and all of
' them hand back a raw IntPtr to the caller. Nothing here converts that pointer, so each caller
' must read the native result itself. The SI300.DLL functions return a plain Integer status
' instead. No call depends on another declaration here, and the class keeps no shared state
' between calls.
Imports System.Runtime.InteropServices

''' <summary>
''' Holds only Shared external declarations, so callers never need an instance. If a library or
''' entry point can't be found, the call fails at run time when that function is first used, not at
''' compile time. SAT.DLL and SAT.dll load the same file because Windows file names ignore case. All
''' SAT functions use StdCall and both SI300 functions use Cdecl. Each convention has to match the
''' native export, because on 32-bit processes a mismatch leaves the stack unbalanced after the call
''' returns.
''' </summary>
Public Class Declaracao_Func_SAT

    ' Consultar Status Operacional
    <DllImport("SAT.DLL", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function ConsultarStatusOperacional(ByVal sessao As Integer, ByVal cod As String) As IntPtr
    End Function

    ' ENVIAR Dados de Venda
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function EnviarDadosVenda(ByVal sessao As Integer, ByVal cod As String, ByVal dados As String) As IntPtr
    End Function

    ' CANCELAR ULTIMA VENDA
    <DllImport("SAT.dll", EntryPoint:="CancelarUltimaVenda", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function CancelarUltimaVenda(ByVal sessao As Integer, ByVal cod As String, ByVal chave As String, ByVal dadoscancel As String) As IntPtr
    End Function


    ' Testar Conexao com Fisco
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function TesteFimAFim(ByVal sessao As Integer, ByVal cod As String, ByVal dados As String) As IntPtr
    End Function

    ' Status
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function ConsultarSAT(ByVal sessao As Integer) As IntPtr
    End Function

    'Consultar Sessao
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function ConsultarNumeroSessao(ByVal sessao As Integer, ByVal cod As String, ByVal sessao_a_ser_consultada As Integer) As IntPtr
    End Function

    'AtivarSAT
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function AtivarSAT(ByVal sessao As Integer, ByVal tipoCert As Integer, ByVal cod_Ativacao As String, ByVal cnpj As String, ByVal uf As Integer) As IntPtr
    End Function

    'Comunicar Certificado
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function ComunicarCertificadoICPBRASIL(ByVal sessao As Integer, ByVal cod As String, ByVal csr As String) As IntPtr
    End Function


    'ConfiguracoesInterfaceRede
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function ConfigurarInterfaceDeRede(ByVal sessao As Integer, ByVal cod As String, ByVal xmlConfig As String) As IntPtr
    End Function

    'AssociarAssinatura
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function AssociarAssinatura(ByVal sessao As Integer, ByVal cod As String, ByVal cnpj As String, ByVal sign_cnpj As String) As IntPtr
    End Function

    ' Desbloquear Sat
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function DesbloquearSAT(ByVal sessao As Integer, ByVal cod_ativacao As String) As IntPtr
    End Function

    ' Bloquear Sat
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function BloquearSAT(ByVal sessao As Integer, ByVal cod_ativacao As String) As IntPtr
    End Function

    'TrocarCodigoAtivacao
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function TrocarCodigoDeAtivacao(ByVal sessao As Integer, ByVal cod_ativacao As String, ByVal opcao As Integer, ByVal nova_senha As String, ByVal conf_senha As String) As IntPtr
    End Function

    ' ExtrairLogs
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function ExtrairLogs(ByVal sessao As Integer, ByVal cod_ativacao As String) As IntPtr
    End Function

    ' AtualizarSoftwareSAT
    <DllImport("SAT.dll", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function AtualizarSoftwareSAT(ByVal sessao As Integer, ByVal cod_ativacao As String) As IntPtr
    End Function

    ''' <summary>
    ''' String arguments are marshalled as ANSI, which is the DllImport default when no CharSet is
    ''' given. The Boolean Endereco goes across as a 4-byte Win32 BOOL, which is the default
    ''' marshalling for Boolean. The integer result comes back to the caller unchanged.
    ''' </summary>
    <DllImport("SI300.DLL", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function SI300_iImprimirXML(ByVal pszPath As String, ByVal ptAutorizacao As String, ByVal dhRecto As String, ByVal tpCupom As Integer, ByVal CIDTOKEN As String, ByVal CSC As String, ByVal viaEstabelecimento As Integer, ByVal Endereco As Boolean) As Integer : End Function

    ''' <summary>
    ''' This is the simpler of the two SI300 printing calls, taking only a path string and an
    ''' Integer tamanho. It uses the same Cdecl convention and ANSI string marshalling as
    ''' SI300_iImprimirXML.
    ''' </summary>
    <DllImport("SI300.DLL", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function SI300_iImprimirTexto(ByVal pszPath As String, ByVal tamanho As Integer) As Integer : End Function


End Class
