''' <summary>
''' Valida os dígitos verificadores do CPF e do CNPJ digitados (com ou sem máscara).
''' </summary>
Public Class valida_CNPJ_CPF
    Public cpf As String = ""
    Public cnpj As String = ""

    Public Function isCpfValido() As Boolean
        Dim n As String = SoNumeros(cpf)
        If n.Length <> 11 OrElse n = New String(n(0), 11) Then Return False
        Return n.EndsWith(Digito(n.Substring(0, 9), 10) & Digito(n.Substring(0, 10), 11))
    End Function

    Public Function isCnpjValido() As Boolean
        Dim n As String = SoNumeros(cnpj)
        If n.Length <> 14 OrElse n = New String(n(0), 14) Then Return False
        Return n.EndsWith(Digito(n.Substring(0, 12), 5) & Digito(n.Substring(0, 13), 6))
    End Function

    ' Soma os dígitos com pesos decrescentes a partir de peso (no CNPJ os pesos voltam a 9 depois do 2).
    Private Function Digito(ByVal base As String, ByVal peso As Integer) As Integer
        Dim soma As Integer = 0
        For Each c As Char In base
            soma += Val(c) * peso
            peso = If(peso = 2 AndAlso base.Length >= 12, 9, peso - 1)
        Next
        Dim resto As Integer = soma Mod 11
        Return If(resto < 2, 0, 11 - resto)
    End Function

    Private Function SoNumeros(ByVal texto As String) As String
        Return New String((If(texto, "")).Where(Function(c) Char.IsDigit(c)).ToArray())
    End Function
End Class
