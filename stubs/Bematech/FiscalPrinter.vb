' Stand-in for the printer maker's .NET library (Bematech fiscal printer): only the member that
' FechaCupom calls. Cancelling the last receipt prints the cancellation on the stand-in's paper,
' the file Papel.txt in the program's folder, as the device stand-ins do.
Namespace Bematech
    Public Class FiscalPrinter
        Public Shared Function Bematech_FI_CancelaCupom() As Integer
            IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Papel.txt"), "CUPOM FISCAL CANCELADO " & Now.ToString("dd/MM/yyyy HH:mm:ss") & vbCrLf)
            Return 1
        End Function
    End Class
End Namespace
