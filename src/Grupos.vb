' A Windows form for maintaining product groups and printing two reports. The top grid dgv lists
' the groups from ClnGrupos.Lista; selecting a row loads that group into the text boxes and fills
' dgv2 with its products from ClnProduto.ListaPGru. Editing takes two steps: Novo or Alterar sets
' V_TipoGravacao and unlocks the fields, then Gravar inserts or updates and reloads both grids.
' The two print buttons page through dgv or dgv2 with PrintDocument handlers that share the wdados
' row cursor and the paginaAtual counter, so each button resets both before printing starts.
Imports System
Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class Grupos

#Region "DECLARACOES"
    ''' <summary>
    ''' WithEvents lets the Handles clauses below follow each new PrintDocument the print buttons
    ''' assign. m_PrintDocument prints the group list and m_PrintDocument1 prints the product list
    ''' of one group.
    ''' </summary>
    Dim WithEvents m_PrintDocument As PrintDocument
    Dim WithEvents m_PrintDocument1 As PrintDocument
    ''' <summary>
    ''' A value of 1 (set by Novo) makes Gravar insert, and 2 (set by Alterar) makes it update. Any
    ''' value other than 1, including the initial 0, takes the update path.
    ''' </summary>
    Dim V_TipoGravacao As Integer
    ''' <summary>
    ''' Page number printed in each footer. It goes up once per PrintPage call and is put back to 1
    ''' by the print buttons.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Index of the next grid row to print. It persists between PrintPage calls so each page
    ''' resumes where the last one stopped, and both reports share it.
    ''' </summary>
    Dim wdados As Integer = 0
    ''' <summary>
    ''' Name of the group whose products are in dgv2, used in the product report title. It is
    ''' emptied when dgv2 cannot be loaded.
    ''' </summary>
    Dim mGrupoListado As String = ""

#End Region

#Region "FUNÇÕES"

    ''' <summary>
    ''' Rebinds dgv to the first table from ClnGrupos.Lista("") and formats it. Widths are set by
    ''' column name but alignment by index, so the result must keep the order Codigo, Grupo, Qtd,
    ''' Custo, Varejo, Atacado, the same order the group report reads by cell index. Nothing here
    ''' catches errors, so a failing query or a missing column name raises to the caller.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim obj As New ClnGrupos

        dgv.DataSource = obj.Lista("").Tables(0)
        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

        dgv.Columns("Codigo").Width = 40
        dgv.Columns("Grupo").Width = 125
        dgv.Columns("Qtd").Width = 60
        ' C3 shows currency with three decimals, matching the FormatCurrency calls with 3 digits
        ' in the printed reports.
        dgv.Columns("Custo").DefaultCellStyle.Format = "C3"
        dgv.Columns("Custo").Width = 90
        dgv.Columns("Varejo").DefaultCellStyle.Format = "C3"
        dgv.Columns("Varejo").Width = 90
        dgv.Columns("Atacado").DefaultCellStyle.Format = "C3"
        dgv.Columns("Atacado").Width = 90

        'alinha numeros à direita
        With dgv.Columns(0)
            ' Column 0, the code, is centred. Indexes 2 to 5 are the quantity and the three
            ' prices.
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
        With dgv.Columns(2)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgv.Columns(3)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgv.Columns(4)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        With dgv.Columns(5)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End With
        '-----
    End Sub

    ''' <summary>
    ''' Loads dgv2 with the products of the group selected in dgv, keyed by cell 0 of the current
    ''' row, and records that group's name from cell 1. Columns 4 to 7 must stay Qtd, Custo, Varejo,
    ''' Atacado, because both the alignment below and the product report read them by index.
    ''' </summary>
    Private Sub CarregaGrid2()
        Try

            Dim mCod As String
            ' When dgv has no current row, the exception is swallowed and dgv2 is cleared.
            mCod = dgv.CurrentRow.Cells(0).Value
            Dim obj As New ClnProduto
            dgv2.DataSource = obj.ListaPGru(mCod).Tables(0)
            ' Set only after ListaPGru returns, and cleared by the Catch if any later step fails,
            ' so the title names only a group whose list is in dgv2.
            mGrupoListado = Convert.ToString(dgv.CurrentRow.Cells(1).Value)


            dgv2.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan


            dgv2.Columns("codigo").Width = 40
            dgv2.Columns("Referencia").Width = 70
            dgv2.Columns("Descricao").Width = 270
            dgv2.Columns("Unidade").Width = 30
            dgv2.Columns("Qtd").Width = 60
            dgv2.Columns("Custo").DefaultCellStyle.Format = "C3"
            dgv2.Columns("Custo").Width = 90
            dgv2.Columns("Varejo").DefaultCellStyle.Format = "C3"
            dgv2.Columns("Varejo").Width = 90
            dgv2.Columns("Atacado").Width = 90
            dgv2.Columns("Atacado").DefaultCellStyle.Format = "C3"
            dgv2.Columns("estatus").Width = 20

            'alinha numeros à direita
            With dgv2.Columns(4)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv2.Columns(5)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv2.Columns(6)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            With dgv2.Columns(7)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With
            '-----
        Catch Ex As Exception
            ' Any failure, including a query error, leaves dgv2 unbound and the name empty, so the
            ' product report prints no rows from an earlier group.
            dgv2.DataSource = Nothing
            mGrupoListado = ""
        End Try
    End Sub


#End Region

#Region "BOTÕES"
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Deletes the group whose code is in txtCodigo, which is not necessarily the selected grid
    ''' row. The code is read before the confirmation. The grid reloads whether the answer is Yes or
    ''' No, and an exception from the delete or the reload shows the same generic message.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try
            Dim scod As String = txtCodigo.Text
            Dim mresp As Integer
            mresp = MessageBox.Show("Deseja excluir o registro? " & txtCodigo.Text, txtNome.Text, MessageBoxButtons.YesNo)
            ' MessageBox.Show returns a DialogResult whose Yes value equals vbYes (6), so the
            ' comparison holds after the conversion to Integer.
            If mresp = vbYes Then
                Dim obje As New ClnGrupos
                obje.Excluir(scod)
                MessageBox.Show("Registro excluído com sucesso", scod, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
            CarregaGrid()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
        End Try
    End Sub

    ''' <summary>
    ''' Starts an insert. Gravar is the only record button left enabled until it completes, and the
    ''' name and description are emptied for typing. txtCodigo keeps its old value until Gravar
    ''' overwrites it.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        V_TipoGravacao = 1
        btnGravar.Enabled = True
        btnAlterar.Enabled = False
        btnNovo.Enabled = False
        btnExcluir.Enabled = False
        txtNome.Clear()
        txtDescricao.Clear()
        txtNome.Enabled = True
        txtDescricao.Enabled = True
        txtNome.Focus()
    End Sub

    ''' <summary>
    ''' Saves the text boxes through ClnGrupos, inserting when V_TipoGravacao is 1 and updating
    ''' otherwise. It then locks the fields, re-enables Novo, Excluir and Alterar, and reloads both
    ''' grids. An empty name stops before anything is saved.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click

        If V_TipoGravacao = 1 Then
            ' For an insert, the integer 0 converts to the text "0" before it is copied into
            ' Codigo. The real code is read back after Gravar.
            txtCodigo.Text = 0
        End If

        If txtNome.Text = "" Then
            MessageBox.Show("Digite um nome")
            txtNome.Focus()
        Else

            Dim obj As New ClnGrupos

            With obj
                .Nome = Trim(txtNome.Text)
                .Descricao = Trim(txtDescricao.Text)
                .Codigo = Trim(txtCodigo.Text)
            End With

            If V_TipoGravacao = 1 Then
                obj.Gravar()
                ' UltimoRegistro runs after Gravar so it can return the stored row, and its
                ' cod_gru replaces the placeholder in txtCodigo. If the reader has no row,
                ' txtCodigo stays "0".
                Dim dru As SqlClient.SqlDataReader = obj.UltimoRegistro("")
                If dru.Read Then txtCodigo.Text = dru("cod_gru")
                dru.Close()
            Else
                obj.Alterar()
            End If

            txtNome.Enabled = False
            txtDescricao.Enabled = False

            btnGravar.Enabled = False
            btnNovo.Enabled = True
            btnExcluir.Enabled = True
            btnAlterar.Enabled = True

            ' dgv is reloaded first because CarregaGrid2 reads dgv's current row. The products
            ' shown then follow whichever row is current after the reload.
            CarregaGrid()
            CarregaGrid2()

        End If

    End Sub

    ''' <summary>
    ''' Click also fires on headers and empty areas. With no current row the exception is ignored
    ''' and the text boxes keep their values.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click


        Try
            Dim mCod As String, mdr As SqlClient.SqlDataReader
            ' Cell 0 holds the group code, the same key CarregaGrid2 uses, so the form fields and
            ' dgv2 describe the same group.
            mCod = dgv.CurrentRow.Cells(0).Value
            Dim obj As New ClnGrupos

            mdr = obj.PesqGrupo(mCod)
            If mdr.Read Then
                txtCodigo.Text = mdr("cod_gru")
                txtNome.Text = mdr("Grupo")
                ' ToString turns a database null description into an empty string. Grupo and
                ' cod_gru are assigned without that step.
                txtDescricao.Text = mdr("Descricao").ToString()
            Else
                txtCodigo.Clear()
                txtNome.Clear()
                txtDescricao.Clear()
            End If
            ' The reader is closed before CarregaGrid2 issues its own query.
            mdr.Close()

            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True
            CarregaGrid2()
        Catch ex As Exception
            If dgv.CurrentRow IsNot Nothing Then MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Starts an edit of the record shown in the text boxes. The fields unlock, Gravar is the only
    ''' record button left enabled, and V_TipoGravacao 2 makes Gravar call Alterar. The grid reload
    ''' does not touch the text boxes, so the values being edited are kept.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        txtNome.Enabled = True
        txtDescricao.Enabled = True
        btnGravar.Enabled = True
        btnNovo.Enabled = False
        btnExcluir.Enabled = False
        btnAlterar.Enabled = False
        CarregaGrid()
        V_TipoGravacao = 2
    End Sub


#End Region

    ''' <summary>
    ''' Calls ClnProduto.AcertaLocacao before the grids load, then fills both grids and loads the
    ''' current dgv row into the fields as dgv_Click does. Unlike dgv_Click, it does not reload dgv2
    ''' again and it ignores every error, so an empty group list leaves the form blank with no
    ''' message.
    ''' </summary>
    Private Sub Grupos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objp As New ClnProduto
        objp.AcertaLocacao("")
        CarregaGrid()
        CarregaGrid2()

        Try

            Dim mCod As String, mdr As SqlClient.SqlDataReader
            mCod = dgv.CurrentRow.Cells(0).Value
            Dim obj As New ClnGrupos

            mdr = obj.PesqGrupo(mCod)
            If mdr.Read Then
                txtCodigo.Text = mdr("cod_gru")
                txtNome.Text = mdr("Grupo")
                txtDescricao.Text = mdr("Descricao").ToString()
            Else
                txtCodigo.Clear()
                txtNome.Clear()
                txtDescricao.Clear()
            End If
            mdr.Close()

            btnExcluir.Enabled = True
            btnAlterar.Enabled = True
            btnNovo.Enabled = True

        Catch ex As Exception
        End Try
    End Sub

#Region "IMPRESSÃO GERAL"

    '-------objetos impressao
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

        'controle de paginação do imprimir
        wdados = 0
        paginaAtual = 1
        ' Each run gets a new PrintDocument, and WithEvents attaches m_PrintDocument_PrintPage to
        ' it.
        m_PrintDocument = New PrintDocument()
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        m_PrintDocument.PrinterSettings.DefaultPageSettings.Landscape = True
        ' The preview dialog is given the document but is not opened by this handler. Print below
        ' sends the pages to the printer chosen in page setup.
        PrintPreviewDialog1.Document = m_PrintDocument
        PageSetupDialog1.Document = m_PrintDocument
        PageSetupDialog1.PageSettings.Landscape = False
        ' Cancelling page setup leaves the document unprinted and the counters at their reset
        ' values.
        If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        m_PrintDocument.Print()
        ' Print returns after every page has been produced, so the counter is ready for the next
        ' run.
        paginaAtual = 1
    End Sub

    ''' <summary>
    ''' Prints one page of the group list from dgv, starting at row wdados and advancing it, and
    ''' keeps HasMorePages set until every row is printed. The header sits at fixed heights from 35
    ''' to 125, while rows start at MarginBounds.Top plus 100.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim penLinha As Pen
        Dim fonteTitulo, fonteCOLUNA, fonteCOLUNA_B As Font
        Dim fonteDADOS As Font
        Dim Linhas As Integer
        Dim FonteEstabelecimento2 As Font
        Dim margemDireita, margemEsquerda, margemSuperior, margemInferior As Single
        Dim y As Single = 0
        Dim intDecimal As Single = 0

        Linhas = 0
        'seta margens de esquerda e direita
        margemEsquerda = e.MarginBounds.Left
        ' Rows start 100 units below the top margin. The footer line sits 10 units above the
        ' bottom margin.
        margemSuperior = e.MarginBounds.Top + 100
        margemDireita = e.MarginBounds.Right
        margemInferior = e.MarginBounds.Bottom - 10


        'objetos
        penLinha = New Pen(Color.Black, 1)
        fonteCOLUNA = New Font("Arial", 9, FontStyle.Bold)
        FonteEstabelecimento2 = New Font("Verdana", 15, FontStyle.Bold)
        fonteTitulo = New Font("Arial", 12, FontStyle.Bold)
        fonteDADOS = New Font("Arial", 8)
        fonteCOLUNA_B = New Font("Arial", 8)
        '-----------------

        Linhas = 0

        'PRINT TITULO
        e.Graphics.DrawString(Pessoal.Label5.Text, fonteTitulo, Brushes.Blue, margemEsquerda + 90, 35, New StringFormat())
        e.Graphics.DrawString("Relatório de Grupos ", fonteTitulo, Brushes.Blue, margemEsquerda + 90, 65, New StringFormat)
        e.Graphics.DrawString("Data: " & Date.Now, fonteDADOS, Brushes.Maroon, margemEsquerda + 520, 65, New StringFormat)
        e.Graphics.DrawString("Operador: " & Login.UsernameTextBox.Text, fonteDADOS, Brushes.Maroon, margemEsquerda + 520, 85, New StringFormat)

        e.Graphics.DrawLine(penLinha, margemEsquerda, 105, margemDireita, 105)
        e.Graphics.DrawString("Codigo", fonteCOLUNA, Brushes.Black, margemEsquerda, 110, New StringFormat())
        e.Graphics.DrawString("Descrição", fonteCOLUNA, Brushes.Black, margemEsquerda + 60, 110, New StringFormat())
        e.Graphics.DrawString("Quant.", fonteCOLUNA, Brushes.Black, margemEsquerda + 350, 110, New StringFormat)
        e.Graphics.DrawString("Custo", fonteCOLUNA, Brushes.Black, margemEsquerda + 450, 110, New StringFormat)
        e.Graphics.DrawString("Varejo", fonteCOLUNA, Brushes.Black, margemEsquerda + 550, 110, New StringFormat)
        e.Graphics.DrawString("Atacado", fonteCOLUNA, Brushes.Black, margemEsquerda + 650, 110, New StringFormat)
        e.Graphics.DrawLine(penLinha, margemEsquerda, 125, margemDireita, 125)


        'espaço para imprimir as linhas de itens
        intDecimal = e.MarginBounds.Height / fonteCOLUNA_B.GetHeight(e.Graphics) - 9  'linhas

        ' intDecimal is the page height in data-font lines minus 9. Each row uses two units of
        ' Linhas, one for its text and one for the rule under it, so a page holds about half that
        ' many rows. Example: with a height of 1000 and a line height of 13, 1000 / 13 − 9 ≈ 67.9,
        ' Linhas runs 0, 2, …, 66, and 34 rows print. The second test stops at the last grid row.
        While Linhas < intDecimal AndAlso wdados <= (dgv.RowCount - 1)

            Dim cod As String = dgv.Rows(wdados).Cells(0).Value
            Dim nome As String = Convert.ToString(dgv.Rows(wdados).Cells(1).Value)
            ' Cells are read as strings and the prices are converted back with CDbl, so they must
            ' hold numbers. They print with three decimals, like the C3 grid format.
            Dim qtd As String = dgv.Rows(wdados).Cells(2).Value
            Dim custo As String = dgv.Rows(wdados).Cells(3).Value
            Dim varejo As String = dgv.Rows(wdados).Cells(4).Value
            Dim atacado As String = dgv.Rows(wdados).Cells(5).Value

            y = margemSuperior + (Linhas * fonteCOLUNA_B.GetHeight(e.Graphics))
            e.Graphics.DrawString(cod, fonteDADOS, Brushes.Black, margemEsquerda, y, New StringFormat())
            e.Graphics.DrawString(nome, fonteDADOS, Brushes.Black, margemEsquerda + 60, y, New StringFormat)
            e.Graphics.DrawString(qtd, fonteDADOS, Brushes.Black, margemEsquerda + 350, y, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(CDbl(custo), 3), fonteDADOS, Brushes.Black, margemEsquerda + 450, y, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(CDbl(varejo), 3), fonteDADOS, Brushes.Black, margemEsquerda + 550, y, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(CDbl(atacado), 3), fonteDADOS, Brushes.Black, margemEsquerda + 650, y, New StringFormat)

            Linhas = Linhas + 1
            ' The separator is drawn one line below the row text, in the slot the next increment
            ' skips.
            y = margemSuperior + (Linhas * fonteDADOS.GetHeight(e.Graphics))
            e.Graphics.DrawLine(penLinha, margemEsquerda, y, margemDireita, y)
            Linhas = Linhas + 1

            wdados = wdados + 1
        End While


        ' The footer rule and page number sit at margemInferior on every page, whatever number of
        ' rows was drawn.
        e.Graphics.DrawLine(penLinha, margemEsquerda, margemInferior, margemDireita, margemInferior)
        e.Graphics.DrawString("Fornecedor Exemplo S.A. - contato@fornecedor.example", fonteDADOS, Brushes.Black, margemEsquerda, margemInferior, New StringFormat())
        Linhas = Linhas + CInt(fonteCOLUNA_B.GetHeight(e.Graphics))
        Linhas = Linhas + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, fonteDADOS, Brushes.Black, margemDireita - 50, margemInferior, New StringFormat())
        paginaAtual = paginaAtual + 1


        ' When wdados equals RowCount the last row is done. Otherwise the next PrintPage call
        ' continues from wdados.
        If wdados >= dgv.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        ' Pens and fonts are created for each page and disposed here at its end.
        penLinha.Dispose()
        fonteCOLUNA.Dispose()
        FonteEstabelecimento2.Dispose()
        fonteTitulo.Dispose()
        fonteDADOS.Dispose()
        fonteCOLUNA_B.Dispose()

    End Sub


    ''' <summary>
    ''' Same setup as the group report, but for m_PrintDocument1, with page setup also set to
    ''' landscape, printing the products of the group in dgv2.
    ''' </summary>
    Private Sub btnRelacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.Click

        'controle de paginação do imprimir
        wdados = 0
        paginaAtual = 1
        m_PrintDocument1 = New PrintDocument()
        PrintPreviewDialog1.Text = "Vizualizando Impressão"
        m_PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.Document = m_PrintDocument1
        PageSetupDialog1.Document = m_PrintDocument1
        PageSetupDialog1.PageSettings.Landscape = True
        If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        m_PrintDocument1.Print()
        paginaAtual = 1
    End Sub

    ''' <summary>
    ''' Prints one page of dgv2 with the same paging as m_PrintDocument_PrintPage. It uses Tahoma
    ''' and eight columns reaching 980 units right of the left margin.
    ''' </summary>
    Private Sub m_PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument1.PrintPage

        Dim penLinha As Pen
        Dim fonteTitulo, fonteCOLUNA, fonteCOLUNA_B As Font
        Dim fonteDADOS As Font
        Dim Linhas As Integer
        Dim FonteEstabelecimento2 As Font
        Dim margemDireita, margemEsquerda, margemSuperior, margemInferior As Single
        Dim y As Single = 0
        Dim intDecimal As Single = 0

        Linhas = 0
        'seta margens de esquerda e direita
        margemEsquerda = e.MarginBounds.Left
        margemSuperior = e.MarginBounds.Top + 100
        margemDireita = e.MarginBounds.Right
        margemInferior = e.MarginBounds.Bottom - 10


        'objetos
        penLinha = New Pen(Color.Black, 1)
        fonteCOLUNA = New Font("Tahoma", 9, FontStyle.Bold)
        FonteEstabelecimento2 = New Font("Tahoma", 15, FontStyle.Bold)
        fonteTitulo = New Font("Tahoma", 12, FontStyle.Bold)
        fonteDADOS = New Font("Tahoma", 8)
        fonteCOLUNA_B = New Font("Tahoma", 8)
        '-----------------

        Linhas = 0

        'PRINT TITULO
        e.Graphics.DrawString(Pessoal.Label5.Text, fonteTitulo, Brushes.Blue, margemEsquerda + 90, 35, New StringFormat())
        ' The title takes the group name recorded when dgv2 was last loaded, so it names the group
        ' whose rows are printed from dgv2.
        e.Graphics.DrawString("Listagem do Grupo: " & mGrupoListado, fonteCOLUNA, Brushes.Black, margemEsquerda + 90, 65, New StringFormat)
        e.Graphics.DrawString("Data: " & Date.Now, fonteDADOS, Brushes.Maroon, margemEsquerda + 520, 65, New StringFormat)
        e.Graphics.DrawString("Operador: " & Login.UsernameTextBox.Text, fonteDADOS, Brushes.Maroon, margemEsquerda + 520, 85, New StringFormat)

        e.Graphics.DrawLine(penLinha, margemEsquerda, 105, margemDireita, 105)
        e.Graphics.DrawString("Codigo", fonteCOLUNA, Brushes.Black, margemEsquerda, 110, New StringFormat())
        e.Graphics.DrawString("Referencia", fonteCOLUNA, Brushes.Black, margemEsquerda + 50, 110, New StringFormat())
        e.Graphics.DrawString("Descricao", fonteCOLUNA, Brushes.Black, margemEsquerda + 130, 110, New StringFormat)
        e.Graphics.DrawString("UND", fonteCOLUNA, Brushes.Black, margemEsquerda + 630, 110, New StringFormat)
        e.Graphics.DrawString("Quant.", fonteCOLUNA, Brushes.Black, margemEsquerda + 680, 110, New StringFormat)
        e.Graphics.DrawString("Custo", fonteCOLUNA, Brushes.Black, margemEsquerda + 780, 110, New StringFormat)
        e.Graphics.DrawString("Venda", fonteCOLUNA, Brushes.Black, margemEsquerda + 880, 110, New StringFormat)
        e.Graphics.DrawString("Atacado", fonteCOLUNA, Brushes.Black, margemEsquerda + 980, 110, New StringFormat)
        e.Graphics.DrawLine(penLinha, margemEsquerda, 125, margemDireita, 125)


        'espaço para imprimir as linhas de itens
        intDecimal = e.MarginBounds.Height / fonteCOLUNA_B.GetHeight(e.Graphics) - 9  'linhas

        ' Same budget of two Linhas units per row as the group report, bounded by dgv2's row
        ' count.
        While Linhas < intDecimal AndAlso wdados <= (dgv2.RowCount - 1)

            Dim cod As String = dgv2.Rows(wdados).Cells(0).Value
            Dim referencia As String = Convert.ToString(dgv2.Rows(wdados).Cells(1).Value)
            Dim nome As String = Convert.ToString(dgv2.Rows(wdados).Cells(2).Value)
            Dim unidade As String = Convert.ToString(dgv2.Rows(wdados).Cells(3).Value)
            Dim qtd As String = dgv2.Rows(wdados).Cells(4).Value
            ' Cells 4 to 7 are the quantity and the three prices, in the order CarregaGrid2 aligns
            ' them.
            Dim custo As String = dgv2.Rows(wdados).Cells(5).Value
            Dim varejo As String = dgv2.Rows(wdados).Cells(6).Value
            Dim atacado As String = dgv2.Rows(wdados).Cells(7).Value


            y = margemSuperior + (Linhas * fonteCOLUNA_B.GetHeight(e.Graphics))
            e.Graphics.DrawString(cod, fonteDADOS, Brushes.Black, margemEsquerda, y, New StringFormat())
            e.Graphics.DrawString(referencia, fonteDADOS, Brushes.Black, margemEsquerda + 50, y, New StringFormat)
            e.Graphics.DrawString(nome, fonteDADOS, Brushes.Black, margemEsquerda + 130, y, New StringFormat)
            e.Graphics.DrawString(unidade, fonteDADOS, Brushes.Black, margemEsquerda + 630, y, New StringFormat)
            e.Graphics.DrawString(qtd, fonteDADOS, Brushes.Black, margemEsquerda + 680, y, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(CDbl(custo), 3), fonteDADOS, Brushes.Black, margemEsquerda + 780, y, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(CDbl(varejo), 3), fonteDADOS, Brushes.Black, margemEsquerda + 880, y, New StringFormat)
            e.Graphics.DrawString(FormatCurrency(CDbl(atacado), 3), fonteDADOS, Brushes.Black, margemEsquerda + 980, y, New StringFormat)

            Linhas = Linhas + 1
            y = margemSuperior + (Linhas * fonteDADOS.GetHeight(e.Graphics))
            e.Graphics.DrawLine(penLinha, margemEsquerda, y, margemDireita, y)
            Linhas = Linhas + 1

            wdados = wdados + 1
        End While


        e.Graphics.DrawLine(penLinha, margemEsquerda, margemInferior, margemDireita, margemInferior)
        e.Graphics.DrawString("Fornecedor Exemplo S.A. - contato@fornecedor.example", fonteDADOS, Brushes.Black, margemEsquerda, margemInferior, New StringFormat())
        Linhas = Linhas + CInt(fonteCOLUNA_B.GetHeight(e.Graphics))
        Linhas = Linhas + 1
        e.Graphics.DrawString("Pg : " & paginaAtual, fonteDADOS, Brushes.Black, margemDireita - 50, margemInferior, New StringFormat())
        paginaAtual = paginaAtual + 1

        ' Paging ends when every dgv2 row has been drawn. An empty dgv2 gives a single page with
        ' only the header and footer.
        If wdados >= dgv2.RowCount Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        penLinha.Dispose()
        fonteCOLUNA.Dispose()
        FonteEstabelecimento2.Dispose()
        fonteTitulo.Dispose()
        fonteDADOS.Dispose()
        fonteCOLUNA_B.Dispose()

    End Sub


#End Region
End Class
