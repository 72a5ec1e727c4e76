' Runs every <Fact> of this assembly on the main thread, where the program's forms live, and ends with
' "N passed, N failed". Arguments run only the tests whose Class.Method holds one of them.
Module Program
    <STAThread>
    Function Main(ByVal args As String()) As Integer
        Dim passed = 0, failed = 0
        If args.Length = 0 Then Return PorClasse()
        For Each t In GetType(Program).Assembly.GetTypes().OrderBy(Function(x) x.Name)
            For Each m In t.GetMethods().Where(Function(x) x.GetCustomAttributes(GetType(FactAttribute), True).Length > 0)
                Dim nome = t.Name & "." & m.Name
                If args.Length > 0 AndAlso Not args.Any(Function(a) nome.Contains(a)) Then Continue For
                Dim relogio = Stopwatch.StartNew()
                Try
                    m.Invoke(Activator.CreateInstance(t), Nothing)
                    passed += 1
                    Console.WriteLine("ok   " & nome & " (" & relogio.Elapsed.TotalSeconds.ToString("0.0") & " s)")
                Catch ex As Reflection.TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & nome & ": " & ex.InnerException.ToString())
                End Try
                FechaTelas()
                Ambiente.Restaura()
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    ' With no argument each test class runs in a process of its own, on a new catalog of this run, so that
    ' what one class leaves in the forms, in Login and in the database stays out of the next.
    Private Function PorClasse() As Integer
        Dim passed = 0, failed = 0
        Dim execucao = Now.ToString("_MMddHHmmss")
        Dim classes = GetType(Program).Assembly.GetTypes().Where(Function(t) t.GetMethods().Any(Function(m) m.GetCustomAttributes(GetType(FactAttribute), True).Length > 0)).Select(Function(t) t.Name).OrderBy(Function(n) n)
        For Each nome In classes
            Dim psi As New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, """" & GetType(Program).Assembly.Location & """ " & nome & ".") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            psi.EnvironmentVariables("SYREVEL_CATALOGO") = "DB_Teste_" & nome & execucao
            Using filho = Process.Start(psi)
                Dim linha = filho.StandardOutput.ReadLine()
                While linha IsNot Nothing
                    If linha.StartsWith("ok   ") Then passed += 1
                    If linha.StartsWith("FAIL ") Then failed += 1
                    If Not linha.EndsWith(" failed") Then Console.WriteLine(linha)
                    linha = filho.StandardOutput.ReadLine()
                End While
                filho.WaitForExit()
            End Using
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    ' The screens a test left open, default instances included, are disposed before the next test, so that
    ' no timer of theirs (Princi's and Pessoal's activation check among them) runs on into other tests.
    Private Sub FechaTelas()
        Dim telas = SYREVEL.My.MyProject.Forms
        For Each campo In telas.GetType().GetFields().Where(Function(c) GetType(Form).IsAssignableFrom(c.FieldType))
            Dim f = CType(campo.GetValue(telas), Form)
            If f IsNot Nothing AndAlso f IsNot Ambiente.Login Then
                f.Dispose()
                campo.SetValue(telas, Nothing)
            End If
        Next
    End Sub
End Module
