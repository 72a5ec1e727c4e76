' Stand-in for the web servers the program reaches over HTTP by name (/etc/hosts points the names here):
' the CEP service cep.republicavirtual.com.br (/web_cep.php?cep=…&formato=xml, answered from a CEP table
' in the service's XML layout) and www.google.com, the program's internet check (any other path: 200).
' Usage: WebStandIn <CEP table: cep;uf;cidade;bairro;tipo_logradouro;logradouro per line>
Module Program
    Sub Main(args As String())
        Dim servidor As New HttpListener()
        servidor.Prefixes.Add("http://cep.republicavirtual.com.br/")
        servidor.Prefixes.Add("http://www.google.com/")
        servidor.Start()
        Console.WriteLine("Web stand-in on 127.0.0.1:80, CEP table " & args(0))
        Do
            Dim c = servidor.GetContext()
            Try
                Dim texto = "<html><body>OK</body></html>", tipo = "text/html"
                If c.Request.Url.AbsolutePath = "/web_cep.php" Then
                    texto = RespostaCep(args(0), c.Request.QueryString("cep")) : tipo = "text/xml"
                End If
                Console.WriteLine(c.Request.Url.ToString())
                Dim b = Encoding.UTF8.GetBytes(texto)
                c.Response.ContentType = tipo & "; charset=utf-8"
                c.Response.ContentLength64 = b.Length
                c.Response.OutputStream.Write(b, 0, b.Length)
                c.Response.Close()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    ' resultado 1 with the address when the table holds the CEP; otherwise the service's not-found
    ' answer, resultado 0 and no address elements.
    Function RespostaCep(tabela As String, cep As String) As String
        Dim digitos = New String((If(cep, "")).Where(AddressOf Char.IsDigit).ToArray())
        Dim x As New XElement("webservicecep", New XElement("resultado", 0), New XElement("resultado_txt", "sucesso - cep não encontrado"))
        For Each linha In File.ReadLines(tabela)
            Dim f = linha.Split(";"c)
            If f.Length = 6 AndAlso digitos <> "" AndAlso f(0).Replace("-", "") = digitos Then
                x = New XElement("webservicecep", New XElement("resultado", 1), New XElement("resultado_txt", "sucesso - cep completo"),
                    New XElement("uf", f(1)), New XElement("cidade", f(2)), New XElement("bairro", f(3)),
                    New XElement("tipo_logradouro", f(4)), New XElement("logradouro", f(5)))
                Exit For
            End If
        Next
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & x.ToString()
    End Function
End Module
