''' <summary>
''' Builds a request to void (inutilizar) a range of NF-e numbers and then asks for its report to be
''' printed. Load fills the environment, CNPJ and layout-version labels from the first company
''' record and resets the inputs. The void button confirms, writes the same inutNFe XML to the
''' startup folder and to Login.wLocalNFe, logs the action through ClnLogin, and writes a print
''' command into ENT.Txt. The other print button rewrites only that command for the current range,
''' and the close button closes the form.
''' </summary>
Public Class CancNFe
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnCanNFe_Click(sender As System.Object, e As System.EventArgs) Handles btnCanNFe.Click
        Dim NumSerie, xPrinter As String
        Dim Retorno As Integer
        ' An empty or non-numeric number does nothing, as 0 does.
        If IsNumeric(txtInicio.Text) AndAlso IsNumeric(txtFim.Text) AndAlso txtInicio.Text > 0 AndAlso txtFim.Text > 0 AndAlso cmbAno.Text.Length > 1 Then
            NumSerie = ""
            ' MessageBox.Show returns DialogResult.Yes, whose value is 6, so only a Yes answer
            ' goes on.
            Retorno = CStr(MessageBox.Show("Deseja realmente realizar Inutilizar esta Sequência de NF-e? " & txtInicio.Text & " a " & txtFim.Text, "Inutilização de Sequência", MessageBoxButtons.YesNo))
            If Retorno = CStr(6) Then
                ' The series is derived from the model text: "55 - NFe" gives "001" and any other
                ' model gives "578".
                If cmbModelo.Text = "55 - NFe" Then
                    NumSerie = "001"
                Else
                    NumSerie = "578"
                End If
                xPrinter = ""
                ' Both writers create or overwrite their file before the XML is built. Each number
                ' is left-padded to nine digits, so a start of "15" becomes "000000015". The same
                ' key is reused as the infInut Id.
                Dim objGravarXML As System.IO.StreamWriter = New System.IO.StreamWriter(System.Windows.Forms.Application.StartupPath & "\35" & cmbAno.Text & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & cmbModelo.Text.Substring(0, 2) & NumSerie & "000000000".Substring(0, 9 - txtInicio.Text.Length) & txtInicio.Text & "000000000".Substring(0, 9 - txtFim.Text.Length) & txtFim.Text & "-ped-inu.xml")
                Dim objGravarXMLBkp As System.IO.StreamWriter = New System.IO.StreamWriter(Login.wLocalNFe & "\35" & cmbAno.Text & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & cmbModelo.Text.Substring(0, 2) & NumSerie & "000000000".Substring(0, 9 - txtInicio.Text.Length) & txtInicio.Text & "000000000".Substring(0, 9 - txtFim.Text.Length) & txtFim.Text & "-ped-inu.xml")

                xPrinter += "<?xml version='1.0' encoding='UTF-8' ?>" & vbCrLf
                xPrinter += "<inutNFe xmlns='http://www.portalfiscal.inf.br/nfe' versao='" & lblVersao.Text & "'>" & vbCrLf
                ' The Id is "ID35", then the year, the CNPJ digits, the two-digit model, the
                ' series and the two padded numbers.
                xPrinter += "   <infInut Id = 'ID35" & cmbAno.Text & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & cmbModelo.Text.Substring(0, 2) & NumSerie & "000000000".Substring(0, 9 - txtInicio.Text.Length) & txtInicio.Text & "000000000".Substring(0, 9 - txtFim.Text.Length) & txtFim.Text & "'>" & vbCrLf
                ' tpAmb takes only the first character of the mode loaded into lblCondNFe.
                xPrinter += "         <tpAmb>" & lblCondNFe.Text.Substring(0, 1) & "</tpAmb>" & vbCrLf
                xPrinter += "         <xServ>INUTILIZAR</xServ>" & vbCrLf
                xPrinter += "         <cUF>35</cUF>" & vbCrLf
                xPrinter += "         <ano>" & cmbAno.Text & "</ano>" & vbCrLf
                ' The CNPJ element comes from lblCNPJ, whereas the file names and the Id use
                ' Login.wEmpreCnpj.
                xPrinter += "         <CNPJ>" & lblCNPJ.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & "</CNPJ>" & vbCrLf
                xPrinter += "         <mod>" & cmbModelo.Text.Substring(0, 2) & "</mod>" & vbCrLf
                xPrinter += "         <serie>" & NumSerie & "</serie>" & vbCrLf
                xPrinter += "         <nNFIni>" & txtInicio.Text & "</nNFIni>" & vbCrLf
                xPrinter += "         <nNFFin>" & txtFim.Text & "</nNFFin>" & vbCrLf
                xPrinter += "         <xJust>'Ocorreu uma falha no sistema que pulou a sequencia de numeracao'</xJust>" & vbCrLf
                xPrinter += "   </infInut>" & vbCrLf
                xPrinter += "</inutNFe>" & vbCrLf
                ' Every apostrophe becomes a double quote, so the attributes end up double-quoted
                ' and the xJust text is wrapped in quote characters.
                xPrinter = Replace(xPrinter, "'", ControlChars.Quote)

                objGravarXML.Write(xPrinter)
                objGravarXML.Close()
                objGravarXMLBkp.Write(xPrinter)
                objGravarXMLBkp.Close()

                Call MessageBox.Show("Sequência " & txtInicio.Text & " a " & txtFim.Text & " Inutilizada", "Inutilização de Sequência de NFe", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The log entry records the logged-in user and the voided range.
                Dim ximpOco As ClnLogin
                ximpOco = New ClnLogin
                With ximpOco
                    .Usuario = Login.UsernameTextBox.Text
                    .Ocorrencia = "Inutilização de Sequencia de NFe " & txtInicio.Text & " a " & txtFim.Text
                End With
                ximpOco.GravOcorrencia()

                System.Threading.Thread.Sleep(7000)
                ' ENT.Txt is overwritten, not appended, so it holds only this one command.
                Dim objGrava As System.IO.StreamWriter = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
                ' The folder in the command is the current year followed by a two-digit month, so
                ' month 3 of year Y gives "Y03". The branch adds the leading zero only for months
                ' below 10.
                If Month(Date.Now) < 10 Then
                    objGrava.WriteLine("NFE.ImprimirInutilizacao(" & Login.wLocalNFeXML & "\" & Year(Date.Now) & "0" & Month(Date.Now) & "\35" & cmbAno.Text & Login.wEmpreCnpj.Replace("-", "").Replace("/", "").Replace(".", "") & cmbModelo.Text.Substring(0, 2) & NumSerie & "00000000".Substring(0, 9 - txtInicio.Text.Length) & txtInicio.Text & "00000000".Substring(0, 9 - txtFim.Text.Length) & txtFim.Text & "-procInutNFe.xml,,,1)")
                Else
                    objGrava.WriteLine("NFE.ImprimirInutilizacao(" & Login.wLocalNFeXML & "\" & Year(Date.Now) & Month(Date.Now) & "\35" & cmbAno.Text & Login.wEmpreCnpj.Replace("-", "").Replace("/", "").Replace(".", "") & cmbModelo.Text.Substring(0, 2) & NumSerie & "00000000".Substring(0, 9 - txtInicio.Text.Length) & txtInicio.Text & "00000000".Substring(0, 9 - txtFim.Text.Length) & txtFim.Text & "-procInutNFe.xml,,,1)")
                End If
                objGrava.Close()
            End If
        End If
    End Sub

    Private Sub CancNFe_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        txtInicio.Text = 0
        txtFim.Text = 0

        Try
            Dim xVerEmpre As ClnVendas = New ClnVendas
            Dim dEmpre As SqlClient.SqlDataReader = xVerEmpre.VerifiEmp("")
            ' If no company row is returned, the labels keep their previous text.
            If dEmpre.Read Then
                lblCondNFe.Text = dEmpre("modonfe")
                lblCNPJ.Text = dEmpre("cnpj")
                lblVersao.Text = dEmpre("LayOutNFe")
            End If
        Catch ex As Exception
            ' Any failure while loading only shows this message, and the combo boxes below are
            ' still set.
            MessageBox.Show("Acesso negado..")
        End Try

        ' Index 0 selects the first year and the first model, so both texts are set before any
        ' button is used.
        cmbAno.SelectedIndex = 0
        cmbModelo.SelectedIndex = 0

    End Sub

    Private Sub btnVerInu_Click(sender As System.Object, e As System.EventArgs) Handles btnVerInu.Click
        Dim objGrava As System.IO.StreamWriter = New System.IO.StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        ' The same path is rebuilt from the current inputs without writing any XML. Format pads
        ' the month to two digits, and the inline If picks the same series as the void button.
        objGrava.WriteLine("NFE.ImprimirInutilizacao(" & Login.wLocalNFeXML & "\" & Year(Date.Now) & Format(Month(Date.Now), "00") & "\35" & cmbAno.Text & Login.wEmpreCnpj.Replace("-", "").Replace("/", "").Replace(".", "") & cmbModelo.Text.Substring(0, 2) & If(cmbModelo.Text = "55 - NFe", "001", "578") & "00000000".Substring(0, 9 - txtInicio.Text.Length) & txtInicio.Text & "00000000".Substring(0, 9 - txtFim.Text.Length) & txtFim.Text & "-procInutNFe.xml,,,1)")
        objGrava.Close()

    End Sub
End Class
