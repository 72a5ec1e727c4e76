''' <summary>
''' Keeps one payment-method record as string properties and turns them into SQL text for the
''' FormaPgto table: prefix search, insert, full or partial update, delete and row lookups. Each
''' statement is built by concatenation, with every value passed through Aspas and wrapped in single
''' quotes, then handed to a new ClConBanco created for that call. There are two key paths. Gravar,
''' Alterar, Excluir and PesqForma work on the codigo column. GravarAdm instead stores the Codigo
''' property in codadm, and AlterarAdm and PesqFormaAdm find rows by codadm. Callers must set the
''' properties before inserting or updating, since those methods read the backing fields directly.
''' </summary>
Public Class ClnFormaPgt
    Private _nome As String
    Private _forma As String
    Private _Tipoforma As String
    Private _OpcCupom As String
    Private _prazo As String
    Private _taxa As String
    Private _credito As String
    Private _banco As String
    Private _codigo As String
    Private _Aluguel As String
    Private _Desconto As String
    Private _Estatus As String
    Private _DataDisp As String
    Private _GerCredito As String
    Private _DispOrc As String
    Private _SomaFec As String
    Private _Descricao As String
    Private _Atualizacao As String

    Public Property Atualizacao() As String
        Get
            Return _Atualizacao
        End Get
        Set(value As String)
            _Atualizacao = value
        End Set
    End Property
    ''' <summary>
    ''' Setters that call ToUpper store text upper-cased, so searches and filters see uppercase
    ''' values; assigning Nothing to one of them throws, because ToUpper is called on it.
    ''' </summary>
    Public Property Descricao() As String
        Get
            Return _Descricao
        End Get
        Set(value As String)
            _Descricao = value.ToUpper
        End Set
    End Property
    Public Property SomaFec() As String
        Get
            Return _SomaFec
        End Get
        Set(value As String)
            _SomaFec = value.ToUpper
        End Set
    End Property
    Public Property DispOrc() As String
        Get
            Return _DispOrc
        End Get
        Set(value As String)
            _DispOrc = value.ToUpper
        End Set
    End Property
    Public Property GerCredito() As String
        Get
            Return _GerCredito
        End Get
        Set(value As String)
            _GerCredito = value.ToUpper
        End Set
    End Property
    Public Property Nome() As String
        Get
            Return _nome
        End Get
        Set(ByVal value As String)
            _nome = value.ToUpper
        End Set
    End Property
    Public Property Banco() As String
        Get
            Return _banco
        End Get
        Set(ByVal value As String)
            _banco = value.ToUpper
        End Set
    End Property
    Public Property Forma() As String
        Get
            Return _forma
        End Get
        Set(ByVal value As String)
            ' Forma, OpcCupom, Codigo and the numeric-looking fields below keep the value exactly
            ' as given, with no case change, and accept Nothing.
            _forma = value
        End Set
    End Property
    Public Property OpcCupom() As String
        Get
            Return _OpcCupom
        End Get
        Set(value As String)
            _OpcCupom = value
        End Set
    End Property
    Public Property tipoForma() As String
        Get
            Return _Tipoforma
        End Get
        Set(ByVal value As String)
            ' Upper-casing here means a type saved as "v" is stored as "V", which is the literal
            ' ListaAdm filters on.
            _Tipoforma = value.ToUpper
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
    Public Property Credito() As String
        Get
            Return _credito
        End Get
        Set(ByVal value As String)
            _credito = value
        End Set
    End Property
    Public Property Prazo() As String
        Get
            Return _prazo
        End Get
        Set(ByVal value As String)
            _prazo = value
        End Set
    End Property
    Public Property Aluguel() As String
        Get
            Return _Aluguel
        End Get
        Set(ByVal value As String)
            _Aluguel = value
        End Set
    End Property
    Public Property Taxa() As String
        Get
            Return _taxa
        End Get
        Set(ByVal value As String)
            _taxa = value
        End Set
    End Property
    Public Property Desconto() As String
        Get
            Return _Desconto
        End Get
        Set(ByVal value As String)
            _Desconto = value
        End Set
    End Property
    Public Property Estatus() As String
        Get
            Return _Estatus
        End Get
        Set(ByVal value As String)
            _Estatus = value
        End Set
    End Property
    Public Property DataDisp() As String
        Get
            Return _DataDisp
        End Get
        Set(ByVal value As String)
            _DataDisp = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Doubles each single quote, so O'BRIEN becomes O''BRIEN and stays inside the quoted literal
    ''' it is placed in; callers add the surrounding quotes themselves.
    ''' </summary>
    Private Shared Function Aspas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Returns rows whose forma starts with the trimmed text, ordered by forma: "  CART " gives
    ''' forma like 'CART%'. Blank text gives like '%', which matches every row with a non-null
    ''' forma. The ByRef argument is only read.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim strSQL As New Text.StringBuilder

        strSQL.Append(" SELECT codigo, forma, prazo, taxa, credito, banco, aluguel, datadisp, somafec")
        strSQL.Append(" FROM FormaPgto ")
        strSQL.Append(" WHERE forma like '" & Aspas(Trim(strDescricao)) & "%'  order by forma")

        Dim cndb As New ClConBanco

        Return cndb.RetornaDataSet(strSQL.ToString)
    End Function
    ''' <summary>
    ''' Needs an exact atualizacao match, plus the fixed filters TipoForma 'V' and estatus 'A'.
    ''' Estatus is stored as given, not upper-cased, so a row saved with "a" depends on the database
    ''' collation to match.
    ''' </summary>
    Public Function ListaAdm(ByRef strDescricao As String) As DataSet
        Dim strSQL As New Text.StringBuilder

        strSQL.Append(" SELECT codigo, forma, prazo, credito, datadisp, estatus, desconto")
        strSQL.Append(" FROM FormaPgto ")
        strSQL.Append(" WHERE atualizacao = '" & Aspas(Trim(strDescricao)) & "' and TipoForma = 'V' and estatus = 'A' order by forma")

        Dim cndb As New ClConBanco

        Return cndb.RetornaDataSet(strSQL.ToString)
    End Function
    ''' <summary>
    ''' The argument is compared against codigo, not a name; every row with that trimmed code is
    ''' deleted, and no count comes back.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim strSQL As New Text.StringBuilder

        strSQL.Append(" DELETE FROM FormaPgto ")
        strSQL.Append(" WHERE codigo = '" & Aspas(Trim(Nome)) & "'")

        Dim cndb As New ClConBanco
        cndb.ExecutaComando(strSQL.ToString)
    End Sub
    ''' <summary>
    ''' Column names and VALUES are matched by position, sixteen each, so a new column must be added
    ''' at the same place in both lists. codigo is not sent. A field never set is Nothing, which
    ''' concatenates as empty text and is written as ''.
    ''' </summary>
    Public Sub Gravar()
        Dim strSQL As New System.Text.StringBuilder

        strSQL.Append(" INSERT INTO FormaPgto ")
        strSQL.Append(" ( ")
        strSQL.Append(" forma ")
        strSQL.Append(", taxa ")
        strSQL.Append(", credito ")
        strSQL.Append(", prazo ")
        strSQL.Append(", banco ")
        strSQL.Append(", aluguel ")
        strSQL.Append(", estatus ")
        strSQL.Append(", datadisp ")
        strSQL.Append(", desconto ")
        strSQL.Append(", tipoforma ")
        strSQL.Append(", opccupom ")
        strSQL.Append(", gercred ")
        strSQL.Append(", disporc ")
        strSQL.Append(", somafec ")
        strSQL.Append(", descricao ")
        strSQL.Append(", atualizacao ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & Aspas(_forma) & "' ")
        strSQL.Append(", '" & Aspas(_taxa) & "' ")
        strSQL.Append(", '" & Aspas(_credito) & "' ")
        strSQL.Append(", '" & Aspas(_prazo) & "' ")
        strSQL.Append(", '" & Aspas(_banco) & "' ")
        strSQL.Append(", '" & Aspas(_Aluguel) & "' ")
        strSQL.Append(", '" & Aspas(_Estatus) & "' ")
        strSQL.Append(", '" & Aspas(_DataDisp) & "' ")
        strSQL.Append(", '" & Aspas(_Desconto) & "' ")
        strSQL.Append(", '" & Aspas(_Tipoforma) & "' ")
        strSQL.Append(", '" & Aspas(_OpcCupom) & "' ")
        strSQL.Append(", '" & Aspas(_GerCredito) & "' ")
        strSQL.Append(", '" & Aspas(_DispOrc) & "' ")
        strSQL.Append(", '" & Aspas(_SomaFec) & "' ")
        strSQL.Append(", '" & Aspas(_Descricao) & "' ")
        strSQL.Append(", '" & Aspas(_Atualizacao) & "' ")
        strSQL.Append(" ); ")

        Dim cndb As New ClConBanco
        cndb.ExecutaComando(strSQL.ToString)
    End Sub
    ''' <summary>
    ''' Same positional rule as Gravar, but banco is left out and the Codigo property goes last into
    ''' codadm. AlterarAdm and PesqFormaAdm later find the row by that value.
    ''' </summary>
    Public Sub GravarAdm()
        Dim strSQL As New System.Text.StringBuilder

        strSQL.Append(" INSERT INTO FormaPgto ")
        strSQL.Append(" ( ")
        strSQL.Append(" forma ")
        strSQL.Append(", taxa ")
        strSQL.Append(", credito ")
        strSQL.Append(", prazo ")
        strSQL.Append(", aluguel ")
        strSQL.Append(", estatus ")
        strSQL.Append(", datadisp ")
        strSQL.Append(", desconto ")
        strSQL.Append(", tipoforma ")
        strSQL.Append(", opccupom ")
        strSQL.Append(", gercred ")
        strSQL.Append(", disporc ")
        strSQL.Append(", somafec ")
        strSQL.Append(", descricao ")
        strSQL.Append(", atualizacao ")
        strSQL.Append(", codadm ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & Aspas(_forma) & "' ")
        strSQL.Append(", '" & Aspas(_taxa) & "' ")
        strSQL.Append(", '" & Aspas(_credito) & "' ")
        strSQL.Append(", '" & Aspas(_prazo) & "' ")
        strSQL.Append(", '" & Aspas(_Aluguel) & "' ")
        strSQL.Append(", '" & Aspas(_Estatus) & "' ")
        strSQL.Append(", '" & Aspas(_DataDisp) & "' ")
        strSQL.Append(", '" & Aspas(_Desconto) & "' ")
        strSQL.Append(", '" & Aspas(_Tipoforma) & "' ")
        strSQL.Append(", '" & Aspas(_OpcCupom) & "' ")
        strSQL.Append(", '" & Aspas(_GerCredito) & "' ")
        strSQL.Append(", '" & Aspas(_DispOrc) & "' ")
        strSQL.Append(", '" & Aspas(_SomaFec) & "' ")
        strSQL.Append(", '" & Aspas(_Descricao) & "' ")
        strSQL.Append(", '" & Aspas(_Atualizacao) & "' ")
        strSQL.Append(", '" & Aspas(_codigo) & "' ")
        strSQL.Append(" ); ")

        Dim cndb As New ClConBanco
        cndb.ExecutaComando(strSQL.ToString)
    End Sub
    ''' <summary>
    ''' Overwrites all sixteen columns of the row whose codigo equals the Codigo property. Any
    ''' property not loaded beforehand, for example from PesqForma, is written as '' and clears that
    ''' column.
    ''' </summary>
    Public Sub Alterar()
        Dim strSQL As New System.Text.StringBuilder

        strSQL.Append(" UPDATE FormaPgto ")
        strSQL.Append(" SET ")
        strSQL.Append(" forma = '" & Aspas(_forma) & "'")
        strSQL.Append(", credito = '" & Aspas(_credito) & "'")
        strSQL.Append(", prazo = '" & Aspas(_prazo) & "'")
        strSQL.Append(", taxa = '" & Aspas(_taxa) & "'")
        strSQL.Append(", banco = '" & Aspas(_banco) & "'")
        strSQL.Append(", aluguel = '" & Aspas(_Aluguel) & "'")
        strSQL.Append(", estatus = '" & Aspas(_Estatus) & "'")
        strSQL.Append(", datadisp = '" & Aspas(_DataDisp) & "'")
        strSQL.Append(", desconto = '" & Aspas(_Desconto) & "'")
        strSQL.Append(", tipoforma = '" & Aspas(_Tipoforma) & "'")
        strSQL.Append(", opccupom = '" & Aspas(_OpcCupom) & "'")
        strSQL.Append(", gercred = '" & Aspas(_GerCredito) & "'")
        strSQL.Append(", disporc = '" & Aspas(_DispOrc) & "'")
        strSQL.Append(", somafec = '" & Aspas(_SomaFec) & "'")
        strSQL.Append(", descricao = '" & Aspas(_Descricao) & "'")
        strSQL.Append(", atualizacao = '" & Aspas(_Atualizacao) & "'")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "' ")

        Dim cndb As New ClConBanco
        cndb.ExecutaComando(strSQL.ToString)
    End Sub
    ''' <summary>
    ''' Touches only seven columns, so prazo, taxa, credito, banco and the others keep their stored
    ''' values. The row is chosen by codadm, matching what GravarAdm wrote from Codigo.
    ''' </summary>
    Public Sub AlterarAdm()
        Dim strSQL As New System.Text.StringBuilder

        strSQL.Append(" UPDATE FormaPgto ")
        strSQL.Append(" SET ")
        strSQL.Append(" forma = '" & Aspas(_forma) & "'")
        strSQL.Append(", estatus = '" & Aspas(_Estatus) & "'")
        strSQL.Append(", datadisp = '" & Aspas(_DataDisp) & "'")
        strSQL.Append(", gercred = '" & Aspas(_GerCredito) & "'")
        strSQL.Append(", descricao = '" & Aspas(_Descricao) & "'")
        strSQL.Append(", desconto = '" & Aspas(_Desconto) & "'")
        strSQL.Append(", atualizacao = '" & Aspas(_Atualizacao) & "'")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codadm = '" & Aspas(_codigo) & "' ")

        Dim cndb As New ClConBanco
        cndb.ExecutaComando(strSQL.ToString)
    End Sub
    ''' <summary>
    ''' Rows come sorted by codigo descending, so the first Read on the returned reader yields the
    ''' highest codigo with its forma.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As System.Data.SqlClient.SqlDataReader
        Dim SQL As String
        SQL = "select forma,codigo from formapgto order by codigo desc"
        Dim cndb As New ClConBanco
        Return cndb.RetornaDataReader(SQL)

    End Function
    ''' <summary>
    ''' Returns every column of every row, unfiltered and in no set order.
    ''' </summary>
    Public Function ListarForma(ByVal nome As String) As System.Data.SqlClient.SqlDataReader
        Dim SQL As String
        SQL = "select * from formapgto "
        Dim cndb As New ClConBanco
        Return cndb.RetornaDataReader(SQL)

    End Function
    ''' <summary>
    ''' Looks up rows by exact trimmed codigo, all columns; the open reader is returned for the
    ''' caller to read.
    ''' </summary>
    Public Function PesqForma(ByVal nome As String) As System.Data.SqlClient.SqlDataReader
        Dim SQL As String
        SQL = "select * from formapgto where codigo = '" & Aspas(Trim(nome)) & "'"
        Dim cndb As New ClConBanco
        Return cndb.RetornaDataReader(SQL)

    End Function
    ''' <summary>
    ''' Same lookup as PesqForma, but keyed on codadm, the column GravarAdm fills from Codigo.
    ''' </summary>
    Public Function PesqFormaAdm(ByVal nome As String) As System.Data.SqlClient.SqlDataReader
        Dim SQL As String
        SQL = "select * from formapgto where codadm = '" & Aspas(Trim(nome)) & "'"
        Dim cndb As New ClConBanco
        Return cndb.RetornaDataReader(SQL)

    End Function

End Class
