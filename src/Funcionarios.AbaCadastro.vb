' Loads one employee into the registration tab, deletes the current employee on request, and fills
' a Word contract from the form's fields. TabControl1_Click reads the name in column 5 of the
' grid's current row, looks the employee up through clnFuncionarios.ListarUsuario, and copies each
' column into a control, turning stored codes into combo captions. btnContra_Click then reads
' those controls back, taking the branch code from the first three characters of cmbEmpresa, so a
' contract depends on the tab having been loaded. TextBox3 holds the employee code that both
' deletion and the contract file name use.
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class Funcionarios
    Inherits System.Windows.Forms.Form


    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Try
            ' The name from column 5 is only a lookup key and is cleared again at the end. With no
            ' current row this throws, the outer catch swallows it, and nothing is loaded.
            txtNomes.Text = dgv.CurrentRow.Cells(5).Value

            Dim clnFunc As clnFuncionarios = New clnFuncionarios
            Dim drFuncionario As SqlDataReader = clnFunc.ListarUsuario(txtNomes.Text)
            ' Only the first matching row is used. With no match, every control keeps the values
            ' it already had.
            If drFuncionario.Read Then
                ' Any assignment that throws, for example one that gets a NULL column, stops all
                ' later assignments without a message, so the controls can end up partly updated.
                Try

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
                    ' The date column is formatted as a day/month/year string, which is converted
                    ' back to a Date when it is assigned to the picker's Value.
                    dtpData.Value = Format(drFuncionario("Data"), "dd/MM/yyyy")
                    dtpExa.Value = Format(drFuncionario("exame"), "dd/MM/yyyy")
                    dtpFerias.Value = Format(drFuncionario("ferias"), "dd/MM/yyyy")
                    dtpRegistro.Value = Format(drFuncionario("registro"), "dd/MM/yyyy")
                    dtpCtps.Value = Format(drFuncionario("vencnh"), "dd/MM/yyyy")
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
                        ' The dismissal date has its own Try, so when it fails the picker keeps
                        ' its previous value and the rest of the load still runs.
                        dtpDemissao.Value = drFuncionario("demissao")
                    Catch ex As Exception

                    End Try

                    ' Only "A" shows as Ativo. Any other value, including an empty one, shows
                    ' Inativo.
                    If CStr(drFuncionario("estatus")) = "A" Then
                        cmbEstatus.Text = "Ativo"
                    Else
                        cmbEstatus.Text = "Inativo"
                    End If
                    ' Any code other than "1" or "2" shows Modelo C. btnContra_Click later checks
                    ' only whether the first character is "1".
                    If CStr(drFuncionario("contrato")) = "1" Then
                        cmbContrato.Text = "1.Modelo A"
                    ElseIf CStr(drFuncionario("contrato")) = "2" Then
                        cmbContrato.Text = "2.Modelo B"
                    Else
                        cmbContrato.Text = "3.Modelo C"
                    End If
                    If CStr(drFuncionario("tiporem")) = "1" Then
                        cmbTipRemu.Text = "1 - Fixo"
                    ElseIf CStr(drFuncionario("tiporem")) = "2" Then
                        cmbTipRemu.Text = "2 - Fixo + Comissão"
                    Else
                        cmbTipRemu.Text = "3 - Comissão"
                    End If
                    ' An unknown or empty civil status shows a single space. That text is what
                    ' btnContra_Click writes into the @ecv marker.
                    If CStr(drFuncionario("estciv")) = "S" Then
                        cmbEstCiv.Text = "Solteiro(a)"
                    ElseIf CStr(drFuncionario("estciv")) = "C" Then
                        cmbEstCiv.Text = "Casado(a)"
                    ElseIf CStr(drFuncionario("estciv")) = "D" Then
                        cmbEstCiv.Text = "Divorciado(a)"
                    Else
                        cmbEstCiv.Text = " "
                    End If
                    ' The stored number is used directly as the list index. A value outside the
                    ' combo's item count throws, and the inner catch then skips the lookups and
                    ' the photo below.
                    cmbGrau.SelectedIndex = drFuncionario("grau")


                    ' This lookup runs while drFuncionario is still open. When a row is found, the
                    ' combo shows the code, three spaces, the name, one space and the value.
                    Dim uf As SqlDataReader = clnFunc.ListarVale(drFuncionario("tipovt"))
                    If uf.Read Then
                        cmbTipVT.Text = CStr(uf("cod_vt")) & "   " & CStr(uf("nome")) & " " & CStr(uf("valor"))
                    End If
                    uf.Close()

                    Dim rep As ClnFiliais = New ClnFiliais
                    Dim drFilial As SqlDataReader = rep.ListarUsuario(drFuncionario("empresa"))
                    If drFilial.Read Then
                        ' The code and company name are joined with three spaces. btnContra_Click
                        ' later reads the first three characters back as the branch code, so a
                        ' code such as "001" gives "001". A shorter code such as "12" gives "12 ",
                        ' trailing space included.
                        cmbEmpresa.Text = CStr(drFilial("cod_fil")) & "   " & CStr(drFilial("razao"))
                    End If
                    drFilial.Close()
                    ' Foto  do Funcionario
                    Try
                        ' The photo column is cast to a byte array and decoded as an image. A NULL
                        ' column or bytes that are not an image fall back to the Interr resource.
                        Dim ArrData As Byte() = DirectCast(drFuncionario("FotoFunc"), Byte())
                        Dim ms As MemoryStream = New MemoryStream(ArrData)
                        PicFoto.Image = Image.FromStream(ms)
                    Catch ex As Exception
                        PicFoto.Image = My.Resources.Interr
                    End Try
                Catch ex As Exception

                End Try
            End If
            ' This line still runs when the inner block failed, because that block's catch
            ' swallows the error.
            drFuncionario.Close()
            txtNomes.Clear()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        ' Codes 0 and 1 are never deleted. Empty or non-numeric text gives Val 0, so the click
        ' does nothing, and "1" also does nothing.
        If Val(TextBox3.Text) > 1 Then
            Try
                'abrindo a caixa de dialogo perguntado se deseja excluir o registro
                Dim bExiste As Integer = MessageBox.Show("Deseja excluir o registro? " & txtNome.Text, TextBox3.Text, MessageBoxButtons.YesNo)

                'Comparando a permição
                If bExiste = vbYes Then
                    Dim rep As clnFuncionarios = New clnFuncionarios
                    rep.Excluir(TextBox3.Text)
                    'mostrando mensagem que o registro foi excluído com sucesso
                    MessageBox.Show("Registro excluído com sucesso", TextBox3.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Whatever the answer, the form returns to the first tab and reloads the grid.
                TabControl1.SelectedIndex = 0
                'Atualizando o gridView
                Call CarregaGrid()
            Catch ex As Exception
                MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
            End Try
        End If
    End Sub

    Private Sub btnContra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContra.Click
        Try
            Dim mEmpresa As String
            Dim MCNPJ As String
            Dim MEnd As String
            Dim MSocio As String
            Dim MRG As String

            ' Word is started before the template check, so each path below must quit it or hand
            ' it to the user.
            objWord = CreateObject("Word.Application")
            If File.Exists(Application.StartupPath & "\Modelos\ModeloCont.doc") Then
                ' A first character of "1" selects ContratoA, and every other value selects
                ' ContratoB. An empty combo makes Substring throw, and the catch then closes Word.
                If cmbContrato.Text.Substring(0, 1) = "1" Then
                    ' The copy is named after the employee code. For example, code 42 gives
                    ' Documento\Contrato42.doc.
                    FileCopy(Application.StartupPath & "\Modelos\ContratoA.doc", Application.StartupPath & "\Documento\Contrato" & TextBox3.Text & ".doc")
                Else
                    FileCopy(Application.StartupPath & "\Modelos\ContratoB.doc", Application.StartupPath & "\Documento\Contrato" & TextBox3.Text & ".doc")
                End If
                objWord.Documents.Open(Application.StartupPath & "\Documento\Contrato" & TextBox3.Text & ".doc")
                ' Non-numeric salary text makes CDec throw, and the catch closes Word and shows
                ' the message.
                wValorExtenso = NumeroToExtenso(CDec(txtSalario.Text))

                Dim rep As ClnFiliais = New ClnFiliais
                ' This relies on the combo text built in TabControl1_Click, where the branch code
                ' comes first. Text shorter than three characters makes Substring throw.
                Dim cmb As SqlDataReader = rep.ListarUsuario(cmbEmpresa.Text.Substring(0, 3))
                If cmb.Read Then
                    MEnd = CStr(cmb("endereco")) & " - " & CStr(cmb("bairro")) & " - " & CStr(cmb("cidade")) & " - " & CStr(cmb("estado")) & " - " & CStr(cmb("cep"))
                    MSocio = cmb("socio")
                    mEmpresa = cmb("Razao")
                    MCNPJ = cmb("cnpj")
                    MRG = cmb("rg")
                Else
                    ' When no branch is found, every # marker is replaced with a lone space.
                    MEnd = ""
                    MSocio = ""
                    MCNPJ = ""
                    MRG = ""
                    mEmpresa = ""
                End If
                cmb.Close()

                ' A space is appended to every value, so even an empty value replaces its marker.
                SubstituiVariavel("#emp", mEmpresa & " ")
                SubstituiVariavel("#pcnpj", MCNPJ & " ")
                SubstituiVariavel("#epend", MEnd & " ")
                SubstituiVariavel("#socio", MSocio & " ")
                SubstituiVariavel("#e_g", MRG & " ")

                SubstituiVariavel("@nome", txtNome.Text & " ")
                SubstituiVariavel("@ecv", cmbEstCiv.Text & " ")
                ' @rgo is filled from the job title, the same text as @cargo. It is replaced
                ' before @rg, and @salario before @sal, so a shorter marker cannot eat the start
                ' of the longer one if replacement matches partial text.
                SubstituiVariavel("@rgo", txtCargo.Text & " ")
                SubstituiVariavel("@rg", txtRG.Text & " ")
                SubstituiVariavel("@cpf", mskCPF.Text & " ")
                SubstituiVariavel("@ctps", txtctps.Text & " ")
                SubstituiVariavel("@serie", txtserie.Text & " ")
                SubstituiVariavel("@endereco", txtEndereco.Text & " ")
                SubstituiVariavel("@bairro", txtBairro.Text & " ")
                SubstituiVariavel("@cidade", txtCidade.Text & " ")
                SubstituiVariavel("@estado", cmbEstado.Text & " ")
                SubstituiVariavel("@cep", mskCEP.Text & " ")
                SubstituiVariavel("@cargo", txtCargo.Text & " ")
                ' The order of the markers differs from the controls: @Hor_2 gets mskHorTrabSe and
                ' @Hor_3 gets mskHorTrabSA.
                SubstituiVariavel("@Hor_1", mskHorTrabSS.Text & " ")
                SubstituiVariavel("@Hor_2", mskHorTrabSe.Text & " ")
                SubstituiVariavel("@Hor_3", mskHorTrabSA.Text & " ")
                SubstituiVariavel("@salario", txtSalario.Text & " ")
                SubstituiVariavel("@sal", wValorExtenso & " ")
                SubstituiVariavel("@comi", txtComissao.Text & " ")

                ' Yes leaves the filled copy open in a visible Word. No passes Word to fechaWord.
                If MsgBox("Confirma abertura do documento?", vbYesNo, "Microsoft Word - Contrato.doc") = MsgBoxResult.Yes Then
                    objWord.visible = True
                Else
                    fechaWord()
                End If
            Else
                ' When ModeloCont.doc is absent, Word is quit with no message and no contract is
                ' produced.
                objWord.Quit()
                objWord = Nothing
            End If

        Catch ex As Exception
            ' The document is closed only if one is open in Word.
            If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
            ' Word is quit and the field cleared before the message, so a later click starts a new
            ' instance.
            objWord.Quit()
            objWord = Nothing
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' Clicking the grid reloads it through CarregaGrid3 and does not load the employee. That
        ' happens only in TabControl1_Click.
        Call CarregaGrid3()
    End Sub
End Class
