Imports System.Data.SqlClient


''' <summary>
''' Carries one filiais record as strings and reads and writes it through parameterized SQL that
''' ClConBanco runs. Every value reaches the database as a SqlParameter built by Par. Gravar and
''' Alterar share the list from Campos, so a column added to either statement needs its parameter
''' added there too. Setters that change case throw when assigned Nothing, while data, codigo,
''' MesCalc, Percente, ValCota, DiasCont, IniCont and TerCont are stored as given.
''' </summary>
Public Class ClnFiliais

    ''' <summary>
    ''' The cod_fil key used by Alterar and AtuCota; Gravar does not write it.
    ''' </summary>
    Private _codigo As String
    Private _data As String
    Private _razao As String
    Private _nomefantasia As String
    Private _cnpj As String
    Private _inscest As String
    Private _inscmun As String
    Private _endereco As String
    Private _bairro As String
    Private _cidade As String
    ''' <summary>
    ''' Only its first two characters are sent, through Left in Campos.
    ''' </summary>
    Private _estado As String
    Private _cep As String
    Private _telefone As String
    Private _socio As String
    Private _cpf As String
    Private _rg As String
    Private _MesCalc As String
    Private _NumIp As String
    Private _SenhaIp As String
    ''' <summary>
    ''' Stored as given; Lista returns it under the alias Per.
    ''' </summary>
    Private _Percente As String
    Private _Estatus As String
    ''' <summary>
    ''' Stored in AvisoCont; ListaVencCont subtracts it from DataTerCont to get Negociar.
    ''' </summary>
    Private _DiasCont As String
    ''' <summary>
    ''' Stored in DataIniCont by Gravar and Alterar, as TerCont is stored in DataTerCont.
    ''' </summary>
    Private _IniCont As String
    Private _TerCont As String
    ''' <summary>
    ''' Written only by AtuCota, into the Vendas column; Campos does not include it.
    ''' </summary>
    Private _ValCota As String

    Public Property ValCota() As String
        Get
            Return _ValCota
        End Get
        Set(ByVal value As String)
            _ValCota = value
        End Set
    End Property


    Public Property DiasCont() As String
        Get
            Return _DiasCont
        End Get
        Set(ByVal value As String)
            _DiasCont = value
        End Set
    End Property

    Public Property IniCont() As String
        Get
            Return _IniCont
        End Get
        Set(ByVal value As String)
            _IniCont = value
        End Set
    End Property

    Public Property TerCont() As String
        Get
            Return _TerCont
        End Get
        Set(ByVal value As String)
            _TerCont = value
        End Set
    End Property


    Public Property Percente() As String
        Get
            Return _Percente
        End Get
        Set(ByVal value As String)
            _Percente = value
        End Set
    End Property

    ''' <summary>
    ''' Uppercased, so 'a' becomes 'A' and then matches ListaAdm's estatus = 'A' filter.
    ''' </summary>
    Public Property Estatus() As String
        Get
            Return _Estatus
        End Get
        Set(ByVal value As String)
            _Estatus = value.ToUpper()
        End Set
    End Property

    Public Property NumIp() As String
        Get
            Return _NumIp
        End Get
        Set(ByVal value As String)
            _NumIp = value.ToUpper()
        End Set
    End Property

    ''' <summary>
    ''' Lowercased on set, so 'AbC' is kept as 'abc'; no other property here lowercases.
    ''' </summary>
    Public Property SenhaIp() As String
        Get
            Return _SenhaIp
        End Get
        Set(ByVal value As String)
            _SenhaIp = value.ToLower()
        End Set
    End Property


    Public Property MesCalc() As String
        Get
            Return _MesCalc
        End Get
        Set(ByVal value As String)
            _MesCalc = value
        End Set
    End Property

    Public Property codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal value As String)
            _codigo = value
        End Set
    End Property

    Public Property data() As String
        Get
            Return _data
        End Get
        Set(ByVal value As String)
            _data = value
        End Set
    End Property

    Public Property razao() As String
        Get
            Return _razao
        End Get
        Set(ByVal value As String)
            _razao = value.ToUpper()
        End Set
    End Property

    ''' <summary>
    ''' Lista and ListaAdm search and sort on this column.
    ''' </summary>
    Public Property nomefantasia() As String
        Get
            Return _nomefantasia
        End Get
        Set(ByVal value As String)
            _nomefantasia = value.ToUpper()
        End Set
    End Property

    ''' <summary>
    ''' Uppercased; PesqFiliais matches cnpj exactly, and Cln_Pdf sets its lookup value through this
    ''' property.
    ''' </summary>
    Public Property cnpj() As String
        Get
            Return _cnpj
        End Get
        Set(ByVal value As String)
            _cnpj = value.ToUpper()
        End Set
    End Property

    Public Property inscest() As String
        Get
            Return _inscest
        End Get
        Set(ByVal value As String)
            _inscest = value.ToUpper()
        End Set
    End Property

    Public Property inscmun() As String
        Get
            Return _inscmun
        End Get
        Set(ByVal value As String)
            _inscmun = value.ToUpper()
        End Set
    End Property

    Public Property endereco() As String
        Get
            Return _endereco
        End Get
        Set(ByVal value As String)
            _endereco = value.ToUpper()
        End Set
    End Property

    Public Property bairro() As String
        Get
            Return _bairro
        End Get
        Set(ByVal value As String)
            _bairro = value.ToUpper()
        End Set
    End Property

    Public Property cidade() As String
        Get
            Return _cidade
        End Get
        Set(ByVal value As String)
            _cidade = value.ToUpper()
        End Set
    End Property

    Public Property estado() As String
        Get
            Return _estado
        End Get
        Set(ByVal value As String)
            _estado = value.ToUpper()
        End Set
    End Property

    Public Property cep() As String
        Get
            Return _cep
        End Get
        Set(ByVal value As String)
            _cep = value.ToUpper()
        End Set
    End Property

    Public Property telefone() As String
        Get
            Return _telefone
        End Get
        Set(ByVal value As String)
            _telefone = value.ToUpper()
        End Set
    End Property

    Public Property socio() As String
        Get
            Return _socio
        End Get
        Set(ByVal value As String)
            _socio = value.ToUpper()
        End Set
    End Property

    Public Property rg() As String
        Get
            Return _rg
        End Get
        Set(ByVal value As String)
            _rg = value.ToUpper()
        End Set
    End Property

    Public Property cpf() As String
        Get
            Return _cpf
        End Get
        Set(ByVal value As String)
            _cpf = value.ToUpper()
        End Set
    End Property

    ' A value as a parameter; Nothing goes as an empty text, as it did inside the SQL text.
    Private Function Par(ByVal nome As String, ByVal valor As String) As SqlParameter
        ' If keeps a set value unchanged; because every value is a String, each parameter is sent
        ' as text, and any conversion to the column types is left to the server.
        Return New SqlParameter(nome, If(valor, ""))
    End Function

    ' The record's fields as parameters, for Gravar and Alterar.
    Private Function Campos() As SqlParameter()
        ' Left(_estado, 2) turns 'SPX' into 'SP'. @data is used only by Gravar and @codigo only by
        ' Alterar's WHERE, because Gravar omits cod_fil and Alterar leaves Data unchanged.
        Return {Par("@data", _data), Par("@razao", _razao), Par("@nomefantasia", _nomefantasia), Par("@cnpj", _cnpj), Par("@endereco", _endereco),
            Par("@bairro", _bairro), Par("@cidade", _cidade), Par("@estado", Left(_estado, 2)), Par("@cep", _cep), Par("@socio", _socio),
            Par("@telefone", _telefone), Par("@inscest", _inscest), Par("@inscmun", _inscmun), Par("@rg", _rg), Par("@cpf", _cpf),
            Par("@mescalc", _MesCalc), Par("@numip", _NumIp), Par("@senhaip", _SenhaIp), Par("@percente", _Percente), Par("@estatus", _Estatus),
            Par("@avisocont", _DiasCont), Par("@datainicont", _IniCont), Par("@datatercont", _TerCont), Par("@codigo", _codigo)}
    End Function

    Public Function Lista(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        ' codigo and Per are aliases for cod_fil and percente, and these are the names callers
        ' read from the DataSet.
        sql.Append(" SELECT  NomeFantasia as Nome, Cnpj, socio, cod_fil as codigo, percente as Per")
        sql.Append(" FROM filiais ")

        sql.Append(" WHERE nomefantasia like @nome order by nomefantasia")

        Dim obj As New ClConBanco
        ' Prefix search: ' ABC ' becomes 'ABC%' and matches names starting with ABC, while an
        ' empty argument gives '%' and lists every row by nomefantasia.
        Return obj.RetornaDataSet(sql.ToString, Par("@nome", Trim(strDescricao) & "%"))
    End Function
    Public Function ListaAdm(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  NomeFantasia as Nome, Cnpj, cod_fil as codigo, numip")
        sql.Append(" FROM filiais ")

        ' Same prefix match as Lista, limited to estatus 'A', returning numip instead of socio and
        ' percente.
        sql.Append(" WHERE nomefantasia like @nome and estatus = 'A' order by nomefantasia")

        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString, Par("@nome", Trim(strDescricao) & "%"))
    End Function
    Public Function ListaFunc(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Nome, Cargo, registro, controle, cod_fun as codigo")
        sql.Append(" FROM funcionario ")

        ' Reads funcionario, not filiais: rows with estatus 'A' whose empresa equals the trimmed
        ' argument exactly, sorted by name.
        sql.Append(" WHERE empresa = @empresa and estatus = 'A' order by nome")

        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString, Par("@empresa", Trim(strDescricao)))
    End Function
    Public Function ListaVencCont(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        ' The database computes Negociar as datatercont minus avisocont; every row is returned,
        ' ascending by that value, and strDescricao is unused.
        sql.Append(" select datainicont as Contrato, razao, datatercont as Vencimento, (datatercont - avisocont) as Negociar")
        sql.Append(" FROM filiais ")
        sql.Append(" order by negociar")

        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString)
    End Function

    Public Sub Excluir(ByVal Nome As String)
        Dim sql As New System.Text.StringBuilder
        sql.Append(" DELETE FROM Filiais ")
        ' The key comes from the trimmed Nome argument, not from the codigo property.
        sql.Append(" WHERE cod_fil = @codigo")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString, Par("@codigo", Trim(Nome)))

    End Sub

    ''' <summary>
    ''' Inserts a row from the current fields; cod_fil is not among the columns, so this statement
    ''' does not set it.
    ''' </summary>
    Public Sub Gravar()
        Dim sql As New System.Text.StringBuilder

        sql.Append(" INSERT INTO filiais ")
        sql.Append(" ( ")
        sql.Append(" Data ")
        sql.Append(", razao ")
        sql.Append(", nomefantasia ")
        sql.Append(", cnpj ")
        sql.Append(", endereco ")
        sql.Append(", bairro ")
        sql.Append(", cidade ")
        sql.Append(", estado ")
        sql.Append(", cep ")
        sql.Append(", socio ")
        sql.Append(", telefone ")
        sql.Append(", inscest ")
        sql.Append(", inscmun ")
        sql.Append(", rg ")
        sql.Append(", cpf ")
        sql.Append(", mescalc ")
        sql.Append(", numip ")
        sql.Append(", senhaip ")
        sql.Append(", percente ")
        sql.Append(", estatus ")
        ' AvisoCont, DataIniCont and DataTerCont receive DiasCont, IniCont and TerCont through
        ' @avisocont, @datainicont and @datatercont.
        sql.Append(", AvisoCont ")
        sql.Append(", DataIniCont ")
        sql.Append(", DataTerCont ")
        sql.Append(" ) ")
        sql.Append(" VALUES ( ")
        sql.Append(" @data ")
        sql.Append(", @razao ")
        sql.Append(", @nomefantasia ")
        sql.Append(", @cnpj ")
        sql.Append(", @endereco ")
        sql.Append(", @bairro ")
        sql.Append(", @cidade ")
        sql.Append(", @estado ")
        sql.Append(", @cep ")
        sql.Append(", @socio ")
        sql.Append(", @telefone ")
        sql.Append(", @inscest ")
        sql.Append(", @inscmun ")
        sql.Append(", @rg ")
        sql.Append(", @cpf ")
        sql.Append(", @mescalc ")
        sql.Append(", @numip ")
        sql.Append(", @senhaip ")
        sql.Append(", @percente ")
        sql.Append(", @estatus ")
        sql.Append(", @avisocont ")
        sql.Append(", @datainicont ")
        sql.Append(", @datatercont ")
        sql.Append(" ); ")


        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString, Campos())

    End Sub

    ''' <summary>
    ''' Overwrites every listed column of the row whose cod_fil equals codigo; Par sends an unset
    ''' property as '', which replaces the stored value, and Data is left as it is.
    ''' </summary>
    Public Sub Alterar()
        Dim sql As New System.Text.StringBuilder

        sql.Append(" UPDATE filiais ")
        sql.Append(" SET ")
        sql.Append(" razao = @razao ")
        sql.Append(", nomefantasia = @nomefantasia ")
        sql.Append(", endereco = @endereco ")
        sql.Append(", Bairro = @bairro ")
        sql.Append(", cidade = @cidade ")
        sql.Append(", cnpj = @cnpj ")
        sql.Append(", inscest = @inscest ")
        sql.Append(", inscmun = @inscmun ")
        sql.Append(", cep = @cep ")
        sql.Append(", estado = @estado ")
        sql.Append(", socio = @socio ")
        sql.Append(", cpf = @cpf ")
        sql.Append(", rg = @rg ")
        sql.Append(", telefone = @telefone ")
        sql.Append(", mescalc = @mescalc ")
        sql.Append(", numip = @numip ")
        sql.Append(", senhaip = @senhaip ")
        sql.Append(", percente = @percente ")
        sql.Append(", estatus = @estatus ")
        sql.Append(", AvisoCont = @avisocont ")
        sql.Append(", DataIniCont = @datainicont ")
        sql.Append(", DataTerCont = @datatercont ")
        sql.Append(" WHERE ")
        sql.Append(" cod_fil = @codigo ")

        Dim obj As New ClConBanco
        ' Campos is rebuilt on each call, so the parameters carry the field values as they stand
        ' at that moment.
        obj.ExecutaComando(sql.ToString, Campos())

    End Sub
    ''' <summary>
    ''' Writes ValCota into Vendas for the row whose cod_fil equals codigo and touches no other
    ''' column; ValCota is not part of Gravar or Alterar.
    ''' </summary>
    Public Sub AtuCota()
        Dim sql As New System.Text.StringBuilder

        sql.Append(" UPDATE filiais ")
        sql.Append(" SET ")

        sql.Append(" Vendas = @vendas ")

        sql.Append(" WHERE ")
        sql.Append(" cod_fil = @codigo ")

        Dim obj As New ClConBanco
        ' Both values go through Par, so an unset ValCota is written as ''.
        obj.ExecutaComando(sql.ToString, Par("@vendas", _ValCota), Par("@codigo", _codigo))

    End Sub

    ''' <summary>
    ''' Returns every filiais row as an open reader; nome is unused.
    ''' </summary>
    Public Function ListarFiliais(ByVal nome As String) As SqlClient.SqlDataReader
        Dim strLista As String = "select * from filiais "

        Dim obj As New ClConBanco
        Return obj.RetornaDataReader(strLista)

    End Function

    ''' <summary>
    ''' Reads the row whose cod_fil equals the trimmed argument.
    ''' </summary>
    Public Function ListarUsuario(ByVal nome As String) As SqlClient.SqlDataReader
        Dim strLista As String = "select * from filiais where cod_fil = @codigo"

        Dim obj As New ClConBanco
        Return obj.RetornaDataReader(strLista, Par("@codigo", Trim(nome)))

    End Function
    ''' <summary>
    ''' Returns cod_fil and razao for all rows, highest cod_fil first, so the first Read yields the
    ''' largest code; nome is unused.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As SqlClient.SqlDataReader
        Dim strLista As String = "select cod_fil,razao from filiais order by cod_fil desc"

        Dim obj As New ClConBanco
        Return obj.RetornaDataReader(strLista)

    End Function


    ''' <summary>
    ''' Exact match on cnpj with the trimmed argument; Cln_Pdf calls it with the cnpj property,
    ''' which its setter has already uppercased.
    ''' </summary>
    Public Function PesqFiliais(ByVal nome As String) As SqlClient.SqlDataReader
        Dim strLista As String = "select * from filiais where cnpj = @cnpj"

        Dim obj As New ClConBanco
        Return obj.RetornaDataReader(strLista, Par("@cnpj", Trim(nome)))

    End Function
End Class
