' Runs the main menu form. On load it fills the header labels from state held on the Login form
' and fills four grids. It then reads the company record to get the activation value and the logo,
' applies a background theme chosen by Login.wLinha4, and hides or disables menu items by access
' level. Timer1 keeps a clock label current, and on every twentieth tick it compares the login key
' with the activation value read at load, then reloads the grids. Menu items and picture boxes
' open other forms, either modeless with Show/Activate or modal with ShowDialog. A few handlers
' act on the database directly.
Imports System.data.OleDb
Imports System.data.SqlClient
Imports System.IO
Partial Public Class Pessoal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters. Labels and grids come first, then the company read, the theme,
    ''' the December override, the access restrictions and a second company read. wAtiv must be set
    ''' here before Timer1 reaches its twentieth tick. If VerifiEmp throws, wAtiv keeps whatever
    ''' value it had before.
    ''' </summary>
    Private Sub Pessoal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Login.wTermImpNFe = "S" Then
            PicNFe.Visible = True
        End If
        ' Shows the character codes of the key characters at indexes 5 to 8, so the key must be at
        ' least 9 characters long. Codes 6 and 7 are joined with no separator. For example, "A",
        ' "B", "C", "D" at those indexes give "Chave: {65-6667-68}". A blank character trims to an
        ' empty string, Asc then throws, and nothing here catches it.
        Label3.Text = "Chave: {" & Asc(Trim(Login.wChv_Key.ToString.Substring(5, 1))) & "-" & Asc(Trim(Login.wChv_Key.ToString.Substring(6, 1))) & Asc(Trim(Login.wChv_Key.ToString.Substring(7, 1))) & "-" & Asc(Trim(Login.wChv_Key.ToString.Substring(8, 1))) & "}"
        Label2.Text = "Logado para: " & Login.UsernameTextBox.Text
        Label5.Text = Login.wEmpreNome
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid3()
        CarregaGrid6()
        Try
            Dim wBanc2 As New ClnVendas
            Dim wresult2 As SqlClient.SqlDataReader
            wresult2 = wBanc2.VerifiEmp("")
            ' Only the first row returned is used.
            If wresult2.Read Then
                ' Stores the Login.Crypt result of the trimmed chave_key. Timer1_Tick later
                ' compares its upper-case form with Login.wChv_Key.
                wAtiv = Login.Crypt(Trim(wresult2.Item("chave_key")))
                Try
                    ' A null or unreadable logo throws inside this inner Try, so the form falls
                    ' back to the bundled image instead of showing the outer error message.
                    Dim MImg As Byte() = wresult2.Item("LogoEmpresa")
                    Dim MSt As New MemoryStream(MImg)
                    PicLogo.Image = Image.FromStream(MSt)
                Catch ex As Exception
                    PicLogo.Image = My.Resources.Resources.sol_orca
                End Try
            End If
        Catch ex As Exception
            ' Reached when VerifiEmp fails or chave_key cannot be read. The grids have already
            ' loaded by this point.
            MessageBox.Show("Acesso negado..")
        End Try
        '..........papel de parede

        If Login.wLinha4 = "01" Then
            ' Theme code "01" uses the dark background with a gold, transparent legend.
            Me.BackgroundImage = My.Resources.Resources.FundoEscuro
            lblLegenda.BackColor = Color.Transparent
            lblLegenda.ForeColor = Color.Gold
        ElseIf Login.wLinha4 = "02" Then
            Me.BackgroundImage = My.Resources.Resources.NTela00
            lblLegenda.BackColor = Color.Transparent
            lblLegenda.ForeColor = Color.Black
            Label3.ForeColor = Color.Gold
        ElseIf Login.wLinha4 = "03" Then
            ' Code "03" leaves lblLegenda.BackColor at its designer value, unlike the other
            ' branches.
            Me.BackgroundImage = My.Resources.Resources.F04Reduzido
            lblLegenda.ForeColor = Color.Blue
            Label3.ForeColor = Color.Gold
        ElseIf Login.wLinha4 = "04" Then
            lblLegenda.BackColor = Color.Transparent
            lblLegenda.ForeColor = Color.White
            Me.BackgroundImage = My.Resources.Resources.FSGDep
            Label3.ForeColor = Color.Gold
        Else
            ' Any other code, including an empty one, uses the same background as "01" with a
            ' white legend.
            lblLegenda.BackColor = Color.Transparent
            lblLegenda.ForeColor = Color.White
            Me.BackgroundImage = My.Resources.Resources.FundoEscuro
            Label3.ForeColor = Color.Gold
        End If
        '...natal..
        If Trim((DateTime.Now.Month)) = 12 And Login.wLinha4 <> "02" Then
            ' This runs after the theme choice, so in December it replaces any background except
            ' theme "02". The trimmed month string is compared numerically with 12.
            Me.BackgroundImage = My.Resources.Resources.natal
            Label3.ForeColor = Color.Gold
        End If
        ' Access levels below 4 hide three items entirely.
        If Login.wAcesso < 4 Then
            TransformarPedidoEmOrçamentoToolStripMenuItem.Visible = False
            HistóricoDeExclusõesAlteraçõesToolStripMenuItem.Visible = False
            CorrecaoDeCaixaToolStripMenuItem.Visible = False
        End If
        ' Levels up to 5 keep the external-commands item visible but disabled. Level 3 therefore
        ' loses all four items, levels 4 and 5 lose only the commands item, and level 6 or higher
        ' has everything.
        If Login.wAcesso <= 5 Then
            ComandosExternosToolStripMenuItem.Enabled = False
        End If
        ' Repeats the company lookup, so wAtiv and PicLogo end with the values from this second
        ' read.
        Try
            Dim wBanc As New ClnVendas
            Dim wresult As SqlClient.SqlDataReader
            wresult = wBanc.VerifiEmp("")
            If wresult.Read Then
                wAtiv = Login.Crypt(Trim(wresult.Item("chave_key")))
                Try
                    Dim MImg As Byte() = wresult.Item("LogoEmpresa")
                    Dim MSt As New MemoryStream(MImg)
                    PicLogo.Image = Image.FromStream(MSt)
                Catch ex As Exception
                    PicLogo.Image = My.Resources.Resources.sol_orca
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("Acesso negado..")
        End Try
    End Sub

    Private Sub CupomFiscalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CupomFiscalToolStripMenuItem.Click
        ' ShowDialog blocks this form until the dialog closes.
        Cupom.ShowDialog()
    End Sub


    Private Sub ContasAReceberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContasAReceberToolStripMenuItem.Click
        ' Show followed by Activate brings the default instance to the front even when it is
        ' already open. The other modeless handlers follow the same pattern.
        ContasR.Show()
        ContasR.Activate()
    End Sub

    Private Sub ContasAPagarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContasAPagarToolStripMenuItem.Click
        ContasP.Show()
        ContasP.Activate()
    End Sub

    Private Sub CadastroDeFormaDePagamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CadastroDeFormaDePagamentoToolStripMenuItem.Click
        FormaPgto.Show()
        FormaPgto.Activate()
    End Sub

    Private Sub TransferenciaDeProdutosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferenciaDeProdutosToolStripMenuItem.Click
        Transfer.Show()
        Transfer.Activate()
    End Sub

    Private Sub ComandosExternosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComandosExternosToolStripMenuItem.Click
        ComandoSql.ShowDialog()
    End Sub

    ''' <summary>
    ''' The clock updates on every tick. The key check and the grid refresh run once per 20 ticks,
    ''' so their period is 20 times Timer1.Interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Label1.Text = DateAndTime.Now.ToString
        wApre = wApre + 1
        If wApre = 20 Then
            ' Only wAtiv is upper-cased, so wChv_Key must already be upper case to match. On a
            ' mismatch both Login and this form are closed.
            If Login.wChv_Key.ToString <> wAtiv.ToUpper Then
                MessageBox.Show("Esta versão não foi ativada..")
                Login.Close()
                Me.Close()
            End If
            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()
            CarregaGrid6()
            ' Resetting the counter restarts the 20-tick cycle.
            wApre = 0
        End If
    End Sub

    Private Sub AcertoDeEstoqueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcertoDeEstoqueToolStripMenuItem.Click
        Dim wbanc As New ClnProduto
        ' The empty-string argument is passed as is. The completion message appears whenever
        ' AcertaLocacao returns without throwing, and nothing here catches an exception.
        wbanc.AcertaLocacao("")
        MessageBox.Show("Acerto concluido..", "Acerto de Estoque")
    End Sub

    Private Sub EstatisticasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstatisticasToolStripMenuItem.Click
        Estatisticas.Show()
        Estatisticas.Activate()
    End Sub

    Private Sub AtivaçãoDeSoftWareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtivaçãoDeSoftWareToolStripMenuItem.Click
        AtivSoft.ShowDialog()
    End Sub

    Private Sub BackUpLocalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUpLocalToolStripMenuItem.Click
        ' Refresh forces the wait form to paint before the backup blocks the UI thread.
        Aguardar.Show()
        Aguardar.Refresh()
        '--- definindo nossas variaveis
        Dim caminho As String = ""
        Dim cnn As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand
        '--- onde será feito o backup
        caminho = "C:\Backup\" & DateAndTime.Now.Month & "SGDeposito" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & ".bak"
        '--- abre a conexao
        cnn.ConnectionString = Login.wcxbanco.ToString
        Try
            cnn.Open()
            '--- comando que sera executado
            cmd.Connection = cnn
            ' BACKUP DATABASE writes the file on the SQL Server machine, so the C:\Backup path
            ' refers to that machine's disk. The file name is the month number, "SGDeposito", the
            ' CNPJ without dots, slashes, dashes and spaces, and ".bak". For example, month 3 and
            ' CNPJ "12.345.678/0001-90" give C:\Backup\3SGDeposito12345678000190.bak. WITH INIT
            ' overwrites an existing file, so the same month in the next year replaces it.
            Dim sql As String = "BACKUP DATABASE [DB_Deposito] to disk = @caminho WITH INIT"
            cmd.CommandText = sql
            ' The path is sent as a parameter rather than joined into the SQL text.
            cmd.Parameters.AddWithValue("@caminho", caminho)
            ' executando o backup
            cmd.ExecuteNonQuery()
            ' fecha a conexao
            cnn.Close()
            Aguardar.Close()
            MsgBox("BackUp realizado.")
        Catch ex As Exception
            Aguardar.Close()
            ' On failure the wait form is closed first so it does not stay on screen over the
            ' error.
            MsgBox("Erro ao efetuar cópia de segurança" + vbNewLine + ex.Message)
        Finally
            ' fecha a conexao
            cnn.Close()
        End Try
    End Sub

    Private Sub PrevisãoDeComprasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevisãoDeComprasToolStripMenuItem.Click
        MapaCompra.Show()
        MapaCompra.Activate()
    End Sub

    Private Sub CompactaçãoDoBancoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompactaçãoDoBancoToolStripMenuItem.Click
        Try
            Dim wpergunta As String
            ' The caption shows the cutoff date, which is today minus 150 days in dd/MM/yyyy
            ' format.
            wpergunta = MessageBox.Show("Confirma Compactação de Dados? ", "* Compactação de Dados Até : " & Trim(Format(DateAndTime.Now.AddDays(-150), "dd/MM/yyyy")), MessageBoxButtons.YesNo)
            ' Anything other than Yes leaves the data untouched.
            If wpergunta = DialogResult.Yes Then
                ' Three compaction calls run in this order with the same cutoff. The empty Catch
                ' means a failure in any call ends silently, possibly after earlier calls have
                ' already finished.
                Dim wBanc As New ClnVendas
                wBanc.CompactaItemEn(Trim(Format(DateAndTime.Now.AddDays(-150), "dd/MM/yyyy")))
                wBanc.CompactaItem(Trim(Format(DateAndTime.Now.AddDays(-150), "dd/MM/yyyy")))
                wBanc.CompactaPed(Trim(Format(DateAndTime.Now.AddDays(-150), "dd/MM/yyyy")))
                MessageBox.Show("..Ok..", "Concluido..")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CalendárioDeVendasDasLojasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendárioDeVendasDasLojasToolStripMenuItem.Click
        PrevFinanceira.ShowDialog()
    End Sub

    Private Sub GerarCréditosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GerarCréditosToolStripMenuItem.Click
        LancCreditos.ShowDialog()
    End Sub

    Private Sub ValeTransporteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValeTransporteToolStripMenuItem.Click
        ValeTransporte.ShowDialog()
    End Sub

    Private Sub FolhaDePgtoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolhaDePgtoToolStripMenuItem.Click
        ' The menu item uses Show alone, while PicFolha_Click also activates the form.
        FolhaPgto.Show()
    End Sub

    Private Sub RelatórioDeEntregasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelatórioDeEntregasToolStripMenuItem.Click
        RelEntregas.Show()
        RelEntregas.Activate()
    End Sub

    Private Sub AlteraçãoDeSenhaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlteraçãoDeSenhaToolStripMenuItem.Click
        Senha.ShowDialog()
    End Sub

    Private Sub LançamentoDeDespesasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LançamentoDeDespesasToolStripMenuItem.Click
        DespFun.Show()
    End Sub

    Private Sub FolhaCaixaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolhaCaixaToolStripMenuItem.Click
        FolhaCaixa.ShowDialog()
    End Sub

    Private Sub FechamentoDeCaixaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FechamentoDeCaixaToolStripMenuItem.Click
        FecCaixa.Show()
    End Sub



    Private Sub EnviarArquivosFiscaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarArquivosFiscaisToolStripMenuItem.Click
        CompactArq.ShowDialog()
    End Sub

    Private Sub DebloquearPedidoOrçamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebloquearPedidoOrçamentoToolStripMenuItem.Click
        ' The string "0" becomes the InputBox default. Cancel returns an empty string, which skips
        ' the whole block.
        Dim wdefault As String = 0
        Dim wPrompt As String = "Informe o Numero do Pedido/Orçamento: "
        Dim wTitle As String = "Desbloqueio de Pedido/Orçamento"
        Dim wvalor = InputBox(wPrompt, wTitle, wdefault, 200, 200)
        If wvalor <> "" Then
            Try
                Dim wbanc As New ClnVendas
                With wbanc
                    ' Non-numeric input such as "12a" makes CInt throw. The empty Catch then skips
                    ' the unlock and the message without telling the user.
                    .NumPedido = CInt(wvalor)
                End With
                wbanc.DesbloqueiaPed()
                MessageBox.Show("Pedido/Orçamento numero: " & wvalor, "Desbloqueado..")
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub PicFolha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFolha.Click
        FolhaPgto.Show()
        FolhaPgto.Activate()
    End Sub

    Private Sub PicFuncionario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFuncionario.Click
        Funcionarios.Show()
        Funcionarios.Activate()
    End Sub

    Private Sub PicCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicCliente.Click
        Clientes.Show()
        Clientes.Activate()
    End Sub

    Private Sub PicFechamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFechamento.Click
        FecCaixa.Show()
        FecCaixa.Activate()
    End Sub

    Private Sub PicSuporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSuporte.Click
        Suporte.ShowDialog()
    End Sub

    ''' <summary>
    ''' These hover handlers write a description of each picture box into lblLegenda.
    ''' </summary>
    Private Sub PicFolha_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFolha.MouseHover
        lblLegenda.Text = "Módulo de Folha de Pagamento"
    End Sub

    Private Sub PicCliente_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicCliente.MouseHover
        lblLegenda.Text = "Módulo de Cadastro de Clientes"
    End Sub

    Private Sub PicFuncionario_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFuncionario.MouseHover
        lblLegenda.Text = "Módulo de Cadastro de Funcionários"
    End Sub

    Private Sub PicFechamento_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFechamento.MouseHover
        lblLegenda.Text = "Fechamento de Caixa"
    End Sub

    Private Sub PicSuporte_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSuporte.MouseHover
        lblLegenda.Text = "Solicitação de Suporte para Peltebex Up"
    End Sub

    ''' <summary>
    ''' Hovering over the form itself resets the legend.
    ''' </summary>
    Private Sub Pessoal_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        lblLegenda.Text = "..."
    End Sub

    Private Sub TransformarPedidoEmOrçamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransformarPedidoEmOrçamentoToolStripMenuItem.Click
        Dim wPrompt As String = "Informe o Numero do Pedido "
        Dim wTitle As String = "Transformar Pedido em Orçamento"
        Dim wdefault As String = 0
        Dim wvalor = InputBox(wPrompt, wTitle, wdefault, 200, 200)
        If wvalor <> "" Then
            Dim wbanc As New ClnVendas
            Try
                With wbanc
                    .NumPedido = CInt(wvalor)
                End With
                ' NumPedido is set from the converted number, but the raw input string is also
                ' passed to TrPedidoXOrcamento.
                wbanc.TrPedidoXOrcamento(wvalor)
            Catch ex As Exception
            End Try
            ' The log entry sits in its own Try, so it is written even when the conversion above
            ' failed. For example, input "abc" still records "Pedido abc foi transformado em
            ' Orçamento".
            Dim bancologin As New ClnLogin
            With bancologin
                .Usuario = Login.UsernameTextBox.Text
                .Ocorrencia = "Pedido " & wvalor & " foi transformado em Orçamento"
            End With
            Try
                ' A failure to write the log is ignored.
                bancologin.GravOcorrencia()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub ProdutosComEstoqueEmFaltaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProdutosComEstoqueEmFaltaToolStripMenuItem.Click
        TelaEstMinimo.ShowDialog()
    End Sub

    Private Sub HistóricoDeExclusõesAlteraçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistóricoDeExclusõesAlteraçõesToolStripMenuItem.Click
        RegAtivExc.ShowDialog()
    End Sub

    Private Sub RegistroDoSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistroDoSistemaToolStripMenuItem.Click
        Conf.ShowDialog()
    End Sub

    Private Sub TabelaNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabelaNToolStripMenuItem.Click
        CadNCM.Show()
        CadNCM.Activate()
    End Sub

    Private Sub EntradaDeProdutosViaNFeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntradaDeProdutosViaNFeToolStripMenuItem.Click
        LerNFe.ShowDialog()
    End Sub

    Private Sub CancelamentoDeNFeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelamentoDeNFeToolStripMenuItem.Click
        CancNFe.ShowDialog()
    End Sub

    Private Sub CorrecaoDeCaixaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorrecaoDeCaixaToolStripMenuItem.Click
        ' Only reachable at access level 4 or higher, because Pessoal_Load hides this item
        ' otherwise.
        Caixa.ShowDialog()
    End Sub

    Private Sub RelatorioTributarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelatorioTributarioToolStripMenuItem.Click
        RelatorioTrib.ShowDialog()
    End Sub

    Private Sub MapaDePosicaoDeEstoqueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapaDePosicaoDeEstoqueToolStripMenuItem.Click
        MapaVendas.ShowDialog()
    End Sub

    Private Sub MovimentaçãoAvulsaDeProdutosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimentaçãoAvulsaDeProdutosToolStripMenuItem.Click
        MovAvulsa.ShowDialog()
    End Sub

End Class
