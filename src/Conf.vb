Imports System.IO

Public Class Conf

    ''' <summary>
    ''' Holds the image picked through btnLogo, which is also shown in PicFoto once accepted; it is
    ''' disposed and cleared when the chosen file is rejected as too large.
    ''' </summary>
    Private ImageAUsar As Image

    ''' <summary>
    ''' Puts every editable control back into the read-only state that a completed save leaves, with
    ''' Alterar re-enabled, and then closes the form.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        txtNome.Enabled = False
        txtRazao.Enabled = False
        txtEndereco.Enabled = False
        mskTelefone.Enabled = False
        mskCNPJ.Enabled = False
        txtEmail.Enabled = False
        txtSerSMTP.Enabled = False
        btnGravar.Enabled = False
        btnAlterar.Enabled = True
        cmbImpressora.Enabled = False
        txtCodVinc.Enabled = False
        txtCodAtiv.Enabled = False
        txtIE.Enabled = False
        txtSenhaEmail.Enabled = False
        txtSerSMTP.Enabled = False
        txtPorta.Enabled = False
        txtEmail.Enabled = False

        txtCofins.Enabled = False
        txtICMS.Enabled = False
        txtPis.Enabled = False
        txtLayoutSat.Enabled = False

        txtCofinsNFe.Enabled = False
        txtICMSNFe.Enabled = False
        txtPisNFe.Enabled = False
        txtLayoutNFe.Enabled = False
        txtAlicota.Enabled = False
        cmbModoNFe.Enabled = False
        dtpCertificado.Enabled = False

        txtNumNFCe.Enabled = False
        txtNumNFe.Enabled = False


        Close()
    End Sub

    ''' <summary>
    ''' Fills the form from the single company row returned by ClnVendas.VerifiEmp; only the first
    ''' row is read, and if no row comes back the controls keep their designer values.
    ''' </summary>
    Private Sub Conf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Reg As SqlClient.SqlDataReader = Nothing
        Try
            Dim rVenda As New ClnVendas
            Reg = rVenda.VerifiEmp("")
            If Reg.Read Then
                txtNome.Text = Reg("nome")
                txtRazao.Text = Reg("razao")
                txtEndereco.Text = Reg("endereco")
                mskTelefone.Text = Reg("telefone")
                mskCNPJ.Text = Reg("cnpj")
                ' txtEmail receives the "unidade" column here, but the "Email" column assigned a
                ' few lines below overwrites it, so only the latter is ever visible.
                txtEmail.Text = Reg("unidade")
                txtCodVinc.Text = Reg("ChaveVincula")
                txtCodAtiv.Text = Reg("CodigoAtivSAT")
                txtIE.Text = Reg("IE")
                ' The model and the printer name are joined by two spaces, giving text such as "E
                ' Printer"; btnGravar splits it again at those fixed positions.
                cmbImpressora.Text = CStr(Reg("ModImpressora")) & "  " & CStr(Reg("NomImpressora"))
                txtSerSMTP.Text = Reg("ServidorSMTP")
                ' The stored password is kept in Crypt form, and applying Crypt again restores the
                ' original text for display.
                txtSenhaEmail.Text = Crypt(Reg("SenhaEmail"))
                txtEmail.Text = Reg("Email")
                txtPorta.Text = Reg("PortaEmail")

                txtICMS.Text = Reg("icms")
                txtPis.Text = Reg("pis")
                txtCofins.Text = Reg("cofins")
                txtPisAliq.Text = Reg("pisAliq")
                txtCofinsAliq.Text = Reg("cofinsAliq")
                cmbModoNFe.Text = Reg("modonfe")
                txtLayoutSat.Text = Reg("layoutsat")
                txtLayoutNFe.Text = Reg("layoutnfe")
                txtICMSNFe.Text = Reg("icmsnfe")
                txtPisNFe.Text = Reg("pisnfe")
                txtCofinsNFe.Text = Reg("cofinsnfe")
                txtPisAliqNFe.Text = Reg("pisAliqnfe")
                txtCofinsAliqNFe.Text = Reg("cofinsAliqnfe")
                txtAlicota.Text = Reg("alicota")

                ' A VencCertificado value that cannot be converted to a date raises an exception,
                ' which the outer Catch shows as a message, so the remaining fields stay unfilled.
                dtpCertificado.Value = Reg("VencCertificado")
                txtNumNFCe.Text = Reg("NumNFCe")
                txtNumNFe.Text = Reg("NumNFe")

                txtFrete.Text = Reg("Frete")

                txtEndRepli.Text = Reg("EndRepli")

                ' Any failure in turning LogoEmpresa into an image, such as a null column or bytes
                ' that are not an image, falls back to the built-in SU_Logo resource rather than
                ' aborting the load.
                Try
                    Dim Pic() As Byte
                    Pic = Reg("LogoEmpresa")
                    Dim ms As New System.IO.MemoryStream(Pic)
                    PicFoto.Image = System.Drawing.Image.FromStream(ms)
                Catch ex As Exception
                    PicFoto.Image = My.Resources.SU_Logo
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Atenção")
        Finally
            ' The reader is closed whether the load succeeded or failed, which releases the
            ' connection that VerifiEmp used.
            If Reg IsNot Nothing Then Reg.Close()
        End Try
        ' Only access level 9 or higher may change the logo, matching the highest tier in
        ' btnAlterar.
        If Val(Login.wAcesso) >= 9 Then
            btnLogo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlocks fields in two tiers by the value of Login.wAcesso: level 9 and above gets both
    ''' groups, levels 7 and 8 get only the second group including Gravar, and below 7 nothing is
    ''' enabled.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        ' Identity fields such as name, CNPJ, IE, the SAT codes and the replication address are
        ' editable only at level 9 or higher.
        If Val(Login.wAcesso) >= 9 Then
            btnAlterar.Enabled = False
            txtNome.Enabled = True
            txtRazao.Enabled = True
            txtEndereco.Enabled = True
            mskTelefone.Enabled = True
            mskCNPJ.Enabled = True
            txtIE.Enabled = True
            cmbModoNFe.Enabled = True

            txtEndRepli.Enabled = True

            txtCodVinc.Enabled = True
            txtCodAtiv.Enabled = True
        End If
        ' Level 7 or higher enables saving plus the printer, e-mail, tax, layout, certificate,
        ' numbering and freight fields.
        If Val(Login.wAcesso) >= 7 Then
            btnGravar.Enabled = True
            cmbImpressora.Enabled = True
            txtSenhaEmail.Enabled = True
            txtSerSMTP.Enabled = True
            txtPorta.Enabled = True
            txtEmail.Enabled = True

            txtCofins.Enabled = True
            txtICMS.Enabled = True
            txtPis.Enabled = True
            txtLayoutSat.Enabled = True
            txtCofinsNFe.Enabled = True
            txtICMSNFe.Enabled = True
            txtPisNFe.Enabled = True
            txtLayoutNFe.Enabled = True
            txtAlicota.Enabled = True
            dtpCertificado.Enabled = True

            txtNumNFe.Enabled = True
            txtNumNFCe.Enabled = True
            txtFrete.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Validates the invoice counters, copies every field into a ClnVendas object, persists it with
    ''' AtuDadosEmpresa, and then locks the form again.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        ' Both counters must be numeric before CInt runs further down, otherwise the conversion
        ' would throw; the handler stops here with the button still enabled.
        If Not IsNumeric(txtNumNFCe.Text) OrElse Not IsNumeric(txtNumNFe.Text) Then
            MessageBox.Show("Informe um número válido para NFCe e NFe", "Atenção")
            Exit Sub
        End If
        btnGravar.Enabled = False
        ' Decimal commas become dots before the values are sent, so "12,5" is stored as "12.5";
        ' the lines after the save turn them back into commas for display.
        txtAlicota.Text = Replace(txtAlicota.Text, ",", ".")
        txtFrete.Text = Replace(txtFrete.Text, ",", ".")
        Dim rVenda As New ClnVendas
        With rVenda
            .Nome = Trim(txtNome.Text)
            .Endereco = Trim(txtEndereco.Text)
            .CNPJ = Trim(mskCNPJ.Text)
            .Razao = Trim(txtRazao.Text)
            .Telefone = Trim(mskTelefone.Text)
            ' The first character is the printer model and the name starts at position 4, after
            ' the two separator spaces, so "E  Printer" yields "E" and "Printer".
            .ModImpressora = Strings.Left(cmbImpressora.Text, 1)
            .NomImpressora = Mid(cmbImpressora.Text, 4)
            .InsE = txtIE.Text
            .CodigoAtiv = txtCodAtiv.Text
            .CodigoVinc = txtCodVinc.Text
            .Email = txtEmail.Text
            .PortaEmail = txtPorta.Text
            .ServidorSMTP = txtSerSMTP.Text
            ' The password is stored in Crypt form, and Conf_Load reverses it with the same
            ' function.
            .SenhaEmail = Crypt(txtSenhaEmail.Text)

            .ICMS = txtICMS.Text
            .PIS = txtPis.Text
            .COFINS = txtCofins.Text
            .LayoutSat = txtLayoutSat.Text
            .LayoutNFe = txtLayoutNFe.Text

            .ModoNFe = cmbModoNFe.Text
            .ICMSNFe = txtICMSNFe.Text
            .PISNFe = txtPisNFe.Text
            .COFINSNFe = txtCofinsNFe.Text
            .Alicota = txtAlicota.Text
            ' The certificate date is passed as the picker's formatted text, not as its Date
            ' value.
            .DataCertificado = dtpCertificado.Text

            .NumNFCe = CInt(txtNumNFCe.Text)
            .NumNFe = CInt(txtNumNFe.Text)

            .Frete = txtFrete.Text
            .EndReplica = txtEndRepli.Text

        End With
        ' After this call all fields are relocked; each terminal must log in again before it picks
        ' up the new data, as the message below says.
        rVenda.AtuDadosEmpresa()
        txtNome.Enabled = False
        txtRazao.Enabled = False
        txtEndereco.Enabled = False
        mskTelefone.Enabled = False
        mskCNPJ.Enabled = False
        txtEmail.Enabled = False
        txtSerSMTP.Enabled = False
        btnGravar.Enabled = False
        btnAlterar.Enabled = True
        cmbImpressora.Enabled = False
        txtCodVinc.Enabled = False
        txtCodAtiv.Enabled = False
        txtIE.Enabled = False
        txtSenhaEmail.Enabled = False
        txtSerSMTP.Enabled = False
        txtPorta.Enabled = False
        txtEmail.Enabled = False

        txtCofins.Enabled = False
        txtICMS.Enabled = False
        txtPis.Enabled = False
        txtLayoutSat.Enabled = False

        txtCofinsNFe.Enabled = False
        txtICMSNFe.Enabled = False
        txtPisNFe.Enabled = False
        txtLayoutNFe.Enabled = False
        txtAlicota.Enabled = False
        cmbModoNFe.Enabled = False
        dtpCertificado.Enabled = False

        txtNumNFCe.Enabled = False
        txtNumNFe.Enabled = False

        txtEndRepli.Enabled = False
        txtFrete.Enabled = False

        txtAlicota.Text = Replace(txtAlicota.Text, ".", ",")
        txtFrete.Text = Replace(txtFrete.Text, ".", ",")
        MessageBox.Show("Para que as Atualizações possam ser validadas os Terminais devem sair do Sistema e Entrar novamente", "*Atenção")
    End Sub

    ''' <summary>
    ''' Flips the high bit of every character code: codes below 128 gain 128 and codes above 128
    ''' lose 128, so "A" (65) becomes Chr(193) and back again. Because of this symmetry, the same
    ''' function both encodes the password for saving and decodes it on load.
    ''' </summary>
    Function Crypt(ByVal Text As String) As String
        Dim x As Integer
        Dim stCry As String = ""
        For x = 1 To Len(Text)
            If Asc(Mid(Text, x, 1)) < 128 Then
                stCry = Asc(Mid(Text, x, 1)) + 128
            ElseIf Asc(Mid(Text, x, 1)) > 128 Then
                stCry = Asc(Mid(Text, x, 1)) - 128
            End If
            ' Mid used as a statement replaces the single character at position x inside the local
            ' copy of Text.
            Mid(Text, x, 1) = Chr(stCry)
        Next x
        Return Text
    End Function

    ''' <summary>
    ''' Lets the user pick a JPG logo, previews it, and writes the file's bytes into the LogoEmpresa
    ''' column.
    ''' </summary>
    Private Sub btnLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogo.Click
        Using tmpFileSelect As New OpenFileDialog

            tmpFileSelect.Filter = "Jpg (*.jpg)|*.jpg"
            If tmpFileSelect.ShowDialog() = DialogResult.OK Then
                ' The file is read fully into memory before decoding, so the image does not keep
                ' the file open.
                ImageAUsar = Image.FromStream(New MemoryStream(File.ReadAllBytes(tmpFileSelect.FileName)))
                Dim fle As New FileInfo(tmpFileSelect.FileName)
                ' The size limit uses the file's byte length, so 49,999 bytes is accepted and
                ' 50,000 is rejected.
                If fle.Length < 50000 Then
                    PicFoto.Image = ImageAUsar

                    Dim mstream As New MemoryStream()

                    Dim fieldNumber = 1
                    If Not IsNothing(PicFoto.Image) Then
                        Dim arrImage() As Byte = mstream.GetBuffer()
                        Dim strName As String = "?"
                        Dim strsql As String = ""
                        Using connection As New SqlClient.SqlConnection(Login.wcxbanco)
                            ' There is no WHERE clause, so every row of the Empresa table receives
                            ' the same logo.
                            strsql = "update Empresa set LogoEmpresa = (@Imagem)"
                            Using cmd As New SqlClient.SqlCommand(strsql, connection)
                                Dim filefilt As String = ""
                                Using stream As New MemoryStream()
                                    ' The saved value is the raw file content from GetFoto, not a
                                    ' re-encoding of the previewed image.
                                    cmd.Parameters.AddWithValue("@Imagem", GetFoto(tmpFileSelect.FileName))
                                    connection.Open()
                                    Try
                                        ' Only a failure while executing the command is caught
                                        ' here; an error while opening the connection is not
                                        ' handled inside this method.
                                        cmd.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MessageBox.Show("Não foi Registrada a Foto", "Atenção")
                                    End Try
                                End Using
                            End Using
                        End Using
                        For Each BILE As Byte In arrImage
                            mstream.WriteByte(BILE)
                        Next
                    Else
                        Dim ArrImage() As Byte = Nothing
                        Dim strName As String = "NULL"

                    End If
                Else
                    MessageBox.Show("A imagem selecionada esta muito grande", "Reduzir Tamanho da Imagem")
                    ' The rejected image is disposed, so the form does not keep an oversized
                    ' bitmap after the warning.
                    ImageAUsar.Dispose()
                    ImageAUsar = Nothing
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns the complete contents of the file at the given path as a byte array; the length is
    ''' converted with CInt, which limits it to files that fit in an Integer.
    ''' </summary>
    Shared Function GetFoto(ByVal caminhoArquivoFoto As String) As Byte()
        Dim vfsFoto As New FileStream(caminhoArquivoFoto, FileMode.Open, FileAccess.Read)
        Dim vbrFoto As New BinaryReader(vfsFoto)
        GetFoto = vbrFoto.ReadBytes(CInt(vfsFoto.Length))
        vbrFoto.Close()
        vfsFoto.Close()
        Return GetFoto
    End Function

End Class
