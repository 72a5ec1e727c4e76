' Rules that issuing rests on: the CPF/CNPJ check of Cupom and FechaCupom, and the access key's check digit.
Public Class ValidacaoTests
    ''' <summary>
    ''' Swapping the two check digits must fail, as must a CPF of one repeated digit and the bare
    ''' mask with no digits.
    ''' </summary>
    <Fact>
    Public Sub CpfConfereOsDoisDigitos()
        Dim v As New SYREVEL.valida_CNPJ_CPF
        v.cpf = "529.982.247-25"
        Assert.True(v.isCpfValido)
        v.cpf = "529.982.247-52"
        Assert.False(v.isCpfValido)
        v.cpf = "111.111.111-11"
        Assert.False(v.isCpfValido)
        v.cpf = "   .   .   -"
        Assert.False(v.isCpfValido)
    End Sub

    <Fact>
    Public Sub CnpjConfereOsDoisDigitos()
        Dim v As New SYREVEL.valida_CNPJ_CPF
        v.cnpj = "11.222.333/0001-81"
        Assert.True(v.isCnpjValido)
        v.cnpj = "11.222.333/0001-18"
        Assert.False(v.isCnpjValido)
        ' A CPF-shaped value is rejected by the CNPJ check.
        v.cnpj = "529.982.247-25"
        Assert.False(v.isCnpjValido)
    End Sub

    <Fact>
    Public Sub ChaveGanhaDigitoModulo11()
        ' digito returns the 43-character key with one check digit appended, here 9, giving 44
        ' characters.
        Assert.Equal("35140812345678000195590010000000110000000019", SYREVEL.FechaCupom.digito("3514081234567800019559001000000011000000001"))
    End Sub
End Class
