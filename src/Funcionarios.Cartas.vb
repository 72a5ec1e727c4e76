' Produces employee documents for this form, either by filling Word templates through late-bound
' COM automation or by opening a print preview of a PrintDocument. The print handler first reads
' the company name through ClnVendas and then branches on the selection. Each Word branch copies a
' template from the Modelos folder into the Documento folder and opens the copy. It replaces
' placeholders with company and employee fields through SubstituiVariavel, then either shows Word
' or disposes of it through fechaWord. The fields objWord, wValorExtenso, wdados and the print
' documents are shared with other parts of the class, and two small handlers toggle the dismissal
' date picker and open LocCEP.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the document by the first character of cmbCarta.Text: 0 notice, 1 termination, 2
    ''' warning, 3 extension, 8 transport voucher declaration, B registration sheet preview, C
    ''' transport voucher receipt preview, and anything else the reference letter. If cmbCarta.Text
    ''' is empty, no document is produced.
    ''' </summary>
    Private Sub btnImpCarta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpCarta.Click
        ' The five company values start as empty strings so every later replacement receives a
        ' string rather than Nothing; only empresa is read from the database here.
        Dim empresa, cnpjemp, endemp, socio, empatv As String

        cnpjemp = ""
        endemp = ""
        socio = ""
        empatv = ""
        empresa = ""
        Dim dr As SqlDataReader
        Try
            Dim pEmp As New ClnVendas
            ' Only the first row of the reader is used, and when there is no row empresa stays as
            ' initialised. The reader is closed before any document work starts. A failure here
            ' ends the handler before the selection is examined, and the query runs even when
            ' nothing is selected.
            dr = pEmp.VerifiEmp("")
            If dr.Read Then
                empresa = Trim(dr("Nome"))
            End If
            dr.Close()
        Catch myerror As Exception
            ' After the message no document is produced.
            MessageBox.Show(myerror.Message)
            Exit Sub
        End Try


        ' This guard must come before every Substring(0, 1) call, which would throw on an empty
        ' string; any text beginning with the matching character selects that branch.
        If String.IsNullOrEmpty(cmbCarta.Text) Then Exit Sub
        If cmbCarta.Text.Substring(0, 1) = "0" Then

            Try
                ' Word is created through late binding, so objWord members are resolved at run
                ' time. If the template is missing, the Else branch quits Word without showing any
                ' message.
                objWord = CreateObject("Word.Application")
                If System.IO.File.Exists(Application.StartupPath & "\Modelos\ModeloAviso.doc") Then
                    ' The template itself is never opened: a copy named with TextBox3.Text is
                    ' opened instead, so the template keeps its placeholders for later runs and
                    ' each TextBox3 value gets its own file.
                    FileCopy(Application.StartupPath & "\Modelos\ModeloAviso.doc", Application.StartupPath & "\Documento\AvisoPrev" & TextBox3.Text & ".doc")
                    objWord.Documents.Open(Application.StartupPath & "\Documento\AvisoPrev" & TextBox3.Text & ".doc")


                    ' CDec throws on empty or non-numeric salary text, which jumps to the Catch
                    ' after Word already has the copy open; the Catch then closes that document
                    ' without saving.
                    wValorExtenso = NumeroToExtenso(CDec(txtSalario.Text))

                    SubstituiVariavel("#emp", empresa & " ")
                    SubstituiVariavel("#pcnpj", cnpjemp & " ")
                    SubstituiVariavel("#epend", endemp & " ")
                    SubstituiVariavel("#socio", socio & " ")
                    SubstituiVariavel("#e_g", empatv & " ")

                    SubstituiVariavel("@nome", txtNome.Text & " ")
                    ' Date.Now.ToString gives the current date and time in the current culture's
                    ' general format.
                    SubstituiVariavel("@data", Date.Now.ToString & " ")
                    SubstituiVariavel("@nme", txtNome.Text & " ")
                    SubstituiVariavel("@dta", Date.Now.ToString & " ")

                    ' Yes hands the filled document to the user by making Word visible, while No
                    ' leaves closing the document and Word to fechaWord.
                    If MsgBox("Confirma abertura do documento?", MsgBoxStyle.YesNo, "Microsoft Word - AvisoPrev.doc") = MsgBoxResult.Yes Then
                        objWord.visible = True
                    Else
                        fechaWord()
                    End If
                Else
                    ' Without a template the hidden Word instance would keep running, so it is
                    ' quit and the field cleared.
                    objWord.Quit()
                    objWord = Nothing
                End If
            Catch erro As Exception
                ' Closing with False discards changes to the open copy before Word quits, so no
                ' hidden instance is left behind after an error.
                If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
                objWord.Quit()
                objWord = Nothing
                MsgBox(erro.Message)
            End Try
        ElseIf cmbCarta.Text.Substring(0, 1) = "1" Then
            Try
                objWord = CreateObject("Word.Application")
                If System.IO.File.Exists(Application.StartupPath & "\Modelos\ModeloResc.doc") Then
                    FileCopy(Application.StartupPath & "\Modelos\ModeloResc.doc", Application.StartupPath & "\Documento\Rescisao" & TextBox3.Text & ".doc")
                    objWord.Documents.Open(Application.StartupPath & "\Documento\Rescisao" & TextBox3.Text & ".doc")

                    wValorExtenso = NumeroToExtenso(CDec(txtSalario.Text))

                    SubstituiVariavel("@emp", empresa & " ")
                    SubstituiVariavel("@cnpj", cnpjemp & " ")
                    ' Format with "M" yields the culture's day-and-month pattern, and appending "
                    ' de " and the four-digit year builds a long date in that style.
                    SubstituiVariavel("@data", Format(Date.Now, "M") & " de " & Format(Date.Now, "yyyy") & " ")
                    SubstituiVariavel("@nome", txtNome.Text & " ")
                    SubstituiVariavel("@ep", empresa & " ")
                    SubstituiVariavel("@nme", txtNome.Text & " ")
                    If MsgBox("Confirma abertura do documento?", MsgBoxStyle.YesNo, "Microsoft Word - Rescisão.doc") = MsgBoxResult.Yes Then
                        objWord.visible = True
                    Else
                        fechaWord()
                    End If
                Else
                    objWord.Quit()
                    objWord = Nothing
                End If
            Catch erro As Exception
                If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
                objWord.Quit()
                objWord = Nothing
                MsgBox(erro.Message)
            End Try
        ElseIf cmbCarta.Text.Substring(0, 1) = "2" Then
            Try
                objWord = CreateObject("Word.Application")
                If System.IO.File.Exists(Application.StartupPath & "\Modelos\ModeloAdv.doc") Then
                    ' The warning letter uses a fixed destination name, so every run writes to the
                    ' same copy, unlike the notice, termination and declaration branches.
                    FileCopy(Application.StartupPath & "\Modelos\ModeloAdv.doc", Application.StartupPath & "\Documento\CartaAdv.doc")
                    objWord.Documents.Open(Application.StartupPath & "\Documento\CartaAdv.doc")

                    ' This branch and the extension branch take the company name from
                    ' cmbEmpresa.Text instead of the name read from the database.
                    SubstituiVariavel("@emp", cmbEmpresa.Text & " ")
                    SubstituiVariavel("@data", Date.Now.ToString & " ")
                    SubstituiVariavel("@nome", txtNome.Text & " ")
                    SubstituiVariavel("@cpf", mskCPF.Text & " ")
                    SubstituiVariavel("@cargo", txtCargo.Text & " ")

                    If MsgBox("Confirma abertura do documento?", MsgBoxStyle.YesNo, "Microsoft Word - Advertencia.doc") = MsgBoxResult.Yes Then
                        objWord.visible = True
                    Else
                        fechaWord()
                    End If
                Else
                    objWord.Quit()
                    objWord = Nothing
                End If
            Catch erro As Exception
                If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
                objWord.Quit()
                objWord = Nothing
                MsgBox(erro.Message)
            End Try
        ElseIf cmbCarta.Text.Substring(0, 1) = "3" Then
            Try
                objWord = CreateObject("Word.Application")
                If System.IO.File.Exists(Application.StartupPath & "\Modelos\ModeloPro.doc") Then
                    FileCopy(Application.StartupPath & "\Modelos\ModeloPro.doc", Application.StartupPath & "\Documento\CartaPro.doc")
                    objWord.Documents.Open(Application.StartupPath & "\Documento\CartaPro.doc")

                    SubstituiVariavel("@nome", txtNome.Text & " ")
                    SubstituiVariavel("@ctps", txtctps.Text & " ")
                    SubstituiVariavel("@serie", txtserie.Text & " ")
                    SubstituiVariavel("@emp", cmbEmpresa.Text & " ")
                    SubstituiVariavel("#epend", endemp & " ")
                    SubstituiVariavel("#pcnpj", cnpjemp & " ")
                    SubstituiVariavel("@data", Date.Now.ToString & " ")

                    If MsgBox("Confirma abertura do documento?", MsgBoxStyle.YesNo, "Microsoft Word - Prorrogação.doc") = MsgBoxResult.Yes Then
                        objWord.visible = True
                    Else
                        fechaWord()
                    End If
                Else
                    objWord.Quit()
                    objWord = Nothing
                End If
            Catch erro As Exception
                If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
                objWord.Quit()
                objWord = Nothing
                MsgBox(erro.Message)
            End Try
        ElseIf cmbCarta.Text.Substring(0, 1) = "8" Then
            Try
                objWord = CreateObject("Word.Application")
                If System.IO.File.Exists(Application.StartupPath & "\Modelos\ModeloDVT.doc") Then
                    FileCopy(Application.StartupPath & "\Modelos\ModeloDVT.doc", Application.StartupPath & "\Documento\DVT" & TextBox3.Text & ".doc")
                    objWord.Documents.Open(Application.StartupPath & "\Documento\DVT" & TextBox3.Text & ".doc")

                    ' The declaration repeats the notice pattern: the copy is named with
                    ' TextBox3.Text and the salary conversion can fail into the Catch in the same
                    ' way.
                    wValorExtenso = NumeroToExtenso(CDec(txtSalario.Text))

                    SubstituiVariavel("#emp", empresa & " ")
                    SubstituiVariavel("#pcnpj", cnpjemp & " ")
                    SubstituiVariavel("#epend", endemp & " ")
                    SubstituiVariavel("@data", Format(Date.Now, "M") & " de " & Format(Date.Now, "yyyy") & " ")
                    SubstituiVariavel("@nome", txtNome.Text & " ")
                    If MsgBox("Confirma abertura do documento?", MsgBoxStyle.YesNo, "Microsoft Word - DVT.doc") = MsgBoxResult.Yes Then
                        objWord.visible = True
                    Else
                        fechaWord()
                    End If
                Else
                    objWord.Quit()
                    objWord = Nothing
                End If
            Catch erro As Exception
                If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
                objWord.Quit()
                objWord = Nothing
                MsgBox(erro.Message)
            End Try
        ElseIf cmbCarta.Text.Substring(0, 1) = "B" Then

            Dim var As String
            ' MessageBox.Show returns a DialogResult that is stored in a String. The test against
            ' MsgBoxResult.Yes works because both enums give Yes the same numeric value.
            var = MessageBox.Show("Confirma Impressão da FICHA DE REGISTRO? " & txtNome.Text, "Emissão de Ficha de Registro", MessageBoxButtons.YesNo)
            If var = MsgBoxResult.Yes Then
                ' wdados is set to zero before every new preview, in both the registration and the
                ' receipt branch.
                wdados = 0
                ' A new PrintDocument is built for each preview, so settings from an earlier
                ' preview do not carry over. Landscape is cleared both on its printer defaults and
                ' on the page setup dialog's settings.
                m_PrintDocument2 = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument2.PrinterSettings.DefaultPageSettings.Landscape = False
                PageSetupDialog1.Document = m_PrintDocument2
                PageSetupDialog1.PageSettings.Landscape = False
                PageSetupDialog1.ShowDialog()
                PrintPreviewDialog1.Document = m_PrintDocument2
                ' The preview opens once the page setup dialog closes, whichever button was
                ' pressed.
                PrintPreviewDialog1.ShowDialog()
            End If

        ElseIf cmbCarta.Text.Substring(0, 1) = "C" Then

            Dim Msg As String
            Dim Cabecalho As String
            Dim defaultValue As String
            Dim defaultValue1 As String
            Dim response, response1 As Object

            Msg = "Informe o Valor do Vale Transporte"
            Cabecalho = "Valor Unitário"
            ' Assigning the numbers to String variables makes the suggested defaults "0" and "24".
            defaultValue = 0
            defaultValue1 = 24
            ' InputBox returns the typed text, or an empty string when cancelled, and that text is
            ' kept as it is; no numeric check is made here.
            response = InputBox(Msg, Cabecalho, defaultValue, 200, 200)

            Msg = "Informe a Quantidade de Dias"
            Cabecalho = "Dias"
            response1 = InputBox(Msg, Cabecalho, defaultValue1, 200, 200)


            ' Both answers are stored in the shared fields before the confirmation, so the fields
            ' keep the new values even if the user declines to print.
            wwV_VT = response
            wwQ_VT = response1

            Dim var As String
            var = MessageBox.Show("Confirma Impressão do Recibo do Vale Transporte? " & txtNome.Text, "Emissão de Recibo de VT", MessageBoxButtons.YesNo)
            If var = MsgBoxResult.Yes Then
                wdados = 0
                m_PrintDocument3 = New PrintDocument
                PrintPreviewDialog1.Text = "Vizualizando Impressão"
                m_PrintDocument3.PrinterSettings.DefaultPageSettings.Landscape = False
                PageSetupDialog1.Document = m_PrintDocument3
                PageSetupDialog1.PageSettings.Landscape = False
                PageSetupDialog1.ShowDialog()
                PrintPreviewDialog1.Document = m_PrintDocument3
                PrintPreviewDialog1.ShowDialog()
            End If

        Else

            Try
                objWord = CreateObject("Word.Application")
                ' Any selection not matched above falls through to the reference letter, which
                ' also writes to a fixed destination file.
                If System.IO.File.Exists(Application.StartupPath & "\Modelos\ModeloCREF.doc") Then
                    FileCopy(Application.StartupPath & "\Modelos\ModeloCREF.doc", Application.StartupPath & "\Documento\CartaRef.doc")
                    objWord.Documents.Open(Application.StartupPath & "\Documento\CartaRef.doc")

                    SubstituiVariavel("@emp", empresa & " ")

                    SubstituiVariavel("@nome", txtNome.Text & " ")
                    SubstituiVariavel("@ctps", txtctps.Text & " ")
                    SubstituiVariavel("@serie", txtserie.Text & " ")

                    ' The pickers' displayed text is inserted, so its format follows the pickers'
                    ' settings. The dismissal date is inserted even while that picker is hidden
                    ' for an active employee.
                    SubstituiVariavel("#regis", dtpRegistro.Text & " ")
                    SubstituiVariavel("#demis", dtpDemissao.Text & " ")
                    SubstituiVariavel("#cargo", txtCargo.Text & " ")
                    SubstituiVariavel("@data", Format(Date.Now, "M") & " de " & Format(Date.Now, "yyyy") & " ")

                    SubstituiVariavel("#emp", empresa & " ")
                    SubstituiVariavel("#epend", endemp & " ")
                    SubstituiVariavel("#pcnpj", cnpjemp & " ")

                    If MsgBox("Confirma abertura do documento?", MsgBoxStyle.YesNo, "Microsoft Word - CartaReferencia.doc") = MsgBoxResult.Yes Then
                        objWord.visible = True
                    Else
                        fechaWord()
                    End If
                Else
                    objWord.Quit()
                    objWord = Nothing
                End If
            Catch erro As Exception
                If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
                objWord.Quit()
                objWord = Nothing
                MsgBox(erro.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Any status text other than exactly "Ativo", including an empty one, makes the dismissal date
    ''' picker visible.
    ''' </summary>
    Private Sub cmbEstatus_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEstatus.SelectedValueChanged
        If cmbEstatus.Text = "Ativo" Then
            dtpDemissao.Visible = False
        Else
            dtpDemissao.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Show rather than ShowDialog is used, so LocCEP opens without blocking this form.
    ''' </summary>
    Private Sub PicLCEP_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLCEP.DoubleClick
        LocCEP.Show()
    End Sub

End Class
