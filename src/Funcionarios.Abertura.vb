Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the employee whose key is in the current grid row, works out the
    ''' vacation dates, switches to the second tab and shows the photo.
    ''' </summary>
    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        Dim Novo As Boolean
        Dim DataValidaCtps As String

        btnImpCarta.Enabled = True
        btnFerias.Enabled = True
        btnFicha.Enabled = True
        cmbCarta.Enabled = True

        CarregaGrid3()

        Dim PesquisaFoto As SqlDataReader
        Dim clnPFoto As New clnFuncionarios

        ' The lookup key is read from column index 5 of the current row, so reordering the grid
        ' columns changes what is searched.
        PesquisaFoto = clnPFoto.ListarUsuario(dgv.CurrentRow.Cells(5).Value)
        ' When no row comes back, every field keeps the previous employee's values.
        If PesquisaFoto.Read = True Then

            TextBox3.Text = PesquisaFoto("cod_fun")
            txtNome.Text = PesquisaFoto("nome")
            txtEndereco.Text = PesquisaFoto("endereco")
            txtBairro.Text = PesquisaFoto("bairro")
            txtCidade.Text = PesquisaFoto("cidade")
            txtEmail.Text = PesquisaFoto("email")
            txtObservacao.Text = PesquisaFoto("observacao")
            txtSexo.Text = PesquisaFoto("sexo")
            cmbEstado.Text = PesquisaFoto("estado")
            cmbControle.Text = PesquisaFoto("controle")
            mskCelular.Text = PesquisaFoto("celular")
            mskCEP.Text = PesquisaFoto("cep")
            mskCPF.Text = PesquisaFoto("cpf")
            dtpNascimento.Value = PesquisaFoto("nascimento")
            mskTelefone.Text = PesquisaFoto("telefone")
            txtCargo.Text = PesquisaFoto("cargo")
            txtOrgEmiRG.Text = PesquisaFoto("cnh")
            txtRG.Text = PesquisaFoto("rg")
            txtPis.Text = PesquisaFoto("pis")
            txtctps.Text = PesquisaFoto("ctps")
            txtserie.Text = PesquisaFoto("serie")
            ' Format returns text that is turned back into a Date by the current culture, so the
            ' culture must expect day/month order.
            dtpData.Value = Format(PesquisaFoto("Data"), "dd/MM/yyyy")
            dtpFerias.Value = Format(PesquisaFoto("ferias"), "dd/MM/yyyy")
            dtpRegistro.Value = Format(PesquisaFoto("registro"), "dd/MM/yyyy")
            dtpExa.Value = Format(PesquisaFoto("exame"), "dd/MM/yyyy")
            dtpCtps.Value = Format(PesquisaFoto("vencnh"), "dd/MM/yyyy")
            txtApelido.Text = PesquisaFoto("apelido")
            txtNomDep1.Text = PesquisaFoto("nomedep1")
            txtNomDep2.Text = PesquisaFoto("nomedep2")
            txtNomDep3.Text = PesquisaFoto("nomedep3")
            txtNomDep4.Text = PesquisaFoto("nomedep4")
            txtNomDep5.Text = PesquisaFoto("nomedep5")
            dtpDep1.Value = PesquisaFoto("datadep1")
            dtpDep2.Value = PesquisaFoto("datadep2")
            dtpDep3.Value = PesquisaFoto("datadep3")
            dtpDep4.Value = PesquisaFoto("datadep4")
            dtpDep5.Value = PesquisaFoto("datadep5")
            txtParDep1.Text = PesquisaFoto("pardep1")
            txtParDep2.Text = PesquisaFoto("pardep2")
            txtParDep3.Text = PesquisaFoto("pardep3")
            txtParDep4.Text = PesquisaFoto("pardep4")
            txtParDep5.Text = PesquisaFoto("pardep5")
            txtPai.Text = PesquisaFoto("pai")
            txtMae.Text = PesquisaFoto("mae")
            txtLocalNasc.Text = PesquisaFoto("localnasc")
            mskHorTrabSS.Text = PesquisaFoto("horario1")
            mskHorTrabSA.Text = PesquisaFoto("horario2")
            mskAlmSS.Text = PesquisaFoto("almoco1")
            mskAlmSA.Text = PesquisaFoto("almoco2")
            txtSalario.Text = PesquisaFoto("salario")
            txtComissao.Text = PesquisaFoto("comissao")
            txtTitulo.Text = PesquisaFoto("titulo")
            txtReserv.Text = PesquisaFoto("reservista")
            txtValeTransp.Text = PesquisaFoto("valetransp")
            txtZona.Text = PesquisaFoto("zona")
            txtSecao.Text = PesquisaFoto("secao")
            txtCategoria.Text = PesquisaFoto("categorese")
            dtpPis.Value = PesquisaFoto("datapis")
            dtpEmiRG.Value = PesquisaFoto("datarg")
            mskHorTrabSe.Text = PesquisaFoto("horario3")
            mskAlmSE.Text = PesquisaFoto("almoco3")
            txtReferencia.Text = PesquisaFoto("referencia")

            ' If the dismissal date cannot be assigned, it is ignored and dtpDemissao keeps its
            ' previous value.
            Try
                dtpDemissao.Value = PesquisaFoto("demissao")
            Catch ex As Exception

            End Try

            ' Any status code other than "A" shows as Inativo.
            If PesquisaFoto("estatus") = "A" Then
                cmbEstatus.Text = "Ativo"
            Else
                cmbEstatus.Text = "Inativo"
            End If

            ' Any contract code other than 1 or 2 falls through to Modelo C.
            If PesquisaFoto("contrato") = "1" Then
                cmbContrato.Text = "1.Modelo A"
            ElseIf PesquisaFoto("contrato") = "2" Then
                cmbContrato.Text = "2.Modelo B"
            Else
                cmbContrato.Text = "3.Modelo C"
            End If

            If PesquisaFoto("tiporem") = "1" Then
                cmbTipRemu.Text = "1 - Fixo"
            ElseIf PesquisaFoto("tiporem") = "2" Then
                cmbTipRemu.Text = "2 - Fixo + Comissão"
            Else
                cmbTipRemu.Text = "3 - Comissão"
            End If

            ' Unknown marital-status codes leave a single space in the combo.
            If PesquisaFoto("estciv") = "S" Then
                cmbEstCiv.Text = "Solteiro(a)"
            ElseIf PesquisaFoto("estciv") = "C" Then
                cmbEstCiv.Text = "Casado(a)"
            ElseIf PesquisaFoto("estciv") = "D" Then
                cmbEstCiv.Text = "Divorciado(a)"
            Else
                cmbEstCiv.Text = " "
            End If

            ' grau is used directly as an item index here, so it must fall within cmbGrau's item
            ' count or the assignment throws.
            cmbGrau.SelectedIndex = PesquisaFoto("grau")

            Dim PesquisaNomeVale As SqlDataReader

            ' This builds the same "code   name value" text as the items added on Load, with three
            ' spaces and then one, so that the combo can match an item. If no voucher is found,
            ' the previous text stays.
            PesquisaNomeVale = clnPFoto.ListarVale(PesquisaFoto("tipovt"))
            If PesquisaNomeVale.Read = True Then
                cmbTipVT.Text = CStr(PesquisaNomeVale("cod_vt")) & "   " & CStr(PesquisaNomeVale("nome")) & " " & CStr(PesquisaNomeVale("valor"))
            End If
            PesquisaNomeVale.Close()

        End If

        ' Verifica vencimento de Ferias 
        Dim Dias As Integer = 729
        Dim dtPrecisaInicio As Date
        Dim DataEmissaoFeria	 As String    ' Data de Emissão de Ferias 

        dtPrecisaInicio = dtpRegistro.Value
        ' The date goes through a dd/MM/yyyy string and back through CDate, which parses by the
        ' current culture, so that culture must read the day first.
        DataValidaCtps = Format(dtPrecisaInicio.AddDays(Dias), "dd/MM/yyyy").ToString

        DataEmissaoFeria = Format(dtpFerias.Value, "dd/MM/yyyy").ToString

        ' Compares the vacation date with the registration date plus 729 days. Example:
        ' registration 01/03/2020 plus 729 days gives 28/02/2022, so a vacation date on or before
        ' that sets Novo.
        Novo = CDate(DataEmissaoFeria) <= CDate(DataValidaCtps)

        ' Moves the limit one more year out, to 1094 days. Example: 01/03/2020 becomes 28/02/2023.
        Dias += 365
        dtPrecisaInicio = dtpRegistro.Value
        DataValidaCtps = Format(dtPrecisaInicio.AddDays(Dias), "dd/MM/yyyy").ToString

        TabControl1.SelectedIndex = 1

        Dim Buscafoto As Byte()

        ' This also runs when no row was read; reading the column then throws and the placeholder
        ' image is shown.
        Try
            Buscafoto = PesquisaFoto("FotoFunc")
            Dim ms As New MemoryStream(Buscafoto)
            ' The MemoryStream must stay open while the image is in use, because GDI+ reads from
            ' it lazily.
            Me.PicFoto.Image = Image.FromStream(ms)

        Catch ex As Exception
            ' A null or unreadable photo falls back to the placeholder resource.
            Me.PicFoto.Image = My.Resources.Interr

        End Try

        PesquisaFoto.Close()
    End Sub

    ''' <summary>
    ''' The grid reloads each time the form regains focus, so changes made in other forms show up.
    ''' </summary>
    Private Sub Funcionarios_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        CarregaGrid3()
    End Sub

    Private Sub Funcionarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The delete button is shown only at access level 8 or above.
        If Login.wAcesso >= 8 Then
            btnExcluir.Visible = True
        End If
        cmbEst.SelectedIndex = 0
        cmbCarta.SelectedIndex = 0
        CarregaGrid()
        CarregaGrid3()
        cmbEmpresa.SelectedIndex = 0

        Dim PesquisaNomeVale As SqlDataReader
        Dim clnPFoto As New clnFuncionarios

        PesquisaNomeVale = clnPFoto.ListarVt("")
        While (PesquisaNomeVale.Read = True)
            cmbTipVT.Items.Add(PesquisaNomeVale("cod_vt") & "   " & PesquisaNomeVale("nome") & " " & PesquisaNomeVale("valor"))
        End While
        PesquisaNomeVale.Close()
        ' This throws if ListarVt returns no vouchers, because index 0 would not exist.
        cmbTipVT.SelectedIndex = 0

        txtNomes.Text = ""

        Dim PesquisaFoto As SqlDataReader
        Dim clnPFoto1 As New clnFuncionarios

        ' The lookup uses an empty key, and the fields fill only if ListarUsuario returns a row
        ' for it.
        PesquisaFoto = clnPFoto1.ListarUsuario(txtNomes.Text)
        If PesquisaFoto.Read = True Then

            TextBox3.Text = PesquisaFoto("cod_fun")
            txtNome.Text = PesquisaFoto("nome")
            txtEndereco.Text = PesquisaFoto("endereco")
            txtBairro.Text = PesquisaFoto("bairro")
            txtCidade.Text = PesquisaFoto("cidade")
            txtEmail.Text = PesquisaFoto("email")
            txtObservacao.Text = PesquisaFoto("observacao")
            txtSexo.Text = PesquisaFoto("sexo")
            cmbEstado.Text = PesquisaFoto("estado")
            cmbControle.Text = PesquisaFoto("controle")
            mskCelular.Text = PesquisaFoto("celular")
            mskCEP.Text = PesquisaFoto("cep")
            mskCPF.Text = PesquisaFoto("cpf")
            dtpNascimento.Value = PesquisaFoto("nascimento")
            mskTelefone.Text = PesquisaFoto("telefone")
            txtCargo.Text = PesquisaFoto("cargo")
            txtOrgEmiRG.Text = PesquisaFoto("cnh")
            txtRG.Text = PesquisaFoto("rg")
            txtPis.Text = PesquisaFoto("pis")
            txtctps.Text = PesquisaFoto("ctps")
            txtserie.Text = PesquisaFoto("serie")
            dtpData.Value = Format(PesquisaFoto("Data"), "dd/MM/yyyy")
            dtpFerias.Value = Format(PesquisaFoto("ferias"), "dd/MM/yyyy")
            dtpRegistro.Value = Format(PesquisaFoto("registro"), "dd/MM/yyyy")
            dtpExa.Value = Format(PesquisaFoto("exame"), "dd/MM/yyyy")
            txtApelido.Text = PesquisaFoto("apelido")
            txtNomDep1.Text = PesquisaFoto("nomedep1")
            txtNomDep2.Text = PesquisaFoto("nomedep2")
            txtNomDep3.Text = PesquisaFoto("nomedep3")
            txtNomDep4.Text = PesquisaFoto("nomedep4")
            txtNomDep5.Text = PesquisaFoto("nomedep5")
            dtpDep1.Value = PesquisaFoto("datadep1")
            dtpDep2.Value = PesquisaFoto("datadep2")
            dtpDep3.Value = PesquisaFoto("datadep3")
            dtpDep4.Value = PesquisaFoto("datadep4")
            dtpDep5.Value = PesquisaFoto("datadep5")
            txtParDep1.Text = PesquisaFoto("pardep1")
            txtParDep2.Text = PesquisaFoto("pardep2")
            txtParDep3.Text = PesquisaFoto("pardep3")
            txtParDep4.Text = PesquisaFoto("pardep4")
            txtParDep5.Text = PesquisaFoto("pardep5")
            txtPai.Text = PesquisaFoto("pai")
            txtMae.Text = PesquisaFoto("mae")
            txtLocalNasc.Text = PesquisaFoto("localnasc")
            mskHorTrabSS.Text = PesquisaFoto("horario1")
            mskHorTrabSA.Text = PesquisaFoto("horario2")
            mskAlmSS.Text = PesquisaFoto("almoco1")
            mskAlmSA.Text = PesquisaFoto("almoco2")
            txtSalario.Text = PesquisaFoto("salario")
            txtComissao.Text = PesquisaFoto("comissao")
            txtTitulo.Text = PesquisaFoto("titulo")
            txtReserv.Text = PesquisaFoto("reservista")
            txtValeTransp.Text = PesquisaFoto("valetransp")
            txtZona.Text = PesquisaFoto("zona")
            txtSecao.Text = PesquisaFoto("secao")
            txtCategoria.Text = PesquisaFoto("categorese")
            dtpPis.Value = PesquisaFoto("datapis")
            dtpEmiRG.Value = PesquisaFoto("datarg")
            mskHorTrabSe.Text = PesquisaFoto("horario3")
            mskAlmSE.Text = PesquisaFoto("almoco3")
            txtReferencia.Text = PesquisaFoto("referencia")

            Try
                dtpDemissao.Value = PesquisaFoto("demissao")
            Catch ex As Exception

            End Try

            If PesquisaFoto("estatus") = "A" Then
                cmbEstatus.Text = "Ativo"
            Else
                cmbEstatus.Text = "Inativo"
            End If

            If PesquisaFoto("contrato") = "1" Then
                cmbContrato.Text = "1.Modelo A"
            ElseIf PesquisaFoto("contrato") = "2" Then
                cmbContrato.Text = "2.Modelo B"
            Else
                cmbContrato.Text = "3.Modelo C"
            End If

            If PesquisaFoto("tiporem") = "1" Then
                cmbTipRemu.Text = "1 - Fixo"
            ElseIf PesquisaFoto("tiporem") = "2" Then
                cmbTipRemu.Text = "2 - Fixo + Comissão"
            Else
                cmbTipRemu.Text = "3 - Comissão"
            End If

            If PesquisaFoto("estciv") = "S" Then
                cmbEstCiv.Text = "Solteiro(a)"
            ElseIf PesquisaFoto("estciv") = "C" Then
                cmbEstCiv.Text = "Casado(a)"
            ElseIf PesquisaFoto("estciv") = "D" Then
                cmbEstCiv.Text = "Divorciado(a)"
            Else
                cmbEstCiv.Text = " "
            End If

            ' Codes 1 to 5 map to their labels, and any other value shows Superior(Completo).
            If PesquisaFoto("grau") = "1" Then
                cmbGrau.Text = "1 - 1o Grau Incompleto"
            ElseIf PesquisaFoto("grau") = "2" Then
                cmbGrau.Text = "2 - 1o Grau Completo"
            ElseIf PesquisaFoto("grau") = "3" Then
                cmbGrau.Text = "3 - 2o Grau Incompleto"
            ElseIf PesquisaFoto("grau") = "4" Then
                cmbGrau.Text = "4 - 2o Grau Completo"
            ElseIf PesquisaFoto("grau") = "5" Then
                cmbGrau.Text = "5 - Superior(Incompleto)"
            Else
                cmbGrau.Text = "6 - Superior(Completo)"
            End If

            Dim PesquisaNomeVale1 As SqlDataReader

            PesquisaNomeVale1 = clnPFoto1.ListarVale(PesquisaFoto("tipovt"))
            If PesquisaNomeVale1.Read = True Then
                cmbTipVT.Text = CStr(PesquisaNomeVale1("cod_vt")) & "   " & CStr(PesquisaNomeVale1("nome")) & " " & CStr(PesquisaNomeVale1("valor"))
            End If
            PesquisaNomeVale1.Close()

            Dim Buscafoto As Byte()

            Try
                Buscafoto = PesquisaFoto("FotoFunc")
                Dim ms As New MemoryStream(Buscafoto)
                Me.PicFoto.Image = Image.FromStream(ms)

            Catch ex As Exception
                Me.PicFoto.Image = My.Resources.Interr

            End Try

        End If
        PesquisaFoto.Close()
    End Sub

    ''' <summary>
    ''' Any change to either end of the date range reloads the grid.
    ''' </summary>
    Private Sub dtpFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFinal.ValueChanged
        CarregaGrid3()
    End Sub

    Private Sub dtpInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpInicio.ValueChanged
        CarregaGrid3()
    End Sub

    Private Sub txtSalario_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSalario.KeyPress

        If e.KeyChar = Convert.ToChar(13) Then      'enter = false
            e.Handled = True

        End If

        ' A period is turned into a comma before the checks below, so both keys count as the
        ' decimal separator. Example: typing 12.5 gives 12,5.
        If e.KeyChar = "."c Then
            e.KeyChar = ","c           'trocando o "." para ",", pois aceita só números
        End If

        ' This looks at the text already typed, so a second separator is rejected whether it was
        ' typed as a comma or a period.
        If e.KeyChar = ","c And InStr(txtSalario.Text, ",") <> 0 Then                'permite apenas um separador decimal
            e.KeyChar = ""
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> Chr(8) And e.KeyChar <> ","c Then     'obriga apenas numero
            e.KeyChar = ""
        End If

    End Sub

End Class
