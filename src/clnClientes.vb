''' <summary>
''' Holds one customer's data, reads and writes the cliente table, and also queries order,
''' receivable and credit-occurrence tables. Callers fill the properties first, then call a method
''' that builds a SQL string in a StringBuilder and passes it to a new ClConBanco. Queries return a
''' DataSet or an open SqlDataReader, and commands go through ExecutaComando. Text values pass
''' through Aspas before they are put between quotes, and Lista2 passes the search column through
''' Coluna. Most setters upper- or lower-case their input, so the stored text follows those rules
''' only when it is set through the properties.
''' </summary>
Public Class clnClientes
    ''' <summary>
    ''' Fields declared with Dim are private, so code outside the class reaches them only through
    ''' the properties and their case rules.
    ''' </summary>
    Dim _codigo As Integer
    Dim _nome As String
    Dim _apelido As String
    Dim _sexo As String
    Dim _cpf_cnpj As String
    Dim _endereco As String
    Dim _bairro As String
    Dim _cidade As String
    Dim _estado As String
    Dim _cep As String
    Dim _site As String
    Dim _email As String
    Dim _telefone As String
    Dim _celular As String
    Dim _fax As String
    Dim _nascimento As String
    Dim _tipo_pessoa As String
    Dim _observacao As String
    ''' <summary>
    ''' Stored as a Date, but exposed through the String property data, so Visual Basic converts in
    ''' both directions using the current culture.
    ''' </summary>
    Dim _Data As Date
    ''' <summary>
    ''' These fields are Public, so callers can assign them directly and skip the upper- or
    ''' lower-casing the matching property setters apply.
    ''' </summary>
    Public _txtNomes As String
    Public _cabecalho As String
    Public _contato As String
    Public _inscmun As String
    Public _inscest As String
    Public _ramoatividade As String
    Public _formulario As String
    Public _Credito As String
    Public _Desconto As String
    Public _Pesquisa As String
    Public _ApresentaOco As String
    Public _TipoCliente As String
    Public _DatIni As String
    Public _DatFin As String

    Public Property DatIni As String
        Get
            Return _DatIni
        End Get
        Set(ByVal Value As String)
            _DatIni = Value
        End Set
    End Property

    Public Property DatFin As String
        Get
            Return _DatFin
        End Get
        Set(ByVal Value As String)
            _DatFin = Value
        End Set
    End Property

    Public Property TipoCliente As String
        Get
            Return _TipoCliente
        End Get
        Set(ByVal Value As String)
            ' A Nothing value makes ToUpper throw NullReferenceException. The same holds for every
            ' setter here that changes case.
            _TipoCliente = Value.ToUpper
        End Set
    End Property

    Public Property ApresentaOco As String
        Get
            Return _ApresentaOco
        End Get
        Set(ByVal Value As String)
            _ApresentaOco = Value.ToUpper
        End Set
    End Property

    Public Property wPesquisa As String
        Get
            Return _Pesquisa
        End Get
        Set(ByVal Value As String)
            ' Names the column that Lista2 filters on, so it must be set before Lista2 is called.
            _Pesquisa = Value.ToUpper
        End Set
    End Property

    Public Property codigo() As Integer
        Get
            Return _codigo
        End Get
        Set(ByVal Value As Integer)
            _codigo = Value
        End Set
    End Property

    Public Property Credito() As String
        Get
            Return _Credito
        End Get
        Set(ByVal Value As String)
            _Credito = Value
        End Set
    End Property

    Public Property Desconto() As String
        Get
            Return _Desconto
        End Get
        Set(ByVal Value As String)
            _Desconto = Value
        End Set
    End Property

    Public Property contato() As String
        Get
            Return _contato
        End Get
        Set(ByVal Value As String)
            _contato = Value.ToUpper
        End Set
    End Property

    Public Property RamoAtividade() As String
        Get
            Return _ramoatividade
        End Get
        Set(ByVal Value As String)
            _ramoatividade = Value.ToUpper
        End Set
    End Property

    Public Property inscmun() As String
        Get
            Return _inscmun
        End Get
        Set(ByVal Value As String)
            ' Both registration numbers are stored lower-cased, unlike most other text fields.
            _inscmun = Value.ToLower
        End Set
    End Property

    Public Property cabecalho() As String
        Get
            Return _cabecalho
        End Get
        Set(ByVal Value As String)
            _cabecalho = Value
        End Set
    End Property

    Public Property inscest() As String
        Get
            Return _inscest
        End Get
        Set(ByVal Value As String)
            _inscest = Value.ToLower
        End Set
    End Property

    Public Property email() As String
        Get
            Return _email
        End Get
        Set(ByVal Value As String)
            _email = Value.ToLower
        End Set
    End Property

    Public Property tipo_pessoa() As String
        Get
            Return _tipo_pessoa
        End Get
        Set(ByVal Value As String)
            _tipo_pessoa = Value.ToUpper
        End Set
    End Property

    Public Property nome() As String
        Get
            Return _nome
        End Get
        Set(ByVal Value As String)
            _nome = Value.ToUpper
        End Set
    End Property

    Public Property Apelido() As String
        Get
            Return _apelido
        End Get
        Set(ByVal Value As String)
            _apelido = Value.ToUpper
        End Set
    End Property

    Public Property sexo() As String
        Get
            Return _sexo
        End Get
        Set(ByVal Value As String)
            _sexo = Value
        End Set
    End Property

    Public Property telefone() As String
        Get
            Return _telefone
        End Get
        Set(ByVal Value As String)
            _telefone = Value
        End Set
    End Property

    Public Property celular() As String
        Get
            Return _celular
        End Get
        Set(ByVal Value As String)
            _celular = Value
        End Set
    End Property

    Public Property cpf_cnpj() As String
        Get
            Return _cpf_cnpj
        End Get
        Set(ByVal Value As String)
            _cpf_cnpj = Value
        End Set
    End Property

    Public Property endereco() As String
        Get
            Return _endereco
        End Get
        Set(ByVal Value As String)
            _endereco = Value.ToUpper
        End Set
    End Property

    Public Property fax() As String
        Get
            Return _fax
        End Get
        Set(ByVal Value As String)
            _fax = Value
        End Set
    End Property

    Public Property bairro() As String
        Get
            Return _bairro
        End Get
        Set(ByVal Value As String)
            _bairro = Value.ToUpper
        End Set
    End Property

    Public Property cidade() As String
        Get
            Return _cidade
        End Get
        Set(ByVal Value As String)
            _cidade = Value.ToUpper
        End Set
    End Property

    Public Property estado() As String
        Get
            Return _estado
        End Get
        Set(ByVal Value As String)
            _estado = Value.ToUpper
        End Set
    End Property

    Public Property cep() As String
        Get
            Return _cep
        End Get
        Set(ByVal Value As String)
            _cep = Value.ToUpper
        End Set
    End Property

    Public Property observacao() As String
        Get
            Return _observacao
        End Get
        Set(ByVal Value As String)
            _observacao = Value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Text assigned here goes through ToUpper and is then converted to Date. A string that is not
    ''' a valid date in the current culture throws InvalidCastException.
    ''' </summary>
    Public Property data() As String
        Get
            ' The getter turns the Date back into culture-formatted text. Gravar writes that same
            ' text into the INSERT.
            Return _Data
        End Get
        Set(ByVal Value As String)
            _Data = Value.ToUpper
        End Set
    End Property

    Public Property site() As String
        Get
            Return _site
        End Get
        Set(ByVal Value As String)
            _site = Value.ToLower
        End Set
    End Property

    Public Property formulario() As String
        Get
            Return _formulario
        End Get
        Set(ByVal Value As String)
            _formulario = Value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Doubles each single quote so the value stays inside a SQL string literal. For example,
    ''' O'NEIL becomes O''NEIL. An empty or Nothing input gives Nothing, which the &amp; operator
    ''' then adds as empty text, so an unset field is written as ''.
    ''' </summary>
    Private Function Aspas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Wraps each dot-separated part of a column name in brackets and doubles any closing bracket
    ''' inside it. For example, " cliente.nome " becomes [cliente].[nome], and a]b becomes [a]]b].
    ''' </summary>
    Private Function Coluna(ByVal nome As String) As String
        Dim partes As String() = Trim(nome).Split("."c)
        For i As Integer = 0 To partes.Length - 1
            partes(i) = "[" & Replace(partes(i), "]", "]]") & "]"
        Next
        Return String.Join(".", partes)
    End Function

    ''' <summary>
    ''' Lists quantity and product description for the items of one order whose Pedido.estatus is
    ''' 'P'. The three tables are joined through the WHERE clause.
    ''' </summary>
    Public Function ListaPedido(ByRef strDescricao As String) As DataSet
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" select Det_Pedido.qtd, Produtos.descricao")
        stbSQL.Append(" from Det_Pedido, Produtos,Pedido")
        ' A blank argument is replaced by order number '0'. The result keeps its columns and
        ' simply matches whatever rows, if any, have that number.
        If Trim(strDescricao) = "" Then
            stbSQL.Append(" where Det_Pedido .numPedido =	'0' and Det_Pedido.numPedido = Pedido.numPedido and Det_Pedido.cod_pro = Produtos.codigo and Pedido.estatus = 'P'")
        Else
            stbSQL.Append(" where Det_Pedido .numPedido =	'" & Aspas(strDescricao) & "' and Det_Pedido.numPedido = Pedido.numPedido and Det_Pedido.cod_pro = Produtos.codigo and Pedido.estatus = 'P'")
        End If

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataSet(stbSQL.ToString)

    End Function

    ''' <summary>
    ''' Lists every item of orders with status 'P' that are tied through ContasR.documento to the
    ''' receivable code in strDescricao. GROUP BY over all four selected columns collapses the
    ''' duplicate rows that several matching ContasR rows would produce.
    ''' </summary>
    Public Function ListaPedidoTodos(ByRef strDescricao As String) As DataSet
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append("select Pedido.numpedido as Pedido, Det_Pedido.qtd, Produtos.descricao, Det_Pedido.sequencia")
        stbSQL.Append(" from Det_Pedido, Produtos,Pedido, ContasR ")
        ' Both branches append the same clause, so a blank argument simply looks for
        ' ContasR.codigo = ''.
        If Trim(strDescricao) = "" Then
            stbSQL.Append(" where Det_Pedido.numPedido = Pedido.numPedido and Pedido.numPedido = ContasR.documento  and Det_Pedido.cod_pro = Produtos.codigo and Pedido.estatus = 'P'  and ContasR.codigo = '" & Aspas(strDescricao) & "' group by Pedido.numpedido, Det_Pedido.qtd, Produtos.descricao, Det_Pedido.sequencia ")
        Else
            stbSQL.Append(" where Det_Pedido.numPedido = Pedido.numPedido and Pedido.numPedido = ContasR.documento  and Det_Pedido.cod_pro = Produtos.codigo and Pedido.estatus = 'P'  and ContasR.codigo = '" & Aspas(strDescricao) & "' group by Pedido.numpedido, Det_Pedido.qtd, Produtos.descricao, Det_Pedido.sequencia ")
        End If

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataSet(stbSQL.ToString)

    End Function

    ''' <summary>
    ''' Does a prefix search on customer name and sorts by name. For example, "  MAR" becomes LIKE
    ''' 'MAR%'. A % or _ typed by the user is not escaped, so it still acts as a LIKE wildcard.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" SELECT  Nome, Telefone, cpf_cnpj as Documento, email, cod_cli ")
        stbSQL.Append(" FROM cliente ")
        stbSQL.Append(" WHERE nome like '" & Aspas(Trim(strDescricao)) & "%' order by nome")

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataSet(stbSQL.ToString)

    End Function

    ''' <summary>
    ''' Works like Lista, but the column comes from wPesquisa through Coluna, and the result is not
    ''' sorted.
    ''' </summary>
    Public Function Lista2(ByRef strDescricao As String) As DataSet
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" SELECT  Nome, Telefone, cpf_cnpj as Documento, email, cod_cli ")
        stbSQL.Append(" FROM cliente ")
        ' Only the column name is bracketed. The search text is quoted through Aspas, the same way
        ' as in Lista.
        stbSQL.Append(" WHERE " & Coluna(_Pesquisa) & " like '" & Aspas(Trim(strDescricao)) & "%'")

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataSet(stbSQL.ToString)

    End Function

    ''' <summary>
    ''' Does the same name prefix search as Lista, but returns bairro and contato instead of the
    ''' document and email columns, with cod_cli renamed Codigo.
    ''' </summary>
    Public Function ListaCli(ByRef strDescricao As String) As DataSet
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" SELECT  Nome, Bairro, Telefone, Contato, cod_cli as Codigo")
        stbSQL.Append(" FROM cliente ")
        stbSQL.Append(" WHERE nome like '" & Aspas(Trim(strDescricao)) & "%' order by nome")

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataSet(stbSQL.ToString)

    End Function

    ''' <summary>
    ''' Lists customers whose receivable total is above zero. The query shape depends on
    ''' TipoCliente, and for types other than A it also depends on DatIni and DatFin, so set those
    ''' first.
    ''' </summary>
    Public Function ListaDebCli(ByRef strDescricao As String) As DataSet
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder
        ' The comparison is case-sensitive, so TipoCliente must be set through its property, which
        ' upper-cases, or assigned "A" directly.
        If _TipoCliente = "A" Then
            ' For type A, the sum covers ContasR.valor over all rows with controle 'A', with no
            ' date filter. isnull turns "no rows" into 0.
            stbSQL.Append(" select cliente.Cod_cli as Codigo, Cliente.Nome, Cliente.Telefone, cliente.Bairro, isnull((Select SUM(contasr.valor) as valor from ContasR where contasr.codigo = Cliente.cod_cli and ContasR.controle = '" & Aspas(_TipoCliente) & "'),0) as Valor")
            stbSQL.Append(" FROM cliente ")
            ' The same subquery is repeated in the WHERE clause, because a column alias cannot be
            ' used there. A customer with no ContasR rows gets 0 and is left out.
            stbSQL.Append(" WHERE isnull((Select SUM(contasr.valor) as valor from ContasR where contasr.codigo = Cliente.cod_cli and ContasR.controle = '" & Aspas(_TipoCliente) & "'),0) > 0 order by cliente.nome")
        Else
            ' For other types, the sum covers valorpgto paid between DatIni and DatFin, both
            ' inclusive. The dates are sent as text, so their format must be one the database can
            ' compare with datapgto.
            stbSQL.Append(" select cliente.Cod_cli as Codigo, Cliente.Nome, Cliente.Telefone, cliente.Bairro, isnull((Select SUM(contasr.valorpgto) as valor from ContasR where contasr.codigo = Cliente.cod_cli and ContasR.controle = '" & Aspas(_TipoCliente) & "' and ContasR.datapgto >='" & Aspas(_DatIni) & "' and ContasR.datapgto <='" & Aspas(_DatFin) & "'),0) as Valor")
            stbSQL.Append(" FROM cliente ")
            stbSQL.Append(" WHERE isnull((Select SUM(contasr.valorpgto) as valor from ContasR where contasr.codigo = Cliente.cod_cli and ContasR.controle = '" & Aspas(_TipoCliente) & "' and ContasR.datapgto >='" & Aspas(_DatIni) & "' and ContasR.datapgto <='" & Aspas(_DatFin) & "'),0) > 0 order by cliente.nome")
        End If

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataSet(stbSQL.ToString)

    End Function

    ''' <summary>
    ''' Deletes the cliente row whose cod_cli equals the trimmed argument. No related rows are
    ''' removed here.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" DELETE FROM Cliente ")
        stbSQL.Append(" WHERE cod_cli = '" & Aspas(Trim(Nome)) & "'")

        ClConBanco = New ClConBanco()

        ClConBanco.ExecutaComando(stbSQL.ToString)

    End Sub

    ''' <summary>
    ''' Deletes the OcorCredido row whose sequencia equals the trimmed argument.
    ''' </summary>
    Public Sub ExcluirOcorCred(ByVal Nome As String)
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" DELETE FROM OcorCredido ")
        stbSQL.Append(" WHERE sequencia = '" & Aspas(Trim(Nome)) & "'")

        ClConBanco = New ClConBanco()

        ClConBanco.ExecutaComando(stbSQL.ToString)

    End Sub

    ''' <summary>
    ''' Inserts a new customer from the current field values. cod_cli is not in the column list, so
    ''' the table supplies it. UltimoRegistro reads rows sorted by cod_cli descending, so its first
    ''' row has the highest code.
    ''' </summary>
    Public Sub Gravar()
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" INSERT INTO cliente ")
        stbSQL.Append(" ( ")
        stbSQL.Append(" Data ")
        stbSQL.Append(", Nome ")
        stbSQL.Append(", Sexo ")
        stbSQL.Append(", cpf_cnpj ")
        stbSQL.Append(", endereco ")
        stbSQL.Append(", bairro ")
        stbSQL.Append(", cidade ")
        stbSQL.Append(", estado ")
        stbSQL.Append(", cep ")
        stbSQL.Append(", site ")
        stbSQL.Append(", email ")
        stbSQL.Append(", telefone ")
        stbSQL.Append(", fax ")
        stbSQL.Append(", celular ")
        stbSQL.Append(", tipo_pessoa ")
        stbSQL.Append(", observacao ")
        stbSQL.Append(", contato ")
        stbSQL.Append(", ins_estadual ")
        stbSQL.Append(", ins_municipal ")
        stbSQL.Append(", apelido ")
        stbSQL.Append(", credito ")
        stbSQL.Append(", desconto ")
        stbSQL.Append(", cabecalho ")
        stbSQL.Append(", ApresentaOco ")
        stbSQL.Append(", TipoCli ")
        stbSQL.Append(" ) ")
        stbSQL.Append(" VALUES ( ")
        ' _Data is added without quote escaping. Its text is the culture-formatted date, so the
        ' database must accept that format.
        stbSQL.Append(" '" & _Data & "' ")
        stbSQL.Append(", '" & Aspas(_nome) & "'")
        stbSQL.Append(", '" & Aspas(_sexo) & "' ")
        stbSQL.Append(", '" & Aspas(_cpf_cnpj) & "' ")
        stbSQL.Append(", '" & Aspas(_endereco) & "' ")
        stbSQL.Append(", '" & Aspas(_bairro) & "' ")
        stbSQL.Append(", '" & Aspas(_cidade) & "' ")
        ' Left keeps at most two characters. For example, "SAO PAULO" is stored as "SA", and a
        ' shorter value is kept whole.
        stbSQL.Append(", '" & Aspas(Left(_estado, 2)) & "' ")
        stbSQL.Append(", '" & Aspas(_cep) & "' ")
        stbSQL.Append(", '" & Aspas(_site) & "' ")
        stbSQL.Append(", '" & Aspas(_email) & "' ")
        stbSQL.Append(", '" & Aspas(_telefone) & "' ")
        stbSQL.Append(", '" & Aspas(_fax) & "' ")
        stbSQL.Append(", '" & Aspas(_celular) & "' ")
        stbSQL.Append(", '" & Aspas(_tipo_pessoa) & "' ")
        stbSQL.Append(", '" & Aspas(_observacao) & "' ")
        stbSQL.Append(", '" & Aspas(_contato) & "' ")
        stbSQL.Append(", '" & Aspas(_inscest) & "' ")
        stbSQL.Append(", '" & Aspas(_inscmun) & "' ")
        stbSQL.Append(", '" & Aspas(_apelido) & "' ")
        stbSQL.Append(", '" & Aspas(_Credito) & "' ")
        stbSQL.Append(", '" & Aspas(_Desconto) & "' ")
        stbSQL.Append(", '" & Aspas(_cabecalho) & "' ")
        stbSQL.Append(", '" & Aspas(_ApresentaOco) & "' ")
        stbSQL.Append(", '" & Aspas(_TipoCliente) & "' ")
        stbSQL.Append(" ); ")

        ClConBanco = New ClConBanco()
        ClConBanco.ExecutaComando(stbSQL.ToString)

    End Sub

    ''' <summary>
    ''' Inserts a reduced customer record: name, document, address, phone and notes come from the
    ''' fields, and most other columns get fixed defaults. The cabecalho and ApresentaOco columns
    ''' are not listed, so they take the table's defaults.
    ''' </summary>
    Public Sub GraCliPed()
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" INSERT INTO cliente ")
        stbSQL.Append(" ( ")
        stbSQL.Append(" Data ")
        stbSQL.Append(", Nome ")
        stbSQL.Append(", Sexo ")
        stbSQL.Append(", cpf_cnpj ")
        stbSQL.Append(", endereco ")
        stbSQL.Append(", bairro ")
        stbSQL.Append(", cidade ")
        stbSQL.Append(", estado ")
        stbSQL.Append(", cep ")
        stbSQL.Append(", site ")
        stbSQL.Append(", email ")
        stbSQL.Append(", telefone ")
        stbSQL.Append(", fax ")
        stbSQL.Append(", celular ")
        stbSQL.Append(", tipo_pessoa ")
        stbSQL.Append(", observacao ")
        stbSQL.Append(", contato ")
        stbSQL.Append(", ins_estadual ")
        stbSQL.Append(", ins_municipal ")
        stbSQL.Append(", apelido ")
        stbSQL.Append(", credito ")
        stbSQL.Append(", desconto ")
        stbSQL.Append(", TipoCli ")

        stbSQL.Append(" ) ")
        stbSQL.Append(" VALUES ( ")
        stbSQL.Append(" '" & _Data & "' ")
        stbSQL.Append(", '" & Aspas(_nome) & "'")
        ' Each literal value here lines up by position with the column list above. Reordering
        ' either list without the other shifts values into the wrong columns.
        stbSQL.Append(", ' ' ")
        stbSQL.Append(", '" & Aspas(_cpf_cnpj) & "' ")
        stbSQL.Append(", '" & Aspas(_endereco) & "' ")
        stbSQL.Append(", '" & Aspas(_bairro) & "' ")
        stbSQL.Append(", '" & Aspas(_cidade) & "' ")
        ' The state is always written as 'SP', whatever _estado holds.
        stbSQL.Append(", 'SP' ")
        stbSQL.Append(", '" & Aspas(_cep) & "' ")
        stbSQL.Append(", ' ' ")
        stbSQL.Append(", ' ' ")
        stbSQL.Append(", '" & Aspas(_telefone) & "' ")
        stbSQL.Append(", ' ' ")
        stbSQL.Append(", ' ' ")
        ' The fixed values here store tipo_pessoa 'F', contato and both registration numbers as a
        ' single space, apelido as a space, credito and desconto as '0', and TipoCli as 'V'.
        stbSQL.Append(", 'F' ")
        stbSQL.Append(", '" & Aspas(_observacao) & "' ")
        stbSQL.Append(", ' ' ")
        stbSQL.Append(", ' ' ")
        stbSQL.Append(", ' ' ")
        stbSQL.Append(", ' ' ")
        stbSQL.Append(", '0' ")
        stbSQL.Append(", '0' ")
        stbSQL.Append(", 'V' ")
        stbSQL.Append(" ); ")

        ClConBanco = New ClConBanco()
        ClConBanco.ExecutaComando(stbSQL.ToString)

    End Sub

    ''' <summary>
    ''' Overwrites every editable column of the row with cod_cli = _codigo, but leaves Data
    ''' unchanged. Any field not loaded before the call is written as empty text, so load the full
    ''' record first, for example from ListarUsuario.
    ''' </summary>
    Public Sub Alterar()
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" UPDATE Cliente ")
        stbSQL.Append(" SET ")
        stbSQL.Append(" nome = '" & Aspas(_nome) & "' ")
        stbSQL.Append(", Telefone = '" & Aspas(_telefone) & "' ")
        stbSQL.Append(", endereco = '" & Aspas(_endereco) & "' ")
        stbSQL.Append(", Bairro = '" & Aspas(_bairro) & "' ")
        stbSQL.Append(", cidade = '" & Aspas(_cidade) & "' ")
        stbSQL.Append(", cpf_cnpj = '" & Aspas(_cpf_cnpj) & "' ")
        stbSQL.Append(", contato = '" & Aspas(_contato) & "' ")
        stbSQL.Append(", ins_estadual = '" & Aspas(_inscest) & "' ")
        stbSQL.Append(", ins_municipal = '" & Aspas(_inscmun) & "' ")
        stbSQL.Append(", observacao = '" & Aspas(_observacao) & "' ")
        stbSQL.Append(", email = '" & Aspas(_email) & "' ")
        stbSQL.Append(", site = '" & Aspas(_site) & "' ")
        stbSQL.Append(", celular = '" & Aspas(_celular) & "' ")
        stbSQL.Append(", fax = '" & Aspas(_fax) & "' ")
        stbSQL.Append(", cep = '" & Aspas(_cep) & "' ")
        stbSQL.Append(", sexo = '" & Aspas(_sexo) & "' ")
        stbSQL.Append(", apelido = '" & Aspas(_apelido) & "' ")
        stbSQL.Append(", estado = '" & Aspas(Left(_estado, 2)) & "' ")
        stbSQL.Append(", credito = '" & Aspas(_Credito) & "' ")
        stbSQL.Append(", desconto = '" & Aspas(_Desconto) & "' ")
        stbSQL.Append(", cabecalho = '" & Aspas(_cabecalho) & "' ")
        stbSQL.Append(", apresentaoco = '" & Aspas(_ApresentaOco) & "' ")
        stbSQL.Append(", TipoCli = '" & Aspas(_TipoCliente) & "' ")
        stbSQL.Append(" WHERE ")
        ' _codigo is an Integer, so its text form holds only digits and a sign, and needs no
        ' Aspas. When it is 0 because codigo was never set, no row matches unless one has code 0.
        stbSQL.Append(" cod_cli = '" & _codigo & "' ")

        ClConBanco = New ClConBanco()
        ClConBanco.ExecutaComando(stbSQL.ToString)

    End Sub

    ''' <summary>
    ''' Updates only the contact and address columns, matching rows by cpf_cnpj exactly as stored.
    ''' Unlike PesqCliente, punctuation is not stripped, so the document must be formatted the same
    ''' way as in the table. Every row sharing that document is changed.
    ''' </summary>
    Public Sub AltCliPed()
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" UPDATE Cliente ")
        stbSQL.Append(" SET ")
        stbSQL.Append(" Telefone = '" & Aspas(_telefone) & "' ")
        stbSQL.Append(", endereco = '" & Aspas(_endereco) & "' ")
        stbSQL.Append(", Bairro = '" & Aspas(_bairro) & "' ")
        stbSQL.Append(", cidade = '" & Aspas(_cidade) & "' ")
        stbSQL.Append(", observacao = '" & Aspas(_observacao) & "' ")
        stbSQL.Append(", cep = '" & Aspas(_cep) & "' ")
        stbSQL.Append(" WHERE ")
        stbSQL.Append(" cpf_cnpj = '" & Aspas(_cpf_cnpj) & "' ")

        ClConBanco = New ClConBanco()
        ClConBanco.ExecutaComando(stbSQL.ToString)

    End Sub

    ''' <summary>
    ''' Subtracts Credito from the stored credit of the customers with this cpf_cnpj. For example, a
    ''' stored 100 with Credito "30" becomes 70. The amount is sent as a quoted literal, so the
    ''' database must be able to convert it to credito's type.
    ''' </summary>
    Public Sub BaixaCred()
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" UPDATE cliente ")
        stbSQL.Append(" SET ")
        stbSQL.Append(" credito = credito - '" & Aspas(_Credito) & "' ")
        stbSQL.Append(" WHERE ")
        stbSQL.Append(" cpf_cnpj = '" & Aspas(_cpf_cnpj) & "' ")

        ClConBanco = New ClConBanco()
        ClConBanco.ExecutaComando(stbSQL.ToString)

    End Sub

    ''' <summary>
    ''' Mirrors BaixaCred but adds the amount. For example, a stored 100 with Credito "30" becomes
    ''' 130.
    ''' </summary>
    Public Sub AtualizaCred()
        Dim ClConBanco As ClConBanco
        Dim stbSQL As New System.Text.StringBuilder

        stbSQL.Append(" UPDATE cliente ")
        stbSQL.Append(" SET ")
        stbSQL.Append(" credito = credito + '" & Aspas(_Credito) & "' ")
        stbSQL.Append(" WHERE ")
        stbSQL.Append(" cpf_cnpj = '" & Aspas(_cpf_cnpj) & "' ")

        ClConBanco = New ClConBanco()
        ClConBanco.ExecutaComando(stbSQL.ToString)

    End Sub

    ''' <summary>
    ''' Returns every cliente column for all customers, sorted by name. The caller receives an open
    ''' SqlDataReader and should close it when finished.
    ''' </summary>
    Public Function ListarClientes(ByVal nome As String) As SqlClient.SqlDataReader
        Dim ClConBanco As ClConBanco
        Dim stbSQL As String
        stbSQL = "select * from Cliente order by nome"
        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataReader(stbSQL)
    End Function

    ''' <summary>
    ''' Reads the full row for one cod_cli, which is the usual way to load a record before Alterar.
    ''' </summary>
    Public Function ListarUsuario(ByVal nome As String) As SqlClient.SqlDataReader
        Dim ClConBanco As ClConBanco
        Dim stbSQL As String
        stbSQL = "select * from Cliente where cod_cli = '" & Aspas(Trim(nome)) & "'"

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataReader(stbSQL)
    End Function

    ''' <summary>
    ''' Returns codes and names sorted by cod_cli descending, so the first Read gives the highest
    ''' code.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As SqlClient.SqlDataReader
        Dim ClConBanco As ClConBanco
        Dim stbSQL As String
        stbSQL = "select cod_cli,nome from cliente order by cod_cli desc"

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataReader(stbSQL)
    End Function

    ''' <summary>
    ''' Looks up a customer by exact cpf_cnpj and returns the credit balance together with the
    ''' address, header and type columns that go with it.
    ''' </summary>
    Public Function TotalCredito(ByVal nome As String) As SqlClient.SqlDataReader
        Dim ClConBanco As ClConBanco
        Dim stbSQL As String
        stbSQL = "select credito,nome,cod_cli,endereco,bairro,cep,telefone, cabecalho, ApresentaOco, tipocli from cliente where cpf_cnpj = '" & Aspas(Trim(nome)) & "'"

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataReader(stbSQL)
    End Function

    ''' <summary>
    ''' Reads Valor from the vwCarteira view for the given code. No rows come back when that code
    ''' has no entry there.
    ''' </summary>
    Public Function TotalCarteira(ByVal nome As String) As SqlClient.SqlDataReader
        Dim ClConBanco As ClConBanco
        Dim stbSQL As String
        stbSQL = "Select Valor From vwCarteira Where codigo = '" & Aspas(Trim(nome)) & "'"

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataReader(stbSQL)
    End Function

    Public Function PesqCliente(ByVal nome As String) As SqlClient.SqlDataReader
        Dim ClConBanco As ClConBanco
        Dim stbSQL As String
        ' Strips '.', '/' and '-' from the stored document before comparing it. For example, a
        ' stored 123.456.789-00 matches the argument 12345678900. The argument is only trimmed, so
        ' it must already hold digits without punctuation.
        stbSQL = "select * from cliente where replace(replace(replace(cpf_cnpj,'.',''),'/',''),'-','') = '" & Aspas(Trim(nome)) & "'"

        ClConBanco = New ClConBanco()
        Return ClConBanco.RetornaDataReader(stbSQL)
    End Function


End Class
