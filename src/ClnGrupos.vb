Imports System.Text

''' <summary>
''' Holds one product group's values and runs the GrupoPro statements. Each method builds a single
''' statement and executes it on a new ClConBanco. Gravar and Alterar read only the fields set
''' through the properties, so those must be filled before calling them.
''' </summary>
Public Class ClnGrupos
    Private _nome As String
    Private _descricao As String
    Private _codigo As String
    Public Property Nome() As String
        Get
            Return _nome
        End Get
        Set(ByVal value As String)
            ' The name is stored upper-cased, so Gravar and Alterar always write it in upper case.
            ' Assigning Nothing throws here, because ToUpper is called on the value.
            _nome = value.ToUpper
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Return _descricao
        End Get
        Set(ByVal value As String)
            _descricao = value.ToUpper
        End Set
    End Property

    Public Property Codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal value As String)
            _codigo = value
        End Set
    End Property

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example,
    ''' D'AGUA becomes D''AGUA.
    ''' </summary>
    Private Shared Function Aspas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Returns one row per group whose name starts with the trimmed text, and an empty text matches
    ''' every group. Each total sums qtd + locacao over products with estatus 'A' only, and isnull
    ''' turns a group without such products into 0. For example, active items (qtd 3, locacao 1,
    ''' custo 10) and (qtd 2, locacao 0, custo 5) give Qtd 6 and Custo 4*10 + 2*5 = 50. A % or _ in
    ''' the text keeps its LIKE meaning.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT GrupoPro.cod_gru as Codigo, GrupoPro.Grupo, isnull((select sum(produtos.qtd + produtos.locacao) from produtos where produtos.cod_gru = grupopro.cod_gru and produtos.estatus = 'A'),0) as Qtd, isnull((select sum((produtos.qtd + produtos.locacao) * Produtos.custo) from produtos where produtos.cod_gru = grupopro.cod_gru and produtos.estatus = 'A'),0) as Custo, isnull((select sum((produtos.qtd + produtos.locacao) * Produtos.venda) from produtos where produtos.cod_gru = grupopro.cod_gru and produtos.estatus = 'A'),0) as Varejo, isnull((select sum((produtos.qtd + produtos.locacao)* Produtos.atacado) from produtos where produtos.cod_gru = grupopro.cod_gru and produtos.estatus = 'A'),0) as Atacado")
        strSQL.Append(" FROM GrupoPro ")
        strSQL.Append(" WHERE grupo like '" & Aspas(Trim(strDescricao)) & "%'  order by grupo")

        Dim conLista As New ClConBanco
        Return conLista.RetornaDataSet(strSQL.ToString)
    End Function

    ''' <summary>
    ''' Removes the row whose cod_gru equals the trimmed argument.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim strSQL As New StringBuilder
        strSQL.Append(" DELETE FROM GrupoPro ")
        strSQL.Append(" WHERE cod_gru = '" & Aspas(Trim(Nome)) & "'")

        Dim conExcluir As New ClConBanco
        conExcluir.ExecutaComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' Supplies only Grupo and Descricao; cod_gru is not part of the insert.
    ''' </summary>
    Public Sub Gravar()
        Dim strSQL As New StringBuilder
        strSQL.Append(" INSERT INTO GrupoPro ")
        strSQL.Append(" ( ")
        strSQL.Append(" Grupo ")
        strSQL.Append(", Descricao ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & Aspas(_nome) & "' ")
        strSQL.Append(", '" & Aspas(_descricao) & "' ")
        strSQL.Append(" ); ")

        Dim conGravar As New ClConBanco
        conGravar.ExecutaComando(strSQL.ToString)

    End Sub
    ''' <summary>
    ''' The row is found through _codigo, so Codigo must be set along with Nome and Descricao; both
    ''' columns are always rewritten.
    ''' </summary>
    Public Sub Alterar()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE GrupoPro ")
        strSQL.Append(" SET ")
        strSQL.Append(" grupo = '" & Aspas(_nome) & "'")
        strSQL.Append(", descricao = '" & Aspas(_descricao) & "'")
        strSQL.Append(" WHERE ")
        strSQL.Append(" cod_gru = '" & Aspas(_codigo) & "' ")

        Dim conAlterar As New ClConBanco
        conAlterar.ExecutaComando(strSQL.ToString)


    End Sub

    ''' <summary>
    ''' The reader yields every group with the highest cod_gru first, so its first row is the group
    ''' with the top code.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As SqlClient.SqlDataReader
        Dim Strsql As String = "select grupo,cod_gru from grupopro order by cod_gru desc"
        Dim PesqGrupo As New ClConBanco
        Return PesqGrupo.RetornaDataReader(Strsql)
    End Function

    Public Function ListarGrupo(ByVal nome As String) As SqlClient.SqlDataReader
        Dim Strsql As String = "select * from grupopro "
        Dim PesqGrupo As New ClConBanco
        Return PesqGrupo.RetornaDataReader(Strsql)
    End Function

    ''' <summary>
    ''' Returns the group whose cod_gru equals the trimmed argument; when nothing matches, the
    ''' reader has no rows.
    ''' </summary>
    Public Function PesqGrupo(ByVal nome As String) As SqlClient.SqlDataReader
        Dim Strsql As String = "select * from GrupoPro where cod_gru = '" & Aspas(Trim(nome)) & "'"
        Dim conPesquisa As New ClConBanco
        Return conPesquisa.RetornaDataReader(Strsql)
    End Function
End Class
