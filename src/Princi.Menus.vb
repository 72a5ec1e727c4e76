' Runs the main form's periodic housekeeping, its product lookup panel and its menu and shortcut
' actions. A timer tick advances the counter wApre. At 10 it reloads the rank grid. At 40 it
' checks activation, reloads the main grids, updates the TSSLSATECF and update-age labels and
' starts a new cycle. At one fixed second of the day it writes a differential database backup.
' Typing in TextBox1 reloads the order grids, and Enter moves to txtNome, whose text drives
' CarregaGrid3 and the item grid; the item grid's events fill the name, price and photo beside it.
' The remaining handlers open other forms, run a manual full backup or queue a cancellation print
' by writing a command file.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml
Partial Public Class Princi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' wApre counts ticks in a 40-tick cycle. Starting from 0, the tenth tick reloads the rank grid
    ''' and the fortieth runs the slower reloads and sets wApre back to 0. Counted from start, the
    ''' rank reload therefore recurs at ticks 10, 50, 90 and so on, and the slower reloads at 40,
    ''' 80, 120.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ToolStripStatusLabel1.Text = DateTime.Now.ToString

        wApre = wApre + 1
        wApre2 = wApre2 + 1

        If wApre = 10 Then
            CarregaGrid6()
            wDados = 0
            ' Zeroes column 1 of every rank row after the reload. The shared field wDados is the
            ' index and RowCount - 1 the last row, so an empty grid skips the loop.
            Do While wDados <= dgvRank.RowCount - 1
                dgvRank.Rows(wDados).Cells(1).Value = 0
                wDados = wDados + 1
            Loop
        End If

        If wApre = 40 Then

            ' Login.wChv_Key must equal wAtiv in upper case. Otherwise a message is shown and both
            ' Login and this form are closed.
            If Not Login.wChv_Key.ToString = wAtiv.ToUpper Then
                MessageBox.Show("Esta versão não foi ativada..")
                Login.Close()
                Me.Close()
            End If

            ' The counter is reset before the reloads, so an exception thrown by a reload below
            ' still leaves the next tick starting a fresh cycle.
            wApre = 0

            CarregaGrid()
            CarregaGrid2()
            CarregaGrid4()

            ' The reader is declared outside Try so Finally can close it whether the query or the
            ' read fails. Any exception is ignored and the label keeps its last visibility.
            Dim DTpub As SqlDataReader = Nothing
            Try

                Dim tbl As New ClnVendas

                DTpub = tbl.SATECFImp("")

                If DTpub.Read Then
                    ' Only the first row is read. The label shows when that row's Tot is positive
                    ' and Login.wCupomFisc is "I". With no row, visibility stays as it was, and
                    ' And evaluates both sides.
                    If DTpub("Tot") > 0 And Login.wCupomFisc = "I" Then
                        TSSLSATECF.Visible = True
                    Else
                        TSSLSATECF.Visible = False
                    End If
                End If
            Catch ex As Exception

            Finally
                If DTpub IsNot Nothing Then DTpub.Close()
            End Try

            ' Both sides are turned into dd/MM/yyyy text and parsed back with CDate, which drops
            ' the time of day; parsing follows the current culture. A program date four months old
            ' falls before the three-month cut-off and gets the pending text, keeping whatever
            ' ForeColor was last set. A one-month-old date that is earlier than the date in
            ' Login.wVerSistema gets the indigo text.
            If CDate(Trim(Format(DataAtualizacaoPrograma, "dd/MM/yyyy"))) < CDate(Trim(Format(Date.Now.AddMonths(-3), "dd/MM/yyyy"))) Then
                TSSLVerSistema.Text = "Sistema Pendente de várias Atualizações "
            ElseIf CDate(Trim(Format(DataAtualizacaoPrograma, "dd/MM/yyyy"))) < CDate(Login.wVerSistema) Then
                TSSLVerSistema.ForeColor = Color.Indigo
                TSSLVerSistema.Text = "Esta versão Não esta Atualizada.."
            Else
                TSSLVerSistema.ForeColor = Color.Black
                TSSLVerSistema.Text = "Ult. Atualização Disponibilizada.. " & Login.wVerSistema
            End If

        End If

        ' Fires only if a tick lands inside the single second 13:09:10 and wCupomFisc is "I"; the
        ' string literals are converted to numbers for the comparison. The tick interval must
        ' therefore be at most one second for this to run on a given day.
        If Date.Now.Hour = "13" And Date.Now.Minute = "9" And Date.Now.Second = "10" And Login.wCupomFisc = "I" Then
            ToolStripStatusLabel4.Text = "Iniciando o Backup..."
            Dim conexao As SqlConnection = New SqlConnection()
            Dim comando As SqlCommand = New SqlCommand()
            Dim sSQL As String


            Dim caminho As String = ""
            Dim sNomeBanco As String = ""
            ' Day and month are not zero-padded, and the CNPJ loses dots, slashes, dashes and
            ' spaces. On day 5 of month 3 with CNPJ 12.345.678/0001-90, the file is
            ' C:\Backup\D53SGDeposito12345678000190.bak.
            caminho = "C:\Backup\D" & Date.Now.Day & Date.Now.Month & "SGDeposito" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & ".bak"


            conexao.ConnectionString = Login.wcxbanco.ToString

            Try

                conexao.Open()

                comando.Connection = conexao

                ' SQL Server writes this path on the database server's machine, not necessarily
                ' this PC. DIFFERENTIAL stores only changes since the last full backup, so it
                ' fails when the database has none; the catch then shows the failure text.
                sSQL = "BACKUP DATABASE [DB_Deposito] to disk = @caminho WITH DIFFERENTIAL"

                comando.CommandText = sSQL
                ' The path is sent as a parameter instead of being concatenated into the SQL text.
                comando.Parameters.AddWithValue("@caminho", caminho)

                comando.ExecuteNonQuery()

                conexao.Close()

                ToolStripStatusLabel4.Text = "Backup Realizado com Sucesso.."

            Catch ex As Exception

                ToolStripStatusLabel4.Text = "Falha ao realizar o Backup..."
            Finally
                ' Closing again in Finally covers the failure path. Close on an already closed
                ' connection does nothing.
                conexao.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Sets the shared Login.wPedOrcAbe to 1 before showing Pedido, exactly as PicPedido does. Show
    ''' on a default form instance opens it once, and Activate brings it to the front when it is
    ''' already open; the other menu handlers follow the same pair.
    ''' </summary>
    Private Sub PedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PedidoToolStripMenuItem.Click
        Login.wPedOrcAbe = 1
        Pedido.Show()
        Pedido.Activate()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Enter is marked handled, so no character or beep reaches the box, and focus moves to
        ' txtNome. Any other key brings the order grids back in place of the item grid.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            txtNome.Focus()
        Else

            dgv2.Visible = True
            dgv.Visible = True
            dgvItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each edit reloads both order grids and hides the item panel. txtNome.Clear raises
    ''' txtNome_TextChanged when that box held text, and that handler reruns the item search.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        CarregaGrid()
        CarregaGrid2()
        dgvItem.Visible = False
        Label7.Visible = False
        Label8.Visible = False
        picFoto.Visible = False
        txtNome.Clear()
    End Sub

    ''' <summary>
    ''' Any key typed in the order grid sends focus back to TextBox1, so typing continues in the
    ''' search box.
    ''' </summary>
    Private Sub dgv_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv.KeyPress

        TextBox1.Focus()
    End Sub

    Private Sub txtNome_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNome.KeyDown

        ' The Down arrow hands focus to the item grid, so the results can be browsed with the
        ' arrow keys.
        If e.KeyValue = Keys.Down Then
            dgvItem.Visible = True
            dgv.Visible = False
            dgv2.Visible = False

            dgvItem.Focus()

        End If
    End Sub

    Private Sub txtNome_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNome.KeyPress
        ' Enter ends the item lookup. It hides the item panel, restores the order grids, returns
        ' focus to TextBox1 and clears the name.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            dgvItem.Visible = False
            dgv2.Visible = True
            dgv.Visible = True
            Label7.Visible = False
            Label8.Visible = False
            picFoto.Visible = False
            TextBox1.Focus()
            txtNome.Clear()
        End If
    End Sub

    Private Sub txtNome_TextChanged(sender As Object, e As EventArgs) Handles txtNome.TextChanged

        CarregaGrid3()
        ' Columns used are 2 for the name and 4 for the price; the photo bytes are field 6 of the
        ' bound row (Mono's grid makes no column for bytes). When the search returns no rows,
        ' CurrentRow is Nothing and the outer catch leaves the labels unchanged.
        Try

            dgvItem.Visible = True
            dgv2.Visible = False
            dgv.Visible = False
            Label7.Visible = True
            Label8.Visible = True
            picFoto.Visible = True
            Dim IMG As String = dgvItem.CurrentRow.Cells(5).Value
            Label7.Text = dgvItem.CurrentRow.Cells(2).Value
            Label8.Text = FormatCurrency(CStr(dgvItem.CurrentRow.Cells(4).Value), 2)
            Try
                ' A null photo field fails the Byte() cast, and the fallback resource Interr is
                ' shown instead. The MemoryStream is left open because an image loaded by
                ' Image.FromStream needs its stream for as long as the image lives.
                Dim imgData As Byte() = CType(CType(dgvItem.CurrentRow.DataBoundItem, DataRowView)(6), Byte())
                Dim ms As New MemoryStream(imgData)
                picFoto.Image = Image.FromStream(ms)
            Catch ex As Exception
                picFoto.Image = My.Resources.Interr
            End Try

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Fills the name, price and photo from the current row when the grid gains focus, using the
    ''' same steps as SelectionChanged. In an empty grid CurrentRow is Nothing, and the outer catch
    ''' leaves the panel as it was.
    ''' </summary>
    Private Sub dgvItem_Enter(sender As Object, e As EventArgs) Handles dgvItem.Enter
        Try
            Dim IMG As String = dgvItem.CurrentRow.Cells(4).Value
            Label7.Text = dgvItem.CurrentRow.Cells(2).Value
            Label8.Text = FormatCurrency(CStr(dgvItem.CurrentRow.Cells(4).Value), 2)

            Try
                Dim imgData As Byte() = CType(CType(dgvItem.CurrentRow.DataBoundItem, DataRowView)(6), Byte())
                Dim ms As New MemoryStream(imgData)
                picFoto.Image = Image.FromStream(ms)
            Catch ex As Exception
                picFoto.Image = My.Resources.Interr
            End Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' KeyDown runs before an arrow key moves the selection, so these labels show the row being
    ''' left; SelectionChanged then shows the new one.
    ''' </summary>
    Private Sub dgvItem_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvItem.KeyDown
        Try
            Dim IMG As String = dgvItem.CurrentRow.Cells(4).Value
            Label7.Text = dgvItem.CurrentRow.Cells(2).Value
            Label8.Text = FormatCurrency(CStr(dgvItem.CurrentRow.Cells(4).Value), 2)

            Try
                Dim imgData As Byte() = CType(CType(dgvItem.CurrentRow.DataBoundItem, DataRowView)(6), Byte())
                Dim ms As New MemoryStream(imgData)
                picFoto.Image = Image.FromStream(ms)
            Catch ex As Exception
                picFoto.Image = My.Resources.Interr
            End Try

        Catch ex As Exception

        End Try


        ' Keeps Enter from moving the grid's selection down one row.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub dgvItem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvItem.KeyPress
        ' Enter returns focus to txtNome. Other keys hand the screen back to the order grids.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            txtNome.Focus()
        Else

            dgv2.Visible = True
            dgv.Visible = True
            dgvItem.Visible = False
        End If
    End Sub

    Private Sub ProgramadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgramadasToolStripMenuItem.Click
        Entregas.Show()
        Entregas.Activate()
    End Sub

    Private Sub RealizadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RealizadasToolStripMenuItem.Click
        ConsultaPed.Show()
        ConsultaPed.Activate()
    End Sub

    ''' <summary>
    ''' A date change reloads the same three grids the timer reloads every 40 ticks.
    ''' </summary>
    Private Sub dtpData_ValueChanged(sender As Object, e As EventArgs) Handles dtpData.ValueChanged
        CarregaGrid()
        CarregaGrid2()
        CarregaGrid4()

    End Sub

    Private Sub PedidoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PedidoToolStripMenuItem1.Click
        Compra.Show()
        Compra.Activate()
    End Sub

    Private Sub FornecedoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FornecedoresToolStripMenuItem.Click
        Fornecedor.Show()
        Fornecedor.Activate()
    End Sub

    Private Sub ConfirmaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfirmaçãoToolStripMenuItem.Click
        GerArqEntrega.Show()
        GerArqEntrega.Activate()
    End Sub

    Private Sub AjudaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AjudaToolStripMenuItem.Click
        ' The relative path is looked up in the current working directory. The manual opens with
        ' whatever program the shell associates with PDF.
        If File.Exists("SGDeposito.pdf") Then
            System.Diagnostics.Process.Start("SGDeposito.pdf")
        Else
            MessageBox.Show("Não esta disponivel o Manual do Sistema. Entrar em Contato com Suporte.")
        End If

    End Sub

    Private Sub ColetarArqDeProgramaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColetarArqDeProgramaçãoToolStripMenuItem.Click
        LerArqEntrega.Show()
        LerArqEntrega.Activate()
    End Sub

    Private Sub ConsultaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ConsultaToolStripMenuItem1.Click
        ConsPedCompra.Show()
        ConsPedCompra.Activate()
    End Sub


    Private Sub SuporteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SuporteToolStripMenuItem.Click
        Suporte.Show()
        Suporte.Activate()

    End Sub

    Private Sub TransferenciasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferenciasToolStripMenuItem.Click

        Transfer.Show()
        Transfer.Activate()
    End Sub

    Private Sub RelatóriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RelatóriosToolStripMenuItem.Click

        Estatisticas.Show()
        Estatisticas.Activate()

    End Sub

    Private Sub SobreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SobreToolStripMenuItem.Click
        Sobre.ShowDialog()
        Sobre.Activate()

    End Sub

    Private Sub MapaVendasComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MapaVendasComprasToolStripMenuItem.Click
        MapaCompra.Show()
        MapaCompra.Activate()
    End Sub

    ''' <summary>
    ''' Opens a fixed public web address in the default browser through the shell.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim url As String = "http://www.sintegra.gov.br/"
        System.Diagnostics.Process.Start(url)

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Starts the system calculator minimized but with focus.
        Call Shell("calc", AppWinStyle.MinimizedFocus)
    End Sub


    Private Sub LançPFuncionáriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LançPFuncionáriosToolStripMenuItem.Click
        DespFun.Show()
        DespFun.Activate()
    End Sub

    Private Sub FuncionáriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FuncionáriosToolStripMenuItem.Click
        Funcionarios.Show()
        Funcionarios.Activate()
    End Sub

    Private Sub TrocaDeUsuárioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrocaDeUsuárioToolStripMenuItem.Click
        ' Closes this form and then shows the login form, so a different user can sign in.
        Me.Close()
        Login.Show()
    End Sub

    Private Sub BackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupToolStripMenuItem.Click
        Dim driveN
        ' InputBox returns an empty string on Cancel or blank input, which skips the backup. The
        ' default answer is D, and the box appears at 200,200.
        driveN = InputBox("Informe Em Qual Unidade Será Realizado o BackUp ", "BackUp Geral dos Dados", "D", 200, 200)
        If driveN <> "" Then

            Dim conexao As SqlConnection = New SqlConnection()
            Dim comando As SqlCommand = New SqlCommand()
            Dim sSQL As String

            Dim caminho As String = ""
            Dim sNomeBanco As String = ""

            ' Only the month goes into the name. Drive E in month 7 gives E:\7SGDeposito followed
            ' by the CNPJ digits and .bak; that drive belongs to the database server's machine.
            caminho = driveN & ":\" & Date.Now.Month & "SGDeposito" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & ".bak"

            conexao.ConnectionString = Login.wcxbanco.ToString

            Try

                conexao.Open()

                comando.Connection = conexao

                ' INIT overwrites the backup sets already in the file. Each month's file therefore
                ' holds only the latest full backup, replacing even one from the same month of an
                ' earlier year.
                sSQL = "BACKUP DATABASE [DB_Deposito] to disk = @caminho WITH INIT"

                comando.CommandText = sSQL
                comando.Parameters.AddWithValue("@caminho", caminho)

                comando.ExecuteNonQuery()

                conexao.Close()

                MsgBox("BackUp realizado.")

            Catch ex As Exception

                ' The error text from SQL Server is appended under the message, so the user sees
                ' why the backup failed.
                MsgBox("Erro ao efetuar cópia de segurança" & vbNewLine & ex.Message)
            Finally
                conexao.Close()
            End Try


        End If


    End Sub

    Private Sub UsuariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsuariosToolStripMenuItem.Click
        Usuarios.ShowDialog()
    End Sub

    Private Sub PicPedido_Click(sender As Object, e As EventArgs) Handles PicPedido.Click
        Login.wPedOrcAbe = 1
        Pedido.Show()
        Pedido.Activate()
    End Sub

    Private Sub PicFecha_Click(sender As Object, e As EventArgs) Handles PicFecha.Click
        FecCaixa.ShowDialog()
    End Sub

    Private Sub PicCupom_Click(sender As Object, e As EventArgs) Handles PicCupom.Click
        Cupom.Show()
        Cupom.Activate()
    End Sub

    Private Sub PicEntre_Click(sender As Object, e As EventArgs) Handles PicEntre.Click
        Entregas.Show()
        Entregas.Activate()
    End Sub

    Private Sub PicCompra_Click(sender As Object, e As EventArgs) Handles PicCompra.Click
        Compra.Show()
        Compra.Activate()
    End Sub


    Private Sub PicCEP_Click(sender As Object, e As EventArgs) Handles PicCEP.Click
        LocCEP.ShowDialog()
    End Sub

    Private Sub RelatórioDeEntregasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RelatórioDeEntregasToolStripMenuItem.Click
        RelEntregas.Show()
        RelEntregas.Activate()
    End Sub

    Private Sub AlterarSenhaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlterarSenhaToolStripMenuItem.Click
        Senha.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs on every selection move and fills the same name, price and photo fields as the Enter
    ''' and KeyDown handlers.
    ''' </summary>
    Private Sub dgvItem_SelectionChanged(sender As Object, e As EventArgs) Handles dgvItem.SelectionChanged

        Try
            Dim IMG As String = dgvItem.CurrentRow.Cells(4).Value
            Label7.Text = dgvItem.CurrentRow.Cells(2).Value
            Label8.Text = FormatCurrency(CStr(dgvItem.CurrentRow.Cells(4).Value), 2)

            Try
                Dim imgData As Byte() = CType(CType(dgvItem.CurrentRow.DataBoundItem, DataRowView)(6), Byte())
                Dim ms As New MemoryStream(imgData)
                picFoto.Image = Image.FromStream(ms)
            Catch ex As Exception
                picFoto.Image = My.Resources.Interr
            End Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub EnvioDeArquivosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnvioDeArquivosToolStripMenuItem.Click
        ' The file-sending dialog opens only when Login.wCupomFisc is "I"; otherwise the menu item
        ' does nothing.
        If Login.wCupomFisc = "I" Then
            CompactArq.ShowDialog()
        End If
    End Sub

    Private Sub PicLeitor_Click(sender As Object, e As EventArgs) Handles PicLeitor.Click
        PesqProd.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each hover handler puts a one-line description of its shortcut into lblLegenda, and hovering
    ''' the bare form resets it to three dots.
    ''' </summary>
    Private Sub PicCEP_MouseHover(sender As Object, e As EventArgs) Handles PicCEP.MouseHover
        lblLegenda.Text = "Abre módulo de consulta de CEP"
    End Sub

    Private Sub PicCompra_MouseHover(sender As Object, e As EventArgs) Handles PicCompra.MouseHover
        lblLegenda.Text = "Pedido de Compras"
    End Sub

    Private Sub PicCupom_MouseHover(sender As Object, e As EventArgs) Handles PicCupom.MouseHover
        lblLegenda.Text = "Emissão de Cupom Fiscal"
    End Sub

    Private Sub PicEntre_MouseHover(sender As Object, e As EventArgs) Handles PicEntre.MouseHover
        lblLegenda.Text = "Programação de Entregas"
    End Sub

    Private Sub PicFecha_MouseHover(sender As Object, e As EventArgs) Handles PicFecha.MouseHover
        lblLegenda.Text = "Fechamento de Caixa"
    End Sub

    Private Sub PicLeitor_MouseHover(sender As Object, e As EventArgs) Handles PicLeitor.MouseHover
        lblLegenda.Text = "Pesquisa de Código de Barras"
    End Sub

    Private Sub PicPedido_MouseHover(sender As Object, e As EventArgs) Handles PicPedido.MouseHover
        lblLegenda.Text = "Abrir Pedido/Orçamento"
    End Sub

    Private Sub Princi_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        lblLegenda.Text = "..."
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim url As String = "https://www.nfp.fazenda.sp.gov.br/login.aspx?ReturnUrl=%2f"
        System.Diagnostics.Process.Start(url)


    End Sub

    Private Sub CupomFiscalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CupomFiscalToolStripMenuItem.Click
        Cupom.Show()
        Cupom.Activate()
    End Sub

    Private Sub PedidosDeTerceirosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PedidosDeTerceirosToolStripMenuItem.Click
        CAProd.Show()
        CAProd.Activate()
    End Sub

    Private Sub PicMaps_Click(sender As Object, e As EventArgs) Handles PicMaps.Click
        Rota.ShowDialog()
    End Sub

    Private Sub PicMaps_MouseHover(sender As Object, e As EventArgs) Handles PicMaps.MouseHover
        lblLegenda.Text = "Abrir Maps"
    End Sub

    Private Sub NCMsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NCMsToolStripMenuItem.Click
        CadNCM.Show()
        CadNCM.Activate()
    End Sub

    Private Sub EntradaDeProdutosViaNFeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EntradaDeProdutosViaNFeToolStripMenuItem.Click
        LerNFe.ShowDialog()
    End Sub

    Private Sub RegistroDoSistemaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistroDoSistemaToolStripMenuItem.Click
        Conf.ShowDialog()
    End Sub

    Private Sub BuscarCupomSATCanceladoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarCupomSATCanceladoToolStripMenuItem.Click
        ' Runs only when wCupomFisc is "I". The XML load only checks that the chosen file parses;
        ' its content is not used further, and the command gets the path from wcaminhoarq.
        If Login.wCupomFisc = "I" Then

            ' Reset before the dialog, because PegarPathArq2 sets it again only when the user
            ' presses OK.
            wcaminhoarq = ""

            Dim caminhoSel As String = PegarPathArq2()
            If caminhoSel = "Cancelado" Then Exit Sub

            Dim leitor As New StreamReader(caminhoSel)
            Dim texto As String = ""


            ' precisamos declarar um objeto do tipo XMLDocument
            Dim doc As New XmlDocument
            ' With no resolver, the parser fetches no external DTDs or entities while checking the
            ' file.
            doc.XmlResolver = Nothing
            ' inserimos nosso texto no documento
            Try
                doc.Load(leitor)
            Catch ex As XmlException
                MessageBox.Show("O arquivo selecionado não contém um XML válido.")
                Exit Sub
            Finally
                leitor.Close()
            End Try

            ' Opens ENT.Txt in the Login.wLocalACBr folder for overwrite, since append is False.
            ' Only this one command line remains in the file, with the selected path given as both
            ' arguments.
            Dim ARQ As New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)

            ARQ.WriteLine("SAT.ImprimirExtratoCancelamento(" & wcaminhoarq & "," & wcaminhoarq & ")")
            ARQ.Close()

        End If

    End Sub
    ''' <summary>
    ''' Opens a file picker in CFesCancelados under the program folder with the XML filter
    ''' preselected; FilterIndex is 1-based, so 2 means the second entry. On OK the path is stored
    ''' in wcaminhoarq and returned. On cancel the literal "Cancelado" is returned, and the caller
    ''' tests for it.
    ''' </summary>
    Private Function PegarPathArq2() As String


        Dim arq As New OpenFileDialog
        arq.InitialDirectory = Application.StartupPath & "\CFesCancelados\"
        arq.Filter = "txt (*.txt)|*.txt| xml (*.xml)|*.xml" ' extensões de arquivo que vamos procurar
        arq.Title = "Selecione um Arquivo XML ou TXT"
        arq.CheckFileExists = True ' confirma que o arquivo selecionado existe
        arq.CheckPathExists = True ' confirma que o diretório onde o arquivo se encontra me retorne informações corretas
        arq.FilterIndex = 2
        If arq.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' linha abaixo, resumindo instruções: se o usuário clicou em OK entao retorne o conteúdo da variável que contém o endereço do arquivo para dentro de uma string e saia do if
            wcaminhoarq = arq.FileName


            Return arq.FileName
        Else ' senão apenas saia
            Return "Cancelado"
        End If



    End Function

    Private Sub PicDespesa_Click(sender As Object, e As EventArgs) Handles PicDespesa.Click
        DespFun.Show()
        DespFun.Activate()
    End Sub

    Private Sub PicDespesa_MouseHover(sender As Object, e As EventArgs) Handles PicDespesa.MouseHover
        lblLegenda.Text = "Registro de Depesas"
    End Sub

    ''' <summary>
    ''' The status dialog opens on double-click only; a single click does nothing here.
    ''' </summary>
    Private Sub PicNFe_DoubleClick(sender As Object, e As EventArgs) Handles PicNFe.DoubleClick
        NFCeStatus.ShowDialog()
    End Sub

    Private Sub RelatorioTributarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RelatorioTributarioToolStripMenuItem.Click
        RelatorioTrib.ShowDialog()
    End Sub

    Private Sub EntradaAvulsaDeProdutosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EntradaAvulsaDeProdutosToolStripMenuItem.Click
        MovAvulsa.ShowDialog()
    End Sub

    Private Sub MapaDeMovimentacaoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MapaDeMovimentacaoToolStripMenuItem.Click
        MapaVendas.ShowDialog()
    End Sub
End Class
