' Fills the main window's grids and prepares the window when it opens. Each CarregaGrid routine
' builds a ClnVendas, ClnProduto or ClnEntregas object and binds the first table it returns to one
' grid. It then styles that grid by column name and by column position, so it depends on the
' columns and their order in the returned table. Princi_Load starts helper programs, reads a local
' print file and sets status texts and access limits. It then loads five of the grids, reads
' company data, picks a background theme and writes a service status request file.
Imports System.Net
Imports System.IO

Partial Public Class Princi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists quotes filtered by dtpData, the field chosen in cmbCampo and the trimmed TextBox1
    ''' text. Any error is shown, unless the form has already closed, and can leave the grid partly
    ''' formatted.
    ''' </summary>
    Private Sub CarregaGrid()
        ' Any exception here is discarded. The grid keeps whatever binding and styling it had
        ' reached when the error happened.
        Try
            Dim objVendas As New ClnVendas
            With objVendas
                ' Both filter values are copied from the form's controls before the query runs, so
                ' the query follows the date picker and cmbCampo as they stand now.
                .Data = dtpData.Text
                .CampoPesq = cmbCampo.Text
            End With

            ' When TextBox1 holds only spaces, Trim turns it into an empty search text. Only
            ' Tables(0) of the result is bound.
            dgv.DataSource = objVendas.ListaOrcame(Trim(TextBox1.Text)).Tables(0)

            'Zebrando as linhas 
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGreen

            'ajustando a largura das colunas 
            dgv.Columns("numpedido").Width = 60
            ' Columns are looked up by name. If the table lacks one of them, Columns returns
            ' Nothing, the assignment throws, and the rest of the formatting is skipped.
            dgv.Columns("data").Width = 70
            dgv.Columns("nome").Width = 120
            dgv.Columns("endereco").Width = 120
            dgv.Columns("bairro").Width = 80
            ' "C2" shows the value as currency with two decimals in the current culture's symbol
            ' and separators, so 1234.5 shows with the local currency sign and ",50" or ".50".
            dgv.Columns("valor").DefaultCellStyle.Format = "C2"
            dgv.Columns("valor").Width = 80

            'formantoa texto das colunas
            With dgv.Columns(0)
                ' Column positions 0 and 5 refer to the order of the returned table, not to the
                ' named columns above. A change in the query's column order moves these alignments
                ' onto other columns.
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            'formantoa texto das colunas
            With dgv.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads orders into dgv2 with the same filters as CarregaGrid, but calls ListaPedido and adds
    ''' phone, discount and total columns. Unlike the other loaders, it reports errors in a message
    ''' box, and only while the form is not disposed.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try
            Dim objVendas As New ClnVendas
            With objVendas
                .Data = dtpData.Text
                .CampoPesq = cmbCampo.Text
            End With

            ' Takes the same trimmed TextBox1 text and the same Data and CampoPesq values as
            ' CarregaGrid, so both grids always reflect one search.
            dgv2.DataSource = objVendas.ListaPedido(Trim(TextBox1.Text)).Tables(0)

            'Zebrando as linhas 
            dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSalmon

            'ajustando a largura das colunas 
            dgv2.Columns("numpedido").Width = 60
            dgv2.Columns("data").Width = 70
            dgv2.Columns("nome").Width = 220
            dgv2.Columns("telefone").Width = 90
            dgv2.Columns("endereco").Width = 200
            dgv2.Columns("valor").DefaultCellStyle.Format = "C2"
            dgv2.Columns("valor").Width = 80
            ' descontoval and Total use the same two-decimal currency format as valor. Positions 5
            ' to 7 are then right-aligned as numeric columns.
            dgv2.Columns("descontoval").DefaultCellStyle.Format = "C2"
            dgv2.Columns("descontoval").Width = 60
            dgv2.Columns("Total").DefaultCellStyle.Format = "C2"
            dgv2.Columns("Total").Width = 80

            'formantoa texto das colunas
            With dgv2.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            'formantoa texto das colunas
            With dgv2.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            'formantoa texto das colunas
            With dgv2.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            'formantoa texto das colunas
            With dgv2.Columns(7)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

        Catch ex As Exception
            ' IsDisposed is checked so that no message box is raised for a form that has already
            ' been torn down.
            If Not IsDisposed Then MessageBox.Show(ex.Message, "Atenção")
        End Try
    End Sub

    ''' <summary>
    ''' Searches products only when txtNome has text. With an empty box the method does nothing and
    ''' dgvItem keeps its previous rows.
    ''' </summary>
    Private Sub CarregaGrid3()
        If txtNome.Text.Length > 0 Then
            Try
                Dim objProduto As New ClnProduto
                With objProduto
                    ' TabelaProduto is set to "V" before either search. Both search calls below
                    ' rely on this setting of the object.
                    .TabelaProduto = "V"
                End With

                ' The choice rests on the exact combo text. Any other selection, including an
                ' empty one, goes to the barcode search.
                If cmbPesquisa.Text = "Pesquisa de Produtos por Descricao" Then
                    dgvItem.DataSource = objProduto.PesquisaItem(txtNome.Text).Tables(0)
                Else
                    dgvItem.DataSource = objProduto.PesquisaItemBarras(txtNome.Text).Tables(0)
                End If

                'Zebrando as linhas 
                dgvItem.AlternatingRowsDefaultCellStyle.BackColor = Color.LimeGreen

                'ajustando a largura das colunas 
                dgvItem.Columns("codigo").Width = 40
                ' The same binding and name lookup rules apply here. A missing column stops the
                ' styling at that point without any message.
                dgvItem.Columns("qtd").Width = 60
                dgvItem.Columns("descricao").Width = 270
                dgvItem.Columns("unidade").Width = 30
                dgvItem.Columns("venda").DefaultCellStyle.Format = "C2"
                dgvItem.Columns("venda").Width = 70

                'formantoa texto das colunas
                With dgvItem.Columns(0)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
                End With

                'formantoa texto das colunas
                With dgvItem.Columns(3)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                End With

                'formantoa texto das colunas
                With dgvItem.Columns(4)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                End With

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lists deliveries for the day chosen in dtpData. It passes that day as dd/MM/yyyy text taken
    ''' from the picker's Value, not from its display text.
    ''' </summary>
    Private Sub CarregaGrid4()
        Try
            Dim objVendas As New ClnVendas
            ' For the fifth of March the argument is "05/03/" followed by the four-digit year,
            ' whatever the picker's display format is.
            dgvPedido.DataSource = objVendas.ListaEntrega2(Trim(Format(dtpData.Value, "dd/MM/yyyy"))).Tables(0)

            'Zebrando as linhas
            dgvPedido.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver

            'ajustando a largura das colunas 
            dgvPedido.Columns("Pedido").Width = 50
            dgvPedido.Columns("Cliente").Width = 190
            dgvPedido.Columns("Endereco").Width = 270
            dgvPedido.Columns("tipopedido").Width = 30

            'formantoa texto das colunas
            With dgvPedido.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            'formantoa texto das colunas
            With dgvPedido.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ranks users from the first day of the current month. The text is built by hand, so the month
    ''' is not zero-padded: in month 3 it reads "01/3/" plus the year.
    ''' </summary>
    Private Sub CarregaGrid6()
        Try
            Dim objVendas As New ClnVendas
            dgvRank.DataSource = objVendas.LisRank("01/" + Month(Date.Now).ToString + "/" + Year(Date.Now).ToString).Tables(0)

            'Zebrando as linhas 
            dgvRank.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver

            'ajustando a largura das colunas 
            dgvRank.Columns("Usuario").Width = 70
            ' Total is the value column that Princi_Load later sets to zero for users with low
            ' access.
            dgvRank.Columns("Total").DefaultCellStyle.Format = "C2"
            dgvRank.Columns("Total").Width = 80

            'formantoa texto das colunas
            With dgvRank.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists pending deliveries by passing an empty argument to LstViewEnt. The columns are sized
    ''' by name and aligned by position 0 to 6.
    ''' </summary>
    Private Sub CarregaGrid7()
        Try
            Dim objEntregas As New ClnEntregas
            dgvEntrePen.DataSource = objEntregas.LstViewEnt("").Tables(0)

            'Zebrando as linhas 
            dgvEntrePen.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

            'ajustando a largura das colunas 
            dgvEntrePen.Columns("Pedido").Width = 60
            dgvEntrePen.Columns("Cliente").Width = 50
            dgvEntrePen.Columns("Nome").Width = 170
            dgvEntrePen.Columns("Data").Width = 70
            dgvEntrePen.Columns("Entrega").Width = 70
            dgvEntrePen.Columns("Qtd").Width = 50
            dgvEntrePen.Columns("Produto").Width = 50
            dgvEntrePen.Columns("Descricao").Width = 120
            dgvEntrePen.Columns("Obs").Width = 70
            ' Ten named columns must all exist. The first missing one ends the method through the
            ' empty Catch.
            dgvEntrePen.Columns("SeqPed").Width = 50

            'formantoa texto das colunas
            With dgvEntrePen.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            'formantoa texto das colunas
            With dgvEntrePen.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            'formantoa texto das colunas
            With dgvEntrePen.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            'formantoa texto das colunas
            With dgvEntrePen.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With

            'formantoa texto das colunas
            With dgvEntrePen.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            'formantoa texto das colunas
            With dgvEntrePen.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the default Produto form instance and brings it to the front. Show on a form that is
    ''' already open only activates it again.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Produto.Show()
        Produto.Activate()
    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        ' Login.wPedOrcAbe equal to 1 blocks leaving. Any other value closes Login first and then
        ' this window.
        If Login.wPedOrcAbe = 1 Then
            MessageBox.Show("Existem Pedido Abertos", "Atenção")
        Else
            Login.Close()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Uses the default Clientes instance, so repeated clicks reuse one window rather than opening
    ''' copies.
    ''' </summary>
    Private Sub ClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientesToolStripMenuItem.Click
        Clientes.Show()
        Clientes.Activate()
    End Sub

    Private Sub ProdutosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProdutosToolStripMenuItem.Click
        Produto.Show()
        Produto.Activate()
    End Sub

    ''' <summary>
    ''' Resolves the local host name and takes the first entry of its address list. It rebuilds the
    ''' address from that entry's numeric Address value and returns it as text.
    ''' </summary>
    Public Shared Function ObtemEnderecoIP() As String
        Dim IPHost As Net.IPHostEntry = Net.Dns.GetHostByName(Net.Dns.GetHostName())
        Dim IP As New Net.IPAddress(IPHost.AddressList(0).Address)
        Return IP.ToString
    End Function

    ''' <summary>
    ''' The order matters here. The combos must be set before the grids load, the grids must load
    ''' before rank values are zeroed, and Aguardar must close at the very end.
    ''' </summary>
    Private Sub Princi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TSSLVerSistema.Visible = True
        ' Only when wTermImpNFe is "S" are the two helper programs started. Each is started only
        ' if no process with its name is running, and a failed start is ignored.
        If Login.wTermImpNFe = "S" Then
            PicNFe.Visible = True
            Dim Processos As Process()
            Processos = Process.GetProcessesByName("uninfe")
            If Processos.Length > 0 Then
            Else
                Try
                    System.Diagnostics.Process.Start("C:\Unimake\UniNFe\uninfe.exe")
                Catch ex As Exception

                End Try
            End If

            Processos = Process.GetProcessesByName("ACBrMonitor")
            If Processos.Length > 0 Then

            Else
                Try
                    System.Diagnostics.Process.Start("C:\ACBrMonitorPLUS\ACBrMonitor.exe")
                Catch ex As Exception
                End Try
            End If
        End If

        ' The wait form is shown and repainted now so that it stays visible during the slow
        ' loading steps below.
        Aguardar.Show()
        Aguardar.Refresh()
        ' Shows the character codes of positions 5 to 8 of Login.wChv_Key, with dashes after the
        ' first and third. A key shorter than nine characters makes Substring throw here.
        Label9.Text = "Chave: {" + _
        Asc(Trim(Login.wChv_Key.ToString.Substring(5, 1))).ToString + "-" + _
        Asc(Trim(Login.wChv_Key.ToString.Substring(6, 1))).ToString + _
        Asc(Trim(Login.wChv_Key.ToString.Substring(7, 1))).ToString + "-" + _
        Asc(Trim(Login.wChv_Key.ToString.Substring(8, 1))).ToString + "}"

        ' Index 0 gives cmbCampo and cmbPesquisa a defined text before CarregaGrid reads cmbCampo.
        cmbCampo.SelectedIndex = 0
        cmbPesquisa.SelectedIndex = 0
        'Lendo arquivo de impressoa de consignado.
        Dim linha As String = ""
        wLocalImp = ""
        ' Joins every line of ArqImp.Prn into wLocalImp with no separator between lines. wLocalImp
        ' is cleared first, so a missing file leaves it empty.
        If File.Exists(Application.StartupPath & "\ArqImp.Prn") Then
            Dim arq As New StreamReader(Application.StartupPath & "\ArqImp.Prn")
            linha = arq.ReadLine
            ' In Visual Basic, comparing a string to Nothing with = also matches an empty string.
            ' So reading stops at the first blank line as well as at the end of the file.
            Do Until linha = Nothing
                wLocalImp += linha
                linha = arq.ReadLine
            Loop
            arq.Close()
        End If  '/*/ Fim da leitura

        ToolStripStatusLabel2.Text = Login.UsernameTextBox.Text
        ToolStripStatusLabel3.Text = ObtemEnderecoIP()
        ToolStripStatusLabel1.Text = Date.Now.ToString
        ' Both sides go through dd/MM/yyyy and CDate, which drops the time part. A program date
        ' older than three months gives the first message. Otherwise a date earlier than
        ' wVerSistema gives the second, and anything else shows the latest version text.
        If CDate(Trim(Format(DataAtualizacaoPrograma, "dd/MM/yyyy"))) < CDate(Trim(Format(Date.Now.AddMonths(-3), "dd/MM/yyyy"))) Then
            TSSLVerSistema.Text = "Sistema Pendente de várias Atualizações "
        ElseIf CDate(Trim(Format(DataAtualizacaoPrograma, "dd/MM/yyyy"))) < CDate(Login.wVerSistema) Then
            TSSLVerSistema.ForeColor = Color.Indigo
            TSSLVerSistema.Text = "Esta versão Não esta Atualizada.."
        Else
            TSSLVerSistema.ForeColor = Color.Black
            TSSLVerSistema.Text = "Ult. Atualização Disponibilizada.. " + Login.wVerSistema
        End If

        TextBox1.Focus()
        Aguardar.Refresh()
        ' TextBox1 is normally empty at this point, so the first two grids load with an empty
        ' search text. CarregaGrid3 is not called here because txtNome starts empty.
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid4()
        CarregaGrid6()
        CarregaGrid7()

        ' Users with access below 3 see every rank total as 0. Val turns text that is not numeric
        ' into 0, which also counts as below 3.
        If Val(Login.wAcesso) < 3 Then
            wDados = 0
            'zerando o que vai aparecer nos grids
            For wDados = 0 To dgvRank.RowCount - 1
                dgvRank.Rows(wDados).Cells(1).Value = 0
            Next
        End If

        'Somente os usuarios Administradores
        Try
            ' The same threshold of 3 hides four buttons and disables menu entries. Top-level menu
            ' items are disabled by position, so reordering MenuStrip1 changes which items are
            ' locked.
            If Val(Login.wAcesso) < 3 Then
                PicCompra.Visible = False
                PicEntre.Visible = False
                PicFecha.Visible = False
                PicDespesa.Visible = False
                MenuStrip1.Items(1).Enabled = False
                MenuStrip1.Items(2).Enabled = False
                MenuStrip1.Items(4).Enabled = False
                LançPFuncionáriosToolStripMenuItem.Enabled = False
                TransferenciasToolStripMenuItem.Enabled = False
                FuncionáriosToolStripMenuItem.Enabled = False
                MapaVendasComprasToolStripMenuItem.Enabled = False
                UsuariosToolStripMenuItem.Enabled = False
                BackupToolStripMenuItem.Enabled = False
                RelatóriosToolStripMenuItem.Enabled = False
                MapaDeMovimentacaoToolStripMenuItem.Enabled = False
                EntradaDeProdutosViaNFeToolStripMenuItem.Enabled = False
                EntradaAvulsaDeProdutosToolStripMenuItem.Enabled = False
            End If
        Catch ex As Exception
        End Try

        Try
            Dim objVendas As New ClnVendas
            ' Only the first row of VerifiEmp is used. chave_key goes through Login.Crypt into
            ' wAtiv, and unidade goes into wQualCliente.
            Using dr1 As SqlClient.SqlDataReader = objVendas.VerifiEmp("")
            If dr1.Read() Then
                wAtiv = Login.Crypt(Trim(dr1.Item("chave_key")))
                wQualCliente = Trim(dr1.Item("unidade"))
                Label11.Text = Login.wEmpreNome

                Dim dadosDaColunaImagem As Byte()
                Try
                    ' If the logo column is null, is not a byte array, or holds bytes that are not
                    ' an image, the built-in sol_orca image is shown instead.
                    dadosDaColunaImagem = DirectCast(dr1.Item("LogoEmpresa"), Byte())
                    Dim fotoStream As New MemoryStream(dadosDaColunaImagem)
                    PicLogo.Image = Image.FromStream(fotoStream)
                Catch ex1 As Exception
                    PicLogo.Image = My.Resources.sol_orca
                End Try

            End If
            End Using
        Catch ex As Exception
            ' Any other failure while reading company data, including a failed query, shows this
            ' message, and loading then goes on.
            MessageBox.Show("Acesso negado..")
        End Try


        Label7.ForeColor = Color.White
        Label8.ForeColor = Color.Yellow
        ' wLinha4 codes "01" to "04" each pick a background and label colours. Any other value
        ' falls back to the dark background with gold and white labels.
        If Login.wLinha4 = "01" Then
            Me.BackgroundImage = My.Resources.FundoEscuro
            lblLegenda.BackColor = Color.Transparent
            lblLegenda.ForeColor = Color.Gold
        ElseIf Login.wLinha4 = "02" Then
            Me.BackgroundImage = My.Resources.NTela00
            lblLegenda.BackColor = Color.Transparent
            lblLegenda.ForeColor = Color.Black
            Label8.ForeColor = Color.White
        ElseIf Login.wLinha4 = "03" Then
            Me.BackgroundImage = My.Resources.F04Reduzido
            lblLegenda.ForeColor = Color.Blue
            Label7.ForeColor = Color.Black
            Label8.ForeColor = Color.White
        ElseIf Login.wLinha4 = "04" Then
            lblLegenda.BackColor = Color.Transparent
            lblLegenda.ForeColor = Color.White
            Me.BackgroundImage = My.Resources.FSGDep
            Label7.ForeColor = Color.Black
        Else
            lblLegenda.BackColor = Color.Transparent
            lblLegenda.ForeColor = Color.White
            Me.BackgroundImage = My.Resources.FundoEscuro
            Label7.ForeColor = Color.Gold
            Label8.ForeColor = Color.White
        End If

        ' In December the Christmas background replaces the chosen theme, except for theme "02".
        ' The month text is converted to a number for the comparison.
        If Trim(Date.Now.Month.ToString) = 12 And Login.wLinha4 <> "02" Then
            Me.BackgroundImage = My.Resources.natal
            Label8.ForeColor = Color.White
        End If

        'Criando o arquivo de consulta de status do serviço da NFe
        Try
            ' The file name is "20" followed by yy, MM, hh, mm and ss. For yy 25, MM 07, hh 03, mm
            ' 05 and ss 09 it is 202507030509-ped-sta.xml. If wLocalNFe cannot be opened, the same
            ' name is created in the startup folder.
            ArqNFeST = New StreamWriter(Login.wLocalNFe + "\20" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Format(Date.Now, "hh") + Format(Date.Now, "mm") + Format(Date.Now, "ss") + "-ped-sta.xml")
        Catch ex As Exception
            ArqNFeST = New StreamWriter(Application.StartupPath + "\20" + Format(Date.Now, "yy") + Format(Date.Now, "MM") + Format(Date.Now, "hh") + Format(Date.Now, "mm") + Format(Date.Now, "ss") + "-ped-sta.xml")
        End Try

        ' wwlinhaSt is appended to rather than reset, so whatever it already holds goes into the
        ' file ahead of the XML declaration.
        wwlinhaSt = wwlinhaSt + ("<?xml version='1.0' encoding='UTF-8' ?>" + (ControlChars.NewLine))
        wwlinhaSt = wwlinhaSt + ("<consStatServ versao='" + (Login.wLayoutNFe + ("' xmlns='http://www.portalfiscal.inf.br/nfe'>" + (ControlChars.NewLine))))
        wwlinhaSt = wwlinhaSt + ("<tpAmb>1</tpAmb>" + (ControlChars.NewLine))
        wwlinhaSt = wwlinhaSt + ("<cUF>41</cUF>" + (ControlChars.NewLine))
        wwlinhaSt = wwlinhaSt + ("<tpEmis>1</tpEmis> " + (ControlChars.NewLine))
        wwlinhaSt = wwlinhaSt + ("<xServ>STATUS</xServ>" + (ControlChars.NewLine))
        wwlinhaSt = wwlinhaSt + ("</consStatServ>" + (ControlChars.NewLine))
        ' The request is written in one call and the writer closed at once, so the file is
        ' complete as soon as it appears.
        ArqNFeST.Write(wwlinhaSt)
        ArqNFeST.Close()
        ' The wait form closes only after every step above has run.
        Aguardar.Close()
    End Sub
End Class
