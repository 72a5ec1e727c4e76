' Appends a modulo-11 check digit to a string of decimal digits.
Imports BemaFiscal

Partial Public Class FechaCupom
    Inherits System.Windows.Forms.Form

    Public Shared Function digito(ByVal chave As String) As String
        Dim total As Integer = 0, resto As Integer = 0, digi As Integer = 0
        Dim peso() As Integer = New Integer(7) {4, 3, 2, 9, 8, 7, 6, 5}

        For index As Integer = 0 To chave.Length - 1
            ' Weights repeat every eight characters, and a non-digit character makes Integer.Parse
            ' throw.
            total += (peso(index Mod 8) * Integer.Parse(chave.Substring(index, 1)))
        Next

        resto = total Mod 11

        ' Remainders 0 and 1 map to 0, which keeps the appended digit to one character; a
        ' remainder of 3 gives 8.
        If resto = 0 OrElse resto = 1 Then
            digi = 0
        Else
            digi = 11 - resto
        End If

        Return chave + digi.ToString()
    End Function


End Class
