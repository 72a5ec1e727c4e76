' Loads employee records into the employee form and keeps the salary box restricted to numeric
' input. A double-click on the grid or the form's load runs a lookup through clnFuncionarios and
' copies each column of the returned row into a control. Coded columns are turned into combo box
' labels, the transport-voucher code is resolved by a second query, and the stored photo is
' decoded into the picture box. Grid 3 is refreshed when the form loads, when it is activated and
' when either date picker changes. Each reader is closed after the values have been copied out.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the key from column 5 of the selected grid row, fills the form from that employee's
    ''' row and switches to the second tab. The letter, vacation and record buttons are enabled even
    ''' when the lookup returns no row.
    ''' </summary>
    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        Dim Novo As Boolean
        Dim DataValidaCtps As String

        btnImpCarta.Enabled = True
        btnFerias.Enabled = True
        btnFicha.Enabled = True
        cmbCarta.Enabled = True

        ' Grid 3 is reloaded before the lookup, so it is refreshed even if the later reads throw.
        CarregaGrid3()

        Dim drFuncionario As SqlDataReader
        Dim clnFunc As New clnFuncionarios

        drFuncionario = clnFunc.ListarUsuario(dgv.CurrentRow.Cells(5).Value)
        ' The fields below are only filled when the lookup returns a row; otherwise the controls
        ' keep the previous employee's values.
        If drFuncionario.Read = True Then

            TextBox3.Text = drFuncionario("cod_fun")
            txtNome.Text = drFuncionario("nome")
            txtEndereco.Text = drFuncionario("endereco")
            txtBairro.Text = drFuncionario("bairro")
            txtCidade.Text = drFuncionario("cidade")
            txtEmail.Text = drFuncionario("email")
            txtObservacao.Text = drFuncionario("observacao")
            txtSexo.Text = drFuncionario("sexo")
            cmbEstado.Text = drFuncionario("estado")
            cmbControle.Text = drFuncionario("controle")
            mskCelular.Text = drFuncionario("celular")
            mskCEP.Text = drFuncionario("cep")
            mskCPF.Text = drFuncionario("cpf")
            dtpNascimento.Value = drFuncionario("nascimento")
            mskTelefone.Text = drFuncionario("telefone")
            txtCargo.Text = drFuncionario("cargo")
            txtOrgEmiRG.Text = drFuncionario("cnh")
            txtRG.Text = drFuncionario("rg")
            txtPis.Text = drFuncionario("pis")
            txtctps.Text = drFuncionario("ctps")
            txtserie.Text = drFuncionario("serie")
            ' Format turns the database date into a "dd/MM/yyyy" string, and assigning it to Value
            ' converts it back to a Date using the current culture.
            dtpData.Value = Format(drFuncionario("Data"), "dd/MM/yyyy")
            dtpFerias.Value = Format(drFuncionario("ferias"), "dd/MM/yyyy")
            dtpRegistro.Value = Format(drFuncionario("registro"), "dd/MM/yyyy")
            dtpExa.Value = Format(drFuncionario("exame"), "dd/MM/yyyy")
            ' The vencnh column feeds dtpCtps here; the load handler does not set this picker.
            dtpCtps.Value = Format(drFuncionario("vencnh"), "dd/MM/yyyy")
            txtApelido.Text = drFuncionario("apelido")
            txtNomDep1.Text = drFuncionario("nomedep1")
            txtNomDep2.Text = drFuncionario("nomedep2")
            txtNomDep3.Text = drFuncionario("nomedep3")
            txtNomDep4.Text = drFuncionario("nomedep4")
            txtNomDep5.Text = drFuncionario("nomedep5")
            ' Dependent dates are assigned without a guard, so a DBNull in any of them raises an
            ' InvalidCastException and stops the fill at that point.
            dtpDep1.Value = drFuncionario("datadep1")
            dtpDep2.Value = drFuncionario("datadep2")
            dtpDep3.Value = drFuncionario("datadep3")
            dtpDep4.Value = drFuncionario("datadep4")
            dtpDep5.Value = drFuncionario("datadep5")
            txtParDep1.Text = drFuncionario("pardep1")
            txtParDep2.Text = drFuncionario("pardep2")
            txtParDep3.Text = drFuncionario("pardep3")
            txtParDep4.Text = drFuncionario("pardep4")
            txtParDep5.Text = drFuncionario("pardep5")
            txtPai.Text = drFuncionario("pai")
            txtMae.Text = drFuncionario("mae")
            txtLocalNasc.Text = drFuncionario("localnasc")
            mskHorTrabSS.Text = drFuncionario("horario1")
            mskHorTrabSA.Text = drFuncionario("horario2")
            mskAlmSS.Text = drFuncionario("almoco1")
            mskAlmSA.Text = drFuncionario("almoco2")
            txtSalario.Text = drFuncionario("salario")
            txtComissao.Text = drFuncionario("comissao")
            txtTitulo.Text = drFuncionario("titulo")
            txtReserv.Text = drFuncionario("reservista")
            txtValeTransp.Text = drFuncionario("valetransp")
            txtZona.Text = drFuncionario("zona")
            txtSecao.Text = drFuncionario("secao")
            txtCategoria.Text = drFuncionario("categorese")
            dtpPis.Value = drFuncionario("datapis")
            dtpEmiRG.Value = drFuncionario("datarg")
            mskHorTrabSe.Text = drFuncionario("horario3")
            mskAlmSE.Text = drFuncionario("almoco3")
            txtReferencia.Text = drFuncionario("referencia")

            ' A DBNull demissao fails the cast to Date, and the empty Catch lets the picker keep
            ' whatever value it already had.
            Try
                dtpDemissao.Value = drFuncionario("demissao")
            Catch ex As Exception

            End Try

            ' Any status other than "A", including blanks, is shown as "Inativo".
            If drFuncionario("estatus") = "A" Then
                cmbEstatus.Text = "Ativo"
            Else
                cmbEstatus.Text = "Inativo"
            End If

            ' Only "1" and "2" are matched explicitly; every other contract code falls through to
            ' "3.Modelo C". The remuneration type below follows the same pattern.
            If drFuncionario("contrato") = "1" Then
                cmbContrato.Text = "1.Modelo A"
            ElseIf drFuncionario("contrato") = "2" Then
                cmbContrato.Text = "2.Modelo B"
            Else
                cmbContrato.Text = "3.Modelo C"
            End If

            If drFuncionario("tiporem") = "1" Then
                cmbTipRemu.Text = "1 - Fixo"
            ElseIf drFuncionario("tiporem") = "2" Then
                cmbTipRemu.Text = "2 - Fixo + Comissão"
            Else
                cmbTipRemu.Text = "3 - Comissão"
            End If

            ' An unknown marital-status code sets the combo text to a single space rather than
            ' leaving the previous value.
            If drFuncionario("estciv") = "S" Then
                cmbEstCiv.Text = "Solteiro(a)"
            ElseIf drFuncionario("estciv") = "C" Then
                cmbEstCiv.Text = "Casado(a)"
            ElseIf drFuncionario("estciv") = "D" Then
                cmbEstCiv.Text = "Divorciado(a)"
            Else
                cmbEstCiv.Text = " "
            End If

            ' The stored grau value is used directly as the list index here, whereas the load
            ' handler maps it to text; a value outside the item range raises an exception.
            cmbGrau.SelectedIndex = drFuncionario("grau")

            Dim PesquisaNomeVale As SqlDataReader

            ' This second reader is opened while drFuncionario is still open, because the vale
            ' code comes from the current row.
            PesquisaNomeVale = clnFunc.ListarVale(drFuncionario("tipovt"))
            If PesquisaNomeVale.Read = True Then
                ' The text is built as code, three spaces, name, a space, then value, which is the
                ' same format used for the items added in the load handler.
                cmbTipVT.Text = CStr(PesquisaNomeVale("cod_vt")) & "   " & CStr(PesquisaNomeVale("nome")) & " " & CStr(PesquisaNomeVale("valor"))
            End If
            PesquisaNomeVale.Close()

        End If

        ' Verifica vencimento de Ferias 
        Dim Dias As Integer = 729
        Dim dtPrecisaInicio As Date
        Dim DataEmissaoFeria	 As String    ' Data de Emissão de Ferias 

        ' The start date is read from dtpRegistro, so it uses the value just loaded or, if no row
        ' was found, the value already shown.
        dtPrecisaInicio = dtpRegistro.Value
        DataValidaCtps = Format(dtPrecisaInicio.AddDays(Dias), "dd/MM/yyyy").ToString

        DataEmissaoFeria = Format(dtpFerias.Value, "dd/MM/yyyy").ToString

        Novo = CDate(DataEmissaoFeria) <= CDate(DataValidaCtps)

        Dias += 365
        dtPrecisaInicio = dtpRegistro.Value
        DataValidaCtps = Format(dtPrecisaInicio.AddDays(Dias), "dd/MM/yyyy").ToString

        ' Index 1 selects the second tab, where the loaded record is displayed.
        TabControl1.SelectedIndex = 1

        Dim Buscafoto As Byte()

        Try
            ' The photo is read outside the Read block. If there is no row, or the column cannot
            ' be cast to a byte array, or the bytes are not a valid image, the Catch shows the
            ' My.Resources.Interr image instead.
            Buscafoto = drFuncionario("FotoFunc")
            ' The stream wraps the array and is not disposed here; Image.FromStream expects its
            ' stream to remain open for the life of the image.
            Dim ms As New MemoryStream(Buscafoto)
            Me.PicFoto.Image = Image.FromStream(ms)

        Catch ex As Exception
            Me.PicFoto.Image = My.Resources.Interr

        End Try

        ' The reader is closed only after the photo is read, because the photo comes from the same
        ' row.
        drFuncionario.Close()
    End Sub

    ''' <summary>
    ''' Refreshes grid 3 every time the form gains focus, so changes made while another window was
    ''' active are shown when the user returns.
    ''' </summary>
    Private Sub Funcionarios_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        CarregaGrid3()
    End Sub

    ''' <summary>
    ''' Sets up the combos and grids, fills the transport-voucher list, and then runs the same
    ''' employee fill as the double-click using the cleared txtNomes text as the key.
    ''' </summary>
    Private Sub Funcionarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The delete button is only shown for access level 8 or higher; below that it keeps its
        ' design-time visibility.
        If Login.wAcesso >= 8 Then
            btnExcluir.Visible = True
        End If
        ' Setting SelectedIndex to 0 needs each combo to contain at least one item, otherwise an
        ' ArgumentOutOfRangeException is raised.
        cmbEst.SelectedIndex = 0
        cmbCarta.SelectedIndex = 0
        CarregaGrid()
        CarregaGrid3()
        cmbEmpresa.SelectedIndex = 0

        Dim PesquisaNomeVale As SqlDataReader
        Dim clnVt As New clnFuncionarios

        PesquisaNomeVale = clnVt.ListarVt("")
        ' Each voucher row becomes one item in the format "code   name value", the same format
        ' that the fill code assigns to cmbTipVT.Text.
        While (PesquisaNomeVale.Read = True)
            cmbTipVT.Items.Add(PesquisaNomeVale("cod_vt") & "   " & PesquisaNomeVale("nome") & " " & PesquisaNomeVale("valor"))
        End While
        PesquisaNomeVale.Close()
        ' This requires ListarVt to have returned at least one row; an empty list makes index 0
        ' invalid.
        cmbTipVT.SelectedIndex = 0

        txtNomes.Text = ""

        Dim drFuncionario As SqlDataReader
        Dim clnFunc As New clnFuncionarios

        ' The lookup key is the text box cleared just above; if a row comes back, the form is
        ' filled exactly as in the double-click, except for dtpCtps and the vacation calculation.
        drFuncionario = clnFunc.ListarUsuario(txtNomes.Text)
        If drFuncionario.Read = True Then

            TextBox3.Text = drFuncionario("cod_fun")
            txtNome.Text = drFuncionario("nome")
            txtEndereco.Text = drFuncionario("endereco")
            txtBairro.Text = drFuncionario("bairro")
            txtCidade.Text = drFuncionario("cidade")
            txtEmail.Text = drFuncionario("email")
            txtObservacao.Text = drFuncionario("observacao")
            txtSexo.Text = drFuncionario("sexo")
            cmbEstado.Text = drFuncionario("estado")
            cmbControle.Text = drFuncionario("controle")
            mskCelular.Text = drFuncionario("celular")
            mskCEP.Text = drFuncionario("cep")
            mskCPF.Text = drFuncionario("cpf")
            dtpNascimento.Value = drFuncionario("nascimento")
            mskTelefone.Text = drFuncionario("telefone")
            txtCargo.Text = drFuncionario("cargo")
            txtOrgEmiRG.Text = drFuncionario("cnh")
            txtRG.Text = drFuncionario("rg")
            txtPis.Text = drFuncionario("pis")
            txtctps.Text = drFuncionario("ctps")
            txtserie.Text = drFuncionario("serie")
            dtpData.Value = Format(drFuncionario("Data"), "dd/MM/yyyy")
            dtpFerias.Value = Format(drFuncionario("ferias"), "dd/MM/yyyy")
            dtpRegistro.Value = Format(drFuncionario("registro"), "dd/MM/yyyy")
            dtpExa.Value = Format(drFuncionario("exame"), "dd/MM/yyyy")
            txtApelido.Text = drFuncionario("apelido")
            txtNomDep1.Text = drFuncionario("nomedep1")
            txtNomDep2.Text = drFuncionario("nomedep2")
            txtNomDep3.Text = drFuncionario("nomedep3")
            txtNomDep4.Text = drFuncionario("nomedep4")
            txtNomDep5.Text = drFuncionario("nomedep5")
            dtpDep1.Value = drFuncionario("datadep1")
            dtpDep2.Value = drFuncionario("datadep2")
            dtpDep3.Value = drFuncionario("datadep3")
            dtpDep4.Value = drFuncionario("datadep4")
            dtpDep5.Value = drFuncionario("datadep5")
            txtParDep1.Text = drFuncionario("pardep1")
            txtParDep2.Text = drFuncionario("pardep2")
            txtParDep3.Text = drFuncionario("pardep3")
            txtParDep4.Text = drFuncionario("pardep4")
            txtParDep5.Text = drFuncionario("pardep5")
            txtPai.Text = drFuncionario("pai")
            txtMae.Text = drFuncionario("mae")
            txtLocalNasc.Text = drFuncionario("localnasc")
            mskHorTrabSS.Text = drFuncionario("horario1")
            mskHorTrabSA.Text = drFuncionario("horario2")
            mskAlmSS.Text = drFuncionario("almoco1")
            mskAlmSA.Text = drFuncionario("almoco2")
            txtSalario.Text = drFuncionario("salario")
            txtComissao.Text = drFuncionario("comissao")
            txtTitulo.Text = drFuncionario("titulo")
            txtReserv.Text = drFuncionario("reservista")
            txtValeTransp.Text = drFuncionario("valetransp")
            txtZona.Text = drFuncionario("zona")
            txtSecao.Text = drFuncionario("secao")
            txtCategoria.Text = drFuncionario("categorese")
            dtpPis.Value = drFuncionario("datapis")
            dtpEmiRG.Value = drFuncionario("datarg")
            mskHorTrabSe.Text = drFuncionario("horario3")
            mskAlmSE.Text = drFuncionario("almoco3")
            txtReferencia.Text = drFuncionario("referencia")

            Try
                dtpDemissao.Value = drFuncionario("demissao")
            Catch ex As Exception

            End Try

            If drFuncionario("estatus") = "A" Then
                cmbEstatus.Text = "Ativo"
            Else
                cmbEstatus.Text = "Inativo"
            End If

            If drFuncionario("contrato") = "1" Then
                cmbContrato.Text = "1.Modelo A"
            ElseIf drFuncionario("contrato") = "2" Then
                cmbContrato.Text = "2.Modelo B"
            Else
                cmbContrato.Text = "3.Modelo C"
            End If

            If drFuncionario("tiporem") = "1" Then
                cmbTipRemu.Text = "1 - Fixo"
            ElseIf drFuncionario("tiporem") = "2" Then
                cmbTipRemu.Text = "2 - Fixo + Comissão"
            Else
                cmbTipRemu.Text = "3 - Comissão"
            End If

            If drFuncionario("estciv") = "S" Then
                cmbEstCiv.Text = "Solteiro(a)"
            ElseIf drFuncionario("estciv") = "C" Then
                cmbEstCiv.Text = "Casado(a)"
            ElseIf drFuncionario("estciv") = "D" Then
                cmbEstCiv.Text = "Divorciado(a)"
            Else
                cmbEstCiv.Text = " "
            End If

            ' The codes "1" to "5" map to their labels, and any other value, including blanks, is
            ' shown as level 6. For example, "3" becomes "3 - 2o Grau Incompleto".
            If drFuncionario("grau") = "1" Then
                cmbGrau.Text = "1 - 1o Grau Incompleto"
            ElseIf drFuncionario("grau") = "2" Then
                cmbGrau.Text = "2 - 1o Grau Completo"
            ElseIf drFuncionario("grau") = "3" Then
                cmbGrau.Text = "3 - 2o Grau Incompleto"
            ElseIf drFuncionario("grau") = "4" Then
                cmbGrau.Text = "4 - 2o Grau Completo"
            ElseIf drFuncionario("grau") = "5" Then
                cmbGrau.Text = "5 - Superior(Incompleto)"
            Else
                cmbGrau.Text = "6 - Superior(Completo)"
            End If

            Dim PesquisaNomeVale1 As SqlDataReader

            PesquisaNomeVale1 = clnFunc.ListarVale(drFuncionario("tipovt"))
            If PesquisaNomeVale1.Read = True Then
                cmbTipVT.Text = CStr(PesquisaNomeVale1("cod_vt")) & "   " & CStr(PesquisaNomeVale1("nome")) & " " & CStr(PesquisaNomeVale1("valor"))
            End If
            PesquisaNomeVale1.Close()

            Dim Buscafoto As Byte()

            ' Uses the same photo fallback as the double-click, but here it is inside the Read
            ' block, so the placeholder is not set when no row is found.
            Try
                Buscafoto = drFuncionario("FotoFunc")
                Dim ms As New MemoryStream(Buscafoto)
                Me.PicFoto.Image = Image.FromStream(ms)

            Catch ex As Exception
                Me.PicFoto.Image = My.Resources.Interr

            End Try

        End If
        ' Closed outside the If so that the reader is released whether or not a row was read.
        drFuncionario.Close()
    End Sub

    ''' <summary>
    ''' Each change to either end of the date range reloads grid 3, so it also runs while the user
    ''' is still stepping through dates.
    ''' </summary>
    Private Sub dtpFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFinal.ValueChanged
        CarregaGrid3()
    End Sub

    Private Sub dtpInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpInicio.ValueChanged
        CarregaGrid3()
    End Sub

    ''' <summary>
    ''' Filters each keystroke so that the salary box holds only digits with at most one comma as
    ''' the decimal separator; pasted text does not pass through this handler.
    ''' </summary>
    Private Sub txtSalario_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSalario.KeyPress

        ' Marking Enter as handled suppresses it, and because Chr(13) is below "0" the digit check
        ' further down also replaces it.
        If e.KeyChar = Convert.ToChar(13) Then      'enter = false
            e.Handled = True

        End If

        ' A typed period is turned into a comma before the checks, so typing "12.5" produces
        ' "12,5".
        If e.KeyChar = "."c Then
            e.KeyChar = ","c           'trocando o "." para ",", pois aceita só números
        End If

        ' A comma is rejected once the text already contains one. For example, with "12,5" in the
        ' box, another "." or "," is blocked. Because And evaluates both sides, InStr runs on
        ' every key.
        If e.KeyChar = ","c And InStr(txtSalario.Text, ",") <> 0 Then                'permite apenas um separador decimal
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c Then     'obriga apenas numero
            e.KeyChar = ""
        End If

    End Sub

End Class
