' Replicates the product shown on the form into another database and filters typing in two numeric
' text boxes. The Replicar handler switches the form's numeric fields from comma to point decimals
' and copies the fields into a ClnProduto. It then points the shared Login.wcxbanco connection
' string at the replication server and looks the product up by its auxiliary code. A found product
' is updated and gets its photo written; otherwise it is inserted. Afterwards most fields go back
' to commas and the editing controls are disabled, while the KeyPress handlers keep input to
' digits, backspace and one comma.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Produto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter fills an empty box with 0 and moves focus on by sending a Tab keystroke; every other
    ''' key goes through the digit and comma filter below.
    ''' </summary>
    Private Sub txtIPI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPI.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            ' The integer 0 is converted to the text "0", so the box is never left empty when
            ' Enter moves focus away.
            If txtIPI.Text = "" Then txtIPI.Text = 0
            SendKeys.Send("{TAB}")
        End If

        ' A typed point is turned into a comma, so either key enters the single decimal separator
        ' these fields accept.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        ' InStr checks the whole text, so a second comma is dropped even if the first one is
        ' selected: "12,5" plus "," stays "12,5".
        If e.KeyChar = "," And InStr(txtIPI.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
            Exit Sub
        End If

        ' Any other character, including the Enter key already handled above, becomes NullChar, so
        ' the box ignores it.
        If ((e.KeyChar < "0") Or (e.KeyChar > "9")) _
            And e.KeyChar <> ControlChars.Back _
            And e.KeyChar <> "," Then
            e.KeyChar = ControlChars.NullChar
        End If

    End Sub

    ''' <summary>
    ''' The handler needs the auxiliary code, because that code is the key used to find the product
    ''' on the replication database.
    ''' </summary>
    Private Sub btnReplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplicar.Click
        Dim resposta As Integer
        Dim cod As String
        Dim binario As Integer
        Dim NomeFoto As String
        Dim imagemBytes As Byte()
        Dim cln As ClnProduto
        Dim rs As SqlDataReader = Nothing
        Dim stream As MemoryStream
        ' Val gives 0 for a non-numeric wAcesso, so such a value blocks replication, as does an
        ' auxiliary code of one character or fewer after trimming.
        If (Val(Login.wAcesso) > 3 And Trim(txtCod_Aux.Text).Length > 1) Then
            binario = 0
            cod = txtCodigo.Text
            ' The DialogResult is stored as an Integer and compared with vbYes, which has the same
            ' value as DialogResult.Yes.
            resposta = MessageBox.Show("Deseja replicar o Produto: " & txtCodigo.Text, txtDescricao.Text, MessageBoxButtons.YesNo)
            If resposta = vbYes Then
                ''''''''''
                ' Replica
                ''''''''''
                txtVenda.Text = Replace(txtVenda.Text.ToString, ",", ".")
                ' Numeric text is switched to point decimals before it is copied into cln, e.g.
                ' "12,50" becomes "12.50"; txtCampo1–3, txtMax, txtQtd, txtLocacao and lblIndice
                ' are not switched back after the save.
                txtAtacado.Text = Replace(txtAtacado.Text.ToString, ",", ".")
                txtIcm.Text = Replace(txtIcm.Text.ToString, ",", ".")
                txtIPI.Text = Replace(txtIPI.Text.ToString, ",", ".")
                txtCusto.Text = Replace(txtCusto.Text.ToString, ",", ".")
                txtMargem.Text = Replace(txtMargem.Text.ToString, ",", ".")
                txtMarVenda.Text = Replace(txtMarVenda.Text.ToString, ",", ".")
                txtCampo1.Text = Replace(txtCampo1.Text.ToString, ",", ".")
                txtCampo2.Text = Replace(txtCampo2.Text.ToString, ",", ".")
                txtCampo3.Text = Replace(txtCampo3.Text.ToString, ",", ".")
                txtMin.Text = Replace(txtMin.Text.ToString, ",", ".")
                txtMax.Text = Replace(txtMax.Text.ToString, ",", ".")
                txtDensidade.Text = Replace(txtDensidade.Text.ToString, ",", ".")
                txtQtd.Text = Replace(txtQtd.Text.ToString, ",", ".")
                txtLocacao.Text = Replace(txtLocacao.Text.ToString, ",", ".")
                lblIndice.Text = Replace(lblIndice.Text.ToString, ",", ".")

                ' Iss, Oim, Locacao and Qtd are sent as 0 rather than taken from the form, and
                ' Cadastro gets today's date with no time part.
                cln = New ClnProduto
                With cln
                    ' Double quotes are removed from the description before it is stored.
                    .Descricao = Trim(txtDescricao.Text).Replace("""", "")
                    ' Substring takes a fixed-length prefix of the combo text as a code and throws
                    ' if the text is shorter, whereas Mid returns whatever is there.
                    .codigogru = Trim(cmbGrupo.Text.Substring(0, 2))
                    .Unidade = Trim(Mid(cmbUnidade.Text, 1, 3))
                    .Codigo = Trim(txtCodigo.Text)
                    .CodigoBar = Trim(txtCodiBar.Text)
                    .estatus = Trim(Mid(cmbEstatus.Text, 1, 1))
                    .Observacao = Trim(txtObservacao.Text)
                    .Custo = Trim(txtCusto.Text)
                    .Venda = Trim(txtVenda.Text)
                    .Atacado = Trim(txtAtacado.Text)
                    .Icm = Trim(txtIcm.Text)
                    .Iss = 0
                    .Ipi = Trim(txtIPI.Text)
                    .Oim = 0
                    .Margem = Trim(txtMargem.Text)
                    .MargemVenda = Trim(txtMarVenda.Text)
                    .Locacao = 0
                    .Qtd = 0
                    .Qtdmaxima = txtMax.Text
                    .Qtdminima = txtMin.Text
                    .Densidade = txtDensidade.Text
                    .referencia = Trim(txtReferencia.Text)
                    .Cadastro = Date.Now.Date
                    .Campo1 = txtCampo1.Text
                    .Campo2 = txtCampo2.Text
                    .Campo3 = txtCampo3.Text
                    .FormaCalculo = Trim(Mid(cmbCalFator.Text, 1, 1))
                    .Cod_Aux = Trim(txtCod_Aux.Text)
                    .TProduto = cmbTipProd.Text.Substring(0, 1)
                    .cod_ncm = txtNcm.Text
                    .indncm = lblIndice.Text
                    .CAProd = txtCAProd.Text
                    .EstoqueNeg = cmbEstNeg.Text.Substring(0, 1)
                    .ContValidade = cmbValidade.Text.Substring(0, 1)
                    .CFOP = txtCFOP.Text
                    .CEST = txtCest.Text
                    .Validade = dtpValidade.Text
                    .EdiValorFixo = txtValorFixo.Text
                End With
                ''''''''''''''''''
                ' Endereco da empresa
                ''''''''''''''''''
                Login.wcxbanco = "Data Source=" & Login.wEmpEndRepli & ";Initial Catalog=DB_Deposito;user id=sa;pwd=DB_PASSWORD_PLACEHOLDER"
                ' Everything in this Try runs against the replication server, because
                ' Login.wcxbanco was just switched to it.
                Try
                ''''''''''''''''
                ' Validar se Produto ja existe
                '''''''''''''''''''''''''''
                Dim roda As New ClnProduto
                ''''''''''''''''''
                'Apresenta os dados iniciais do Produto cod_Aux
                '''''''''''''''''''''''
                rs = roda.PesqProdCAux(Trim(txtCod_Aux.Text))
                ' Login.wcxbanco is shared and points at the branch from the switch above until
                ' the restore below. The Finally block below restores it on any exit.
                ' A row here takes the update path; no row takes the insert path.
                If rs.Read = True Then
                    ' This path is taken when at least one row matches the auxiliary code; it
                    ' updates that product and then its photo.
                    MessageBox.Show("Produto localizado, Tecle enter para atualizar..", "Replicação de Produtos")
                    ''''''''''''''''''
                    ' Update PRODUTO
                    '''''''''''''''''
                    Try
                        ' An exception from the update is reported, and the photo step still runs.
                        cln.AlterarCx()
                    Catch ex As Exception
                        MessageBox.Show("Problema na atualização do Produto: " & ex.Message, "Atenção")
                    End Try
                    ' The picture is encoded as JPEG into memory, and its bytes are written to the
                    ' row whose cod_aux matches the form's auxiliary code.
                    stream = New MemoryStream()
                    If IsNothing(picFoto.Image) = False Then
                        Dim fotoOk As Boolean = True
                        Try
                            picFoto.Image.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Catch ex As Exception
                            MessageBox.Show("Problema na Gravação da Imagem", "Atenção")
                            ' A failed encode clears fotoOk, so the database write is skipped and
                            ' the stored photo is not replaced by a partial array.
                            fotoOk = False
                        End Try
                        imagemBytes = stream.ToArray
                        NomeFoto = "?"
                        ''''''''''
                        'Grava foto Produto
                        ''''''''''''''''''
                        If fotoOk Then
                        ' The connection is built from Login.wcxbanco as it is now, so it targets
                        ' the replication server; cnx.Open sits outside the inner Try, so an open
                        ' failure leaves the handler through the Finally block.
                        Using cnx As SqlConnection = New SqlConnection(Login.wcxbanco)
                            Using cmd As SqlCommand = New SqlCommand("update Produtos set FotoProduto = (@Imagem) where cod_aux = @CodAux", cnx)
                                Dim msgErro As String = ""
                                Dim errorM As Exception
                                cmd.Parameters.AddWithValue("@Imagem", imagemBytes)
                                cmd.Parameters.AddWithValue("@CodAux", txtCod_Aux.Text)
                                cnx.Open()
                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As Exception
                                    errorM = ex
                                    MessageBox.Show("Problema na Gravação da Imagem: " & ex.Message, "Atenção")
                                End Try
                            End Using
                        End Using
                        End If

                        For Each b As Byte In imagemBytes
                            stream.WriteByte(b)
                        Next
                    Else
                        ' With no picture, no photo update is sent, so any photo the replication
                        ' row already has stays as it is.
                        imagemBytes = Nothing
                        NomeFoto = "NULL"
                    End If
                Else
                    ' This path is taken when no row has this auxiliary code; the product is
                    ' inserted through cln.Gravar.
                    MessageBox.Show("Produto não localizado Tecle enter para replicar cadastro..", "Replicação de Produtos")
                    ''''''''''
                    ' Insert 
                    '''''''''''
                    Try
                        cln.Gravar()
                    Catch ex As Exception
                        MessageBox.Show("Problema na replicação do Produto: " & ex.Message, "Atenção")
                    End Try
                End If
                Finally
                ' rs stays Nothing if PesqProdCAux throws before returning, which is why it is
                ' checked before Close.
                If rs IsNot Nothing Then rs.Close()
                ''''''''''''''''''''''''''''''''''''
                ' Reataurar endereco da empresa
                ''''''''''''''''''''''''''''''''''''
                Login.wcxbanco = "Data Source=" & Login.wLinha1 & "user id=sa;pwd=DB_PASSWORD_PLACEHOLDER"
                End Try
                ' Points go back to commas only in the fields listed here, matching the format the
                ' KeyPress filters produce.
                txtVenda.Text = Replace(txtVenda.Text.ToString, ".", ",")
                txtAtacado.Text = Replace(txtAtacado.Text.ToString, ".", ",")
                txtIcm.Text = Replace(txtIcm.Text.ToString, ".", ",")
                txtIPI.Text = Replace(txtIPI.Text.ToString, ".", ",")
                txtCusto.Text = Replace(txtCusto.Text.ToString, ".", ",")
                txtMargem.Text = Replace(txtMargem.Text.ToString, ".", ",")
                txtMarVenda.Text = Replace(txtMarVenda.Text.ToString, ".", ",")
                txtMin.Text = Replace(txtMin.Text.ToString, ".", ",")
                txtDensidade.Text = Replace(txtDensidade.Text.ToString, ".", ",")
                ' Whichever path ran, and even after a reported save error, the grid is re-enabled
                ' and the editing controls are locked.
                dgv.Enabled = True
                dtpValidade.Enabled = False
                txtDescricao.Enabled = False
                txtCodiBar.Enabled = False
                txtMax.Enabled = False
                txtMin.Enabled = False
                txtDensidade.Enabled = False
                txtQtd.Enabled = False
                txtLocacao.Enabled = False
                txtReferencia.Enabled = False
                txtValorFixo.Enabled = False
                txtObservacao.Enabled = False
                cmbGrupo.Enabled = False
                cmbEstatus.Enabled = False
                cmbUnidade.Enabled = False
                cmbCalFator.Enabled = False
                cmbValidade.Enabled = False
                txtIcm.Enabled = False
                txtIPI.Enabled = False
                txtMargem.Enabled = False
                txtMarVenda.Enabled = False
                txtCusto.Enabled = False
                txtVenda.Enabled = False
                txtAtacado.Enabled = False
                cmbEstNeg.Enabled = False
                txtCampo1.Enabled = False
                txtCampo2.Enabled = False
                txtCampo3.Enabled = False
                txtCod_Aux.Enabled = False
                txtCAProd.Enabled = False
                cmbTipProd.Enabled = False
                txtCFOP.Enabled = False
                txtNcm.Enabled = False
                txtCest.Enabled = False
            End If
        End If
    End Sub

    Private Sub txtDensidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDensidade.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            If txtDensidade.Text = "" Then txtDensidade.Text = 0
            SendKeys.Send("{TAB}")
        End If

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        If e.KeyChar = "," And InStr(txtDensidade.Text, ",") <> 0 Then
            e.KeyChar = ControlChars.NullChar
            Exit Sub
        End If

        If ((e.KeyChar < "0") Or (e.KeyChar > "9")) _
            And e.KeyChar <> ControlChars.Back _
            And e.KeyChar <> "," Then
            e.KeyChar = ControlChars.NullChar
        End If

    End Sub

End Class
