' Fills an employee record Word template from the form's fields, converts money amounts into
' Portuguese words, filters typing in the commission box, and starts a time-card print. The record
' button creates a Word instance in the shared objWord field. It then either reopens the record
' already saved for the current employee, or copies the template and replaces each "@" marker
' through SubstituiVariavel. SubstituiVariavel and fechaWord both need objWord to hold a running
' Word application with an active document. The amount-to-words path starts at NumeroToExtenso,
' which splits the value into reais and centavos and hands them to the recursive getInteger and
' getDecimal.
Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces every occurrence of Achar in the active document, searching forward from the
    ''' current selection. Each successful Execute selects the match, and pasting over it leaves the
    ''' selection after the pasted text, so the loop ends once no match remains. The text goes
    ''' through the system clipboard, so whatever the clipboard held before is lost. Matching
    ''' ignores case and whole words, so a marker that is the start of a longer marker would
    ''' overwrite part of it if that longer marker is replaced later.
    ''' </summary>
    Private Sub SubstituiVariavel(ByVal Achar As String, ByVal Substituir As String)
        Try
            With objWord.Selection.Find
                .Text = Achar.ToString
                .Replacement.Text = Substituir.ToString
                .Forward = True
                .Format = False
                .MatchCase = False
                .MatchWholeWord = False
                .MatchWildcards = False
                .MatchSoundsLike = False
                .MatchAllWordForms = False
                Do While .Execute = True
                    objWord.Selection.Select()
                    System.Windows.Forms.Clipboard.SetDataObject(Substituir)
                    objWord.Selection.Paste()
                Loop
            End With

        Catch ex As Exception
            ' Any Word or clipboard error ends the replacement and is passed on to the caller.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Discards unsaved changes in the active document, quits Word and releases the reference. It
    ''' needs an open document, and after it returns objWord must be created again before any
    ''' further Word call.
    ''' </summary>
    Private Sub fechaWord()
        objWord.ActiveDocument.Close(False)
        objWord.Quit()
        objWord = Nothing
    End Sub

    ''' <summary>
    ''' Data: 14/07/2011
    ''' Objetivo: Chamar tela de Ferias
    ''' Chamado em: botao Ferias
    ''' </summary>
    Private Sub btnFerias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFerias.Click

        Ferias.Show()

    End Sub
    ''' <summary>
    ''' Data: 13/07/2011
    ''' Objetivo: chamar impressão da Ficha do funcionário
    ''' Chamado em: botao Ficha
    ''' Chama em: SubstituiVariavel
    ''' </summary>
    Private Sub btnFicha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFicha.Click

        Try


            objWord = CreateObject("Word.Application")
            ' A saved record for this employee, keyed by TextBox3, is reopened as it stands, and
            ' no marker is filled again. For example, an ID of 15 looks for Documento\Ficha15.doc
            ' under the startup folder.
            If System.IO.File.Exists(Application.StartupPath + "\Documento\Ficha" + TextBox3.Text + ".doc") = True Then
                objWord.Documents.Open(Application.StartupPath + "\Documento\Ficha" + TextBox3.Text + ".doc")
                ' Answering No closes the record without saving and quits Word. Answering Yes only
                ' makes Word visible and leaves it running for the user.
                If MsgBox("Confirma abertura do documento?", vbYesNo, "Microsoft Word - Ficha" + TextBox3.Text + ".doc") = vbYes Then
                    objWord.visible = True
                Else
                    fechaWord()
                End If

                ' Leaving here keeps the template from being copied over an existing record.
                Exit Sub
            End If
            If System.IO.File.Exists(Application.StartupPath + "\Modelos\ModeloFic.doc") = True Then

                ' The copy is made before any marker is filled. The filled document is saved before
                ' the user is asked, so the next click opens it as an existing, filled file.
                FileCopy(Application.StartupPath + "\Modelos\ModeloFic.doc", Application.StartupPath + "\Documento\Ficha" + TextBox3.Text + ".doc")
                objWord.Documents.Open(Application.StartupPath + "\Documento\Ficha" + TextBox3.Text + ".doc")

                ' Almost every value gets a trailing space, so a blank field still replaces its
                ' marker with non-empty text and the marker never stays in the document.
                SubstituiVariavel("@empresa", cmbEmpresa.Text + " ")
                SubstituiVariavel("@nome", txtNome.Text + " ")
                SubstituiVariavel("@pai", txtPai.Text + " ")
                SubstituiVariavel("@mae", txtMae.Text + " ")
                ' Work card number and series share one marker and are joined by a slash, for
                ' example "12345/001". This value has no trailing space.
                SubstituiVariavel("@ctps", txtctps.Text + "/" + txtserie.Text)
                SubstituiVariavel("@tctps", dtpCtps.Text)
                SubstituiVariavel("@reserv", txtReserv.Text + " ")
                SubstituiVariavel("@categoria", txtCategoria.Text + " ")
                SubstituiVariavel("@titulo", txtTitulo.Text + " ")
                SubstituiVariavel("@zona", txtZona.Text + " ")
                SubstituiVariavel("@secao", txtSecao.Text + " ")
                SubstituiVariavel("@rg", txtRG.Text + " ")
                SubstituiVariavel("@emirg", dtpEmiRG.Text + " ")
                SubstituiVariavel("@mrg", txtOrgEmiRG.Text + " ")
                SubstituiVariavel("@cpf", mskCPF.Text + " ")
                SubstituiVariavel("@pis", txtPis.Text + " ")
                ' The PIS date is printed only when the PIS number has more than two characters.
                ' For example, "12" leaves a blank in place of the date.
                If txtPis.Text.Length > 2 Then
                    SubstituiVariavel("@datPis", dtpPis.Text + " ")
                Else
                    SubstituiVariavel("@datPis", " ")
                End If
                SubstituiVariavel("@dtnascimento", dtpNascimento.Text + " ")
                SubstituiVariavel("@estciv", cmbEstCiv.Text + " ")
                SubstituiVariavel("@grau", cmbGrau.Text + " ")
                SubstituiVariavel("@locnasc", txtLocalNasc.Text + " ")
                ' Nationality is fixed text and is not taken from any field.
                SubstituiVariavel("@nacio", "Brasileiro(a) ")
                SubstituiVariavel("@sexo", txtSexo.Text + " ")
                SubstituiVariavel("@endereco", txtEndereco.Text + " ")
                SubstituiVariavel("@bairro", txtBairro.Text + " ")
                SubstituiVariavel("@cidade", txtCidade.Text + " ")
                SubstituiVariavel("@estado", cmbEstado.Text + " ")
                SubstituiVariavel("@cep", mskCEP.Text + " ")
                SubstituiVariavel("@registro", dtpRegistro.Text + " ")
                SubstituiVariavel("@cargo", txtCargo.Text + " ")
                SubstituiVariavel("@salario", txtSalario.Text + " ")
                SubstituiVariavel("@tipremu", cmbTipRemu.Text + " ")
                ' Weekday hours, Friday hours, the two lunch breaks and the Saturday hours each
                ' come from their own masked box.
                SubstituiVariavel("@horario1", mskHorTrabSS.Text + " ")
                SubstituiVariavel("@sexta3", mskHorTrabSe.Text + " ")
                SubstituiVariavel("@almoco", mskAlmSS.Text + " ")
                SubstituiVariavel("@alsexta", mskAlmSE.Text + " ")
                SubstituiVariavel("@horario2", mskHorTrabSA.Text + " ")
                SubstituiVariavel("@almsab", mskAlmSA.Text + " ")
                ' Each of the five dependents is printed only if its name has more than two
                ' characters. Otherwise its name, date and relationship markers are all replaced
                ' by a blank, so the template row shows empty.
                If txtNomDep1.Text.Length > 2 Then
                    SubstituiVariavel("@dep1", txtNomDep1.Text + " ")
                    SubstituiVariavel("@dtdep1", dtpDep1.Text + " ")
                    SubstituiVariavel("@padep1", txtParDep1.Text + " ")
                Else
                    SubstituiVariavel("@dep1", " ")
                    SubstituiVariavel("@dtdep1", " ")
                    SubstituiVariavel("@padep1", " ")
                End If
                If txtNomDep2.Text.Length > 2 Then
                    SubstituiVariavel("@dep2", txtNomDep2.Text + " ")
                    SubstituiVariavel("@dtdep2", dtpDep2.Text + " ")
                    SubstituiVariavel("@padep2", txtParDep2.Text + " ")
                Else
                    SubstituiVariavel("@dep2", " ")
                    SubstituiVariavel("@dtdep2", " ")
                    SubstituiVariavel("@padep2", " ")
                End If
                If txtNomDep3.Text.Length > 2 Then
                    SubstituiVariavel("@dep3", txtNomDep3.Text + " ")
                    SubstituiVariavel("@dtdep3", dtpDep3.Text + " ")
                    SubstituiVariavel("@padep3", txtParDep3.Text + " ")
                Else
                    SubstituiVariavel("@dep3", " ")
                    SubstituiVariavel("@dtdep3", " ")
                    SubstituiVariavel("@padep3", " ")
                End If
                If txtNomDep4.Text.Length > 2 Then
                    SubstituiVariavel("@dep4", txtNomDep4.Text + " ")
                    SubstituiVariavel("@dtdep4", dtpDep4.Text + " ")
                    SubstituiVariavel("@padep4", txtParDep4.Text + " ")
                Else
                    SubstituiVariavel("@dep4", " ")
                    SubstituiVariavel("@dtdep4", " ")
                    SubstituiVariavel("@padep4", " ")
                End If
                If txtNomDep5.Text.Length > 2 Then
                    SubstituiVariavel("@dep5", txtNomDep5.Text + " ")
                    SubstituiVariavel("@dtdep5", dtpDep5.Text + " ")
                    SubstituiVariavel("@padep5", txtParDep5.Text + " ")
                Else
                    SubstituiVariavel("@dep5", " ")
                    SubstituiVariavel("@dtdep5", " ")
                    SubstituiVariavel("@padep5", " ")
                End If
                SubstituiVariavel("@OBS", txtObservacao.Text + " ")
                ' The record is saved before the prompt, so it is kept even if the user declines
                ' to open it.
                objWord.ActiveDocument.Save()

                If MsgBox("Confirma abertura do documento?", vbYesNo, "Microsoft Word - Ficha.doc") = vbYes Then
                    objWord.visible = True
                Else
                    fechaWord()
                End If
            Else
                ' Without a template nothing is produced, and the Word instance started above is
                ' shut down.
                objWord.Quit()
                objWord = Nothing
            End If
        Catch ex As Exception
            ' Any failure closes the open document without saving, quits Word and shows the error
            ' text. The check on Documents.Count avoids closing when no document was opened yet.
            If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
            objWord.Quit()
            objWord = Nothing
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Writes an amount in Portuguese words, for example 1.5 gives "Um Real e Cinquenta centavos".
    ''' The pieces returned by getInteger and getDecimal end in a space, so the unit words are
    ''' appended directly.
    ''' </summary>
    Function NumeroToExtenso(ByVal number As Decimal) As String
        ''' <summary>
        ''' Data: 26/08/2011
        ''' Objetivo: Prestar serviço de Número por extenso para Calculo de Horas
        ''' Retorno: string de extenso
        ''' </summary>
        Try

            ' Zero is handled first because getInteger returns an empty string for 0 and could not
            ' produce this wording.
            If number = 0 Then
                Return "Zero Reais"
            End If
            Dim decimais As Integer
            ' The amount is first rounded to cents, half to even: 10.255 gives 10.26, and 10.999
            ' gives 11.00.
            number = Math.Round(number, 2)
            ' After rounding, the fraction times 100 is a whole number of cents. For example,
            ' 123.45 gives 45, and the integer part becomes 123.
            decimais = (number - Int(number)) * 100
            number = Int(number)
            ' With cents, the singular "Real" is used for exactly one, and the reais part is
            ' dropped when it is zero. For example, 0.25 gives "Vinte e Cinco centavos".
            If decimais > 0 Then
                If number = 1 Then
                    Return "Um Real e " + getDecimal(decimais) + "centavos"
                ElseIf number = 0 Then
                    Return getDecimal(decimais) + "centavos"
                Else
                    Return getInteger(number) + "Reais e " + getDecimal(decimais) + "centavos"
                End If
            Else
                If number = 1 Then
                    Return "Um Real"
                Else
                    ' For example, 2 gives "Dois Reais" and 1000000 gives "Um Milhão Reais".
                    Return getInteger(number) + "Reais"
                End If
            End If
        Catch ex As Exception
            ' Any error gives an empty string instead of an exception.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Words for the cents value, from 0 to 99, with a trailing space. Values of 100 or more give
    ''' an empty string.
    ''' </summary>
    Function getDecimal(ByVal number As Byte) As String
        Try
            Select Case number
                Case 0
                    getDecimal = ""

                Case 1 To 19
                    Dim numbers() As String = {"Um", "Dois", "Três", "Quatro", "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", _
                    "Onze", "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    getDecimal = numbers(number - 1) + " "
                Case 20 To 99
                    Dim numbers() As String = {"Vinte", "Trinta", "Quarenta", "Cinquenta", "Sessenta", _
                    "Setenta", "Oitenta", "Noventa"}
                    If number Mod 10 = 0 Then
                        ' The tens digit picks the entry, starting from Vinte. For example, 47
                        ' gives 47 \ 10 - 2 = 2, which is "Quarenta", and the units are then added
                        ' after " e " through recursion.
                        getDecimal = numbers(number \ 10 - 2) + " "
                    Else
                        getDecimal = numbers(number \ 10 - 2) + " e " + getDecimal(number Mod 10)
                    End If
                Case Else
                    getDecimal = ""

            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Builds the words for a whole number by splitting it into groups and recursing on the
    ''' quotient and remainder. Each non-empty result ends with a space, and the fraction is dropped
    ''' first. Negative values get a leading "-".
    ''' </summary>
    Function getInteger(ByVal number As Decimal) As String
        Try

            number = Int(number)
            Select Case number
                Case Is < 0
                    getInteger = "-" + getInteger(-number)
                Case 0
                    getInteger = ""
                Case 1 To 19
                    Dim numbers() As String = {"Um", "Dois", "Três", "Quatro", "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", _
                    "Onze", "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    getInteger = numbers(number - 1) + " "
                Case 20 To 99
                    Dim numbers() As String = {"Vinte", "Trinta", "Quarenta", "Cinquenta", "Sessenta", _
                    "Setenta", "Oitenta", "Noventa"}
                    If number Mod 10 = 0 Then
                        getInteger = numbers(CLng(number) \ 10 - 2) + " "
                    Else
                        getInteger = numbers(CLng(number) \ 10 - 2) + " e " + getInteger(number Mod 10)
                    End If
                ' 100 alone is "Cem", while 101 to 199 use "Cento", as in "Cento e Um".
                Case 100
                    getInteger = "Cem "
                Case 101 To 999
                    Dim numbers() As String = {"Cento", "Duzentos", "Trezentos", "Quatrocentos", "Quinhentos", _
                    "Seiscentos", "Setecentos", "Oitocentos", "Novecentos"}
                    If number Mod 100 = 0 Then
                        getInteger = numbers(CLng(number) \ 100 - 1) + " "
                    Else
                        getInteger = numbers(CLng(number) \ 100 - 1) + " e " + getInteger(number Mod 100)
                    End If
                ' A remainder of 100 or less is joined with " e " and a larger one with ", ". For
                ' example, 1050 gives "Mil e Cinquenta ", while 1345 gives "Mil, Trezentos e
                ' Quarenta e Cinco ".
                Case 1000 To 1999
                    Dim hundreds As Decimal = number Mod 1000
                    If hundreds = 0 Then
                        Return "Mil "
                    ElseIf hundreds <= 100 Then
                        Return "Mil e " + getInteger(number Mod 1000)
                    Else
                        Return "Mil, " + getInteger(number Mod 1000)
                    End If
                ' The thousands count is spelled by recursion. For example, 2345 gives
                ' getInteger(2) = "Dois ", then "Mil, ", then "Trezentos e Quarenta e Cinco ".
                Case 2000 To 999999
                    Dim thousands As Decimal = number Mod 1000
                    If thousands = 0 Then
                        Return getInteger(number \ 1000) + "Mil "
                    ElseIf thousands <= 100 Then
                        Return getInteger(number \ 1000) + "Mil e " + getInteger(number Mod 1000)
                    Else
                        Return getInteger(number \ 1000) + "Mil, " + getInteger(number Mod 1000)
                    End If
                Case 1000000 To 1999999
                    Dim millions As Decimal = number Mod 1000000
                    If millions = 0 Then
                        Return "Um Milhão "
                    ElseIf millions <= 100 Then
                        Return getInteger(number \ 1000000) + "Milhão e " + getInteger(number Mod 1000000)
                    Else
                        Return getInteger(number \ 1000000) + "Milhão, " + getInteger(number Mod 1000000)
                    End If
                ' The plural "Milhões" is used from two million on, with the same " e " or ", "
                ' rule for the remainder.
                Case 2000000 To 999999999
                    Dim millions As Decimal = number Mod 1000000
                    If millions = 0 Then
                        Return getInteger(number \ 1000000) + "Milhões "
                    ElseIf millions <= 100 Then
                        Return getInteger(number \ 1000000) + "Milhões e " + getInteger(number Mod 1000000)
                    Else
                        Return getInteger(number \ 1000000) + "Milhões, " + getInteger(number Mod 1000000)
                    End If
                Case 1000000000 To 1999999999
                    Dim billons As Decimal = number Mod 1000000000
                    If billons = 0 Then
                        Return "Um Bilhão "
                    ElseIf billons <= 100 Then
                        Return getInteger(number \ 1000000000) + "Bilhão e " + getInteger(number Mod 1000000000)
                    Else
                        Return getInteger(number \ 1000000000) + "Bilhão, " + getInteger(number Mod 1000000000)
                    End If
                ' From two billion on, the billions count is spelled by recursion and followed by
                ' "Bilhões".
                Case Else
                    Dim billons As Decimal = number Mod 1000000000
                    If billons = 0 Then
                        Return getInteger(number \ 1000000000) + "Bilhões "
                    ElseIf billons <= 100 Then
                        Return getInteger(number \ 1000000000) + "Bilhões e " + getInteger(number Mod 1000000000)
                    Else
                        Return getInteger(number \ 1000000000) + "Bilhões, " + getInteger(number Mod 1000000000)
                    End If
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Limits the commission box to digits, backspace and a single comma, and blocks Enter. A typed
    ''' period becomes a comma, so "12.5" is entered as "12,5". A second separator is dropped
    ''' because the text already holds a comma.
    ''' </summary>
    Private Sub txtComissao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComissao.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If
        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If
        If e.KeyChar = ","c And InStr(txtComissao.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then
            e.KeyChar = ControlChars.NullChar
        End If

    End Sub

    ''' <summary>
    ''' Data: 19/10/2011
    ''' Objetivo: Imprimir Cartao de Ponto dos Funcionários
    ''' </summary>
    Private Sub btnFolPonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolPonto.Click
        ' The title shows the period from dtpInicio to dtpFinal. DialogResult.Yes and vbYes share
        ' the value 6, which is why the answer is compared with vbYes.
        Dim resposta As Integer = CStr(MessageBox.Show("Confirma Impressão de Folha de Ponto? " & txtNome.Text, "Periodo: " & dtpInicio.Text & " a " & dtpFinal.Text, MessageBoxButtons.YesNo))


        If resposta = vbYes Then
            ' The row counter and page number are reset and a new PrintDocument is made, so each
            ' print starts from the first page.
            wdados = 0
            paginaAtual = 1
            m_PrintDocument = New Drawing.Printing.PrintDocument

            PrintPreviewDialog1.Text = "Vizualizando Impressão"

            ' The time card is printed in portrait orientation.
            m_PrintDocument.DefaultPageSettings.Landscape = False

            m_PrintDocument.Print()
        End If
    End Sub

End Class
