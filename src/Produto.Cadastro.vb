' Runs a product register form: it loads the groups, grids and selected product into the controls,
' opens a blank record, and validates and saves the fields. Load fills the group combo and the
' three grids, sums the entry and exit grids, and copies the product in the current dgv row into
' the fields. btnNovo sets V_TipoGravacao to 1 and unlocks the fields. btnGravar reads that flag
' to call Gravar for a new record or Alterar for an existing one, then locks the fields and
' reloads the grids. Combo values are saved as their leading characters, so each item's text must
' begin with its code.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class Produto
    Inherits System.Windows.Forms.Form

#Region "Eventos"

#Region "BOTÃO NOVO"
    ''' <summary>
    ''' Opens a blank record for input. It does this only for an access level above 3, and does
    ''' nothing on screen otherwise.
    ''' </summary>
    Private Sub btnNovo_Click(sender As System.Object, e As System.EventArgs) Handles btnNovo.Click

        ' Val reads the leading number of the access string. For example, "4" passes, while "3" or
        ' a non-numeric value gives 3 or 0 and is silently ignored.
        If Val(Login.wAcesso) > 3 Then
            ' The main grid is disabled so the selected row cannot change while a new record is
            ' being typed. btnGravar enables it again after a successful save.
            dgv.Enabled = False
            ' Mode flag read by btnGravar: 1 routes the save to Gravar, and any other value routes
            ' it to Alterar.
            V_TipoGravacao = 1

            TabControl1.SelectedIndex = 2
            btnAlterar.Enabled = False
            btnNovo.Enabled = False
            btnExcluir.Enabled = False
            btnGravar.Enabled = True
            btnDuplicar.Enabled = False

            dtpValidade.Enabled = True
            ' A new product's validity defaults to one year from today. For example, a record
            ' opened on day D gets D plus 365 days.
            dtpValidade.Value = DateTime.Now.AddDays(365)
            txtCod_Aux.Text = ""
            txtReferencia.Clear()
            txtDescricao.Clear()
            txtMax.Text = 0
            txtLocacao.Text = 0
            txtMin.Text = 0
            txtIcm.Text = 0
            txtIPI.Text = 0
            txtQtd.Text = 0
            txtCusto.Text = 0
            txtVenda.Text = 0
            txtAtacado.Text = 0
            txtMargem.Text = 0
            txtMarVenda.Text = 0
            txtCampo1.Text = 0
            txtCampo2.Text = 0
            txtCampo3.Text = 0
            txtObservacao.Clear()
            txtCodiBar.Clear()
            txtCAProd.Clear()
            ' Resets each combo to its first item. btnGravar later saves the first character or
            ' characters of these texts, so index 0 must be a valid choice.
            cmbCalFator.SelectedIndex = 0
            cmbEstatus.SelectedIndex = 0
            cmbGrupo.SelectedIndex = 0
            cmbUnidade.SelectedIndex = 0
            cmbEstNeg.SelectedIndex = 0
            ' "N" is the default for the fixed value flag. Load also falls back to "N" when the
            ' column cannot be read.
            txtValorFixo.Text = "N"
            txtValorFixo.Enabled = True
            txtReferencia.Enabled = True
            cmbValidade.SelectedIndex = 0
            cmbValidade.Enabled = True
            cmbEstNeg.Enabled = True
            txtDescricao.Enabled = True
            txtDensidade.Enabled = True
            txtMax.Enabled = True
            txtMin.Enabled = True
            txtIcm.Enabled = True
            txtIPI.Enabled = True
            txtMargem.Enabled = True
            txtMarVenda.Enabled = True
            txtCusto.Enabled = True
            txtVenda.Enabled = True
            txtAtacado.Enabled = True
            txtObservacao.Enabled = True
            txtCodiBar.Enabled = True
            txtQtd.Enabled = True
            txtCest.Enabled = True
            txtLocacao.Enabled = True
            cmbGrupo.Enabled = True
            cmbUnidade.Enabled = True
            cmbEstatus.Enabled = True
            cmbCalFator.Enabled = True
            txtCampo1.Enabled = True
            txtCampo2.Enabled = True
            txtCampo3.Enabled = True
            cmbTipProd.Enabled = True
            txtCFOP.Enabled = True
            txtNcm.Enabled = True
            txtCAProd.Enabled = True
            txtCodiBar.Focus()
        End If


    End Sub
#End Region

#Region "Produto_Activated"
    ''' <summary>
    ''' Reloads grids 2 and 3 every time the form gains focus, so the entry and exit lists reflect
    ''' changes made in other windows.
    ''' </summary>
    Private Sub Produto_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        CarregaGrid2() : CarregaGrid3()
    End Sub
#End Region

#Region "QUANDO O FORMULARIO CARREGAR"
    ''' <summary>
    ''' Prepares the form in a fixed order. It sets visibility and colour, fills the group combo,
    ''' loads the grids, totals the movements, fills the fields from the current row, and finally
    ''' maps the group code to its full combo text.
    ''' </summary>
    Private Sub Produto_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim drGrupo As SqlDataReader
        Dim clsGrupos As ClnGrupos
        Dim wgru As String
        Dim drPesq As SqlDataReader = Nothing


        '----->>>>>> Retirar Custo e Margem
        If Val(Login.wAcesso) < 3 Then
            txtCusto.Visible = False
            txtMargem.Visible = False
        Else
            txtCusto.Visible = True
            txtMargem.Visible = True
        End If

        '----->>>>>Oculta Botao Salvar Foto
        If Login.wLinha4 = "01" Then
            btnFoto.Visible = True
        End If

        '----->>>>>Oculta Botao Replicar
        If Login.wEmpEndRepli.Length > 10 Then
            btnReplicar.Visible = True
        Else
            btnReplicar.Visible = False
        End If


        '-----> Selecionar cor do fundo da tela de acordo com a empresa
        If Login.wLinha4 = "01" Then
            Me.BackColor = Color.Silver
        Else
            Me.BackColor = Color.LightSteelBlue
        End If

        cmbTipProd.SelectedIndex = 0
        cmbEstNeg.SelectedIndex = 0

        clsGrupos = New ClnGrupos
        drGrupo = clsGrupos.ListarGrupo("")

        cmbGrupo.Items.Clear()
        Do While drGrupo.Read()
            ' Each item is built as the code, three spaces and the name, for example "05   Tools".
            ' btnGravar takes the first two characters of this text as the group code.
            cmbGrupo.Items.Add(drGrupo("cod_gru") & "   " & drGrupo("grupo"))
        Loop
        drGrupo.Close()

        cmbGrupo.SelectedIndex = 0
        cmbPesquisa.SelectedIndex = 0


        ' The grids must be loaded before the totals below and before the product lookup, which
        ' reads dgv.CurrentRow.
        CarregaGrid
        CarregaGrid2()
        CarregaGrid3()


        ' wDados is reused as a row index for both sums. Each loop adds column 2 of every row, so
        ' an empty grid leaves the total at 0.
        wDados = 0
        lblEntra.Text = 0
        While wDados <= dgv2.RowCount() - 1
            '-----Calcula Entrada
            lblEntra.Text += dgv2.Rows(wDados).Cells(2).Value
            wDados += 1
        End While

        wDados = 0
        lblSaida.Text = 0
        While wDados <= dgv3.RowCount() - 1
            '-----Calcula Saida
            lblSaida.Text += dgv3.Rows(wDados).Cells(2).Value
            wDados += 1
        End While

        ' If dgv has no current row, CurrentRow is Nothing and the lookup throws. The empty Catch
        ' then leaves the fields unfilled and skips re-enabling the Excluir, Alterar and Novo
        ' buttons.
        Try
            Dim wCodigo As String = Me.dgv.CurrentRow.Cells(0).Value

            Dim clsPesq As New ClnProduto
            drPesq = clsPesq.PesqProdTodos(wCodigo)
            If drPesq.Read Then
                txtCodigo.Text = drPesq("codigo")
                txtCodiBar.Text = drPesq("codbarras")
                txtDescricao.Text = drPesq("descricao")
                txtNcm.Text = drPesq("cod_ncm")
                txtObservacao.Text = drPesq("observacao")
                txtReferencia.Text = drPesq("referencia")
                txtObservacao.Text = drPesq("observacao")
                txtQtd.Text = drPesq("qtd")
                ' The raw group code is kept in wgru for the group lookup after this block. At
                ' this point cmbGrupo only gets the bare code.
                wgru = drPesq("cod_gru")
                txtLocacao.Text = drPesq("locacao")
                txtMin.Text = drPesq("qtdminima")
                txtMax.Text = drPesq("qtdmaxima")
                txtMargem.Text = drPesq("margem")
                txtMarVenda.Text = drPesq("margemvenda")
                txtIPI.Text = drPesq("ipi")
                txtIcm.Text = drPesq("icm")

                txtCusto.Text = drPesq("custo")
                txtVenda.Text = drPesq("venda")
                txtAtacado.Text = drPesq("atacado")
                cmbGrupo.Text = drPesq("cod_gru")
                cmbUnidade.Text = drPesq("unidade")
                txtCFOP.Text = drPesq("cfop")
                txtCampo1.Text = drPesq("campo1")
                txtCampo2.Text = drPesq("campo2")
                txtCampo3.Text = drPesq("campo3")
                txtCod_Aux.Text = drPesq("cod_aux")
                txtCAProd.Text = drPesq("CAProd")

                ' Optional columns are each read in their own Try, so a missing or null value
                ' falls back to a default without aborting the rest of the load.
                Try
                    If drPesq("ContValidade") = "N" Then
                        cmbValidade.Text = "Não"
                    Else
                        cmbValidade.Text = "Sim"
                    End If
                Catch ex As Exception
                    cmbValidade.Text = "Não"
                End Try

                Try
                    txtCest.Text = drPesq("cod_Cest")
                Catch ex As Exception
                    txtCest.Text = "00000000"
                End Try

                Try
                    txtDensidade.Text = drPesq("densidade")
                Catch ex As Exception
                    txtDensidade.Text = 0.0
                End Try

                Try
                    txtValorFixo.Text = drPesq("valorfixo")
                Catch ex As Exception
                    txtValorFixo.Text = "N"
                End Try

                Try
                    dtpValidade.Value = drPesq("validade")
                Catch ex As Exception
                    dtpValidade.Value = Date.Now
                End Try

                ' Any value other than "N" is shown as "Importado". On save, the first letter of
                ' the combo text is stored back, giving "N" or "I".
                If drPesq("tproduto") = "N" Then
                    cmbTipProd.Text = "Nacional"
                Else
                    cmbTipProd.Text = "Importado"
                End If

                Dim wCalFator As String = drPesq("formacalculo")
                Dim wEstNeg As String = drPesq("estoqueneg")

                If wEstNeg = "S" Then
                    cmbEstNeg.Text = "Sim"
                Else
                    cmbEstNeg.Text = "Não"
                End If

                ' Maps the stored calculation code to its combo text. The digit must stay first,
                ' because btnGravar saves Mid(text, 1, 1). Code 6 also disables txtCampo3.
                If wCalFator = "0" Then
                    cmbCalFator.Text = "0 - Não Calcular"
                ElseIf wCalFator = "1" Then
                    cmbCalFator.Text = "1 - Calculo Simples (F1 * F2)"
                ElseIf wCalFator = "2" Then
                    cmbCalFator.Text = "2 - Calculo Laje Piso (Rnd(F2 * 0,38)  *  0,40) * F1)"
                ElseIf wCalFator = "3" Then
                    cmbCalFator.Text = "3 - Calculo Laje Forro  (Rnd(F2 * 0,42)  *  0,44) * F1)"
                ElseIf wCalFator = "4" Then
                    cmbCalFator.Text = "4 - Calculo Laje Isopor (Rnd(F2 * 0,42)  *  0,44) * F1)"
                ElseIf wCalFator = "5" Then
                    cmbCalFator.Text = "5 - Calculo Forro PVC Rnd((F2 * 0,20)   * F1)"
                ElseIf wCalFator = "6" Then
                    txtCampo3.Enabled = False
                    cmbCalFator.Text = "6 - Calculo de Piso (Qtd / F1)"
                End If

                Dim wEstatus As String = drPesq("estatus")
                If wEstatus = "A" Then
                    cmbEstatus.Text = "Ativo"
                Else
                    cmbEstatus.Text = "Inativo"
                End If

                'Carrega a foto do produto
                Try
                    ' A null or non-binary photo column makes the cast or the image decode throw.
                    ' The Catch then shows the Interr resource image.
                    Dim bytes As Byte() = DirectCast(drPesq.Item("FotoProduto"), Byte())
                    Dim stream As New IO.MemoryStream(bytes)
                    picFoto.Image = System.Drawing.Image.FromStream(stream)
                Catch ex As Exception
                    picFoto.Image = My.Resources.Interr
                End Try

            Else
                txtCodigo.Clear()
                txtDescricao.Clear()
                txtObservacao.Clear()
                txtReferencia.Clear()
                txtObservacao.Clear()
                txtQtd.Text = 0
                txtMin.Text = 0
                txtMax.Text = 0
            End If
            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True
        Catch ex As Exception
        Finally
            ' The reader is closed in Finally, so it is released whether the read succeeded or
            ' threw.
            If drPesq IsNot Nothing Then drPesq.Close()
        End Try


        ' Replaces the bare group code with the full "code   name" text found for wgru, so the
        ' combo matches its list items. Lookup errors are swallowed and the bare code remains.
        Try
            'LOCALIZA O GRUPO DE ACORDO COM O DESCRITIVO GRAVADO NO ARQUIVO
            Dim drPesqGrupo As SqlDataReader
            Dim clsPesqGrupo As New ClnGrupos
            drPesqGrupo = clsPesqGrupo.PesqGrupo(wgru)
            If drPesqGrupo.Read Then
                cmbGrupo.Text = drPesqGrupo("cod_gru") & "   " & drPesqGrupo("grupo")
            End If
            drPesqGrupo.Close()
        Catch ex As Exception
        End Try

        txtNome.Focus()
        ' Guards against a product-type text that matched no item, which leaves the index at -1.
        ' Resetting it to 0 keeps Substring(0, 1) in btnGravar from working on empty text.
        If cmbTipProd.SelectedIndex < 0 Then cmbTipProd.SelectedIndex = 0

    End Sub
#End Region

#Region "BOTÃO GRAVAR"
    ''' <summary>
    ''' Validates the required fiscal fields and converts decimal commas to dots. It then fills a
    ''' ClnProduto from the controls and saves it as new or changed according to V_TipoGravacao. On
    ''' success it locks the form and reloads the grids.
    ''' </summary>
    Private Sub btnGravar_Click(sender As System.Object, e As System.EventArgs) Handles btnGravar.Click
        Dim wProduto As ClnProduto

        ' In new mode the code field is set to 0 before it is copied into the product object.
        If V_TipoGravacao = 1 Then
            txtCodigo.text = 0
        End If


        If txtDescricao.Text = "" Then
            MessageBox.Show("Digite um Descrição do Produto")
            txtDescricao.Focus()
            Exit Sub
        End If

        ' The NCM must be at least 8 characters and the CEST at least 6; the CFOP must be at least
        ' 4 after trimming. Each check stops the save and focuses the field it found too short.
        If txtNcm.Text.Length < 8 Then
            MessageBox.Show("Código incorreto", "Código obrigatório NCM")
            txtNcm.Focus()
            Exit Sub
        End If

        If txtCest.Text.Length < 6 Then
            MessageBox.Show("Código incorreto", "Código obrigatório CEST")
            txtCest.Focus()
            Exit Sub
        End If

        If Trim(txtCFOP.Text).Length < 4 Then
            MessageBox.Show("Código incorreto", "Verifique CFOP")
            txtCFOP.Focus()
            Exit Sub
        End If

        ' A barcode longer than 10 characters that fails EAN-13 validation only triggers a
        ' warning. The save still continues.
        If ValidarEAN13(Trim(txtCodiBar.Text)) = False And txtCodiBar.Text.Length > 10 Then
            MessageBox.Show("Código de Barras incorreto", "Código de Barras")
        End If

        ' Commas are swapped for dots before the values are passed to ClnProduto. After the save,
        ' only venda, atacado, icm, ipi, custo, margem, marvenda, min and densidade are switched
        ' back to commas.
        txtVenda.Text = Replace(txtVenda.Text, ",", ".")
        txtAtacado.Text = Replace(txtAtacado.Text, ",", ".")
        txtIcm.Text = Replace(txtIcm.Text, ",", ".")
        txtIPI.Text = Replace(txtIPI.Text, ",", ".")
        txtCusto.Text = Replace(txtCusto.Text, ",", ".")
        txtMargem.Text = Replace(txtMargem.Text, ",", ".")
        txtMarVenda.Text = Replace(txtMarVenda.Text, ",", ".")
        txtCampo1.Text = Replace(txtCampo1.Text, ",", ".")
        txtCampo2.Text = Replace(txtCampo2.Text, ",", ".")
        txtCampo3.Text = Replace(txtCampo3.Text, ",", ".")
        txtMin.Text = Replace(txtMin.Text, ",", ".")
        txtMax.Text = Replace(txtMax.Text, ",", ".")
        txtDensidade.Text = Replace(txtDensidade.Text, ",", ".")
        txtQtd.Text = Replace(txtQtd.Text, ",", ".")
        txtLocacao.Text = Replace(txtLocacao.Text, ",", ".")
        lblIndice.Text = Replace(lblIndice.Text, ",", ".")

        wProduto = New ClnProduto
        With wProduto
            .Descricao = Trim(txtDescricao.Text).Replace("""", "") 'CARACTER ["] NAO GRAVA PARA NAO DAR PROBLEMA NO IMPORTAR XML NF-e
            ' Takes the first two characters and trims them. For example, "05   Tools" gives "05",
            ' and a one-digit code "5   X" gives "5".
            .codigogru = Trim(cmbGrupo.Text.Substring(0, 2))
            .Unidade = Trim(Mid(cmbUnidade.Text, 1, 3))
            .Codigo = Trim(txtCodigo.Text)
            .CodigoBar = Trim(txtCodiBar.Text)
            ' Status, calculation form, product type, negative stock and validity control are each
            ' stored as their first letter. For example, "Ativo" gives "A", "Inativo" gives "I"
            ' and "Sim" gives "S".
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
            .Locacao = txtLocacao.Text
            .Qtd = txtQtd.Text
            .Qtdmaxima = txtMax.Text
            .Qtdminima = txtMin.Text
            .Densidade = txtDensidade.Text
            .referencia = Trim(txtReferencia.Text)
            .Cadastro = DateTime.Now.Date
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


        ' wFalhou records a failed Gravar or Alterar. The commas are restored first, then the
        ' method returns before the fields are locked.
        Dim wFalhou As Boolean = False
        If V_TipoGravacao = 1 Then
            Try
                wProduto.Gravar()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                wFalhou = True
            End Try
        Else
            Try
                wProduto.Alterar()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                wFalhou = True
            End Try
        End If

        txtVenda.Text = Replace(txtVenda.Text, ".", ",")
        txtAtacado.Text = Replace(txtAtacado.Text, ".", ",")
        txtIcm.Text = Replace(txtIcm.Text, ".", ",")
        txtIPI.Text = Replace(txtIPI.Text, ".", ",")
        txtCusto.Text = Replace(txtCusto.Text, ".", ",")
        txtMargem.Text = Replace(txtMargem.Text, ".", ",")
        txtMarVenda.Text = Replace(txtMarVenda.Text, ".", ",")
        txtMin.Text = Replace(txtMin.Text, ".", ",")
        txtDensidade.Text = Replace(txtDensidade.Text, ".", ",")
        ' A failed save leaves the form in edit mode, with the commas back for the next try.
        If wFalhou Then Exit Sub
        ' After a successful save, the record is locked again and dgv is re-enabled. The buttons
        ' return to browse mode with Gravar disabled.
        dgv.Enabled = True
        dtpValidade.Enabled = False
        txtDescricao.Enabled = False
        txtCodiBar.Enabled = False
        txtDensidade.Enabled = False
        txtMax.Enabled = False
        txtMin.Enabled = False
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

        btnGravar.Enabled = False
        btnNovo.Enabled = True
        btnExcluir.Enabled = True
        btnAlterar.Enabled = True
        btnDuplicar.Enabled = True

        ' Grids are reloaded so the new or changed product and its movements appear at once.
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()

    End Sub
#End Region

#End Region


End Class
