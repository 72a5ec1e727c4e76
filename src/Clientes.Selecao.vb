' Loads the client picked in the dgv grid into the form's edit controls, fills the form on load,
' and produces two outputs for that client: a printed statement of open accounts and a Word
' collection letter. Both grid handlers read the client through clnClientes.ListarUsuario using
' the key in column 4 of the current row, copy each column into a control, lock the controls, and
' enable Alterar and Excluir only for access level 3 or higher. Load then disables those buttons
' for lower levels, so they stay off for those users. The statement walks dgvContasR with the
' shared counter wdados. The letter path shares the objWord instance between btnCartaCob_Click,
' SubstituiVariavel and fechaWord.
Imports Bematech.DP20
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the marked count and hides GroupBox3 before reading. If the grid has no current row,
    ''' the lookup throws and the Catch below stays silent.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Click
        lblMarcados.Text = 0
        GroupBox3.Visible = False
        Try
            Dim Cliente_DAO As New clnClientes
            ' The client is looked up by column 4 of the selected row. The reader stays open until
            ' End Using, after the controls are filled and locked.
            Using rd As SqlDataReader = Cliente_DAO.ListarUsuario(dgv.CurrentRow.Cells(4).Value)
            If rd.Read = True Then
                ' Each column goes into a control by implicit conversion. A DBNull in any of these
                ' columns throws, which skips the remaining fields and the locking, and control
                ' jumps to the outer Catch.
                TextBox3.Text = rd("cod_cli")
                txtNome.Text = rd("nome")
                txtApelido.Text = rd("apelido")
                txtEndereco.Text = rd("endereco")
                txtBairro.Text = rd("bairro")
                txtCidade.Text = rd("cidade")
                txtEmail.Text = rd("email")
                txtSite.Text = rd("site")
                mskFax.Text = rd("fax")
                txtObservacao.Text = rd("observacao")
                txtSexo.Text = rd("sexo")
                txtContato.Text = rd("contato")
                cmbEstado.Text = rd("estado")
                ' Spaces in the stored phone value are removed before it is placed in the masked
                ' box. The same is done for telefone below.
                mskCelular.Text = CStr(rd("celular")).Replace(" ", "")
                mskCEP.Text = rd("cep")
                mskCPF_CNPJ.Text = rd("cpf_cnpj")
                mskTelefone.Text = CStr(rd("telefone")).Replace(" ", "")
                ' Format turns the date into a dd/MM/yyyy string, which is converted back to a
                ' Date when assigned to Value.
                dtpData.Value = Format(rd("Data"), "dd/MM/yyyy")
                txtCredito.Text = rd("credito")
                ' The same credito value feeds both credit boxes.
                txtCreditoCli.Text = rd("credito")
                txtDesconto.Text = rd("desconto")
                txtInsc_Est.Text = rd("ins_estadual")
                txtInsc_Mun.Text = rd("ins_municipal")
                ' cabecalho and ApresentaOco are read in their own Try. If either is missing or
                ' null, the occurrence combo falls back to its first item with empty text instead
                ' of aborting the load. "A" maps to Apresentar and any other value to Não
                ' Apresentar.
                Try
                    txtOcorrencia.Text = rd("cabecalho")
                    If CStr(rd("ApresentaOco")) = "A" Then
                        cmbOcorre.Text = "Apresentar"
                    Else
                        cmbOcorre.Text = "Não Apresentar"
                    End If
                Catch ex As Exception
                    cmbOcorre.SelectedIndex = 0
                    txtOcorrencia.Text = ""
                End Try
                ' TipoCli "V" shows Varejo and any other value shows Atacado. A read failure
                ' selects the first combo item.
                Try
                    If CStr(rd("TipoCli")) = "V" Then
                        cmbClienteT.Text = "Varejo"
                    Else
                        cmbClienteT.Text = "Atacado"
                    End If
                Catch ex As Exception
                    cmbClienteT.SelectedIndex = 0
                End Try
                ' Only tipo_pessoa "F" checks CheckBox1; every other value clears it.
                If CStr(rd("tipo_pessoa")) = "F" Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            End If
            ' Locking runs whenever the reader opens, even when Read returned False, so the
            ' previous client's values remain shown, read-only.
            txtCredito.Enabled = False
            txtDesconto.Enabled = False
            txtBairro.Enabled = False
            mskCelular.Enabled = False
            cmbEstado.Enabled = False
            mskCEP.Enabled = False
            txtCidade.Enabled = False
            mskCPF_CNPJ.Enabled = False
            txtEmail.Enabled = False
            mskFax.Enabled = False
            txtSexo.Enabled = False
            txtSite.Enabled = False
            mskTelefone.Enabled = False
            txtObservacao.Enabled = False
            txtNome.Enabled = False
            txtEndereco.Enabled = False
            txtContato.Enabled = False
            txtInsc_Est.Enabled = False
            txtInsc_Mun.Enabled = False
            CheckBox1.Enabled = False
            cmbClienteT.Enabled = False
            End Using
            btnGravar.Enabled = False
            btnNovo.Enabled = True
            ' Val turns the access string into a number: "3" or "5" enables the buttons, while "2"
            ' or an empty string (Val gives 0) leaves them as Load set them.
            If Val(Login.wAcesso) >= 3 Then
                btnAlterar.Enabled = True
                btnExcluir.Enabled = True
            End If
        Catch ex As Exception
            ' The message appears only when a row is selected, so a click on empty grid space with
            ' no current row shows nothing.
            If dgv.CurrentRow IsNot Nothing Then MsgBox(ex.Message)
        End Try
        ' These grids reload even when the record read above failed, because the outer Catch
        ' only reports the error.
        CarregaGrid3()
        CarregaGrid2()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
    End Sub
    ''' <summary>
    ''' Runs the same load as a single click, then switches to tab 1. It does not reset lblMarcados
    ''' or GroupBox3 or reload the other grids, and any exception is discarded without a message.
    ''' </summary>
    Private Sub dgv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        Try
            Dim Cliente_DAO As New clnClientes
            Using rd As SqlDataReader = Cliente_DAO.ListarUsuario(dgv.CurrentRow.Cells(4).Value)
            If rd.Read = True Then
                TextBox3.Text = rd("cod_cli")
                txtNome.Text = rd("nome")
                txtApelido.Text = rd("apelido")
                txtEndereco.Text = rd("endereco")
                txtBairro.Text = rd("bairro")
                txtCidade.Text = rd("cidade")
                txtEmail.Text = rd("email")
                txtSite.Text = rd("site")
                mskFax.Text = rd("fax")
                txtObservacao.Text = rd("observacao")
                txtSexo.Text = rd("sexo")
                txtContato.Text = rd("contato")
                cmbEstado.Text = rd("estado")
                mskCelular.Text = CStr(rd("celular")).Replace(" ", "")
                mskCEP.Text = rd("cep")
                mskCPF_CNPJ.Text = rd("cpf_cnpj")
                mskTelefone.Text = CStr(rd("telefone")).Replace(" ", "")
                dtpData.Value = Format(rd("Data"), "dd/MM/yyyy")
                txtCredito.Text = rd("credito")
                txtCreditoCli.Text = rd("credito")
                txtDesconto.Text = rd("desconto")
                txtInsc_Est.Text = rd("ins_estadual")
                txtInsc_Mun.Text = rd("ins_municipal")
                Try
                    txtOcorrencia.Text = rd("cabecalho")
                    If CStr(rd("ApresentaOco")) = "A" Then
                        cmbOcorre.Text = "Apresentar"
                    Else
                        cmbOcorre.Text = "Não Apresentar"
                    End If
                Catch ex As Exception
                    cmbOcorre.SelectedIndex = 0
                    txtOcorrencia.Text = ""
                End Try
                Try
                    If CStr(rd("TipoCli")) = "V" Then
                        cmbClienteT.Text = "Varejo"
                    Else
                        cmbClienteT.Text = "Atacado"
                    End If
                Catch ex As Exception
                    cmbClienteT.SelectedIndex = 0
                End Try
                If CStr(rd("tipo_pessoa")) = "F" Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            End If
            txtCredito.Enabled = False
            txtDesconto.Enabled = False
            txtBairro.Enabled = False
            mskCelular.Enabled = False
            cmbEstado.Enabled = False
            mskCEP.Enabled = False
            txtCidade.Enabled = False
            mskCPF_CNPJ.Enabled = False
            txtEmail.Enabled = False
            mskFax.Enabled = False
            txtSexo.Enabled = False
            txtSite.Enabled = False
            mskTelefone.Enabled = False
            txtObservacao.Enabled = False
            txtNome.Enabled = False
            txtEndereco.Enabled = False
            txtContato.Enabled = False
            txtInsc_Est.Enabled = False
            txtInsc_Mun.Enabled = False
            CheckBox1.Enabled = False
            cmbClienteT.Enabled = False
            End Using
            ' Reached only when the read and locking completed without an exception.
            TabControl1.SelectedIndex = 1
            btnGravar.Enabled = False
            btnNovo.Enabled = True
            If Val(Login.wAcesso) >= 3 Then
                btnAlterar.Enabled = True
                btnExcluir.Enabled = True
            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Allows only a decimal number with a comma separator. Enter moves focus on with Tab, first
    ''' putting 0 into an empty box. A typed "." becomes ",". A second comma or any non-digit other
    ''' than backspace is turned into a null character, which the box ignores. Typing "12.5" gives
    ''' "12,5"; another "." then becomes "," and is dropped because a comma already exists.
    ''' </summary>
    Private Sub txtCredito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredito.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            If txtCredito.Text = "" Then txtCredito.Text = 0
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "," And InStr(txtCredito.Text, ",") <> 0 Then
            e.KeyChar = vbNullChar
        ElseIf (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.KeyChar = vbNullChar
        End If
    End Sub
    ''' <summary>
    ''' Sets the search date to now, the occurrence value to zero, and both combos to their first
    ''' entry before filling the lists.
    ''' </summary>
    Private Sub Clientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpDatIPesq.Value = Date.Now
        txtValOcor.Text = 0.0
        cmbPesquisa.SelectedIndex = 0
        cmbOcorre.SelectedIndex = 0
        Dim ClnFormaPgt As New ClnFormaPgt
        ' Only payment methods with estatus "A" and tipoforma "V" are kept. Each is shown as its
        ' code, two spaces, then the name, and the same entries go to both combos.
        Dim rd As SqlDataReader = ClnFormaPgt.ListarForma("")
        cmbForma.Items.Clear()
        cmbFormaOcor.Items.Clear()
        While rd.Read()
            If rd("estatus") = "A" And rd("tipoforma") = "V" Then
                cmbForma.Items.Add(rd("codigo") & "  " & rd("forma"))
                cmbFormaOcor.Items.Add(rd("codigo") & "  " & rd("forma"))
            End If
        End While
        rd.Close()
        ' Left unselected when no payment method qualifies, since index 0 then does not exist.
        If cmbForma.Items.Count > 0 Then cmbForma.SelectedIndex = 0
        If cmbFormaOcor.Items.Count > 0 Then cmbFormaOcor.SelectedIndex = 0
        CarregaGrid()
        CarregaGrid3()
        CarregaGrid2()
        CarregaGrid4()
        CarregaGrid5()
        CarregaGrid6()
        CarregaGrid7()
        CarregaGrid8()
        ' Below level 3 four buttons are disabled. The grid handlers re-enable Alterar and Excluir
        ' only at level 3 or above, so lower users keep all four off.
        If Val(Login.wAcesso) < 3 Then
            btnAlterar.Enabled = False
            btnExcluir.Enabled = False
            btnPgtoPar.Enabled = False
            btnGravOcor.Enabled = False
        End If
        lblMarcados.Text = 0
    End Sub
    ''' <summary>
    ''' wdados is reset because it is the shared row index for the loop below. The branch depends on
    ''' Login.wTipoPedido: "P" prints through a PrintDocument, and every other value builds a text
    ''' file for a batch print.
    ''' </summary>
    Private Sub btnFicha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFicha.Click
        wdados = 0
        If Login.wTipoPedido <> "P" Then
            Dim SaveFileDialog1 As New SaveFileDialog
            Dim lista As String = ""
            ' Texto.txt is created in the Login.wLocalImp folder, replacing any earlier file.
            Using writer1 As StreamWriter = New StreamWriter(Login.wLocalImp & "\Texto.txt")
            lista &= Login.wEmpreNome & vbCrLf
            lista &= Login.wEmpEnder & vbCrLf
            lista &= "   " & Login.wEmpTel & vbCrLf
            lista = lista & "----------------------------------------------" & vbCrLf
            lista = lista & "  Cliente:" & vbCrLf
            ' Client code and name come from columns 0 and 1 of the current row, so a row must be
            ' selected.
            lista = lista & "  " & CStr(dgv.CurrentRow.Cells(0).Value) & vbCrLf
            lista = lista & "  " & CStr(dgv.CurrentRow.Cells(1).Value) & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & "     Relação de Contas em Aberto" & vbCrLf
            lista = lista & "     ---------------------------" & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & "  " & Date.Now.ToString & vbCrLf
            lista = lista & "----------------------------------------------" & vbCrLf
            Dim Pedido As String
            Dim data3 As String
            Dim ValorR As String
            Dim data2 As String
            ' Each dgvContasR row adds two lines and a separator, using cells 1, 2, 3 and 4. With
            ' three rows wdados runs 0, 1, 2 and nine lines are added. With no rows the loop is
            ' skipped.
            Do While wdados <= dgvContasR.RowCount - 1
                Pedido = dgvContasR.Rows(wdados).Cells(1).Value
                data3 = dgvContasR.Rows(wdados).Cells(2).Value
                ValorR = dgvContasR.Rows(wdados).Cells(4).Value
                data2 = dgvContasR.Rows(wdados).Cells(3).Value
                lista = lista & "Pedido: " & Pedido & " Data: " & data3 & vbCrLf
                lista = lista & "Data: " & data2 & " Valor: " & ValorR & vbCrLf
                lista = lista & "----------------------------------------------" & vbCrLf
                wdados = wdados + 1
            Loop
            lista = lista & " " & vbCrLf
            ' The caption of TabPage3 is printed as it stands; the collection letter uses the same
            ' caption for @debitos.
            lista = lista & " " & TabPage3.Text & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & "----------------------------------------------" & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & "Emitido por : " & Login.UsernameTextBox.Text & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & " " & vbCrLf
            lista = lista & "----------------------------------------------" & vbCrLf
            ' The closing line depends on Val(Login.wModeloImpressora). Model 7 gets the Chr(27) &
            ' Chr(105) sequence, and every other model gets a literal "w".
            If Val(Login.wModeloImpressora) = 7 Then
                lista = lista & Chr(27) & Chr(105) & vbCrLf
            Else
                lista = lista & "w" & vbCrLf
            End If
            writer1.Write(lista)
            ' Close flushes the file before the batch is started.
            writer1.Close()
            End Using
            ' impre.bat is started without waiting (Wait False), so the click handler returns
            ' while it runs.
            Shell("impre.bat", AppWinStyle.MinimizedFocus, False, -1)
        Else
            ' A fresh PrintDocument is stored in m_PrintDocument2 on each click. The printer is
            ' changed only when wNomeImpressoraCupom has two or more characters; otherwise the
            ' default printer is used. The preview and page setup dialogs are linked to the
            ' document, but Print sends it without showing them.
            m_PrintDocument2 = New Printing.PrintDocument
            PrintPreviewDialog1.Text = "Vizualizando Impressão"
            m_PrintDocument2.PrinterSettings.DefaultPageSettings.Landscape = True
            If Login.wNomeImpressoraCupom.Length >= 2 Then
                m_PrintDocument2.PrinterSettings.PrinterName = Login.wNomeImpressoraCupom
            End If
            PrintPreviewDialog1.Document = m_PrintDocument2
            PageSetupDialog1.Document = m_PrintDocument2
            PageSetupDialog1.PageSettings.Landscape = False
            m_PrintDocument2.Print()
        End If
    End Sub
    ''' <summary>
    ''' Closes the active document without saving, quits Word and clears objWord. It needs a live
    ''' objWord with an open document.
    ''' </summary>
    Private Sub fechaWord()
        objWord.ActiveDocument.Close(False)
        objWord.Quit()
        objWord = Nothing
    End Sub
    Private Sub SubstituiVariavel(ByVal Achar As String, ByVal Substituir As String)
        Try
            With objWord.Selection.Find
                '----Texto a substituir---------------------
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
                    Clipboard.SetDataObject(Substituir)
                    objWord.Selection.Paste()
                Loop
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Requires ModeloCob.doc in the startup folder. The template is copied to CartaCob.doc,
    ''' overwriting any earlier copy, so the placeholders are replaced only in the copy. Each value
    ''' gets a trailing space. On Yes, Word is shown and left running. On No, the letter is closed
    ''' without saving. If no template exists, Word quits without any message.
    ''' </summary>
    Private Sub btnCartaCob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCartaCob.Click
        Try
            objWord = CreateObject("Word.Application", "") 'Cria a instância do Word

            If File.Exists(Application.StartupPath & "\ModeloCob.doc") Then
                FileCopy(Application.StartupPath & "\ModeloCob.doc", Application.StartupPath & "\CartaCob.doc")
                objWord.Documents.Open(Application.StartupPath & "\CartaCob.doc")

                SubstituiVariavel("@data", Date.Now.ToString & " ")
                SubstituiVariavel("@nome", txtNome.Text & " ")
                SubstituiVariavel("@endereco", (txtEndereco.Text & " "))
                SubstituiVariavel("@bairro", (txtBairro.Text & " "))
                SubstituiVariavel("@cidade", (txtCidade.Text & " "))
                SubstituiVariavel("@cep", (mskCEP.Text & " "))
                SubstituiVariavel("@debitos", TabPage3.Text & " ")
                If MsgBox("Confirma abertura do documento?", MsgBoxStyle.YesNo, "Microsoft Word - Cobranca.doc") = MsgBoxResult.Yes Then
                    objWord.visible = True
                Else
                    fechaWord()
                    Exit Sub
                End If
            Else
                objWord.Quit()
                objWord = Nothing
            End If
        Catch Excecao As Exception
            ' If Word was started, any open document is closed unsaved and Word quits before the
            ' error is shown.
            If objWord IsNot Nothing Then
                If objWord.Documents.Count > 0 Then objWord.ActiveDocument.Close(False)
                objWord.Quit()
                objWord = Nothing
            End If
            MsgBox(Excecao.Message)
        End Try
    End Sub
End Class
