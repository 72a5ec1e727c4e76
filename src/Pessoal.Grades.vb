' Fills four grids on the Pessoal form and handles its main menu. The grids are vacations,
' experience periods, accounts payable and accounts receivable; each is loaded from
' clnFuncionarios or ClnContas using today's date as a dd/MM/yyyy string, then given column
' widths, alignments and alternating row colours. Most menu handlers show and bring forward
' another form. Others back the database up to a drive the user names, open a PDF manual, or
' switch user or exit. State is shared through Login: the order menu sets wPedOrcAbe to 1, which
' Exit checks, and the backup reads wEmpreCnpj and wcxbanco.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.IO
Imports System.Math
Imports Ionic.Zip

Partial Public Class Pessoal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the vacation list into dgv3; any failure, including a column name that the returned
    ''' table lacks, ends in the catch with a message instead of a crash.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim argclnFerias As New clnFuncionarios
            With argclnFerias

                ' Today's date is formatted with zero-padded day and month, so the 5th of March
                ' gives 05/03 followed by the four-digit year, and stored on the object before the
                ' list is fetched.
                .Data = Trim(Format(Date.Now, "dd/MM/yyyy"))
            End With
            ' Only the first table of the returned DataSet is bound; the column names used below
            ' must exist in it.
            dgv3.DataSource = argclnFerias.ListaFerias("").Tables(0)
            dgv3.AlternatingRowsDefaultCellStyle.BackColor = Color.Linen
            dgv3.Columns("Nome").Width = 240
            dgv3.Columns("Codigo").Width = 30
            dgv3.Columns("Ult_Ferias").Width = 80
            dgv3.Columns("Ferias").Width = 80
            dgv3.Columns("cargo").Width = 180

            ' These columns are picked by position, not by name, so their meaning depends on the
            ' column order of the query result.
            With dgv3.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv3.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv3.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
        Catch ex As Exception
            ' The message is shown only while the form is not disposed, so a load that fails
            ' during closing stays silent.
            If Not IsDisposed Then MsgBox("Erro ao carregar a lista de férias" + vbCrLf + ex.Message)
        End Try
    End Sub
    'Experiencia
    Private Sub CarregaGrid2()
        ' Same pattern as CarregaGrid, but for the experience-period list bound to dgv; five
        ' positional columns are centred.
        Try
            Dim argclnFerias As New clnFuncionarios
            With argclnFerias

                .Data = Trim(Format(Date.Now, "dd/MM/yyyy"))
            End With
            ' The grid expects columns Nome, Codigo, registro, _1_Exp, _2_Exp and cargo; a missing
            ' one makes the width line fail and jumps to the catch.
            dgv.DataSource = argclnFerias.ListaVExp("").Tables(0)
            dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            dgv.Columns("Nome").Width = 210
            dgv.Columns("Codigo").Width = 50
            dgv.Columns("registro").Width = 80
            dgv.Columns("_1_Exp").Width = 80
            dgv.Columns("_2_Exp").Width = 80
            dgv.Columns("cargo").Width = 120

            With dgv.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(3)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgv.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
        Catch ex As Exception
            If Not IsDisposed Then MsgBox("Erro ao carregar a lista de experiência" + vbCrLf + ex.Message)
        End Try
    End Sub
    'Contas A Pagar
    Private Sub CarregaGrid3()
        ' Loads accounts payable; unlike the two staff grids, an error shows no message and only
        ' hides the grid.
        Try
            ' The grid is made visible first, so a grid hidden by an earlier failed load reappears
            ' when this load succeeds.
            dgvPagar.Visible = True
            Dim argClnContas As New ClnContas
            With argClnContas
                ' Tipo is set on the object before ListaPag runs, while the date is passed
                ' straight as the argument.
                .Tipo = "A"
            End With
            dgvPagar.DataSource = argClnContas.ListaPag(Trim(Format(Date.Now, "dd/MM/yyyy"))).Tables(0)
            dgvPagar.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvPagar.Columns("Tipo").Width = 60
            dgvPagar.Columns("Documento").Width = 60
            dgvPagar.Columns("Seq").Width = 50
            dgvPagar.Columns("Data").Width = 80

            dgvPagar.Columns("Descricao").Width = 120
            ' C2 formats Valor as currency with two decimals in the current culture's symbol and
            ' separators.
            dgvPagar.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvPagar.Columns("Valor").Width = 90
            dgvPagar.Columns("razao").Width = 150
            With dgvPagar.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvPagar.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvPagar.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            ' Column 4 is right-aligned by position, on the assumption that the money value sits
            ' at that index.
            With dgvPagar.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
            ' Hiding the grid is the only error signal; the user sees no message.
            dgvPagar.Visible = False
        End Try
    End Sub

    'Contas A Receber
    Private Sub CarregaGrid6()
        ' Mirror of CarregaGrid3 for receivables: same Tipo, same date argument and same
        ' hide-on-error rule, but it calls ListaRec and sizes a Nome column instead of razao.
        Try
            dgvReceber.Visible = True
            Dim argClnContas As New ClnContas
            With argClnContas
                .Tipo = "A"
            End With
            dgvReceber.DataSource = argClnContas.ListaRec(Trim(Format(Date.Now, "dd/MM/yyyy"))).Tables(0)
            dgvReceber.AlternatingRowsDefaultCellStyle.BackColor = Color.Silver
            dgvReceber.Columns("Tipo").Width = 60
            dgvReceber.Columns("Documento").Width = 60
            dgvReceber.Columns("Seq").Width = 50
            dgvReceber.Columns("Data").Width = 80

            dgvReceber.Columns("Descricao").Width = 120
            dgvReceber.Columns("Valor").DefaultCellStyle.Format = "C2"
            dgvReceber.Columns("Valor").Width = 90
            dgvReceber.Columns("Nome").Width = 150
            With dgvReceber.Columns(0)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvReceber.Columns(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvReceber.Columns(2)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            With dgvReceber.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
        Catch ex As Exception
            dgvReceber.Visible = False
        End Try
    End Sub

    Private Sub ConsultaConfirmaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaConfirmaçãoToolStripMenuItem.Click
        ' Show on a default instance opens the form or leaves an open one in place, and Activate
        ' brings it to the front; the menu handlers below follow this pattern.
        ConsultaPed.Show()
        ConsultaPed.Activate()
    End Sub

    Private Sub ProgramaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramaçãoToolStripMenuItem.Click
        Entregas.Show()
        Entregas.Activate()
    End Sub

    Private Sub GerarArquivoDeProgramaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GerarArquivoDeProgramaçãoToolStripMenuItem.Click
        GerArqEntrega.Show()
        GerArqEntrega.Activate()
    End Sub

    Private Sub ColetarArquivoDeProgramaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColetarArquivoDeProgramaçãoToolStripMenuItem.Click
        LerArqEntrega.Show()
        LerArqEntrega.Activate()
    End Sub
    Private Sub ProdutosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProdutosToolStripMenuItem.Click
        Produto.Show()
        Produto.Activate()
    End Sub

    Private Sub ClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientesToolStripMenuItem.Click
        Clientes.Show()
        Clientes.Activate()
    End Sub

    Private Sub FornecedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FornecedoresToolStripMenuItem.Click
        Fornecedor.Show()
        Fornecedor.Activate()
    End Sub

    Private Sub FuncionáriosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuncionáriosToolStripMenuItem.Click
        Funcionarios.Show()
        Funcionarios.Activate()
    End Sub

    Private Sub MapaDeComprasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapaDeComprasToolStripMenuItem.Click
        MapaFinance.Show()
        MapaFinance.Activate()
    End Sub

    Private Sub PedidoDeCompraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PedidoDeCompraToolStripMenuItem.Click
        Compra.Show()
        Compra.Activate()
    End Sub

    Private Sub ConsultaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaToolStripMenuItem.Click
        ConsPedCompra.Show()
        ConsPedCompra.Activate()
    End Sub

    Private Sub GruposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GruposToolStripMenuItem.Click
        Grupos.Show()
        Grupos.Activate()
    End Sub

    Private Sub AtualizaçãoDeEstoqueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtualizaçãoDeEstoqueToolStripMenuItem.Click
        Estoque.Show()
        Estoque.Activate()
    End Sub

    Private Sub ReajusteDePreçosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReajusteDePreçosToolStripMenuItem.Click
        Reajuste.Show()
        Reajuste.Activate()
    End Sub

    Private Sub BancosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BancosToolStripMenuItem.Click
        Bancos.Show()
        Bancos.Activate()
    End Sub

    Private Sub PedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PedidoToolStripMenuItem.Click
        ' Setting this flag records that an order may be open; SairToolStripMenuItem_Click refuses
        ' to exit while it equals 1.
        Login.wPedOrcAbe = 1
        Pedido.Show()
        Pedido.Activate()
    End Sub

    Private Sub BackUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUpToolStripMenuItem.Click
        Dim vDrive As Object
        Dim vDef As String = "D"
        ' The drive letter is typed by the user with D offered as default; an empty answer, as
        ' from Cancel, skips the backup.
        vDrive = InputBox("Informe Em Qual Unidade Será Realizado o BackUp ", "BackUp Geral dos Dados", vDef, 200, 200)
        If vDrive = "" Then
        Else
            Dim mCnpj As String
            Dim cn As New SqlConnection
            Dim cm As New SqlCommand
            mCnpj = ""
            ' The file name takes the company CNPJ and strips dots, slashes, dashes and spaces, so
            ' drive D with 12.345/6-7 gives D:\SGDeposito1234567.bak.
            mCnpj = vDrive & ":\SGDeposito" & Login.wEmpreCnpj.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "") & ".bak"
            cn.ConnectionString = Login.wcxbanco.ToString
            Try
                cn.Open()
                cm.Connection = cn
                ' BACKUP runs on the SQL Server, so the path refers to that server's disk; WITH
                ' INIT overwrites earlier backup sets in the same file, and the path goes in as a
                ' parameter.
                Dim mSql As String = "BACKUP DATABASE [DB_Deposito] to disk = @caminho WITH INIT"
                cm.CommandText = mSql
                cm.Parameters.AddWithValue("@caminho", mCnpj)
                cm.ExecuteNonQuery()
                cn.Close()
                MsgBox("BackUp realizado.")
            Catch ex As Exception
                MsgBox("Erro ao efetuar cópia de segurança" + vbCrLf + ex.Message)
            Finally
                ' Closing again in Finally covers the error path; closing an already closed
                ' SqlConnection does nothing.
                cn.Close()
            End Try
        End If
    End Sub

    Private Sub SuporteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuporteToolStripMenuItem.Click
        Suporte.ShowDialog()
    End Sub

    Private Sub AjudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AjudaToolStripMenuItem.Click
        ' The relative file name is looked up in the current working directory, and Process.Start
        ' opens it with the program associated with PDF files.
        If File.Exists("SGDeposito.pdf") Then
            System.Diagnostics.Process.Start("SGDeposito.pdf")
        Else
            MessageBox.Show("Não esta disponivel o Manual do Sistema. Entrar em Contato com Suporte.")
        End If
    End Sub

    Private Sub UsuáriosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuáriosToolStripMenuItem.Click
        Usuarios.Show()
        Usuarios.Activate()
    End Sub

    Private Sub TrocaDeUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrocaDeUsuarioToolStripMenuItem.Click
        ' This form closes before the login form is shown again for the next user.
        Close()
        Login.Show()
    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        ' Exit is blocked while the open-order flag is 1; otherwise Login is closed first and then
        ' this form.
        If Login.wPedOrcAbe = 1 Then
            MessageBox.Show("Existem Pedido Abertos", "Atenção")
        Else
            Login.Close()
            Me.Close()
        End If
    End Sub

    Private Sub SobreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobreToolStripMenuItem.Click
        Sobre.ShowDialog()
        Sobre.Activate()
    End Sub

End Class
