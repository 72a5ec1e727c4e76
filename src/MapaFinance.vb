''' <summary>
''' Builds a yearly financial map with twelve monthly rows plus a total row, one column each for
''' purchases, open accounts, sales, paid accounts and receivables. CarregaMapa runs on load with
''' the current year, and again from Pesquisar once the typed year passes a four-digit numeric
''' check. For each month it calls five ClnVendas sums and reads each one through LerTotal, which
''' closes the reader and returns zero when there is no row. Running totals feed the final row, and
''' the grid is then formatted as currency, with the total row in bold when all thirteen rows exist.
''' </summary>
Public Class MapaFinance

    ' Lê a coluna Total de uma soma; sem movimento no mês a soma vem nula e conta como zero
    Private Function LerTotal(ByVal leitor As SqlClient.SqlDataReader) As Decimal
        Dim wtotal As Decimal = 0
        If leitor.Read AndAlso Not IsDBNull(leitor("Total")) Then
            wtotal = leitor("Total")
        End If
        ' The reader is closed on both paths, so each of the five readers per month is released
        ' before the next Soma call.
        leitor.Close()
        Return wtotal
    End Function

    Private Sub CarregaMapa()
        Dim meses() As String = {"JANEIRO", "FEVEREIRO", "MARÇO", "ABRIL", "MAIO", "JUNHO", "JULHO", "AGOSTO", "SETEMBRO", "OUTUBRO", "NOVEMBRO", "DEZEMBRO"}
        Dim tabela As New DataTable
        tabela.Columns.Add("Mes", GetType(String))
        tabela.Columns.Add("Compras", GetType(Decimal))
        tabela.Columns.Add("Contas em Aberto", GetType(Decimal))
        tabela.Columns.Add("Vendas", GetType(Decimal))
        tabela.Columns.Add("Contas Pagas", GetType(Decimal))
        tabela.Columns.Add("Contas a Receber", GetType(Decimal))
        ' Indexed 1 to 5 to match the numeric DataTable columns. Slot 0 stays unused because
        ' column 0 holds the month name.
        Dim totais(5) As Decimal

        Try
            Dim cln As New ClnVendas
            cln.Ano = Trim(txtAno.Text)
            ' Com Estatus "P" SomaContasP soma o que foi pago no mês (SomaCtaAb já traz as abertas)
            cln.Estatus = "P"
            For wmes As Integer = 1 To 12
                Dim linha As DataRow = tabela.NewRow
                linha(0) = meses(wmes - 1)
                linha(1) = LerTotal(cln.SomaCompra(wmes))
                linha(2) = LerTotal(cln.SomaCtaAb(wmes))
                linha(3) = LerTotal(cln.SomaVendas(wmes))
                linha(4) = LerTotal(cln.SomaContasP(wmes))
                linha(5) = LerTotal(cln.SomaContasR(wmes))
                For wcol As Integer = 1 To 5
                    ' Example: January 100 and February 50 in column 1 leave totais(1) at 150 for
                    ' the total row.
                    totais(wcol) += linha(wcol)
                Next
                tabela.Rows.Add(linha)
            Next
            Dim linhaTot As DataRow = tabela.NewRow
            linhaTot(0) = "TOTAL " & Trim(txtAno.Text)
            For wcol As Integer = 1 To 5
                linhaTot(wcol) = totais(wcol)
            Next
            tabela.Rows.Add(linhaTot)
        Catch ex As Exception
            MessageBox.Show("Erro ao carregar o mapa: " & ex.Message)
        End Try

        dgv.DataSource = tabela
        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
        For wcol As Integer = 1 To 5
            dgv.Columns(wcol).DefaultCellStyle.Format = "C2"
            dgv.Columns(wcol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Next
        ' If an exception stopped the loop early, the table has fewer than 13 rows and no total
        ' row, so the bold styling is skipped.
        If dgv.RowCount = 13 Then
            dgv.Rows(12).DefaultCellStyle.Font = New Font(dgv.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub MapaFinance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAno.Text = Format(Date.Now, "yyyy")
        CarregaMapa()
    End Sub

    Private Sub btnPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisar.Click
        ' The length check uses the trimmed text, while IsNumeric checks the raw text. Or
        ' evaluates both sides.
        If Len(Trim(txtAno.Text)) <> 4 Or Not IsNumeric(txtAno.Text) Then
            MessageBox.Show("Informe o ano com 4 dígitos")
            txtAno.Focus()
        Else
            CarregaMapa()
        End If
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class
