' Start, sign-in, the two main menus (Princi, Pessoal) and the shared utilities (Senha, Suporte, Conf,
' ComandoSql, CompactArq). Each test leaves the menus it opened closed again.
Public Class MenusTests
    ''' <summary>
    ''' Tags every row a test inserts (order name, user login, group, product) so the cleanups
    ''' delete by it. xUnit builds a new instance for each test, so each test gets its own value.
    ''' </summary>
    Private marca As String = "mnt" & (Now.Ticks Mod 100000000)

    ''' <summary>
    ''' Inserts an order tagged with marca, dated dias days back (0 gives now). It takes the given
    ''' estatus, valor 200, discount 10 and PedidoAbre "S", and returns the highest numpedido under
    ''' the tag.
    ''' </summary>
    Private Function NovoPedido(ByVal estatus As String, Optional ByVal dias As Integer = 0) As Integer
        ApoioTelas.Executa("insert into pedido (data, nome, endereco, enderecoent, bairro, telefone, valor, descontoval, estatus, controle, cond_ped, disponivel, impresso, PedidoAbre) values (getdate() - @p2, @p0, 'RUA DAS FLORES 10', 'RUA DAS FLORES 10', 'CENTRO', '11 5555-0000', 200, 10, @p1, ' ', 'E', 'D', 'N', 'S')", marca, estatus, dias)
        Return ApoioTelas.Escalar("select max(numpedido) from pedido where nome = @p0", marca)
    End Function

    ' Login as the user sees it (its buttons answer only while it is shown): a Login that Ambiente loaded
    ' without showing is replaced by one shown once, as at the program's start, whose Load reads the files.
    Private Shared Sub MostraLogin()
        If Not Ambiente.Login.IsHandleCreated Then Ambiente.Login.Dispose()
        Ambiente.Login.Show()
        Ambiente.Prepara()
    End Sub

    Private Sub NovoUsuario(ByVal senha As String, ByVal acesso As Integer)
        ' The password is stored as Login.Crypt gives it, with the row dated yesterday and estatus
        ' "A".
        ApoioTelas.Executa("insert into Usuarios (login, senha, acesso, data, estatus) values (@p0, @p1, @p2, getdate() - 1, 'A')", marca, Ambiente.Login.Crypt(senha), acesso)
    End Sub

    Private Sub Limpa()
        ' Items and deliveries go first: their subqueries find the orders by name in pedido, so
        ' deleting pedido first would leave them behind.
        ApoioTelas.Executa("delete from Entregas where numpedido in (select numpedido from pedido where nome = @p0)", marca)
        ApoioTelas.Executa("delete from Det_Pedido where numpedido in (select numpedido from pedido where nome = @p0)", marca)
        ApoioTelas.Executa("delete from pedido where nome = @p0", marca)
        ApoioTelas.Executa("delete from Usuarios where login = @p0", marca)
    End Sub

    ' Polls ENT.Txt in a folder of its own while acao runs: the commands the program hands the ACBr monitor.
    Private Shared Function ComandosACBr(ByVal acao As Action) As List(Of String)
        ' A fresh folder per call, named by ticks. The current ACBr folder is kept so the Finally
        ' can restore it.
        Dim pasta = Path.Combine(Path.GetTempPath(), "acbr" & Now.Ticks), antes = Ambiente.Login.wLocalACBr
        Directory.CreateDirectory(pasta)
        Dim lidos As New List(Of String), fim = False
        ' The reader records a content only when it is non-empty and differs from the last one
        ' recorded. So a command that stays in the file counts once, and two equal commands in a
        ' row count as one.
        Dim leitor As New Threading.Thread(Sub()
                                               Do Until fim
                                                   Try
                                                       ' A missing or locked file throws IOException, which
                                                       ' the empty Catch swallows until the next poll.
                                                       Dim t = File.ReadAllText(Path.Combine(pasta, "ENT.Txt")).Trim()
                                                       SyncLock lidos
                                                           If t <> "" AndAlso (lidos.Count = 0 OrElse lidos.Last <> t) Then lidos.Add(t)
                                                       End SyncLock
                                                   Catch ex As IOException
                                                   End Try
                                                   Threading.Thread.Sleep(50)
                                               Loop
                                           End Sub)
        ' From here on the program writes its commands into the temp folder.
        Ambiente.Login.wLocalACBr = pasta
        Try
            leitor.Start()
            acao()
            ' The pause gives the reader time to catch the last command written before acao
            ' returned.
            Threading.Thread.Sleep(300)
        Finally
            ' Setting fim ends the loop, and Join waits for it, so lidos is no longer touched once
            ' returned.
            fim = True
            leitor.Join()
            Ambiente.Login.wLocalACBr = antes
            Directory.Delete(pasta, True)
        End Try
        Return lidos
    End Function

    ' Login_Load takes the database and folders from the run folder's settings files.
    <Fact>
    Public Sub LoginLeOsArquivosDaPastaDoPrograma()
        Ambiente.Prepara()
        Dim pasta = Application.StartupPath & "/"
        ' SYREVEL_CATALOGO can override the catalog. The expected string swaps it in for
        ' DB_Deposito read from Banco.txt.
        Dim catalogo = If(Environment.GetEnvironmentVariable("SYREVEL_CATALOGO"), "DB_Deposito")
        Assert.Contains(File.ReadAllText(pasta & "Banco.txt").Trim().Replace("DB_Deposito", catalogo) & "user id=sa;pwd=SENHA_SA", Ambiente.Login.wcxbanco)
        Assert.Equal(File.ReadAllText(pasta & "LocalACBr.Prn").Trim(), Ambiente.Login.wLocalACBr)
        ' Only the second line of ArqFiscal.Txt holds the fiscal e-mail.
        Assert.Equal(File.ReadAllLines(pasta & "ArqFiscal.Txt")(1), Ambiente.Login.wEmailFiscal)
        Assert.Equal(File.ReadAllText(pasta & "SGDepositoCFG.txt").Trim(), Ambiente.Login.wLinha4)
    End Sub

    ' A level-7 user with the Vendas choice reaches Princi; the user's row is read into Login.
    <Fact>
    Public Sub EntrarComNivel7AbreOPrincipal()
        MostraLogin()
        NovoUsuario("abc12", 7)
        Try
            Ambiente.Login.UsernameTextBox.Text = marca
            Ambiente.Login.PasswordTextBox.Text = "abc12"
            ' Index 0 is the Vendas choice that leads to Princi.
            Ambiente.Login.ComboBox1.SelectedIndex = 0
            Ambiente.Login.btnOk.PerformClick()
            Assert.True(SYREVEL.My.MyProject.Forms.Princi.Visible)
            Assert.Equal(marca, Ambiente.Login.wUsuario)
            ' wAcesso holds the level as text.
            Assert.Equal("7", Ambiente.Login.wAcesso)
        Finally
            ' Princi is closed so a later test can show it again.
            SYREVEL.My.MyProject.Forms.Princi.Close()
            Limpa()
        End Try
    End Sub

    ' An unknown user and a wrong password are refused and open nothing.
    <Fact>
    Public Sub EntrarRecusaUsuarioDesconhecidoESenhaErrada()
        MostraLogin()
        NovoUsuario("abc12", 7)
        Try
            ' The name with an extra "x" has no Usuarios row. The second try uses the right name
            ' with a wrong password, and each gives its own message.
            Ambiente.Login.UsernameTextBox.Text = marca & "x"
            Ambiente.Login.PasswordTextBox.Text = "abc12"
            Assert.Equal({"Usuário não Cadastrado..!!!"}, ApoioTelas.Responde(DialogResult.OK, Sub() Ambiente.Login.btnOk.PerformClick()))
            Ambiente.Login.UsernameTextBox.Text = marca
            Ambiente.Login.PasswordTextBox.Text = "abc13"
            Assert.Equal({"Senha Inválidos ou Usuário sem permissão de acesso ao Sistema..!"}, ApoioTelas.Responde(DialogResult.OK, Sub() Ambiente.Login.btnOk.PerformClick()))
            ' Neither menu may be open after both refusals.
            Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is SYREVEL.Princi OrElse TypeOf f Is SYREVEL.Pessoal))
        Finally
            Limpa()
        End Try
    End Sub

    ' "suporte" with this month's password reaches Pessoal at level 10 without a Usuarios row.
    <Fact>
    Public Sub SuporteEntraNoAdministrativoComNivel10()
        MostraLogin()
        Ambiente.Login.UsernameTextBox.Text = "suporte"
        ' The password depends on the month, so it is built from Now.Month.
        Ambiente.Login.PasswordTextBox.Text = "mestre" & Now.Month & "01"
        Try
            Ambiente.Login.btnOk.PerformClick()
            Assert.True(SYREVEL.My.MyProject.Forms.Pessoal.Visible)
            Assert.Equal("10", Ambiente.Login.wAcesso)
            ' Level 10 enables the external commands item.
            Assert.True(SYREVEL.My.MyProject.Forms.Pessoal.ComandosExternosToolStripMenuItem.Enabled)
        Finally
            SYREVEL.My.MyProject.Forms.Pessoal.Close()
        End Try
    End Sub

    ' "fim" with this month's password empties the movements after a Yes. It runs in a catalog of its
    ' own (the stand-in creates it on first use), so no other data is lost.
    <Fact>
    Public Sub FimApagaOsMovimentosDepoisDoSim()
        MostraLogin()
        Dim antes = Ambiente.Login.wcxbanco
        ' Appending "_Zerar" to the catalog makes the deletion run on a separate database.
        ' wcxbanco is put back in the Finally.
        Dim b As New SqlClient.SqlConnectionStringBuilder(antes)
        b.InitialCatalog &= "_Zerar"
        Ambiente.Login.wcxbanco = b.ConnectionString
        Try
            ' These caixa, ContasR and pedido rows go into the _Zerar catalog and give the
            ' deletion something to remove.
            ApoioTelas.Executa("insert into caixa (dataoper, descricao, valor, usuario) values (getdate(), 'VENDA', 50, 'x')")
            ApoioTelas.Executa("insert into ContasR (data, valor, descricao, controle) values (getdate(), 30, 'BOLETO', 'A')")
            NovoPedido("P")
            Ambiente.Login.UsernameTextBox.Text = "fim"
            Ambiente.Login.PasswordTextBox.Text = "fim" & Now.Month & "del"
            ' Yes answers the confirmation, and both messages come back in order.
            Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() Ambiente.Login.btnOk.PerformClick())
            Assert.Equal({"Confirma Eliminar Registros do BD? ", "Registro excluído com sucesso"}, msgs)
            Assert.Equal(0, ApoioTelas.Escalar("select count(*) from caixa"))
            Assert.Equal(0, ApoioTelas.Escalar("select count(*) from ContasR"))
            ' The order is not deleted; its estatus is expected to become "O".
            Assert.Equal("O", Trim(ApoioTelas.Escalar("select estatus from pedido where nome = @p0", marca)))
        Finally
            Ambiente.Login.wcxbanco = antes
        End Try
    End Sub

    ' Change user closes the menu and brings Login back.
    <Fact>
    Public Sub TrocaDeUsuarioFechaOMenuEVoltaAoLogin()
        MostraLogin()
        ' Login is hidden first, so the Visible check proves the menu item brought it back.
        Ambiente.Login.Hide()
        Dim p = SYREVEL.My.MyProject.Forms.Princi
        p.Show()
        p.TrocaDeUsuárioToolStripMenuItem.PerformClick()
        Assert.True(p.IsDisposed)
        Assert.True(Ambiente.Login.Visible)
        ' Hidden again, so later tests start with Login off screen.
        Ambiente.Login.Hide()
    End Sub

    ' Sair is refused while an order is open, and the menu stays.
    <Fact>
    Public Sub SairRecusadoComPedidoAberto()
        Ambiente.Prepara()
        Dim p = SYREVEL.My.MyProject.Forms.Pessoal
        ' One open order is enough for the refusal. The Finally sets it back to 0 so that Close
        ' can run.
        Ambiente.Login.wPedOrcAbe = 1
        Try
            p.Show()
            Assert.Equal({"Existem Pedido Abertos"}, ApoioTelas.Responde(DialogResult.OK, Sub() p.SairToolStripMenuItem.PerformClick()))
            Assert.True(p.Visible)
        Finally
            Ambiente.Login.wPedOrcAbe = 0
            p.Close()
        End Try
    End Sub

    ' The quote and order grids follow the field, the text and the date.
    <Fact>
    Public Sub GradesDePedidosFiltramPorCampoTextoEData()
        Ambiente.Prepara()
        Dim orc = NovoPedido("O"), ped = NovoPedido("P")
        Dim p = SYREVEL.My.MyProject.Forms.Princi
        Try
            p.Show()
            p.cmbCampo.Text = "Nome"
            p.TextBox1.Text = marca
            ' dgv lists quotes (estatus "O") and dgv2 lists orders ("P"). Filtering by this name
            ' leaves only this test's one of each.
            Assert.Equal({orc}, p.dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("numpedido").Value)))
            Assert.Equal({ped}, p.dgv2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("numpedido").Value)))
            ' Total is valor less descontoval: 200 - 10 = 190.
            Assert.Equal(190D, CDec(p.dgv2.Rows(0).Cells("Total").Value))
            Assert.Equal("C2", p.dgv2.Columns("Total").DefaultCellStyle.Format)
            ' Both orders are dated today, so tomorrow's date empties both grids.
            p.dtpData.Value = Today.AddDays(1)
            Assert.Equal(0, p.dgv.RowCount + p.dgv2.RowCount)
        Finally
            p.Close()
            Limpa()
        End Try
    End Sub

    ' By number or by value, each grid keeps the orders whose number or value begins with the text typed.
    <Fact>
    Public Sub GradesDePedidosFiltramPorNumeroEValor()
        Ambiente.Prepara()
        Dim orc = {NovoPedido("O"), NovoPedido("O")}, ped = {NovoPedido("P"), NovoPedido("P")}
        ' Only the first quote and the first order get value 90. The others keep 200, which does
        ' not begin with "90".
        ApoioTelas.Executa("update pedido set valor = 90 where numpedido in (@p0, @p1)", orc(0), ped(0))
        Dim p = SYREVEL.My.MyProject.Forms.Princi
        ' Keeps only rows named marca, so orders from other data do not change the results.
        Dim numeros = Function(g As DataGridView) g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Trim(r.Cells("nome").Value) = marca).Select(Function(r) CInt(r.Cells("numpedido").Value))
        Try
            p.Show()
            p.cmbCampo.Text = "Valor"
            p.TextBox1.Text = "90"
            Assert.Equal({orc(0)}, numeros(p.dgv))
            Assert.Equal({ped(0)}, numeros(p.dgv2))
            p.cmbCampo.Text = "NumPedido"
            p.TextBox1.Text = CStr(orc(1))
            Assert.Equal({orc(1)}, numeros(p.dgv))
            p.TextBox1.Text = CStr(ped(1))
            Assert.Equal({ped(1)}, numeros(p.dgv2))
        Finally
            p.Close()
            Limpa()
        End Try
    End Sub

    ' Typing a product name shows its price and photo.
    <Fact>
    Public Sub PesquisaDeProdutoMostraPrecoEFoto()
        Ambiente.Prepara()
        Dim foto As Byte()
        ' An 8 × 6 PNG built in memory serves as the product photo, so the size shown on screen
        ' can be checked.
        Using bmp As New Drawing.Bitmap(8, 6), ms As New MemoryStream()
            bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
            foto = ms.ToArray()
        End Using
        ' The product needs a group. One tagged with marca is created and looked up by name in the
        ' insert below.
        ApoioTelas.Executa("insert into GrupoPro (Grupo, Descricao) values (@p0, @p0)", marca)
        ApoioTelas.Executa("insert into produtos (descricao, qtd, locacao, venda, atacado, unidade, estatus, cod_gru, FotoProduto) values (@p0, 5, 0, 12.5, 11, 'UN', 'A', (select max(cod_gru) from GrupoPro where Grupo = @p2), @p1)", marca & " PARAFUSO", foto, marca)
        Dim p = SYREVEL.My.MyProject.Forms.Princi
        Try
            p.Show()
            p.txtNome.Text = marca
            Assert.Equal(marca & " PARAFUSO", p.Label7.Text)
            ' FormatCurrency follows the current culture, so the expectation is built the same way
            ' rather than written out.
            Assert.Equal(FormatCurrency(12.5, 2), p.Label8.Text)
            Assert.Equal(New Drawing.Size(8, 6), p.picFoto.Image.Size)
        Finally
            p.Close()
            ApoioTelas.Executa("delete from produtos where descricao = @p0", marca & " PARAFUSO")
            ApoioTelas.Executa("delete from GrupoPro where Grupo = @p0", marca)
        End Try
    End Sub

    ' The dashboards show today's programmed deliveries, pending deliveries and the month's ranking.
    <Fact>
    Public Sub PaineisMostramEntregasERanking()
        Ambiente.Prepara()
        Dim ped = NovoPedido("P")
        ApoioTelas.Executa("insert into Cliente (Nome) values (@p0)", marca)
        ' A delivery dated today with an empty estatus, expected both among today's deliveries and
        ' among the pending ones.
        ApoioTelas.Executa("insert into Entregas (data, numpedido, cod_pro, qtd, estatus, DescPro, seqped) values (@p1, @p0, 1, 2, '', 'TIJOLO', 1)", ped, Today)
        ' A VENDA of 123.45 under user marca gives the ranking a row of its own.
        ApoioTelas.Executa("insert into caixa (dataoper, descricao, valor, usuario) values (getdate(), 'VENDA', 123.45, @p0)", marca)
        Dim p = SYREVEL.My.MyProject.Forms.Princi
        Try
            p.Show()
            Assert.Contains(ped, p.dgvPedido.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("Pedido").Value)))
            Assert.Contains(ped, p.dgvEntrePen.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("Pedido").Value)))
            ' Single: the user must have exactly one ranking row.
            Dim rank = p.dgvRank.Rows.Cast(Of DataGridViewRow).Single(Function(r) Trim(r.Cells("Usuario").Value) = marca)
            Assert.Equal(123.45D, CDec(rank.Cells("Total").Value))
            Assert.Equal("C2", p.dgvRank.Columns("Total").DefaultCellStyle.Format)
        Finally
            p.Close()
            ApoioTelas.Executa("delete from caixa where usuario = @p0", marca)
            ApoioTelas.Executa("delete from Cliente where Nome = @p0", marca)
            Limpa()
        End Try
    End Sub

    ' The activation check stays in force: at the 40th tick without a stored key Princi says so and closes.
    <Fact>
    Public Sub SemAtivacaoOPrincipalFechaNoTick40()
        Ambiente.Prepara()
        Dim p = SYREVEL.My.MyProject.Forms.Princi
        p.Show()
        ' With wApre at 39, the tick invoked next is the 40th.
        p.wApre = 39
        ' Timer1_Tick is private, so it is found by reflection and invoked with no sender.
        Dim tick = GetType(SYREVEL.Princi).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.Equal({"Esta versão não foi ativada.."}, ApoioTelas.Responde(DialogResult.OK, Sub() tick.Invoke(p, {Nothing, EventArgs.Empty})))
        ' Princi must be disposed after the message.
        Assert.True(p.IsDisposed)
    End Sub

    ' Backup of the database to the drive the user types.
    <Fact>
    Public Sub BackupDoPrincipalNaUnidadeEscolhida()
        Ambiente.Prepara()
        Dim p = SYREVEL.My.MyProject.Forms.Princi
        Try
            p.Show()
            ' "T" is passed to Atende as the typed drive, and the closing message is answered with
            ' OK.
            Assert.Equal({"BackUp realizado."}, ApoioTelas.Atende("T", DialogResult.OK, Sub() p.BackupToolStripMenuItem.PerformClick()))
        Finally
            p.Close()
        End Try
    End Sub

    ' The chosen cancelled CF-e goes to the ACBr monitor for its cancellation extract.
    <Fact>
    Public Sub ReimprimeCupomSATCancelado()
        Ambiente.Prepara()
        ' A cancelled CF-e file with the ADC prefix and marca goes into the program's
        ' CFesCancelados folder. It is deleted in the Finally.
        Dim arq = Path.Combine(Application.StartupPath, "CFesCancelados", "ADC" & marca & ".xml")
        File.WriteAllText(arq, "<CFeCanc><infCFe Id=""CFe35000""/></CFeCanc>")
        Dim p = SYREVEL.My.MyProject.Forms.Princi, fisc = Ambiente.Login.wCupomFisc
        ' wCupomFisc is set to "I" for the test and restored in the Finally.
        Ambiente.Login.wCupomFisc = "I"
        Try
            p.Show()
            ' The file's path is given as the choice. ComandosACBr collects what reaches ENT.Txt
            ' meanwhile.
            Dim cmds = ComandosACBr(Sub() ApoioTelas.Atende(arq, DialogResult.OK, Sub() p.BuscarCupomSATCanceladoToolStripMenuItem.PerformClick()))
            ' Exactly one command, carrying the file path twice.
            Assert.Equal({"SAT.ImprimirExtratoCancelamento(" & arq & "," & arq & ")"}, cmds)
        Finally
            Ambiente.Login.wCupomFisc = fisc
            p.Close()
            File.Delete(arq)
        End Try
    End Sub

    ' Without the manual the help item says so; at load Princi asks UniNFe for the service status.
    <Fact>
    Public Sub AjudaSemManualAvisaEStatusDaNFeNaCarga()
        Ambiente.Prepara()
        ' wLocalNFe points at a temp folder, so the status request Princi writes on load can be
        ' found and then deleted.
        Dim pasta = Path.Combine(Path.GetTempPath(), "nfe" & marca), antes = Ambiente.Login.wLocalNFe
        Directory.CreateDirectory(pasta)
        Ambiente.Login.wLocalNFe = pasta
        Dim p = SYREVEL.My.MyProject.Forms.Princi
        Try
            p.Show()
            ' Single: the load must write exactly one *-ped-sta.xml.
            Assert.Contains("<xServ>STATUS</xServ>", File.ReadAllText(Directory.GetFiles(pasta, "*-ped-sta.xml").Single()))
            Assert.Equal({"Não esta disponivel o Manual do Sistema. Entrar em Contato com Suporte."}, ApoioTelas.Responde(DialogResult.OK, Sub() p.AjudaToolStripMenuItem.PerformClick()))
        Finally
            Ambiente.Login.wLocalNFe = antes
            p.Close()
            Directory.Delete(pasta, True)
        End Try
    End Sub

    ' Opens each item of a menu (and each picture) and closes the screens it opened; returns what failed.
    Private Shared Function AbreTodos(ByVal menu As Form, ByVal fora As String(), ByVal figuras As Control()) As List(Of String)
        Dim falhas As New List(Of String)
        ' Top-level items without a dropdown count as themselves; the others give their direct
        ' dropdown items, one level deep. Disabled items and names in fora are dropped. Pictures
        ' come last: PicNFe gets a double click, the rest a single click.
        Dim itens = menu.Controls.OfType(Of MenuStrip).Single().Items.OfType(Of ToolStripMenuItem) _
            .SelectMany(Function(t) If(t.DropDownItems.Count = 0, {t}, t.DropDownItems.OfType(Of ToolStripMenuItem).ToArray())) _
            .Where(Function(i) i.Enabled AndAlso Not fora.Contains(i.Name)).Select(Function(i) New KeyValuePair(Of String, Action)(i.Name, AddressOf i.PerformClick)) _
            .Concat(figuras.Select(Function(f) New KeyValuePair(Of String, Action)(f.Name, Sub() If f.Name = "PicNFe" Then Apoio.Duplo(f) Else Apoio.Clique(f)))).ToList()
        For Each item In itens
            ' The forms open before the action are kept, so any form open afterwards came from it.
            Dim antes = Application.OpenForms.Cast(Of Form).ToList()
            Dim vistas As New List(Of String)
            Try
                ' Message boxes raised by the action are answered with an empty text and OK.
                ApoioTelas.Atende("", DialogResult.OK, Sub()
                                                 ' A modal screen would block PerformClick until
                                                 ' closed. So a 400 ms timer, ticking inside the
                                                 ' modal loop, closes each new modal form other than
                                                 ' a message box and records its type.
                                                 Dim fecha As New Timer With {.Interval = 400}
                                                 AddHandler fecha.Tick, Sub()
                                                                            For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not antes.Contains(x) AndAlso x.Modal AndAlso x.GetType.Name <> "MessageBoxForm").ToList()
                                                                                vistas.Add(f.GetType.Name) : f.Close()
                                                                            Next
                                                                        End Sub
                                                 fecha.Start()
                                                 item.Value.Invoke()
                                                 ' Disposing the timer once the action returns stops
                                                 ' it from closing later screens.
                                                 fecha.Dispose()
                                             End Sub)
                ' New screens that were not modal are still open here; they are recorded and
                ' closed.
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not antes.Contains(x)).ToList()
                    vistas.Add(f.GetType.Name) : f.Close()
                Next
                ' An item fails when it opened no screen or when an unhandled-exception dialog was
                ' among those closed.
                If vistas.Count = 0 OrElse vistas.Contains("ThreadExceptionDialog") Then falhas.Add(item.Key & ": " & String.Join(",", vistas))
            Catch ex As Exception
                ' The inner exception, when present, is reported in place of the outer one. New
                ' screens are then closed so the next item starts from the same set of forms.
                falhas.Add(item.Key & ": " & If(ex.InnerException, ex).GetType.Name & " " & If(ex.InnerException, ex).Message)
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not antes.Contains(x)).ToList()
                    f.Close()
                Next
            End Try
        Next
        Return falhas
    End Function



    ' Payables and receivables due show in Pessoal's dashboards.
    <Fact>
    Public Sub PaineisDoAdministrativoMostramContasAVencer()
        Ambiente.Prepara()
        ApoioTelas.Executa("insert into Fornecedor (razao) values (@p0)", marca)
        ApoioTelas.Executa("insert into Cliente (Nome) values (@p0)", marca)
        ' A payable due yesterday and open ("A"), linked to the supplier just created and
        ' described by marca.
        ApoioTelas.Executa("insert into ContasP (data, codigo, valor, descricao, controle, documento, tipodoc) values (getdate() - 1, (select max(cod_for) from Fornecedor where razao = @p0), 75, @p0, 'A', '123', 'BOLETO')", marca)
        ' A receivable due yesterday and open, linked to the client just created.
        ApoioTelas.Executa("insert into ContasR (data, codigo, valor, descricao, controle, documento, tipodoc) values (getdate() - 1, (select max(cod_cli) from Cliente where Nome = @p0), 45, @p0, 'A', '456', 'CARNE')", marca)
        Dim p = SYREVEL.My.MyProject.Forms.Pessoal
        Try
            p.Show()
            ' The grid sits on a tab page, and selecting that page is what makes it Visible for
            ' the next check.
            CType(p.dgvPagar.Parent.Parent, TabControl).SelectedTab = p.dgvPagar.Parent
            Assert.True(p.dgvPagar.Visible)
            Assert.Contains(marca, p.dgvPagar.Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(r.Cells("Descricao").Value)))
            CType(p.dgvReceber.Parent.Parent, TabControl).SelectedTab = p.dgvReceber.Parent
            Assert.True(p.dgvReceber.Visible)
            ' Receivables are matched by the Nome column, payables by Descricao.
            Assert.Contains(marca, p.dgvReceber.Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(r.Cells("Nome").Value)))
        Finally
            p.Close()
            ApoioTelas.Executa("delete from ContasP where descricao = @p0", marca)
            ApoioTelas.Executa("delete from ContasR where descricao = @p0", marca)
            ApoioTelas.Executa("delete from Fornecedor where razao = @p0", marca)
            ApoioTelas.Executa("delete from Cliente where Nome = @p0", marca)
        End Try
    End Sub

    ' Pessoal's backup to the drive the user types.
    <Fact>
    Public Sub BackupDoAdministrativoNaUnidadeEscolhida()
        Ambiente.Prepara()
        Assert.Equal({"BackUp realizado."}, ApoioTelas.Atende("T", DialogResult.OK, Sub() SYREVEL.My.MyProject.Forms.Pessoal.BackUpToolStripMenuItem.PerformClick()))
    End Sub

    ' Quotes older than 150 days go with their items and deliveries; newer ones stay.
    <Fact>
    Public Sub CompactacaoApagaOrcamentosAntigos()
        Ambiente.Prepara()
        ' velho is dated 200 days back, past the 150-day limit; novo is dated now.
        Dim velho = NovoPedido("O", 200), novo = NovoPedido("O")
        ' An item and a delivery for the old quote, expected to be deleted with it.
        ApoioTelas.Executa("insert into Det_Pedido (numpedido, cod_pro, qtd, valor) values (@p0, 1, 1, 10)", velho)
        ApoioTelas.Executa("insert into Entregas (data, numpedido, cod_pro, qtd, estatus) values (getdate(), @p0, 1, 1, '')", velho)
        Try
            Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() SYREVEL.My.MyProject.Forms.Pessoal.CompactaçãoDoBancoToolStripMenuItem.PerformClick())
            ' Yes answers the confirmation, followed by the done message.
            Assert.Equal({"Confirma Compactação de Dados? ", "..Ok.."}, msgs)
            Assert.Equal(0, ApoioTelas.Escalar("select count(*) from pedido where numpedido = @p0", velho))
            Assert.Equal(0, ApoioTelas.Escalar("select count(*) from Det_Pedido where numpedido = @p0", velho) + ApoioTelas.Escalar("select count(*) from Entregas where numpedido = @p0", velho))
            Assert.Equal(1, ApoioTelas.Escalar("select count(*) from pedido where numpedido = @p0", novo))
        Finally
            Limpa()
        End Try
    End Sub

    ' A negative reservation goes back into the stock.
    <Fact>
    Public Sub AcertoDeEstoqueDesfazReservaNegativa()
        Ambiente.Prepara()
        ApoioTelas.Executa("insert into produtos (descricao, qtd, locacao, estatus, custo, venda, margem, atacado) values (@p0, 10, -3, 'A', 0, 0, 0, 0)", marca)
        Try
            Assert.Equal({"Acerto concluido.."}, ApoioTelas.Responde(DialogResult.OK, Sub() SYREVEL.My.MyProject.Forms.Pessoal.AcertoDeEstoqueToolStripMenuItem.PerformClick()))
            ' The reservation returns to stock: 10 + (-3) = 7, and locacao becomes 0.
            Assert.Equal(7D, CDec(ApoioTelas.Escalar("select qtd from produtos where descricao = @p0", marca)))
            Assert.Equal(0D, CDec(ApoioTelas.Escalar("select locacao from produtos where descricao = @p0", marca)))
        Finally
            ApoioTelas.Executa("delete from produtos where descricao = @p0", marca)
        End Try
    End Sub

    ' Unlocking an order clears its open mark.
    <Fact>
    Public Sub DesbloqueioLiberaOPedido()
        Ambiente.Prepara()
        Dim ped = NovoPedido("P")
        Try
            ' The order number is supplied through Atende, and the message echoes it back.
            Assert.Equal({"Pedido/Orçamento numero: " & ped}, ApoioTelas.Atende(CStr(ped), DialogResult.OK, Sub() SYREVEL.My.MyProject.Forms.Pessoal.DebloquearPedidoOrçamentoToolStripMenuItem.PerformClick()))
            ' NovoPedido set PedidoAbre to "S"; unlocking must leave it blank.
            Assert.Equal("", Trim(ApoioTelas.Escalar("select PedidoAbre from pedido where numpedido = @p0", ped)))
        Finally
            Limpa()
        End Try
    End Sub

    ' The typed order becomes a quote, and the change is logged under the signed-in user.
    <Fact>
    Public Sub PedidoViraOrcamento()
        Ambiente.Prepara()
        Dim ped = NovoPedido("P")
        ' The log's user comes from the username box, so it is set to marca here and cleared in
        ' the Finally.
        Ambiente.Login.UsernameTextBox.Text = marca
        Try
            ApoioTelas.Atende(CStr(ped), DialogResult.OK, Sub() SYREVEL.My.MyProject.Forms.Pessoal.TransformarPedidoEmOrçamentoToolStripMenuItem.PerformClick())
            Assert.Equal("O", Trim(ApoioTelas.Escalar("select estatus from pedido where numpedido = @p0", ped)))
            ' Exactly one log row with this text must exist under the user.
            Assert.Equal(1, ApoioTelas.Escalar("select count(*) from RegOcorrencia where Usuario = @p0 and Ocorrencia = @p1", marca, "Pedido " & ped & " foi transformado em Orçamento"))
        Finally
            ApoioTelas.Executa("delete from RegOcorrencia where Usuario = @p0", marca)
            Ambiente.Login.UsernameTextBox.Text = ""
            Limpa()
        End Try
    End Sub

    ' The signed-in user (password abc12) types senha twice in Senha; gives back the messages and the password
    ' Login then reads through Crypt.
    Private Function TrocaSenha(ByVal senha As String) As (List(Of String), String)
        Ambiente.Prepara()
        ' The user starts with abc12, which stays in place when a change is refused.
        NovoUsuario("abc12", 7)
        ' Senha acts on the user named in Login's box.
        Ambiente.Login.UsernameTextBox.Text = marca
        Try
            Dim msgs As List(Of String)
            Using f As New SYREVEL.Senha
                f.Show()
                f.txtSenha1.Text = senha
                f.txtSenha2.Text = senha
                msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.btnConfirma.PerformClick())
            End Using
            ' Login.Crypt applied to the stored value must give back the plain text, which is how
            ' NovoUsuario's abc12 reads back unchanged.
            Return (msgs, Ambiente.Login.Crypt(ApoioTelas.Escalar("select senha from Usuarios where login = @p0", marca)))
        Finally
            ' Runs after the Return too, clearing the box and removing the user.
            Ambiente.Login.UsernameTextBox.Text = ""
            Limpa()
        End Try
    End Function

    ' The signed-in user changes the password; Login reads it back through Crypt.
    <Fact>
    Public Sub SenhaTrocaAPropriaSenha()
        Dim r = TrocaSenha("nova9")
        Assert.Equal({"SENHA ALTERADA"}, r.Item1)
        Assert.Equal("nova9", r.Item2)
    End Sub

    ' Two equal entries shorter than 3 characters are refused.
    <Fact>
    Public Sub SenhaCurtaERecusada()
        ' "ab" has 2 characters, fewer than 3.
        Dim r = TrocaSenha("ab")
        Assert.Equal({"Senhas não Conferem.."}, r.Item1)
        ' The password is still the one NovoUsuario stored.
        Assert.Equal("abc12", r.Item2)
    End Sub

    ' The support message goes to the ACBr monitor as one e-mail, command by command.
    <Fact>
    Public Sub SuporteEnviaEmailPeloMonitor()
        Ambiente.Prepara()
        Using f As New SYREVEL.Suporte
            f.Show()
            f.TextBox1.Text = "Impressora parou " & marca
            ' The message is checked inside the action, so the commands are recorded while the
            ' send runs.
            Dim cmds = ComandosACBr(Sub() Assert.Equal({"Mensagem Enviada"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.Button1.PerformClick())))
            ' Five commands in this order, one per ENT.Txt write.
            Assert.Equal({"EMAIL.Novo()", "EMAIL.AdicionaPara(suporte@fornecedor.example,Fornecedor Suporte)", "EMAIL.Assunto(Suporte)",
                          "EMAIL.TextoAlternativo(Impressora parou " & marca & ")", "EMAIL.Enviar()"}, cmds)
            Assert.Equal("", f.TextBox1.Text)
        End Using
    End Sub

    ' Level 7 edits the mail and fiscal settings only; the saved values are read back by Conf.
    <Fact>
    Public Sub ConfGravaOQueONivelPermite()
        Ambiente.Prepara()
        ' The company e-mail is saved and written back in the Finally.
        Dim email = ApoioTelas.Escalar("select Email from Empresa")
        Try
            Using f As New SYREVEL.Conf
                f.Show()
                ' Alterar opens only what level 7 allows: the name stays locked and the e-mail
                ' opens.
                f.btnAlterar.PerformClick()
                Assert.False(f.txtNome.Enabled)
                Assert.True(f.txtEmail.Enabled)
                f.txtEmail.Text = marca & "@loja.example"
                ApoioTelas.Responde(DialogResult.OK, Sub() f.btnGravar.PerformClick())
            End Using
            ' A new Conf reads from the table, proving the value was stored.
            Using f As New SYREVEL.Conf
                f.Show()
                Assert.Equal(marca & "@loja.example", f.txtEmail.Text)
            End Using
        Finally
            ApoioTelas.Executa("update Empresa set Email = @p0", email)
        End Try
    End Sub


    ' A command longer than 10 characters runs; a shorter one does nothing.
    <Fact>
    Public Sub ComandoSqlExecutaSoComandoLongo()
        Ambiente.Prepara()
        NovoUsuario("abc12", 7)
        Try
            Using f As New SYREVEL.ComandoSql
                f.Show()
                ' Longer than 10 characters, so it runs and marks the test user inactive.
                f.TextBox1.Text = "update Usuarios set estatus = 'I' where login = '" & marca & "'"
                Assert.Equal({"Comando Executado com Sucesso"}, ApoioTelas.Responde(DialogResult.OK, Sub() f.btnExecuta.PerformClick()))
                Assert.Equal("I", Trim(ApoioTelas.Escalar("select estatus from Usuarios where login = @p0", marca)))
                ' "select 1" has 8 characters, under the limit, so nothing runs and no message
                ' appears.
                f.TextBox1.Text = "select 1"
                Assert.Empty(ApoioTelas.Responde(DialogResult.OK, Sub() f.btnExecuta.PerformClick()))
            End Using
        Finally
            Limpa()
        End Try
    End Sub

    ' The month's NF-e list, then the month's CF-e files and the NF-e UniNFe authorised that month, zipped
    ' and sent by e-mail with the report.
    <Fact>
    Public Sub CompactArqListaEEnviaOsArquivosDoMes()
        Ambiente.Prepara()
        Dim ped = NovoPedido("P")
        ' The order gets an NFe key and a CFe key of this month, with valor 321.
        ApoioTelas.Executa("update pedido set NFe = @p1, DtNFe = getdate(), TNFe = 'V', SeqNFe = '77', valor = 321, CFe = @p2, DtCFe = getdate() where numpedido = @p0", ped, "NFe35" & marca, "CFe35" & Now.ToString("yyMM") & marca)
        ' The CFe file name matches the key stored in the order, inside the program's CFes folder.
        Dim cfe = Path.Combine(Application.StartupPath, "CFes", "CFe35" & Now.ToString("yyMM") & marca & ".xml")
        File.WriteAllText(cfe, "<CFe/>")
        ' FechaCupom.digito completes an access key from these parts, with the order number padded
        ' to 9 and to 8 digits.
        Dim chave = SYREVEL.FechaCupom.digito("35" & Now.ToString("yyMM") & "11222333000181" & "55001" & CStr(ped).PadLeft(9, "0"c) & "1" & CStr(ped).PadLeft(8, "0"c))
        ' The NF-e document is dropped in the wLocalNFe folder to be authorised.
        File.WriteAllText(Path.Combine(Ambiente.Login.wLocalNFe.Replace("\", "/"), "NFe" & chave & "-nfe.xml"), FiscalTests.Documento(chave))
        Dim autorizada = Ambiente.Login.wLocalNFe.Substring(0, 33) & "Enviado\Autorizados\" & Now.ToString("yyyyMM") & "\NFe" & chave & "-procNFe.xml"
        ' Waits up to 50 × 200 ms = 10 seconds for the authorised file under this year and month.
        For i = 1 To 50
            If File.Exists(autorizada) Then Exit For
            Threading.Thread.Sleep(200)
        Next
        ' inicio is one second back, so zips written during the test are recognised by write time.
        Dim inicio = Now.AddSeconds(-1), copia As String = Nothing
        Try
            Using f As New SYREVEL.CompactArq
                f.Show()
                f.cmbAno.Text = Now.ToString("yy")
                f.cmbMes.SelectedIndex = Now.Month - 1
                ' Where the CFe copy is expected, so the Finally can delete it.
                copia = Application.StartupPath.Substring(0, 3) & f.cmbMes.Text & f.cmbAno.Text & "/" & Path.GetFileName(cfe) ' where the program copies it
                Assert.Contains("NFe35" & marca, f.dgvNFes.Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(r.Cells("NFe").Value)))
                Assert.Contains("CFe35" & Now.ToString("yyMM") & marca, f.dgvCFes.Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(r.Cells("CFe").Value)))
                Dim msgs As List(Of String) = Nothing
                ' The button's messages are captured inside ComandosACBr, so the e-mail commands
                ' are recorded too.
                Dim cmds = ComandosACBr(Sub() msgs = ApoioTelas.Responde(DialogResult.OK, Sub() f.Button1.PerformClick()))
                Assert.Equal(3, msgs.Count)
                ' Single with the time filter: exactly one CFe zip must be written in this run.
                Dim zip = New DirectoryInfo(Application.StartupPath).GetFiles("SUCFe*.zip").Single(Function(x) x.LastWriteTime >= inicio)
                Using z = Ionic.Zip.ZipFile.Read(zip.FullName)
                    Assert.Contains(Path.GetFileName(cfe), z.EntryFileNames.Select(Function(x) Path.GetFileName(x)))
                End Using
                Dim zipNFe = New DirectoryInfo(Application.StartupPath).GetFiles("SUNFe*.zip").Single(Function(x) x.LastWriteTime >= inicio)
                Using z = Ionic.Zip.ZipFile.Read(zipNFe.FullName)
                    Assert.Contains("NFe" & chave & "-procNFe.xml", z.EntryFileNames.Select(Function(x) Path.GetFileName(x)))
                End Using
                Assert.Equal("EMAIL.Novo()", cmds.First)
                ' The attachment path in the command has a backslash before the zip name, so the
                ' expected text swaps it in.
                Assert.Contains("EMAIL.AdicionaAnexo(" & zip.FullName.Replace("/SUCFe", "\SUCFe") & ")", cmds)
                Assert.Contains("EMAIL.AdicionaAnexo(" & zipNFe.FullName.Replace("/SUNFe", "\SUNFe") & ")", cmds)
                Assert.Equal("EMAIL.Enviar()", cmds.Last)
            End Using
        Finally
            File.Delete(cfe)
            If copia IsNot Nothing Then File.Delete(copia)
            ' Every SU*.zip written since inicio is removed.
            For Each z In New DirectoryInfo(Application.StartupPath).GetFiles("SU*.zip").Where(Function(x) x.LastWriteTime >= inicio)
                z.Delete()
            Next
            Limpa()
        End Try
    End Sub
End Class
