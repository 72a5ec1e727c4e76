' The SQL Server stand-in (stubs/SqlServer) as the program reaches it: through ClConBanco and SqlClient.
Imports System.Data.SqlClient

''' <summary>
''' Reaches the database through the ClConBanco from Banco, or directly with the same Conexao
''' string. Every table a test creates is dropped in its Finally.
''' </summary>
Public Class SqlServerTests
    ' The class's own catalog when Program.PorClasse gives one, so that rows a hand run typed into DB_Deposito stay out.
    Private ReadOnly Conexao As String = "Server=127.0.0.1,1433;Initial Catalog=" & If(Environment.GetEnvironmentVariable("SYREVEL_CATALOGO"), "DB_Deposito") & ";user id=sa;pwd=SENHA_SA"

    Private Function Banco() As SYREVEL.ClConBanco
        ' Login's connection string is set to Conexao before the ClConBanco is created.
        Global.SYREVEL.My.MyProject.Forms.Login.wcxbanco = Conexao
        Return New SYREVEL.ClConBanco
    End Function

    <Fact>
    Public Sub ComandosDoProgramaSaoTraduzidos()
        Dim b = Banco()
        b.ExecutaComando("CREATE TABLE [dbo].[TesteSql] ([Codigo] [int] IDENTITY(1,1) NOT NULL, [Nome] [varchar](40) NULL, [Unid] [char](3) NULL, " &
                         "[Valor] [decimal](9, 2) NULL, [Preco] [money] NULL, [Ativo] [bit] NULL, [Data] [smalldatetime] NULL, " &
                         "CONSTRAINT [PK_TesteSql] PRIMARY KEY CLUSTERED ([Codigo] ASC)) ON [PRIMARY]")
        Try
            ' The first row gives numbers as quoted text and a day-first date. The second row
            ' gives empty strings for Valor and Preco.
            b.ExecutaComando("INSERT INTO TesteSql (Nome, Unid, Valor, Preco, Ativo, Data) VALUES ('Cimento', 'SC', '12.5', 10, 1, '25/12/2024 10:30:00')")
            b.ExecutaComando("INSERT INTO TesteSql (Nome, Unid, Valor, Preco, Ativo, Data) VALUES ('', 'UN', '', '', 0, '01/02/2025')")
            ' A lower-case table name and an upper-case match in the DELETE show that names and
            ' string comparisons ignore case.
            b.ExecutaComando("insert into testesql (Nome, Valor) values ('apagar', 1)")
            b.ExecutaComando("DELETE TesteSql WHERE nome = 'APAGAR'")
            ' Of the two rows, only the first row's date is on weekday 4, so only it moves one day
            ' later and keeps its time.
            b.ExecutaComando("update TesteSql set Data = Data + 1 where DATEPART(DW, Data) = 4")

            ' A catalog-qualified name, the spaced "TesteSql .Unid", ".TesteSql.Codigo", a LIKE in
            ' another case and the padded 'sc ' must all still match the Cimento row.
            Dim t = b.RetornaDataSet("SELECT TOP 1 Codigo, Nome, Unid, Valor, Preco, Ativo, Data, isnull(Valor, 0) + '1' as Soma, Nome + '-' + Unid as Rotulo " &
                                     "FROM [DB_Deposito].[dbo].[TesteSql] WHERE nome like 'CIM%' and TesteSql .Unid = 'sc ' and .TesteSql.Codigo > 0 order by Codigo").Tables(0)
            Assert.Equal(1, t.Rows.Count)
            Dim r = t.Rows(0)
            Assert.Equal("Codigo|Nome|Unid|Valor|Preco|Ativo|Data|Soma|Rotulo", String.Join("|", t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            ' Decimal and money both map to Decimal, bit maps to Boolean, smalldatetime maps to
            ' DateTime, and the Soma expression maps to Decimal.
            Assert.Equal("Int32|String|String|Decimal|Decimal|Boolean|DateTime|Decimal|String", String.Join("|", t.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType.Name)))
            ' Unid is char(3), so 'SC' comes back padded to three characters.
            Assert.Equal("SC ", r("Unid"))
            Assert.Equal(12.5D, CDec(r("Valor")))
            Assert.Equal(10D, CDec(r("Preco")))
            Assert.True(CBool(r("Ativo")))
            Assert.Equal(New DateTime(2024, 12, 26, 10, 30, 0), CDate(r("Data")))
            ' 12.5 plus the text '1' converted to a number gives 13.5.
            Assert.Equal(13.5D, CDec(r("Soma")))
            Assert.Equal("Cimento-SC", r("Rotulo"))

            ' The empty-named row matches a single space because trailing spaces are ignored in
            ' the comparison.
            Dim vazio = b.RetornaDataSet("select Valor, Preco, len(Nome) as L, left(Unid, 1) as U, year(Data) as Ano, month(Data) as Mes, round(Valor, 0) as R " &
                                         "from TesteSql where Nome = ' '").Tables(0).Rows(0)
            ' Empty Valor and Preco read 0.00 and 0.0000, the scales of decimal(9,2) and money.
            ' The length of the empty name is 0, and left(Unid, 1) of 'UN' is U.
            Assert.Equal("0.00|0.0000|0|U|2025|2", String.Join("|", vazio.ItemArray.Take(6).Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))

            Dim hoje = b.RetornaDataSet("select COUNT(*) as Tot from TesteSql where Data >= getdate()-1 or Data <= '31/12/2024'").Tables(0)
            Assert.Equal(GetType(Integer), hoje.Columns("Tot").DataType)
            ' The first row's date is before the '31/12/2024' bound. The second row must meet
            ' neither condition.
            Assert.Equal(1, CInt(hoje.Rows(0)("Tot")))
        Finally
            b.ExecutaComando("DROP TABLE TesteSql")
        End Try
    End Sub

    <Fact>
    Public Sub LeitoresAbertosAoMesmoTempo()
        Dim b = Banco()
        ' Two readers from one ClConBanco stay open together, and l2 reads both of its result sets
        ' before l1 is read.
        Dim l1 = b.RetornaDataReader("select Nome, Razao from Empresa")
        Dim l2 = b.RetornaDataReader("select count(*) as Qtd, sum(Impost1) as Soma from TabNCM; select codigo from TabNCM where descricao like '%CIMENTO%'")
        Assert.True(l2.Read())
        Assert.True(l2.GetInt32(0) > 0)
        Assert.IsType(Of Decimal)(l2("Soma"))
        Assert.True(l2.NextResult() AndAlso l2.Read())
        Assert.Equal("25232910", l2("codigo"))
        Assert.True(l1.Read())
        ' Razao must come back as an empty string, not DBNull.
        Assert.Equal("", l1("Razao"))
        l1.Close()
        l2.Close()
    End Sub

    <Fact>
    Public Sub ErroChegaComoSqlExceptionEAConexaoContinua()
        Dim b = Banco()
        ' An unknown table raises SqlException 208, and the same ClConBanco still answers the next
        ' query.
        Dim ex = Assert.Throws(Of SqlException)(Sub() b.ExecutaComando("update TabelaQueNaoExiste set x = 1"))
        Assert.Equal(208, ex.Number)
        Assert.Equal(1, CInt(b.RetornaDataSet("select count(*) from Empresa").Tables(0).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ImagemGravadaComParametroVoltaIgual()
        Dim b = Banco()
        b.ExecutaComando("CREATE TABLE TesteFoto (Codigo int NOT NULL, Foto image NULL)")
        Try
            b.ExecutaComando("INSERT INTO TesteFoto (Codigo) VALUES (7)")
            ' 20,000 bytes cycle through 0 to 250. They are written through a plain SqlConnection
            ' and read back through ClConBanco, byte for byte.
            Dim foto = Enumerable.Range(0, 20000).Select(Function(i) CByte(i Mod 251)).ToArray()
            Using cn As New SqlConnection(Conexao)
                Using cmd As New SqlCommand("update TesteFoto set Foto = (@Imagem) where codigo = @Codigo", cn)
                    cmd.Parameters.AddWithValue("@Imagem", foto)
                    cmd.Parameters.AddWithValue("@Codigo", 7)
                    cn.Open()
                    Assert.Equal(1, cmd.ExecuteNonQuery())
                End Using
            End Using
            Dim l = b.RetornaDataReader("select Foto from TesteFoto where Codigo = 7")
            Assert.True(l.Read())
            Assert.Equal(foto, CType(l("Foto"), Byte()))
            l.Close()
        Finally
            b.ExecutaComando("DROP TABLE TesteFoto")
        End Try
    End Sub

    <Fact>
    Public Sub BackupGravaCopiaNoCaminho()
        Dim caminho = Path.Combine(Path.GetTempPath(), "SGDepositoTeste.bak")
        ' Removes any earlier file so the size check only measures this backup.
        If File.Exists(caminho) Then File.Delete(caminho)
        Using cn As New SqlConnection(Conexao)
            cn.Open()
            ' The command names DB_Deposito even when Conexao points at the class's own catalog.
            ' WITH INIT overwrites the file.
            Using cm As New SqlCommand("BACKUP DATABASE [DB_Deposito] to disk = @caminho WITH INIT", cn)
                cm.Parameters.AddWithValue("@caminho", caminho)
                cm.ExecuteNonQuery()
            End Using
        End Using
        Assert.True(New FileInfo(caminho).Length > 1000)
    End Sub
End Class
