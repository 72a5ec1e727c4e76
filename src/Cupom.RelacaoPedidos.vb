' Builds a plain-text order report from the rows of dgvPedidos, sends it to a printer, and
' supplies a check-digit helper. When the user confirms and Login.wTipoPedido is not "P", the
' click handler joins a header, one line per row flagged "I", a total and a footer into one
' string. It writes that string to Texto.txt in Login.wLocalImp, then either passes it to
' SI300_iImprimirTexto or runs impre.bat, depending on Login.wModeloImpressora. For type "P" it
' prints m_PrintDocument instead. Changing dtpDataImpI reloads a grid through CarregaGrid3.
Imports System.IO.StreamWriter
Imports Ionic.Zip
Imports System.Drawing.Printing

Partial Public Class Cupom
    Inherits System.Windows.Forms.Form

    Private Sub btnImpSat_Click(sender As Object, e As EventArgs) Handles btnImpSat.Click


        ' wdados is a class-level row counter, so it must be reset for the loop to start at the
        ' first grid row.
        wdados = 0
        Dim wResp As String
        Dim resposta1 As Integer

        ' Nothing is printed or written unless the user answers Yes.
        resposta1 = MessageBox.Show("Deseja Imprimir? ", "Pedidos", MessageBoxButtons.YesNo)

        If resposta1 = DialogResult.Yes Then

            If Trim(Login.wTipoPedido) <> "P" Then
                Dim SaveFileDialog1 As New SaveFileDialog
                Dim wvlsangria As String
                Dim wItem, Ws As String
                Dim wValor As Decimal
                Dim WriteText As IO.StreamWriter

                Dim ImpBruta As String
                Dim erro As Integer
                ' Abre e grava o texto existente no arquivo!
                ImpBruta = ""

                ' The StreamWriter(path) constructor overwrites any existing Texto.txt. The
                ' Finally block closes it even if building the text throws.
                WriteText = New IO.StreamWriter(Login.wLocalImp & "\" & "Texto.txt")
                Try

                wValor = 0

                ImpBruta = ImpBruta & "------------------------------------------" + vbCrLf
                ImpBruta = ImpBruta + Login.wEmpreNome + vbCrLf
                ImpBruta = ImpBruta + Login.wEmpEnder + vbCrLf
                ImpBruta = ImpBruta + "   " + Login.wEmpTel + " / " + Login.wEmpCel + vbCrLf

                ImpBruta = ImpBruta & "------------------------------------------" + vbCrLf
                ImpBruta = ImpBruta & "----------  Relação de Pedidos   ---------" + vbCrLf
                ImpBruta = ImpBruta + "         : " + dtpData.Text & "  :       " + vbCrLf
                ImpBruta = ImpBruta & "------------------------------------------" + vbCrLf

                While wdados <= dgvPedidos.RowCount - 1

                    wResp = dgvPedidos.Rows(wdados).Cells(3).Value

                    ' Only rows whose fourth cell is "I" are printed and totalled. Every other row
                    ' still advances the counter.
                    If wResp = "I" Then
                        wItem = dgvPedidos.Rows(wdados).Cells(0).Value
                        Ws = dgvPedidos.Rows(wdados).Cells(1).Value
                        wvlsangria = dgvPedidos.Rows(wdados).Cells(2).Value


                        ' For example, cells "12", "X" and "15.5" give "12 X " followed by 15.5
                        ' formatted as currency with two decimals in the current culture.
                        ImpBruta = ImpBruta + wItem & " " & Ws & " " & FormatCurrency(CDbl(wvlsangria), 2) + vbCrLf
                        ' The string cell is converted implicitly before it is added to the
                        ' Decimal total, so a non-numeric value throws here.
                        wValor = wValor + wvlsangria

                    End If


                    wdados = wdados + 1
                End While

                ImpBruta = ImpBruta & "------------------------------------------" & vbCrLf
                ImpBruta = ImpBruta + "TOTAL..(I)." & FormatCurrency(wValor, 2) + vbCrLf
                ImpBruta = ImpBruta & "------------------------------------------" + vbCrLf
                ImpBruta = ImpBruta & "------------------------------------------" + vbCrLf

                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + "        " + Date.Now.ToString + vbCrLf
                ImpBruta = ImpBruta + "Impresso por: " + Trim(Login.UsernameTextBox.Text) + vbCrLf
                ImpBruta = ImpBruta + "Empresa Exemplo Sistemas Ltda." + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta + " " + vbCrLf
                ImpBruta = ImpBruta & "------------------------------------------" & vbCrLf

                ' ToUpper runs before each Replace, so lowercase accented letters are also reduced
                ' to plain capitals.
                ImpBruta = Replace(ImpBruta.ToUpper(), "Ç", "C")
                ImpBruta = Replace(ImpBruta.ToUpper(), "Ã", "A")
                ImpBruta = Replace(ImpBruta.ToUpper(), "Õ", "O")
                ImpBruta = Replace(ImpBruta.ToUpper(), "Ó", "O")
                ImpBruta = Replace(ImpBruta.ToUpper(), "É", "E")
                ImpBruta = Replace(ImpBruta.ToUpper(), "Í", "I")

                ' Model 7 gets ESC followed by "i" as a trailer, and every other model gets "w".
                ' Either trailer becomes part of the written file and of the text sent to print.
                If Val(Login.wModeloImpressora) = 7 Then
                    ImpBruta = ImpBruta & Chr(27) & "i" & vbCrLf
                Else
                    ImpBruta = ImpBruta & "w" & vbCrLf

                End If
                WriteText.Write(ImpBruta)

                Finally
                WriteText.Close()
                End Try
                ' The print step runs only after the Finally has closed the file, so impre.bat
                ' reads the complete text. Here the model is compared as the exact string "5", not
                ' through Val.
                If Login.wModeloImpressora = "5" Then
                    erro = SI300_iImprimirTexto(ImpBruta, 0)
                Else
                    Shell("impre.bat")
                End If
            Else

                m_PrintDocument = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"

                ' Set landscape mode to be true.
                m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = True

                ' Names shorter than two characters leave the printer settings' default printer in
                ' place.
                If Login.wNomeImpressoraCupom.Length >= 2 Then
                    m_PrintDocument.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
                End If

                PrintPreviewDialog1.Document = m_PrintDocument
                PageSetupDialog1.Document = m_PrintDocument
                PageSetupDialog1.PageSettings.Landscape = False
                ' The preview and page-setup dialogs receive the document but are not shown, so
                ' Print sends it straight to the printer.
                m_PrintDocument.Print()
            End If

        End If

    End Sub

    Private Sub dtpDataImpI_ValueChanged(sender As Object, e As EventArgs) Handles dtpDataImpI.ValueChanged

        CarregaGrid3()

    End Sub


    ''' <summary>
    ''' Each digit is multiplied by the weights 4,3,2,9,8,7,6,5, repeating every eight positions. A
    ''' remainder of 0 or 1 gives digit 0; otherwise the digit is 11 minus the remainder. For
    ''' example, "12" gives 1*4+2*3=10, remainder 10, digit 1, so the result is "121". A non-digit
    ''' character makes Integer.Parse throw.
    ''' </summary>
    Public Shared Function digito(chave As String) As String
        Dim digitof As Integer = 0
        Dim ddigito As Integer = 0
        Dim resto As Integer = 0
        Dim peso() As Integer = {4, 3, 2, 9, 8, 7, 6, 5}
        Dim i As Integer

        For i = 0 To chave.Length - 1
            ddigito = ddigito + peso(i Mod 8) * Integer.Parse(chave.Substring(i, 1))
        Next

        resto = ddigito Mod 11

        If resto = 0 Or resto = 1 Then
            digitof = 0
        Else
            digitof = 11 - resto
        End If

        Return chave & digitof.ToString
    End Function

End Class
