' Holds one employee record's values as strings and turns them into SQL text for the Funcionario,
' ValeTransp, ContasFun and filiais tables. Callers set properties, most of whose setters
' uppercase the value, then call Gravar to insert, Alterar to update by Cod_Fun, or one of the
' list methods. Several list methods read their filter values (Estatus, Data, DataIni, DataFin,
' Nome, Codigo) from the same instance rather than from parameters, so those properties must be
' set before the call. Every value goes through Aspas, which doubles single quotes before the
' value is placed between quotes in the statement. Each call creates its own ClConBanco and runs
' the text through RetornaDataSet, RetornaDataReader or ExecutaComando.
Imports System.Data.SqlClient

''' <summary>
''' Fields keep their values between calls and nothing resets them, so values from an earlier load
''' or filter carry into the next Gravar, Alterar or query made with the same instance.
''' </summary>
Public Class clnFuncionarios
    ''' <summary>
    ''' Backing fields for the employee record, all typed String, including dates, amounts and
    ''' counts; nothing here converts or checks them, so the text a caller assigns is the text
    ''' placed inside the SQL literals. A field never assigned stays Nothing, and concatenating
    ''' Nothing with &amp; yields an empty string, so Gravar and Alterar write it as ''.
    ''' </summary>
    Dim _codigo As String
    Dim _nome As String
    Dim _Apelido As String
    Dim _sexo As String
    Dim _cpf As String
    Dim _endereco As String
    Dim _bairro As String
    Dim _cidade As String
    Dim _estado As String
    Dim _cep As String
    Dim _email As String
    Dim _telefone As String
    Dim _celular As String
    Dim _cargo As String
    Dim _nascimento As String
    Dim _Registro As String
    Dim _Ferias As String
    Dim _tipo_pessoa As String
    Dim _observacao As String
    ''' <summary>
    ''' _Data has two roles: Gravar inserts it into the data column, and ListaVExp and ListaHabilita
    ''' use it as the reference date they compare with.
    ''' </summary>
    Dim _Data As String
    Dim _VenHabilitacao As String
    Dim _Habilitacao As String
    Dim _Salario As String
    Dim _Rg As String
    Dim _pis As String
    ''' <summary>
    ''' These are public fields, so a caller can write _numregistro directly and skip the
    ''' uppercasing done by the numregistro setter; _txtNomes is exposed only as this field.
    ''' </summary>
    Public _numregistro As String
    Public _txtNomes As String
    ''' <summary>
    ''' Like most setters below, this one calls ToUpper on the incoming value, so assigning Nothing
    ''' throws NullReferenceException instead of storing Nothing; "ab12" is read back as "AB12".
    ''' </summary>
    Public Property numregistro() As String
        Get
            Return Me._numregistro
        End Get
        Set(ByVal value As String)
            Me._numregistro = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Stored exactly as given, with no case change, unlike VenHabilitacao below.
    ''' </summary>
    Public Property habilitacao() As String
        Get
            Return Me._Habilitacao
        End Get
        Set(ByVal value As String)
            Me._Habilitacao = value
        End Set
    End Property
    Public Property VenHabilitacao() As String
        Get
            Return Me._VenHabilitacao
        End Get
        Set(ByVal value As String)
            Me._VenHabilitacao = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Second block of backing fields. _DataIni and _DataFin bound the datapgto range in the
    ''' ContasFun queries, _Estatus filters Lista, _Cod_Fun picks the row Alterar updates, and
    ''' _codigo picks the row AlterarVt updates.
    ''' </summary>
    Dim _DataIni As String
    Dim _DataFin As String
    Dim _Empresa As String
    Dim _Estatus As String
    Dim _ctps As String
    Dim _serie As String
    Dim _localnasc As String
    Dim _cnh As String
    Dim _vencnh As String
    Dim _tiporem As String
    Dim _Comissao As String
    Dim _ValeTransp As String
    Dim _horario1 As String
    Dim _almoco1 As String
    Dim _horario2 As String
    Dim _almoco2 As String
    Dim _pai As String
    Dim _mae As String
    Dim _qtddep As String
    Dim _Nomedep1 As String
    Dim _Nomedep2 As String
    Dim _Nomedep3 As String
    Dim _Nomedep4 As String
    Dim _Nomedep5 As String
    Dim _Datadep1 As String
    Dim _Datadep2 As String
    Dim _Datadep3 As String
    Dim _Datadep4 As String
    Dim _Datadep5 As String
    Dim _Pardep1 As String
    Dim _Pardep2 As String
    Dim _Pardep3 As String
    Dim _Pardep4 As String
    Dim _Pardep5 As String
    Dim _Grau As String
    Dim _Contrato As String
    Dim _Valor As String
    Dim _Titulo As String
    Dim _Reserv As String
    Dim _TipoVt As String
    Dim _Controle As String
    Dim _Exame As String
    Dim _Horario3 As String
    Dim _Almoco3 As String
    Dim _Categoria As String
    Dim _Zona As String
    Dim _Secao As String
    Dim _DataRg As String
    Dim _CadPis As String
    Dim _Referencia As String
    Dim _Atualizacao As String
    Dim _Demissao As String
    Dim _Cod_Fun As String
    Dim _EstCiv As String

    ''' <summary>
    ''' Atualizacao, Demissao, Referencia, Horario3 and Almoco3 store their values unchanged,
    ''' keeping the case as typed.
    ''' </summary>
    Public Property Atualizacao() As String
        Get
            Return Me._Atualizacao
        End Get
        Set(ByVal value As String)
            Me._Atualizacao = value
        End Set
    End Property
    Public Property Demissao() As String
        Get
            Return Me._Demissao
        End Get
        Set(ByVal value As String)
            Me._Demissao = value
        End Set
    End Property
    Public Property Referencia() As String
        Get
            Return Me._Referencia
        End Get
        Set(ByVal value As String)
            Me._Referencia = value
        End Set
    End Property
    Public Property Horario3() As String
        Get
            Return Me._Horario3
        End Get
        Set(ByVal value As String)
            Me._Horario3 = value
        End Set
    End Property
    Public Property Almoco3() As String
        Get
            Return Me._Almoco3
        End Get
        Set(ByVal value As String)
            Me._Almoco3 = value
        End Set
    End Property
    ''' <summary>
    ''' Categoria is saved to the column named CategoRese in Gravar and categorese in Alterar.
    ''' </summary>
    Public Property Categoria() As String
        Get
            Return Me._Categoria
        End Get
        Set(ByVal value As String)
            Me._Categoria = value.ToUpper
        End Set
    End Property
    Public Property Zona() As String
        Get
            Return Me._Zona
        End Get
        Set(ByVal value As String)
            Me._Zona = value.ToUpper
        End Set
    End Property
    Public Property Secao() As String
        Get
            Return Me._Secao
        End Get
        Set(ByVal value As String)
            Me._Secao = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' DataRg and CadPis keep the value as given; CadPis is saved to the datapis column.
    ''' </summary>
    Public Property DataRg() As String
        Get
            Return Me._DataRg
        End Get
        Set(ByVal value As String)
            Me._DataRg = value
        End Set
    End Property
    Public Property CadPis() As String
        Get
            Return Me._CadPis
        End Get
        Set(ByVal value As String)
            Me._CadPis = value
        End Set
    End Property
    Public Property Exame() As String
        Get
            Return Me._Exame
        End Get
        Set(ByVal value As String)
            Me._Exame = value.ToUpper
        End Set
    End Property
    Public Property Controle() As String
        Get
            Return Me._Controle
        End Get
        Set(ByVal value As String)
            Me._Controle = value.ToUpper
        End Set
    End Property
    Public Property TipoVt() As String
        Get
            Return Me._TipoVt
        End Get
        Set(ByVal value As String)
            Me._TipoVt = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Reserv is saved to the reservista column.
    ''' </summary>
    Public Property Reserv() As String
        Get
            Return Me._Reserv
        End Get
        Set(ByVal value As String)
            Me._Reserv = value.ToUpper
        End Set
    End Property
    Public Property Titulo() As String
        Get
            Return Me._Titulo
        End Get
        Set(ByVal value As String)
            Me._Titulo = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Codigo is the key AlterarVt matches against valetransp.cod_vt; it is separate from Cod_Fun,
    ''' which keys Funcionario rows.
    ''' </summary>
    Public Property Codigo() As String
        Get
            Return Me._codigo
        End Get
        Set(ByVal value As String)
            Me._codigo = value
        End Set
    End Property
    ''' <summary>
    ''' Valor is written unchanged to valetransp.valor by GravarVt and AlterarVt.
    ''' </summary>
    Public Property Valor() As String
        Get
            Return Me._Valor
        End Get
        Set(ByVal value As String)
            Me._Valor = value
        End Set
    End Property
    ''' <summary>
    ''' Cod_Fun must hold the employee key before Alterar runs, because its WHERE clause matches
    ''' cod_fun against it; Gravar does not insert this value.
    ''' </summary>
    Public Property Cod_Fun() As String
        Get
            Return Me._Cod_Fun
        End Get
        Set(ByVal value As String)
            Me._Cod_Fun = value
        End Set
    End Property
    ''' <summary>
    ''' Data is the reference date for ListaVExp and ListaHabilita and the value Gravar inserts into
    ''' the data column; Alterar does not update that column.
    ''' </summary>
    Public Property Data() As String
        Get
            Return Me._Data
        End Get
        Set(ByVal value As String)
            Me._Data = value
        End Set
    End Property
    ''' <summary>
    ''' EditaRegistro searches Funcionario.nome for this stored, uppercased value, and GravarVt and
    ''' AlterarVt write it as the valetransp name, so Nome must be set before any of them.
    ''' </summary>
    Public Property Nome() As String
        Get
            Return Me._nome
        End Get
        Set(ByVal value As String)
            Me._nome = value.ToUpper
        End Set
    End Property
    Public Property Sexo() As String
        Get
            Return Me._sexo
        End Get
        Set(ByVal value As String)
            Me._sexo = value.ToUpper
        End Set
    End Property
    Public Property EstCiv() As String
        Get
            Return Me._EstCiv
        End Get
        Set(ByVal value As String)
            Me._EstCiv = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Endereco through Serie are uppercased as well; for digit-only text such as a postal code or
    ''' phone number, ToUpper leaves the value unchanged, so "01234-567" stays "01234-567".
    ''' </summary>
    Public Property Endereco() As String
        Get
            Return Me._endereco
        End Get
        Set(ByVal value As String)
            Me._endereco = value.ToUpper
        End Set
    End Property
    Public Property Bairro() As String
        Get
            Return Me._bairro
        End Get
        Set(ByVal value As String)
            Me._bairro = value.ToUpper
        End Set
    End Property
    Public Property Cidade() As String
        Get
            Return Me._cidade
        End Get
        Set(ByVal value As String)
            Me._cidade = value.ToUpper
        End Set
    End Property
    Public Property Estado() As String
        Get
            Return Me._estado
        End Get
        Set(ByVal value As String)
            Me._estado = value.ToUpper
        End Set
    End Property
    Public Property Cep() As String
        Get
            Return Me._cep
        End Get
        Set(ByVal value As String)
            Me._cep = value.ToUpper
        End Set
    End Property
    Public Property Cargo() As String
        Get
            Return Me._cargo
        End Get
        Set(ByVal value As String)
            Me._cargo = value.ToUpper
        End Set
    End Property
    Public Property Telefone() As String
        Get
            Return Me._telefone
        End Get
        Set(ByVal value As String)
            Me._telefone = value.ToUpper
        End Set
    End Property
    Public Property Celular() As String
        Get
            Return Me._celular
        End Get
        Set(ByVal value As String)
            Me._celular = value.ToUpper
        End Set
    End Property
    Public Property Ctps() As String
        Get
            Return Me._ctps
        End Get
        Set(ByVal value As String)
            Me._ctps = value.ToUpper
        End Set
    End Property
    Public Property Serie() As String
        Get
            Return Me._serie
        End Get
        Set(ByVal value As String)
            Me._serie = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Nascimento is a String like the other dates, so ToUpper changes only letters, and whatever
    ''' date format the caller uses is stored as text.
    ''' </summary>
    Public Property Nascimento() As String
        Get
            Return Me._nascimento
        End Get
        Set(ByVal value As String)
            Me._nascimento = value.ToUpper
        End Set
    End Property
    Public Property LocalNasc() As String
        Get
            Return Me._localnasc
        End Get
        Set(ByVal value As String)
            Me._localnasc = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' cpf is uppercased and stored in the format given; ListaCompra compares funcionario.cpf with
    ''' its trimmed argument, so lookups must use the format that was saved.
    ''' </summary>
    Public Property cpf() As String
        Get
            Return Me._cpf
        End Get
        Set(ByVal value As String)
            Me._cpf = value.ToUpper
        End Set
    End Property
    Public Property rg() As String
        Get
            Return Me._Rg
        End Get
        Set(ByVal value As String)
            Me._Rg = value.ToUpper
        End Set
    End Property
    Public Property pis() As String
        Get
            Return Me._pis
        End Get
        Set(ByVal value As String)
            Me._pis = value.ToUpper
        End Set
    End Property
    Public Property Cnh() As String
        Get
            Return Me._cnh
        End Get
        Set(ByVal value As String)
            Me._cnh = value.ToUpper
        End Set
    End Property
    Public Property VenCnh() As String
        Get
            Return Me._vencnh
        End Get
        Set(ByVal value As String)
            Me._vencnh = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Registro feeds the registro column, which ListaVExp adds to and sorts by and ListaFolha
    ''' returns.
    ''' </summary>
    Public Property Registro() As String
        Get
            Return Me._Registro
        End Get
        Set(ByVal value As String)
            Me._Registro = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Ferias feeds the ferias column; ListaFerias returns it both as Ult_Ferias and with 365
    ''' added.
    ''' </summary>
    Public Property Ferias() As String
        Get
            Return Me._Ferias
        End Get
        Set(ByVal value As String)
            Me._Ferias = value.ToUpper
        End Set
    End Property
    Public Property TipoRem() As String
        Get
            Return Me._tiporem
        End Get
        Set(ByVal value As String)
            Me._tiporem = value.ToUpper
        End Set
    End Property
    Public Property Salario() As String
        Get
            Return Me._Salario
        End Get
        Set(ByVal value As String)
            Me._Salario = value.ToUpper
        End Set
    End Property
    Public Property Comissao() As String
        Get
            Return Me._Comissao
        End Get
        Set(ByVal value As String)
            Me._Comissao = value.ToUpper
        End Set
    End Property
    Public Property ValeTransp() As String
        Get
            Return Me._ValeTransp
        End Get
        Set(ByVal value As String)
            Me._ValeTransp = value.ToUpper
        End Set
    End Property
    Public Property Apelido() As String
        Get
            Return Me._Apelido
        End Get
        Set(ByVal value As String)
            Me._Apelido = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Email is the only setter that lowercases, so "ABC" is stored as "abc"; as with ToUpper,
    ''' assigning Nothing throws.
    ''' </summary>
    Public Property Email() As String
        Get
            Return Me._email
        End Get
        Set(ByVal value As String)
            Me._email = value.ToLower
        End Set
    End Property
    ''' <summary>
    ''' Horario1, Horario2, Almoco1 and Almoco2 keep their text as given.
    ''' </summary>
    Public Property Horario1() As String
        Get
            Return Me._horario1
        End Get
        Set(ByVal value As String)
            Me._horario1 = value
        End Set
    End Property
    Public Property Horario2() As String
        Get
            Return Me._horario2
        End Get
        Set(ByVal value As String)
            Me._horario2 = value
        End Set
    End Property
    Public Property Almoco1() As String
        Get
            Return Me._almoco1
        End Get
        Set(ByVal value As String)
            Me._almoco1 = value
        End Set
    End Property
    Public Property Almoco2() As String
        Get
            Return Me._almoco2
        End Get
        Set(ByVal value As String)
            Me._almoco2 = value
        End Set
    End Property
    Public Property Pai() As String
        Get
            Return Me._pai
        End Get
        Set(ByVal value As String)
            Me._pai = value.ToUpper
        End Set
    End Property
    Public Property Mae() As String
        Get
            Return Me._mae
        End Get
        Set(ByVal value As String)
            Me._mae = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' qtdDep holds the dependant count as text. Each of the five NomeDep/DataDep/ParDep groups is
    ''' a separate set of fields that is filled slot by slot.
    ''' </summary>
    Public Property qtdDep() As String
        Get
            Return Me._qtddep
        End Get
        Set(ByVal value As String)
            Me._qtddep = value.ToUpper
        End Set
    End Property
    Public Property NomeDep1() As String
        Get
            Return Me._Nomedep1
        End Get
        Set(ByVal value As String)
            Me._Nomedep1 = value.ToUpper
        End Set
    End Property
    Public Property NomeDep2() As String
        Get
            Return Me._Nomedep2
        End Get
        Set(ByVal value As String)
            Me._Nomedep2 = value.ToUpper
        End Set
    End Property
    Public Property NomeDep3() As String
        Get
            Return Me._Nomedep3
        End Get
        Set(ByVal value As String)
            Me._Nomedep3 = value.ToUpper
        End Set
    End Property
    Public Property NomeDep4() As String
        Get
            Return Me._Nomedep4
        End Get
        Set(ByVal value As String)
            Me._Nomedep4 = value.ToUpper
        End Set
    End Property
    Public Property NomeDep5() As String
        Get
            Return Me._Nomedep5
        End Get
        Set(ByVal value As String)
            Me._Nomedep5 = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Dependant dates keep their case, while the dependant names and ParDep values are uppercased.
    ''' </summary>
    Public Property DataDep1() As String
        Get
            Return Me._Datadep1
        End Get
        Set(ByVal value As String)
            Me._Datadep1 = value
        End Set
    End Property
    Public Property DataDep2() As String
        Get
            Return Me._Datadep2
        End Get
        Set(ByVal value As String)
            Me._Datadep2 = value
        End Set
    End Property
    Public Property DataDep3() As String
        Get
            Return Me._Datadep3
        End Get
        Set(ByVal value As String)
            Me._Datadep3 = value
        End Set
    End Property
    Public Property DataDep4() As String
        Get
            Return Me._Datadep4
        End Get
        Set(ByVal value As String)
            Me._Datadep4 = value
        End Set
    End Property
    Public Property DataDep5() As String
        Get
            Return Me._Datadep5
        End Get
        Set(ByVal value As String)
            Me._Datadep5 = value
        End Set
    End Property
    Public Property ParDep1() As String
        Get
            Return Me._Pardep1
        End Get
        Set(ByVal value As String)
            Me._Pardep1 = value.ToUpper
        End Set
    End Property
    Public Property ParDep2() As String
        Get
            Return Me._Pardep2
        End Get
        Set(ByVal value As String)
            Me._Pardep2 = value.ToUpper
        End Set
    End Property
    Public Property ParDep3() As String
        Get
            Return Me._Pardep3
        End Get
        Set(ByVal value As String)
            Me._Pardep3 = value.ToUpper
        End Set
    End Property
    Public Property ParDep4() As String
        Get
            Return Me._Pardep4
        End Get
        Set(ByVal value As String)
            Me._Pardep4 = value.ToUpper
        End Set
    End Property
    Public Property ParDep5() As String
        Get
            Return Me._Pardep5
        End Get
        Set(ByVal value As String)
            Me._Pardep5 = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Observacao is uppercased in full, so free-text notes lose their original letter case.
    ''' </summary>
    Public Property Observacao() As String
        Get
            Return Me._observacao
        End Get
        Set(ByVal value As String)
            Me._observacao = value.ToUpper
        End Set
    End Property
    Public Property Grau() As String
        Get
            Return Me._Grau
        End Get
        Set(ByVal value As String)
            Me._Grau = value.ToUpper
        End Set
    End Property
    Public Property Empresa() As String
        Get
            Return Me._Empresa
        End Get
        Set(ByVal value As String)
            Me._Empresa = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Lista filters estatus on this value, and Gravar and Alterar write it. Lista3, ListaVExp,
    ''' ListaFerias, ListaHabilita and ListaFolha use the fixed 'A' instead.
    ''' </summary>
    Public Property Estatus() As String
        Get
            Return Me._Estatus
        End Get
        Set(ByVal value As String)
            Me._Estatus = value.ToUpper
        End Set
    End Property
    Public Property Contrato() As String
        Get
            Return Me._Contrato
        End Get
        Set(ByVal value As String)
            Me._Contrato = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' DataIni and DataFin bound datapgto with &gt;= and &lt;=, so both ends are included, in
    ''' ListaDecimo, ListaDecimo2, ListaCalcuG, LCalcuG13 and ListaCalcu; a bound left unset becomes
    ''' ''.
    ''' </summary>
    Public Property DataIni() As String
        Get
            Return Me._DataIni
        End Get
        Set(ByVal value As String)
            Me._DataIni = value
        End Set
    End Property
    Public Property DataFin() As String
        Get
            Return Me._DataFin
        End Get
        Set(ByVal value As String)
            Me._DataFin = value
        End Set
    End Property
    ''' <summary>
    ''' Prefix search: strDescricao is trimmed, quote-escaped and followed by %, so "  jo " becomes
    ''' nome like 'jo%' and matches names beginning with jo. Rows are also limited to estatus equal
    ''' to Estatus, which must be set first, and are sorted by nome.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Nome, Telefone, cargo, registro, ferias, cod_fun, salario ")
        sql.Append(" FROM Funcionario ")
        ' Aspas only doubles quotes, so a % or _ in the user's text still acts as a LIKE wildcard;
        ' the trailing % is added outside Aspas and always acts as one.
        sql.Append(" WHERE nome like '" & Aspas(Trim(strDescricao)) & "%' and estatus = '" & Aspas(_Estatus) & "' order by nome")

        ' A new ClConBanco is created for each call, and its DataSet is returned to the caller as
        ' is.
        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Same prefix match on nome, returning bairro and telefone, but with no estatus filter and no
    ''' ORDER BY, so every status is included and row order is whatever the database returns.
    ''' </summary>
    Public Function Lista2(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Nome, Bairro, Telefone ")
        sql.Append(" FROM Funcionario ")
        sql.Append(" WHERE Nome like '" & Aspas(Trim(strDescricao)) & "%'")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Active-only variant: estatus is fixed to 'A' rather than read from Estatus, and cod_fun
    ''' comes back under the column name Codigo.
    ''' </summary>
    Public Function Lista3(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Nome, cargo, Apelido, cod_fun as Codigo")
        sql.Append(" FROM Funcionario ")
        sql.Append(" WHERE nome like '" & Aspas(Trim(strDescricao)) & "%' and estatus = 'A' order by nome")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' The name prefix works as in Lista, limited to active rows whose controle is 'R'. The date
    ''' test compares the computed values with the text in _Data, so Data must be set first, in a
    ''' form the database can compare with registro. The oldest registro comes first.
    ''' </summary>
    Public Function ListaVExp(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        ' The shown columns and the filter below both add 44 and 89 to registro. A row therefore
        ' stays listed until both shown dates are before _Data.
        sql.Append(" SELECT  Nome, cargo, registro, (registro + 44) as _1_Exp,  (registro + 89) as _2_Exp, cod_fun as Codigo")
        sql.Append(" FROM Funcionario ")
        sql.Append(" WHERE nome like '" & Aspas(Trim(strDescricao)) & "%' and (((registro + 44) >= '" & Aspas(_Data) & "') or ((registro + 89) >= '" & Aspas(_Data) & "')) and estatus = 'A' and controle = 'R' order by registro")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' For active rows with controle 'R', returns the stored ferias as Ult_Ferias next to ferias
    ''' plus 365, filtered by name prefix.
    ''' </summary>
    Public Function ListaFerias(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Nome, cargo, Ferias as Ult_Ferias, (Ferias + 365) as Ferias, cod_fun as Codigo")
        sql.Append(" FROM Funcionario ")
        sql.Append(" WHERE nome like '" & Aspas(Trim(strDescricao)) & "%' and estatus = 'A' and controle = 'R' order by Ferias")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Selects active rows whose cargo equals 'motorista' and whose venhabilitacao is on or before
    ''' _Data, with the boundary included, so Data must be set first; the column is returned as
    ''' Vencimento.
    ''' </summary>
    Public Function ListaHabilita(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Nome, cargo, Telefone, venhabilitacao as Vencimento, cod_fun as Codigo")
        sql.Append(" FROM Funcionario ")
        sql.Append(" WHERE cargo = 'motorista' and venhabilitacao <= '" & Aspas(_Data) & "'  and estatus = 'A'")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Here strDescricao is compared with Empresa by exact equality after trimming, not by LIKE, on
    ''' active rows sorted by nome.
    ''' </summary>
    Public Function ListaFolha(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Nome, cargo, salario,cod_fun, Registro ")
        sql.Append(" FROM Funcionario ")
        sql.Append(" WHERE Empresa = '" & Aspas(Trim(strDescricao)) & "' and estatus = 'A' order by nome")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Sums ValorPgto per Descricao, Tipo and Comissao for one ContasFun Codigo within
    ''' DataIni..DataFin, keeping six descricao values. Example: three 'Vendas' rows with the same
    ''' Tipo and Comissao paying 100, 50 and 25 give one row with Total 175; a row with another
    ''' Comissao forms its own group.
    ''' </summary>
    Public Function ListaDecimo(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Descricao, Tipo as T, Comissao as Perc, sum(ValorPgto) as Total")
        sql.Append(" FROM ContasFun ")
        ' The descricao literals must match the stored text exactly, including the accent in '13o
        ' Salário'; a row spelled differently is left out of the sums.
        sql.Append(" WHERE Codigo = '" & Aspas(Trim(strDescricao)) & "' and datapgto >= '" & Aspas(_DataIni) & "' and datapgto <= '" & Aspas(_DataFin) & "' and (descricao = 'INSS S/13o Sal' or descricao = '1a Parcela 13o Sal' or descricao = '13o Salário' or descricao = 'Vendas' or descricao = 'Vendas Loja'  or descricao = '1a Parcela Paga') group by Descricao, Tipo, Comissao order by tipo,descricao")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Same as ListaDecimo except that '1a Parcela 13o Sal' is not among the accepted descricao
    ''' values, so five kinds are summed.
    ''' </summary>
    Public Function ListaDecimo2(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Descricao, Tipo as T, Comissao as Perc, sum(ValorPgto) as Total")
        sql.Append(" FROM ContasFun ")
        sql.Append(" WHERE Codigo = '" & Aspas(Trim(strDescricao)) & "' and datapgto >= '" & Aspas(_DataIni) & "' and datapgto <= '" & Aspas(_DataFin) & "' and (descricao = 'INSS S/13o Sal'  or descricao = '13o Salário' or descricao = 'Vendas' or descricao = 'Vendas Loja'  or descricao = '1a Parcela Paga') group by Descricao, Tipo, Comissao order by tipo,descricao")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Joins ContasFun to Funcionario through codigo = cod_fun in the WHERE clause, so payments
    ''' whose codigo matches no employee are dropped. Sums ValorPgto for every code in the
    ''' DataIni..DataFin range, grouped also by Nome and Empresa, with the largest Total first.
    ''' </summary>
    Public Function ListaCalcuG(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  ContasFun.Descricao, ContasFun.Codigo, ContasFun.Tipo as T, ContasFun.Comissao as Perc, sum(ContasFun.ValorPgto) as Total, Funcionario.Nome, Funcionario.Empresa")
        sql.Append(" FROM ContasFun, Funcionario ")
        ' There is no descricao filter here, so every kind of entry in the range is summed,
        ' including the 13o lines that ListaCalcu excludes.
        sql.Append(" WHERE contasfun.codigo = funcionario.cod_fun and datapgto >= '" & Aspas(_DataIni) & "' and datapgto <= '" & Aspas(_DataFin) & "' group by ContasFun.Descricao, ContasFun.Codigo, ContasFun.Tipo, ContasFun.Comissao, Funcionario.Nome, Funcionario.Empresa order by total desc")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Same join, grouping and ordering as ListaCalcuG, limited to the six descricao values that
    ''' ListaDecimo accepts.
    ''' </summary>
    Public Function LCalcuG13(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  ContasFun.Descricao, ContasFun.Codigo, ContasFun.Tipo as T, ContasFun.Comissao as Perc, sum(ContasFun.ValorPgto) as Total, Funcionario.Nome, Funcionario.Empresa")
        sql.Append(" FROM ContasFun, Funcionario ")
        sql.Append(" WHERE contasfun.codigo = funcionario.cod_fun and datapgto >= '" & Aspas(_DataIni) & "' and datapgto <= '" & Aspas(_DataFin) & "' and (contasfun.descricao = 'INSS S/13o Sal' or contasfun.descricao = '1a Parcela 13o Sal' or contasfun.descricao = '13o Salário' or contasfun.descricao = 'Vendas' or contasfun.descricao = 'Vendas Loja' or contasfun.descricao = '1a Parcela Paga') group by ContasFun.Descricao, ContasFun.Codigo, ContasFun.Tipo, ContasFun.Comissao, Funcionario.Nome, Funcionario.Empresa order by total desc")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Returns a reader over the valetransp rows whose cod_vt equals the trimmed argument. A
    ''' SqlDataReader keeps its connection busy until it is closed, so the caller should close it
    ''' after reading.
    ''' </summary>
    Public Function ListarVale(ByVal nome As String) As SqlDataReader
        Dim sql As String = "select * from valetransp where cod_vt = '" & Aspas(Trim(nome)) & "'"
        Dim dao As New ClConBanco
        Return dao.RetornaDataReader(sql)
    End Function
    ''' <summary>
    ''' Reader over every ValeTransp row, with no filter.
    ''' </summary>
    Public Function ListarVt(ByVal nome As String) As SqlDataReader
        Dim sql As String = "select * from ValeTransp "
        Dim dao As New ClConBanco
        Return dao.RetornaDataReader(sql)
    End Function
    ''' <summary>
    ''' Prefix search on valetransp.nome, built the same way as in Lista, returning cod_vt as codigo
    ''' and sorted by nome.
    ''' </summary>
    Public Function ListaVt(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Nome, valor, cod_vt as codigo ")
        sql.Append(" FROM valetransp ")
        sql.Append(" WHERE nome like '" & Aspas(Trim(strDescricao)) & "%' order by nome")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Lists employees whose tipovt equals the trimmed argument and shows filiais.nomefantasia in
    ''' place of the empresa code; the join drops an employee whose empresa matches no
    ''' filiais.cod_fil.
    ''' </summary>
    Public Function ListaVtFun(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  funcionario.Nome, funcionario.Cargo, filiais.nomefantasia as Empresa ")
        sql.Append(" FROM funcionario, filiais ")
        sql.Append(" WHERE funcionario.tipovt = '" & Aspas(Trim(strDescricao)) & "' and funcionario.empresa = filiais.cod_fil order by nome")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Deletes the ValeTransp rows whose Cod_Vt equals the trimmed argument; employee rows whose
    ''' tipovt holds that code are not changed by this statement.
    ''' </summary>
    Public Sub ExcluirVT(ByVal Nome As String)
        Dim sql As New System.Text.StringBuilder()
        sql.Append(" DELETE FROM ValeTransp ")
        sql.Append(" WHERE Cod_Vt = '" & Aspas(Trim(Nome)) & "'")
        Dim dao As New ClConBanco
        dao.ExecutaComando(sql.ToString)
        ' Setting dao to Nothing only drops this local reference, just before the method returns.
        dao = Nothing
    End Sub
    ''' <summary>
    ''' Deletes the Funcionario rows whose Cod_Fun equals the trimmed argument; ContasFun rows with
    ''' that Codigo are not affected by this statement.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim sql As New System.Text.StringBuilder()
        sql.Append(" DELETE FROM Funcionario ")
        sql.Append(" WHERE Cod_Fun = '" & Aspas(Trim(Nome)) & "'")
        Dim dao As New ClConBanco
        dao.ExecutaComando(sql.ToString)
        dao = Nothing
    End Sub
    ''' <summary>
    ''' Inserts a ValeTransp row from Nome and Valor only; cod_vt is not in the column list, so this
    ''' statement does not supply it.
    ''' </summary>
    Public Sub GravarVt()
        Dim sql As New System.Text.StringBuilder()
        sql.Append(" INSERT INTO ValeTransp ")
        sql.Append(" ( ")
        sql.Append(" Nome ")
        sql.Append(", valor ")
        sql.Append(" ) ")
        sql.Append(" VALUES ( ")
        ' The values are _nome and _Valor as last set, so an instance that was used earlier for an
        ' employee still carries that employee's uppercased name unless Nome is assigned again.
        sql.Append(" '" & Aspas(_nome) & "'")
        sql.Append(", '" & Aspas(_Valor) & "' ")
        sql.Append(" ); ")

        Dim dao As New ClConBanco
        dao.ExecutaComando(sql.ToString)
        dao = Nothing

    End Sub
    ''' <summary>
    ''' Inserts one Funcionario row from the current field values. The column list and the VALUES
    ''' list each hold 71 entries paired by position, so adding or moving a column means editing
    ''' both lists at the same place; otherwise the insert fails or values land in the wrong
    ''' columns. cod_fun is not supplied.
    ''' </summary>
    Public Sub Gravar()
        Dim sql As New System.Text.StringBuilder()
        sql.Append(" INSERT INTO Funcionario ")
        sql.Append(" ( ")
        sql.Append(" Nome ")
        sql.Append(", Sexo ")
        sql.Append(", nascimento ")
        sql.Append(", cpf ")
        sql.Append(", endereco ")
        sql.Append(", bairro ")
        sql.Append(", cidade ")
        sql.Append(", estado ")
        sql.Append(", cep ")
        sql.Append(", telefone ")
        sql.Append(", email ")
        sql.Append(", celular ")
        sql.Append(", cargo ")
        sql.Append(", observacao ")
        sql.Append(", data ")
        sql.Append(", rg ")
        sql.Append(", pis ")
        sql.Append(", registro ")
        sql.Append(", ferias ")
        sql.Append(", apelido ")
        sql.Append(", salario ")
        sql.Append(", estatus ")
        sql.Append(", nomedep1 ")
        sql.Append(", nomedep2 ")
        sql.Append(", nomedep3 ")
        sql.Append(", nomedep4 ")
        sql.Append(", nomedep5 ")
        sql.Append(", datadep1 ")
        sql.Append(", datadep2 ")
        sql.Append(", datadep3 ")
        sql.Append(", datadep4 ")
        sql.Append(", datadep5 ")
        sql.Append(", pardep1 ")
        sql.Append(", pardep2 ")
        sql.Append(", pardep3 ")
        sql.Append(", pardep4 ")
        sql.Append(", pardep5 ")
        sql.Append(", grau ")
        sql.Append(", empresa ")
        sql.Append(", contrato ")
        sql.Append(", pai ")
        sql.Append(", mae ")
        sql.Append(", horario1 ")
        sql.Append(", almoco1 ")
        sql.Append(", horario2 ")
        sql.Append(", almoco2 ")
        sql.Append(", horario3 ")
        sql.Append(", almoco3 ")
        sql.Append(", valetransp ")
        sql.Append(", localnasc ")
        sql.Append(", tiporem ")
        sql.Append(", cnh ")
        sql.Append(", vencnh ")
        sql.Append(", ctps ")
        sql.Append(", serie ")
        sql.Append(", qtddep ")
        sql.Append(", comissao ")
        sql.Append(", estciv ")
        sql.Append(", titulo ")
        sql.Append(", reservista ")
        sql.Append(", tipovt ")
        sql.Append(", controle ")
        sql.Append(", exame ")
        sql.Append(", zona ")
        sql.Append(", secao ")
        sql.Append(", CategoRese ")
        sql.Append(", datarg ")
        sql.Append(", datapis ")
        sql.Append(", referencia ")
        sql.Append(", atualizacao ")
        sql.Append(", demissao ")
        sql.Append(" ) ")
        sql.Append(" VALUES ( ")
        ' Each value is escaped by Aspas and wrapped in single quotes, so every column, including
        ' dates and amounts, receives a string literal, and any conversion to the column type is
        ' left to the database.
        sql.Append(" '" & Aspas(_nome) & "'")
        sql.Append(", '" & Aspas(_sexo) & "' ")
        sql.Append(", '" & Aspas(_nascimento) & "' ")
        sql.Append(", '" & Aspas(_cpf) & "' ")
        sql.Append(", '" & Aspas(_endereco) & "' ")
        sql.Append(", '" & Aspas(_bairro) & "' ")
        sql.Append(", '" & Aspas(_cidade) & "' ")
        sql.Append(", '" & Aspas(_estado) & "' ")
        sql.Append(", '" & Aspas(_cep) & "' ")
        sql.Append(", '" & Aspas(_telefone) & "' ")
        sql.Append(", '" & Aspas(_email) & "' ")
        sql.Append(", '" & Aspas(_celular) & "' ")
        sql.Append(", '" & Aspas(_cargo) & "' ")
        sql.Append(", '" & Aspas(_observacao) & "' ")
        sql.Append(", '" & Aspas(_Data) & "' ")
        sql.Append(", '" & Aspas(_Rg) & "' ")
        sql.Append(", '" & Aspas(_pis) & "' ")
        sql.Append(", '" & Aspas(_Registro) & "' ")
        sql.Append(", '" & Aspas(_Ferias) & "' ")
        sql.Append(", '" & Aspas(_Apelido) & "' ")
        sql.Append(", '" & Aspas(_Salario) & "' ")
        sql.Append(", '" & Aspas(_Estatus) & "' ")
        sql.Append(", '" & Aspas(_Nomedep1) & "' ")
        sql.Append(", '" & Aspas(_Nomedep2) & "' ")
        sql.Append(", '" & Aspas(_Nomedep3) & "' ")
        sql.Append(", '" & Aspas(_Nomedep4) & "' ")
        sql.Append(", '" & Aspas(_Nomedep5) & "' ")
        sql.Append(", '" & Aspas(_Datadep1) & "' ")
        sql.Append(", '" & Aspas(_Datadep2) & "' ")
        sql.Append(", '" & Aspas(_Datadep3) & "' ")
        sql.Append(", '" & Aspas(_Datadep4) & "' ")
        sql.Append(", '" & Aspas(_Datadep5) & "' ")
        sql.Append(", '" & Aspas(_Pardep1) & "' ")
        sql.Append(", '" & Aspas(_Pardep2) & "' ")
        sql.Append(", '" & Aspas(_Pardep3) & "' ")
        sql.Append(", '" & Aspas(_Pardep4) & "' ")
        sql.Append(", '" & Aspas(_Pardep5) & "' ")
        sql.Append(", '" & Aspas(_Grau) & "' ")
        sql.Append(", '" & Aspas(_Empresa) & "' ")
        sql.Append(", '" & Aspas(_Contrato) & "' ")
        sql.Append(", '" & Aspas(_pai) & "' ")
        sql.Append(", '" & Aspas(_mae) & "' ")
        sql.Append(", '" & Aspas(_horario1) & "' ")
        sql.Append(", '" & Aspas(_almoco1) & "' ")
        sql.Append(", '" & Aspas(_horario2) & "' ")
        sql.Append(", '" & Aspas(_almoco2) & "' ")
        sql.Append(", '" & Aspas(_Horario3) & "' ")
        sql.Append(", '" & Aspas(_Almoco3) & "' ")
        sql.Append(", '" & Aspas(_ValeTransp) & "' ")
        sql.Append(", '" & Aspas(_localnasc) & "' ")
        sql.Append(", '" & Aspas(_tiporem) & "' ")
        sql.Append(", '" & Aspas(_cnh) & "' ")
        sql.Append(", '" & Aspas(_vencnh) & "' ")
        sql.Append(", '" & Aspas(_ctps) & "' ")
        sql.Append(", '" & Aspas(_serie) & "' ")
        sql.Append(", '" & Aspas(_qtddep) & "' ")
        sql.Append(", '" & Aspas(_Comissao) & "' ")
        sql.Append(", '" & Aspas(_EstCiv) & "' ")
        sql.Append(", '" & Aspas(_Titulo) & "' ")
        sql.Append(", '" & Aspas(_Reserv) & "' ")
        sql.Append(", '" & Aspas(_TipoVt) & "' ")
        sql.Append(", '" & Aspas(_Controle) & "' ")
        sql.Append(", '" & Aspas(_Exame) & "' ")
        sql.Append(", '" & Aspas(_Zona) & "' ")
        sql.Append(", '" & Aspas(_Secao) & "' ")
        sql.Append(", '" & Aspas(_Categoria) & "' ")
        sql.Append(", '" & Aspas(_DataRg) & "' ")
        sql.Append(", '" & Aspas(_CadPis) & "' ")
        sql.Append(", '" & Aspas(_Referencia) & "' ")
        sql.Append(", '" & Aspas(_Atualizacao) & "' ")
        sql.Append(", '" & Aspas(_Demissao) & "' ")
        sql.Append(" ); ")

        Dim dao As New ClConBanco
        dao.ExecutaComando(sql.ToString)
        dao = Nothing

    End Sub
    ''' <summary>
    ''' Overwrites 70 columns of the Funcionario row whose cod_fun equals Cod_Fun. Every field is
    ''' written, so a field the caller never loaded is saved as '', wiping the stored value; load
    ''' the whole record into this instance before changing a few properties. The data column is the
    ''' one column from Gravar's insert list that is not updated here.
    ''' </summary>
    Public Sub Alterar()
        Dim sql As New System.Text.StringBuilder

        sql.Append(" UPDATE Funcionario ")
        sql.Append(" SET ")
        ' Each SET pair after the first begins with a comma, so the first pair must not have one;
        ' keep that shape when reordering or adding columns.
        sql.Append(" nome = '" & Aspas(_nome) & "' ")
        sql.Append(", Telefone = '" & Aspas(_telefone) & "' ")
        sql.Append(", endereco = '" & Aspas(_endereco) & "' ")
        sql.Append(", Bairro = '" & Aspas(_bairro) & "' ")
        sql.Append(", cidade = '" & Aspas(_cidade) & "' ")
        sql.Append(", observacao = '" & Aspas(_observacao) & "' ")
        sql.Append(", email = '" & Aspas(_email) & "' ")
        sql.Append(", cep = '" & Aspas(_cep) & "' ")
        sql.Append(", celular = '" & Aspas(_celular) & "' ")
        sql.Append(", cpf = '" & Aspas(_cpf) & "' ")
        sql.Append(", nascimento = '" & Aspas(_nascimento) & "' ")
        sql.Append(", rg = '" & Aspas(_Rg) & "' ")
        sql.Append(", pis = '" & Aspas(_pis) & "' ")
        sql.Append(", ctps = '" & Aspas(_ctps) & "' ")
        sql.Append(", serie = '" & Aspas(_serie) & "' ")
        sql.Append(", registro = '" & Aspas(_Registro) & "' ")
        sql.Append(", ferias = '" & Aspas(_Ferias) & "' ")
        sql.Append(", apelido = '" & Aspas(_Apelido) & "' ")
        sql.Append(", cargo = '" & Aspas(_cargo) & "' ")
        sql.Append(", salario = '" & Aspas(_Salario) & "' ")
        sql.Append(", estatus = '" & Aspas(_Estatus) & "' ")
        sql.Append(", nomedep1 = '" & Aspas(_Nomedep1) & "' ")
        sql.Append(", nomedep2 = '" & Aspas(_Nomedep2) & "' ")
        sql.Append(", nomedep3 = '" & Aspas(_Nomedep3) & "' ")
        sql.Append(", nomedep4 = '" & Aspas(_Nomedep4) & "' ")
        sql.Append(", nomedep5 = '" & Aspas(_Nomedep5) & "' ")
        sql.Append(", datadep1 = '" & Aspas(_Datadep1) & "' ")
        sql.Append(", datadep2 = '" & Aspas(_Datadep2) & "' ")
        sql.Append(", datadep3 = '" & Aspas(_Datadep3) & "' ")
        sql.Append(", datadep4 = '" & Aspas(_Datadep4) & "' ")
        sql.Append(", datadep5 = '" & Aspas(_Datadep5) & "' ")
        sql.Append(", pardep1 = '" & Aspas(_Pardep1) & "' ")
        sql.Append(", pardep2 = '" & Aspas(_Pardep2) & "' ")
        sql.Append(", pardep3 = '" & Aspas(_Pardep3) & "' ")
        sql.Append(", pardep4 = '" & Aspas(_Pardep4) & "' ")
        sql.Append(", pardep5 = '" & Aspas(_Pardep5) & "' ")
        sql.Append(", pai = '" & Aspas(_pai) & "' ")
        sql.Append(", mae = '" & Aspas(_mae) & "' ")
        sql.Append(", horario1 = '" & Aspas(_horario1) & "' ")
        sql.Append(", horario2 = '" & Aspas(_horario2) & "' ")
        sql.Append(", horario3 = '" & Aspas(_Horario3) & "' ")
        sql.Append(", almoco1 = '" & Aspas(_almoco1) & "' ")
        sql.Append(", almoco2 = '" & Aspas(_almoco2) & "' ")
        sql.Append(", almoco3 = '" & Aspas(_Almoco3) & "' ")
        sql.Append(", localnasc = '" & Aspas(_localnasc) & "' ")
        sql.Append(", titulo = '" & Aspas(_Titulo) & "' ")
        sql.Append(", reservista = '" & Aspas(_Reserv) & "' ")
        sql.Append(", valetransp = '" & Aspas(_ValeTransp) & "' ")
        sql.Append(", estciv = '" & Aspas(_EstCiv) & "' ")
        sql.Append(", empresa = '" & Aspas(_Empresa) & "' ")
        sql.Append(", contrato = '" & Aspas(_Contrato) & "' ")
        sql.Append(", tipovt = '" & Aspas(_TipoVt) & "' ")
        sql.Append(", controle = '" & Aspas(_Controle) & "' ")
        sql.Append(", exame = '" & Aspas(_Exame) & "' ")
        sql.Append(", grau = '" & Aspas(_Grau) & "' ")
        sql.Append(", zona = '" & Aspas(_Zona) & "' ")
        sql.Append(", secao = '" & Aspas(_Secao) & "' ")
        sql.Append(", categorese = '" & Aspas(_Categoria) & "' ")
        sql.Append(", datarg = '" & Aspas(_DataRg) & "' ")
        sql.Append(", datapis = '" & Aspas(_CadPis) & "' ")
        sql.Append(", cnh = '" & Aspas(_cnh) & "' ")
        sql.Append(", estado = '" & Aspas(_estado) & "' ")
        sql.Append(", sexo = '" & Aspas(_sexo) & "' ")
        sql.Append(", tiporem = '" & Aspas(_tiporem) & "' ")
        sql.Append(", vencnh = '" & Aspas(_vencnh) & "' ")
        sql.Append(", qtddep = '" & Aspas(_qtddep) & "' ")
        sql.Append(", comissao = '" & Aspas(_Comissao) & "' ")
        sql.Append(", referencia = '" & Aspas(_Referencia) & "' ")
        sql.Append(", atualizacao = '" & Aspas(_Atualizacao) & "' ")
        sql.Append(", demissao = '" & Aspas(_Demissao) & "' ")
        sql.Append(" WHERE ")
        ' If Cod_Fun was never set, the clause becomes cod_fun = '' and only rows with an empty
        ' cod_fun are changed.
        sql.Append(" cod_fun = '" & Aspas(_Cod_Fun) & "' ")

        Dim dao As New ClConBanco

        dao.ExecutaComando(sql.ToString)

        dao = Nothing

    End Sub
    ''' <summary>
    ''' Updates nome and valor of the valetransp row keyed by Codigo (_codigo), not Cod_Fun; because
    ''' the Nome setter uppercases, the stored name is uppercase.
    ''' </summary>
    Public Sub AlterarVt()
        Dim sql As New System.Text.StringBuilder

        sql.Append(" UPDATE valetransp ")
        sql.Append(" SET ")
        sql.Append(" nome = '" & Aspas(_nome) & "' ")
        sql.Append(", valor = '" & Aspas(_Valor) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" cod_vt = '" & Aspas(_codigo) & "' ")

        Dim dao As New ClConBanco

        dao.ExecutaComando(sql.ToString)

        dao = Nothing

    End Sub
    ''' <summary>
    ''' Reader over every Funcionario row and column.
    ''' </summary>
    Public Function ListarFuncionarios(ByVal nome As String) As SqlDataReader
        Dim sql As String = "select * from Funcionario "
        Dim dao As New ClConBanco
        Return dao.RetornaDataReader(sql)
    End Function
    ''' <summary>
    ''' Reader over all columns of the Funcionario rows whose cod_fun equals the trimmed argument.
    ''' </summary>
    Public Function ListarUsuario(ByVal nome As String) As SqlDataReader
        Dim sql As String = "select * from Funcionario where cod_fun = '" & Aspas(Trim(nome)) & "'"
        Dim dao As New ClConBanco
        Return dao.RetornaDataReader(sql)
    End Function
    ''' <summary>
    ''' Looks employees up by exact cpf and returns only the name, code, address and phone columns.
    ''' </summary>
    Public Function ListaCompra(ByVal nome As String) As SqlDataReader
        Dim sql As String = "select nome,cod_fun,endereco,bairro,cep,telefone from funcionario where cpf = '" & Aspas(Trim(nome)) & "'"
        Dim dao As New ClConBanco
        Return dao.RetornaDataReader(sql)
    End Function
    ''' <summary>
    ''' The lookup value is the trimmed Nome property, so Nome must be set first; because the match
    ''' is exact equality on nome, every employee with that name is returned.
    ''' </summary>
    Public Function EditaRegistro(ByVal nome As String) As SqlDataReader
        Dim sql As String = "select * from Funcionario where nome = '" & Aspas(Trim(_nome)) & "'"
        Dim dao As New ClConBanco
        Return dao.RetornaDataReader(sql)
    End Function
    ''' <summary>
    ''' Per-code sums in the DataIni..DataFin range grouped like ListaDecimo, but with four
    ''' descricao values excluded. 'Vendas' and 'Vendas Loja' are not excluded, so a 'Vendas' row
    ''' paying 80 counts in both this result and ListaDecimo's for the same range.
    ''' </summary>
    Public Function ListaCalcu(ByRef strDescricao As String) As DataSet
        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  Descricao, Tipo as T, Comissao as Perc, sum(ValorPgto) as Total")
        sql.Append(" FROM ContasFun ")
        sql.Append(" WHERE Codigo = '" & Aspas(Trim(strDescricao)) & "' and datapgto >= '" & Aspas(_DataIni) & "' and datapgto <= '" & Aspas(_DataFin) & "' and descricao <> 'INSS S/13o Sal' and descricao <> '1a Parcela 13o Sal' and descricao <> '13o Salário' and descricao <> '1a Parcela Paga' group by Descricao, Tipo, Comissao order by tipo,descricao")

        Dim dao As New ClConBanco

        Return dao.RetornaDataSet(sql.ToString)

    End Function
    ''' <summary>
    ''' Doubles each single quote so the value can sit between quotes in the SQL text: A'B becomes
    ''' A''B, which the database reads back as A'B. It is Shared and uses no instance field.
    ''' </summary>
    Private Shared Function Aspas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function
End Class
