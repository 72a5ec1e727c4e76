Imports System.Data
Imports System.Data.SqlClient


''' <summary>
''' Holds the values for sales, cash, credit, delivery and company operations in private fields set
''' through properties. Its methods build T-SQL text from those fields and from a string argument,
''' and each call creates its own ClConBanco. The Sub methods send their statements through
''' ExecutaComando; the functions pass theirs to RetornaDataSet or RetornaDataReader. The SQL reads
''' the fields at the moment of the call, so the caller must first set every property a method uses
''' (such as Data, Ano, NumPedido or Sequencia). An unset string field is concatenated as an empty
''' string.
''' </summary>
Public Class ClnVendas


    ''' <summary>
    ''' Int32, so an unset order number still appears in the SQL, as 0. For example, numpedido = '0'
    ''' in the UPDATE and DELETE filters.
    ''' </summary>
    Private _NumPedido As Int32
    Private _NumNFe As Int32
    Private _NumNFCe As Int32
    Private _FormaPgto As String
    Private _estatus As String
    Private _Disponivel As String
    Private _cond_ped As String
    Private _controle As String
    Private _CodPro As String
    Private _DataEnt As String
    Private _Data As String
    Private _Data2 As String
    Private _DataCred As String
    Private _ValorCred As String
    Private _ValorOrig As String
    Private _valor As String
    Private _Alicota As String
    Private _Troco As String
    Private _ICM As String
    Private _IPI As String
    Private _ISS As String
    Private _ValorSaida As String
    Private _ValorUnit As String
    ''' <summary>
    ''' Stored as Int32, but the Cod_Usu property exposes it as String, so every assignment goes
    ''' through a String-to-Integer conversion.
    ''' </summary>
    Private _Cod_Cli As Int32
    Private _Cod_Usu As Int32
    Private _qtd_prod As String
    Private _qtd_entr As String
    Private _qtd_fator1 As String
    Private _qtd_fator2 As String
    Private _Observacao As String
    Private _Objetivo As String
    Private _Sequencia As String
    Private _DescontoP As String
    Private _DescontoV As String
    Private _Nome As String
    Private _Endereco As String
    Private _EnderecoEnt As String
    Private _Bairro As String
    Private _BairroEnt As String
    Private _Cidade As String
    Private _Telefone As String
    Private _CEP As String
    Private _CEPEnt As String
    Private _Cpf_cnpj As String
    Private _Usuario As String
    Private _Descricao As String
    Private _TipoPedido As String
    Private _TpLan As String
    Private _Lanc As String
    Private _Codigo As String
    Private _Motorista As String
    Private _Ordem As String
    Private _CampoPesq As String
    Private _Banco As String
    Private _Impresso As String
    Private _Ano As String
    Private _Mes As String
    Private _Empresa As String
    Private _RegistroPed As String
    ''' <summary>
    ''' Holds a complete SQL statement that ExecSql runs as it stands. The ComaSql setter
    ''' upper-cases it before it is stored here.
    ''' </summary>
    Private _comaSql As String
    Private _Documento As String
    Private _HorLanc As String
    Private _NUnidade As String
    Private _Hora As String
    Private _PedidoAbre As String
    Private _EndServidor As String
    Private _ModImpressora As String
    Private _NomImpressora As String
    Private _IE As String
    Private _CodigoAtiv As String
    Private _CodigoVinc As String
    Private _cnpj As String
    Private _Razao As String
    Private _Email As String
    Private _SenhaEmail As String
    Private _PortaEmail As String
    Private _ServidorSMTP As String
    Private _PIS As String
    Private _COFINS As String
    Private _ICMS As String
    Private _PISNFe As String
    Private _COFINSNFe As String
    Private _ICMSNFe As String
    Private _LayoutSat As String
    Private _LayoutNFe As String
    Private _ModoNFe As String
    Private _NNFe As String
    Private _NCFe As String
    Private _DataCertificado As String
    Private _Frete As String
    ''' <summary>
    ''' Written only by AtuDadosEmpresa, into the endrepli column of the Empresa table.
    ''' </summary>
    Private _EndReplica As String

    ''' <summary>
    ''' Does no loading. String fields start as Nothing and Int32 fields as 0 until the caller sets
    ''' the properties.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a T-SQL '...' literal. For example,
    ''' O'BRIEN becomes O''BRIEN, which the server reads back as O'BRIEN. Nothing is returned
    ''' unchanged, and VB's &amp; operator then concatenates it as an empty string.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal valor As String) As String
        If valor Is Nothing Then Return Nothing
        Return valor.Replace("'", "''")
    End Function

    Public Property NumNFe() As Int32
        Get
            Return Me._NumNFe
        End Get
        Set(value As Int32)
            Me._NumNFe = value
        End Set
    End Property

    Public Property NumNFCe() As Int32
        Get
            Return Me._NumNFCe
        End Get
        Set(value As Int32)
            Me._NumNFCe = value
        End Set
    End Property

    Public Property EndReplica() As String
        Get
            Return Me._EndReplica
        End Get
        Set(value As String)
            Me._EndReplica = value
        End Set
    End Property

    Public Property DataCertificado() As String
        Get
            Return Me._DataCertificado
        End Get
        Set(value As String)
            Me._DataCertificado = value
        End Set
    End Property

    Public Property NCFe() As String
        Get
            Return Me._NCFe
        End Get
        Set(value As String)
            Me._NCFe = value
        End Set
    End Property

    Public Property NNFe() As String
        Get
            Return Me._NNFe
        End Get
        Set(value As String)
            Me._NNFe = value
        End Set
    End Property

    Public Property ModoNFe() As String
        Get
            Return Me._ModoNFe
        End Get
        Set(value As String)
            ' ToUpper is called on the incoming value, so assigning Nothing raises
            ' NullReferenceException. The other setters that call ToUpper or ToLower behave the
            ' same way. Stored text is upper-cased: "abc" is kept as "ABC".
            Me._ModoNFe = value.ToUpper
        End Set
    End Property

    Public Property LayoutSat() As String
        Get
            Return Me._LayoutSat
        End Get
        Set(value As String)
            Me._LayoutSat = value.ToUpper
        End Set
    End Property

    Public Property LayoutNFe() As String
        Get
            Return Me._LayoutNFe
        End Get
        Set(value As String)
            Me._LayoutNFe = value.ToUpper
        End Set
    End Property

    Public Property PIS() As String
        Get
            Return Me._PIS
        End Get
        Set(value As String)
            Me._PIS = value.ToUpper
        End Set
    End Property

    Public Property COFINS() As String
        Get
            Return Me._COFINS
        End Get
        Set(value As String)
            Me._COFINS = value.ToUpper
        End Set
    End Property

    Public Property ICMS() As String
        Get
            Return Me._ICMS
        End Get
        Set(value As String)
            Me._ICMS = value.ToUpper
        End Set
    End Property

    Public Property Alicota() As String
        Get
            Return Me._Alicota
        End Get
        Set(ByVal value As String)
            Me._Alicota = value
        End Set
    End Property

    Public Property Frete() As String
        Get
            Return Me._Frete
        End Get
        Set(ByVal value As String)
            Me._Frete = value
        End Set
    End Property

    Public Property PISNFe() As String
        Get
            Return Me._PISNFe
        End Get
        Set(value As String)
            Me._PISNFe = value.ToUpper
        End Set
    End Property

    Public Property COFINSNFe() As String
        Get
            Return Me._COFINSNFe
        End Get
        Set(value As String)
            Me._COFINSNFe = value.ToUpper
        End Set
    End Property

    Public Property ICMSNFe() As String
        Get
            Return Me._ICMSNFe
        End Get
        Set(value As String)
            Me._ICMSNFe = value.ToUpper
        End Set
    End Property

    Public Property Email() As String
        Get
            Return Me._Email
        End Get
        Set(value As String)
            Me._Email = value.ToLower
        End Set
    End Property

    Public Property SenhaEmail() As String
        Get
            Return Me._SenhaEmail
        End Get
        Set(value As String)
            Me._SenhaEmail = value
        End Set
    End Property

    Public Property PortaEmail() As String
        Get
            Return Me._PortaEmail
        End Get
        Set(value As String)
            ' The port is kept as text and upper-cased. Digits are unaffected, but Nothing still
            ' raises NullReferenceException.
            Me._PortaEmail = value.ToUpper
        End Set
    End Property

    Public Property ServidorSMTP() As String
        Get
            Return Me._ServidorSMTP
        End Get
        Set(value As String)
            Me._ServidorSMTP = value.ToLower
        End Set
    End Property

    Public Property Razao() As String
        Get
            Return Me._Razao
        End Get
        Set(value As String)
            Me._Razao = value.ToUpper
        End Set
    End Property

    Public Property CNPJ() As String
        Get
            Return Me._cnpj
        End Get
        Set(value As String)
            Me._cnpj = value.ToUpper
        End Set
    End Property

    Public Property InsE() As String
        Get
            Return Me._IE
        End Get
        Set(value As String)
            Me._IE = value
        End Set
    End Property

    Public Property CodigoAtiv() As String
        Get
            Return Me._CodigoAtiv
        End Get
        Set(value As String)
            Me._CodigoAtiv = value
        End Set
    End Property

    Public Property CodigoVinc() As String
        Get
            Return Me._CodigoVinc
        End Get
        Set(value As String)
            Me._CodigoVinc = value
        End Set
    End Property

    Public Property ModImpressora() As String
        Get
            Return Me._ModImpressora
        End Get
        Set(value As String)
            Me._ModImpressora = value
        End Set
    End Property

    Public Property NomImpressora() As String
        Get
            Return Me._NomImpressora
        End Get
        Set(value As String)
            Me._NomImpressora = value
        End Set
    End Property

    Public Property EndServidor() As String
        Get
            Return Me._EndServidor
        End Get
        Set(value As String)
            Me._EndServidor = value
        End Set
    End Property

    Public Property PedidoAbre() As String
        Get
            Return Me._PedidoAbre
        End Get
        Set(value As String)
            Me._PedidoAbre = value.ToUpper
        End Set
    End Property

    Public Property Hora() As String
        Get
            Return Me._Hora
        End Get
        Set(value As String)
            Me._Hora = value
        End Set
    End Property

    Public Property Documento() As String
        Get
            Return Me._Documento
        End Get
        Set(value As String)
            Me._Documento = value.ToUpper
        End Set
    End Property

    Public Property HorLanc() As String
        Get
            Return Me._HorLanc
        End Get
        Set(value As String)
            Me._HorLanc = value.ToUpper
        End Set
    End Property

    Public Property NUnidade() As String
        Get
            Return Me._NUnidade
        End Get
        Set(value As String)
            Me._NUnidade = value
        End Set
    End Property

    Public Property ComaSql() As String
        Get
            Return Me._comaSql
        End Get
        Set(value As String)
            ' Upper-cases the whole statement, including any string literals inside it. For
            ' example, set nome = 'Ana' is executed by ExecSql as SET NOME = 'ANA'.
            Me._comaSql = value.ToUpper
        End Set
    End Property

    Public Property RegistroPed() As String
        Get
            Return Me._RegistroPed
        End Get
        Set(value As String)
            Me._RegistroPed = value
        End Set
    End Property

    Public Property Empresa() As String
        Get
            Return Me._Empresa
        End Get
        Set(value As String)
            Me._Empresa = value
        End Set
    End Property

    Public Property Ano() As String
        Get
            Return Me._Ano
        End Get
        Set(value As String)
            Me._Ano = value
        End Set
    End Property

    Public Property Mes() As String
        Get
            Return Me._Mes
        End Get
        Set(value As String)
            Me._Mes = value
        End Set
    End Property

    Public Property Impresso() As String
        Get
            Return Me._Impresso
        End Get
        Set(value As String)
            Me._Impresso = value.ToUpper
        End Set
    End Property

    Public Property Banco() As String
        Get
            Return Me._Banco
        End Get
        Set(value As String)
            ' ListaCreditoFut and ListaFolCaixa compare bancos.codigo with this value, so it must
            ' be set before either is called.
            Me._Banco = value.ToUpper
        End Set
    End Property

    Public Property CampoPesq() As String
        Get
            Return Me._CampoPesq
        End Get
        Set(value As String)
            ' Inserted as a bare column name into the LIKE filters of ListaOrcame and ListaPedido,
            ' so it must name a column of pedido; it is not quoted or escaped.
            Me._CampoPesq = value.ToUpper
        End Set
    End Property


    Public Property Ordem() As String
        Get
            Return Me._Ordem
        End Get
        Set(value As String)
            Me._Ordem = value.ToUpper
        End Set
    End Property

    Public Property Motorista() As String
        Get
            Return Me._Motorista
        End Get
        Set(value As String)
            Me._Motorista = value.ToUpper
        End Set
    End Property

    Public Property TpLan() As String
        Get
            Return Me._TpLan
        End Get
        Set(value As String)
            Me._TpLan = value.ToUpper
        End Set
    End Property

    Public Property Lanc() As String
        Get
            Return Me._Lanc
        End Get
        Set(value As String)
            Me._Lanc = value.ToUpper
        End Set
    End Property

    Public Property Codigo() As String
        Get
            Return Me._Codigo
        End Get
        Set(value As String)
            Me._Codigo = value

        End Set
    End Property

    Public Property TipoPedido() As String
        Get
            Return Me._TipoPedido
        End Get
        Set(value As String)
            Me._TipoPedido = value.ToUpper
        End Set
    End Property

    Public Property Objetivo() As String
        Get
            Return Me._Objetivo
        End Get
        Set(value As String)
            Me._Objetivo = value.ToUpper
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Return Me._Descricao
        End Get
        Set(value As String)
            Me._Descricao = value.ToUpper
        End Set
    End Property

    Public Property Usuario() As String
        Get
            Return Me._Usuario
        End Get
        Set(value As String)
            Me._Usuario = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return Me._Nome
        End Get
        Set(value As String)
            Me._Nome = value.ToUpper
        End Set
    End Property

    Public Property Endereco() As String
        Get
            Return Me._Endereco
        End Get
        Set(value As String)
            Me._Endereco = value.ToUpper
        End Set
    End Property

    Public Property EnderecoEnt() As String
        Get
            Return Me._EnderecoEnt
        End Get
        Set(value As String)
            Me._EnderecoEnt = value.ToUpper
        End Set
    End Property

    Public Property Bairro() As String
        Get
            Return Me._Bairro
        End Get
        Set(value As String)
            Me._Bairro = value.ToUpper
        End Set
    End Property

    Public Property BairroEnt() As String
        Get
            Return Me._BairroEnt
        End Get
        Set(value As String)
            Me._BairroEnt = value.ToUpper
        End Set
    End Property

    Public Property Cidade() As String
        Get
            Return Me._Cidade
        End Get
        Set(value As String)
            Me._Cidade = value.ToUpper
        End Set
    End Property

    Public Property Telefone() As String
        Get
            Return Me._Telefone
        End Get
        Set(value As String)
            Me._Telefone = value
        End Set
    End Property

    Public Property CEP() As String
        Get
            Return Me._CEP
        End Get
        Set(value As String)
            Me._CEP = value
        End Set
    End Property

    Public Property CEPEnt() As String
        Get
            Return Me._CEPEnt
        End Get
        Set(value As String)
            Me._CEPEnt = value
        End Set
    End Property

    Public Property Cpf_cnpj() As String
        Get
            Return Me._Cpf_cnpj
        End Get
        Set(value As String)
            Me._Cpf_cnpj = value
        End Set
    End Property

    Public Property DescontoP() As String
        Get
            Return Me._DescontoP
        End Get
        Set(value As String)
            Me._DescontoP = value
        End Set
    End Property

    Public Property DescontoV() As String
        Get
            Return Me._DescontoV
        End Get
        Set(value As String)
            Me._DescontoV = value
        End Set
    End Property

    Public Property Troco() As String
        Get
            Return Me._Troco
        End Get
        Set(value As String)
            Me._Troco = value
        End Set
    End Property

    Public Property Sequencia() As String
        Get
            Return Me._Sequencia
        End Get
        Set(value As String)
            Me._Sequencia = value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Return Me._Observacao
        End Get
        Set(value As String)
            Me._Observacao = value
        End Set
    End Property

    Public Property DataCred() As String
        Get
            Return Me._DataCred
        End Get
        Set(value As String)
            Me._DataCred = value
        End Set
    End Property

    Public Property ValorCred() As String
        Get
            Return Me._ValorCred
        End Get
        Set(value As String)
            Me._ValorCred = value
        End Set
    End Property

    Public Property ValorOrig() As String
        Get
            Return Me._ValorOrig
        End Get
        Set(value As String)
            Me._ValorOrig = value
        End Set
    End Property

    Public Property qtd_prod() As String
        Get
            Return Me._qtd_prod
        End Get
        Set(value As String)
            Me._qtd_prod = value
        End Set
    End Property

    Public Property qtd_entr() As String
        Get
            Return Me._qtd_entr
        End Get
        Set(value As String)
            Me._qtd_entr = value
        End Set
    End Property

    Public Property qtd_fator1() As String
        Get
            Return Me._qtd_fator1
        End Get
        Set(value As String)
            Me._qtd_fator1 = value
        End Set
    End Property

    Public Property qtd_fator2() As String
        Get
            Return Me._qtd_fator2
        End Get
        Set(value As String)
            Me._qtd_fator2 = value
        End Set
    End Property

    Public Property NumPedido() As Int32
        Get
            Return Me._NumPedido
        End Get
        Set(value As Int32)
            Me._NumPedido = value
        End Set

    End Property

    Public Property cod_cli() As Int32
        Get
            Return Me._Cod_Cli
        End Get
        Set(value As Int32)
            Me._Cod_Cli = value

        End Set
    End Property

    ''' <summary>
    ''' Reads and writes an Int32 field through String. The setter converts with VB rules, so "12"
    ''' stores 12 and a non-numeric value raises InvalidCastException. The getter returns the number
    ''' as text, e.g. "12", or "0" when unset.
    ''' </summary>
    Public Property Cod_Usu() As String
        Get
            Return Me._Cod_Usu
        End Get
        Set(value As String)
            Me._Cod_Usu = value
        End Set
    End Property

    Public Property CodPro() As String
        Get
            Return Me._CodPro
        End Get
        Set(value As String)
            Me._CodPro = value
        End Set
    End Property

    Public Property DataEnt() As String
        Get
            Return Me._DataEnt
        End Get
        Set(value As String)
            Me._DataEnt = value.ToUpper
        End Set
    End Property

    Public Property Data() As String
        Get
            Return Me._Data
        End Get
        Set(value As String)
            ' Used as the inclusive upper bound of most date ranges, where the method's argument
            ' gives the lower bound. ListaSitTrib, LEntrega (all drivers) and SomaCupomImp use it
            ' as the lower bound, and several Gravar methods store it as the operation date.
            Me._Data = value.ToUpper
        End Set
    End Property

    Public Property Data2() As String
        Get
            Return Me._Data2
        End Get
        Set(value As String)
            Me._Data2 = value.ToUpper
        End Set
    End Property

    Public Property Estatus() As String
        Get
            Return Me._estatus
        End Get
        Set(value As String)
            ' Shared by several statements: order status in Gravar, item status in GravarItem and
            ' EsperaItem, entrega status in LEntrega, and the controle value in SomaContasP.
            Me._estatus = value.ToUpper
        End Set
    End Property

    Public Property Disponivel() As String
        Get
            Return Me._Disponivel
        End Get
        Set(value As String)
            Me._Disponivel = value.ToUpper
        End Set
    End Property

    Public Property Cond_Ped() As String
        Get
            Return Me._cond_ped
        End Get
        Set(value As String)
            Me._cond_ped = value.ToUpper
        End Set
    End Property

    Public Property Controle() As String
        Get
            Return Me._controle
        End Get
        Set(value As String)
            Me._controle = value.ToUpper
        End Set
    End Property

    Public Property formapgto() As String
        Get
            Return Me._FormaPgto
        End Get
        Set(value As String)
            Me._FormaPgto = value.ToUpper
        End Set
    End Property

    Public Property valor() As String
        Get
            Return Me._valor
        End Get
        Set(value As String)
            Me._valor = value
        End Set
    End Property

    Public Property ICM() As String
        Get
            Return Me._ICM
        End Get
        Set(value As String)
            Me._ICM = value
        End Set
    End Property

    Public Property Ipi() As String
        Get
            Return Me._IPI
        End Get
        Set(value As String)
            Me._IPI = value
        End Set
    End Property

    Public Property Iss() As String
        Get
            Return Me._ISS
        End Get
        Set(value As String)
            Me._ISS = value
        End Set
    End Property

    Public Property valorSaida() As String
        Get
            Return Me._ValorSaida
        End Get
        Set(value As String)
            Me._ValorSaida = value
        End Set
    End Property

    Public Property ValorUni() As String
        Get
            Return Me._ValorUnit
        End Get
        Set(value As String)
            Me._ValorUnit = value
        End Set
    End Property

    ''' <summary>
    ''' Counts pedidos whose data falls in the 24 hours before the server's current time, because
    ''' getdate()-1 subtracts one day and keeps the time of day. Run at 10:00, it counts rows from
    ''' 10:00 the previous day up to now that have estatus 'P' and impresso other than 'I'.
    ''' </summary>
    Public Function SATECFImp(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "select COUNT(*) as Tot  from Pedido where data >= getdate()-1 and data <= getdate() and estatus = 'P' and impresso <> 'I'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function ListaMunicipios(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append("  SELECT  UF, cUF+cMunicipio as CodigoM, Municipio")
        sql.Append(" FROM CMunicipios ")
        ' The trimmed input is escaped and used as a prefix. "SAO" matches every municipality
        ' starting with SAO, and an empty string lists them all, ordered by name.
        sql.Append(" where  Municipio Like '" & SqlTexto(Trim(strDescricao)) & "%' order by municipio")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaNFes(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select isnull(TNFe,'V') as TNfe, isnull(SeqNFe,'') as SeqNfe, NFe, DtNfe, Valor, data, nome, estatus")
        sql.Append(" from Pedido ")
        ' Val reads the leading number of the text, so "03" gives 3 and "abc" gives 0. MONTH()
        ' never returns 0, so the result is then empty. _Ano is inserted unquoted and must hold a
        ' year number; if it is unset, the statement ends in "= order by" and is not valid SQL.
        sql.Append(" where MONTH(DtNFe) = " & Trim(Val(strDescricao)) & " and YEAR(DtNFe) = " & _Ano & " order by SeqNFe")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaSitTrib(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Total multiplies quantity by the net unit price. With Qtd 3, valor 10 and descontov 1,
        ' Valor is 9 and Total 27. CFOP keeps only the first four characters of the product code.
        sql.Append(" select Pedido.Data, left(Produtos.cfop,4) as CFOP, Det_pedido.DescPro as Produto, Det_Pedido.Qtd, (Det_Pedido.valor - Det_Pedido.descontov) as Valor, (Det_Pedido.qtd * (Det_Pedido.valor - Det_Pedido.descontov)) as Total, Pedido.NumPedido, Produtos.cod_ncm as NCM, Produtos.icm")
        sql.Append(" from Pedido, Det_Pedido, Produtos ")
        ' The range runs from Data inclusive to the argument exclusive, the reverse of most
        ' methods here. A pedido qualifies when either its CFe date or its NFe date is in range
        ' and the matching key is longer than 10 characters. Rows with qtd 0 or less are left out.
        sql.Append(" where ((Pedido.DtCFe  >= '" & _Data & "' and Pedido.DtCFe  < '" & strDescricao & "') or (Pedido.DtNFe >= '" & _Data & "' and Pedido.DtNFe  < '" & strDescricao & "')) and Pedido.NumPedido = Det_Pedido.NumPedido and Det_Pedido.cod_pro = Produtos.codigo and (Len(Pedido.cfe) > 10 or Len(Pedido.nfe) > 10) and Det_Pedido.qtd > 0 order by Produtos.CFOP")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaCFes(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select  CFe, DtCFe, Valor, data, isnull(CFeCancelada,'') as CFeCancelada, estatus")
        sql.Append(" from Pedido ")
        ' Same month and year rules as ListaNFes, applied to DtCFe. A NULL CFeCancelada is
        ' returned as an empty string so callers can compare it without a null check.
        sql.Append(" where MONTH(DtCFe) = " & Trim(Val(strDescricao)) & " and YEAR(DtCFe) = " & _Ano & " order by CFe")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function
    Public Function Lista4(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  Data, Ocorrencia as Registro, Usuario")
        sql.Append(" FROM RegOcorrencia ")
        ' Both ends are inclusive: the argument is the start and Data the end, each trimmed before
        ' being quoted.
        sql.Append(" WHERE data >= '" & Trim(strDescricao) & "' and data <= '" & Trim(_Data) & "'")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function
    Public Function LisRank(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select Usuario, SUM(valor) as Total")
        sql.Append(" from Caixa")
        ' Only a lower bound is applied, so each user's total covers every Caixa row from that
        ' date onward. Users are ranked by total, highest first.
        sql.Append(" where dataoper >= '" & Trim(strDescricao) & "' group by usuario  order by total desc")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function LEstProd(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Total_Ven is quantity times the net selling price, and Total_Cus is quantity times the
        ' current product cost. With qtd 4, valor 5, descontov 0.5 and custo 3, they are 18 and
        ' 12. Margem is the constant 0.0 in every row.
        sql.Append(" SELECT  produtos.codigo, produtos.descricao as Descricao, produtos.unidade as Unid, sum(det_pedido.qtd) as Qtd, sum(det_pedido.qtd * (det_pedido.valor - det_pedido.descontov)) as Total_Ven, sum(det_pedido.qtd * produtos.custo) as Total_Cus, 0.0 as Margem")
        sql.Append(" FROM det_pedido, produtos, pedido")
        sql.Append(" where det_pedido.cod_pro = produtos.codigo and det_pedido.numpedido = pedido.numpedido and pedido.estatus = 'P' and pedido.data >= '" & strDescricao & "' and pedido.data <= '" & _Data & "' and det_pedido.qtd > 0 group by codigo, descricao, unidade order by Total_Ven desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function


    Public Function LEstProd2(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Soma adds bought and located quantities, and total prices that sum at the net cost. With
        ' qtd 3, qtdloc 2, valor 10 and descontov 1, Soma is 5 and total is 45.
        sql.Append(" SELECT  produtos.codigo, produtos.descricao as Descricao, produtos.unidade as Unid, sum(det_compra.qtd) as Qtd, sum(det_compra.qtdloc) as Loc, sum(det_compra.qtd + det_compra.qtdloc) as Soma, sum((det_compra.qtd + det_compra.qtdloc)* (det_compra.valor - det_compra.descontov)) as total")
        sql.Append(" FROM det_compra, produtos, compra")
        sql.Append(" where det_compra.cod_pro = produtos.codigo and det_compra.numpedido = compra.numpedido and compra.estatus = 'P' and compra.data >= '" & strDescricao & "' and compra.data <= '" & _Data & "' group by codigo, descricao, unidade order by total desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaOrcame(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  numpedido, data, nome, endereco, bairro, valor")
        sql.Append(" FROM pedido")
        ' Lists pedidos with estatus 'O' and controle blank from Data onward whose CampoPesq
        ' column starts with the argument. SQL Server ignores trailing spaces in = comparisons, so
        ' controle = ' ' also matches an empty controle. ConfTransf's '*' removes a pedido from
        ' this list.
        sql.Append(" WHERE controle = ' ' and estatus = 'O'  and data >= '" & SqlTexto(_Data) & "' and " & _CampoPesq & " like '" & SqlTexto(strDescricao) & "%' order by data,numpedido desc")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function Lista(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  pedido.numpedido, pedido.data, pedido.nome, pedido.valor")
        sql.Append(" FROM pedido, cliente ")
        ' The inner join to cliente keeps only pedidos whose cod_cli exists there. Rows are sorted
        ' by date ascending and, within a date, by number descending.
        sql.Append(" WHERE pedido.controle = ' ' and pedido.estatus = 'O' and pedido.cod_cli = cliente.cod_cli and pedido.data >= '" & SqlTexto(_Data) & "' and pedido.nome like '" & SqlTexto(strDescricao) & "%' order by pedido.data,pedido.numpedido desc")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaPedido(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Total is the gross value minus the discount: valor 100 with descontoval 15 gives 85.
        ' Only estatus 'P' pedidos with blank controle are listed.
        sql.Append(" SELECT  numpedido, data, nome, telefone, endereco, valor, descontoval, (valor - descontoval) as Total")
        sql.Append(" FROM pedido ")
        sql.Append(" WHERE controle = ' ' and estatus = 'P'  and data >= '" & SqlTexto(_Data) & "' and " & _CampoPesq & " like '" & SqlTexto(strDescricao) & "%' order by data,numpedido desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function Lista2(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Same filter as Lista but for estatus 'P'. The computed net value has no alias, so
        ' callers must read that column by position.
        sql.Append(" SELECT  pedido.numpedido, pedido.data, pedido.nome, pedido.telefone, pedido.endereco, pedido.valor, pedido.descontoval, (pedido.valor - pedido.descontoval)")
        sql.Append(" FROM pedido, cliente ")
        sql.Append(" WHERE pedido.controle = ' ' and pedido.estatus = 'P' and pedido.cod_cli = cliente.cod_cli and pedido.data >= '" & SqlTexto(_Data) & "' and pedido.nome like '" & SqlTexto(strDescricao) & "%' order by pedido.data, pedido.numpedido desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaEntrega(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  entregas.numpedido as Pedido, pedido.nome as Cliente, pedido.enderecoent as Endereco, pedido.tipopedido")
        sql.Append(" FROM pedido, cliente, entregas ")
        ' Lists deliveries for one exact date that are assigned to the driver literal
        ' 'PROGRAMADO', for pedidos with cond_ped 'E' and disponivel 'D'. The GROUP BY collapses
        ' repeated entregas rows to one line per pedido, name, address and type.
        sql.Append(" WHERE pedido.controle = ' ' and pedido.estatus = 'P'  and entregas.numpedido = pedido.numpedido and entregas.data = '" & strDescricao & "'   and pedido.cond_ped = 'E' and pedido.disponivel = 'D' and entregas.motorista = 'PROGRAMADO' group by entregas.numpedido, pedido.nome, pedido.enderecoent, pedido.tipopedido order by pedido.tipopedido")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaEntrega2(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  entregas.numpedido as Pedido, pedido.nome as Cliente, pedido.enderecoent as Endereco, pedido.tipopedido")
        sql.Append(" FROM pedido, cliente, entregas ")
        ' Same as ListaEntrega, except it filters on entregas.estatus = '' instead of the driver.
        ' Trailing spaces are ignored in SQL Server comparisons, so a status of ' ' also
        ' qualifies.
        sql.Append(" WHERE pedido.controle = ' ' and pedido.estatus = 'P'  and entregas.numpedido = pedido.numpedido and entregas.data = '" & strDescricao & "'  and entregas.estatus =''  and pedido.cond_ped = 'E' and pedido.disponivel = 'D' group by entregas.numpedido, pedido.nome, pedido.enderecoent, pedido.tipopedido order by pedido.tipopedido")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaItens(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Each product attribute comes from a correlated subquery with an ISNULL default: 'UN' for
        ' unit, 0 for icm, custo and IPI, '5102' for cfop and '' for codes. Total rounds the unit
        ' price first: qtd 2, valor 10.456 and descontov 0.46 give 2 × (10.46 − 0.46) = 20. PerICM
        ' applies the item's own stored icm rate to that total, so 18 gives 3.6. RatDesc and Dev
        ' are constants.
        sql.Append(" SELECT  det_pedido.sequencia as Seq, det_pedido.DescPro as Descricao, isnull((select produtos.unidade from produtos where produtos.codigo = det_pedido.cod_pro ),'UN') as Unid, det_pedido.qtd as Qtd, round(det_pedido.valor,2) as Valor, det_pedido.descontov as Desconto, ((det_pedido.qtd  * (round(det_pedido.valor,2) - det_pedido.descontov))) as Total, det_pedido.qtdent as Entregue, det_pedido.estatus as Sit, isnull(det_pedido.observacao,'') as Observacao, det_pedido.cod_pro as Codigo, isnull((select produtos.cod_aux from produtos where produtos.codigo = det_pedido.cod_pro ),'') as cod_aux , isnull((select produtos.cod_ncm from produtos where produtos.codigo = det_pedido.cod_pro ),'') as cod_ncm, isnull((select produtos.icm from produtos where produtos.codigo = det_pedido.cod_pro ),0) as icm, isnull((select produtos.cfop from produtos where produtos.codigo = det_pedido.cod_pro ),'5102') as cfop, isnull((select produtos.codbarras from produtos where produtos.codigo = det_pedido.cod_pro ),'') as codbarras, 0.00 as RatDesc, isnull((select produtos.custo from produtos where produtos.codigo = det_pedido.cod_pro ),0) as Custo, '1202' as Dev, (((det_pedido.qtd  * (round(det_pedido.valor,2) - det_pedido.descontov))) * (det_pedido.icm /100)) as PerICM, (select produtos.FotoProduto from produtos where produtos.codigo = det_pedido.cod_pro ) as FotoProduto, isnull((select produtos.ipi from produtos where produtos.codigo = det_pedido.cod_pro ),0) as IPI")
        sql.Append(" FROM det_pedido")
        ' Items come back highest sequence first, which is the reverse of insertion order when
        ' sequencia grows.
        sql.Append(" WHERE numpedido = '" & Trim(strDescricao) & "'  order by seq desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaItemEntrega(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  entregas.sequencia as Seq, produtos.descricao, entregas.qtd, produtos.unidade as unid, entregas.cod_pro as codigo, entregas.obs, produtos.fotoproduto")
        sql.Append(" FROM entregas, produtos ")
        ' DataEnt must be set: only entregas of that exact date for the given pedido and the
        ' driver literal 'PROGRAMADO' are returned, which matches the rows ListaEntrega counts.
        sql.Append(" WHERE numpedido = '" & Trim(strDescricao) & "' and entregas.cod_pro = produtos.codigo and entregas.data = '" & _DataEnt & "' and entregas.motorista = 'PROGRAMADO'")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaCredito(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  creditos.sequencia, creditos.formapgt, creditos.dataoper, creditos.datacred, creditos.valorori, creditos.valor, creditos.documento, formapgto.forma")
        sql.Append(" FROM Creditos, formapgto ")
        ' Returns the credits due on exactly the given day, with the payment form name joined from
        ' formapgto.
        sql.Append(" WHERE creditos.datacred = '" & Trim(strDescricao) & "' and creditos.formapgt = formapgto.codigo")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaCreditoFut(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  formapgto.forma, creditos.datacred as Data, creditos.valor as Valor, creditos.sequencia")
        sql.Append(" FROM Creditos, formapgto, bancos")
        ' The comparison is strictly greater than, so credits falling on the given day itself are
        ' excluded. Results are limited to payment forms tied to the bank in Banco and are ordered
        ' by due date.
        sql.Append(" WHERE creditos.datacred > '" & Trim(strDescricao) & "' and creditos.formapgt = formapgto.codigo and formapgto.banco = bancos.codigo and bancos.codigo = '" & _Banco & "' order by creditos.datacred")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaFolCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  formapgto.forma, caixa.dataoper as Data, Caixa.valor as Credito, Caixa.valorsaida as Debito, Caixa.descricao as Descricao, caixa.Documento")
        sql.Append(" FROM Caixa, formapgto, bancos")
        ' Builds a bank statement: valor is shown as Credito and valorsaida as Debito for the
        ' inclusive range from the argument to Data, restricted to forms of the bank in Banco.
        sql.Append(" WHERE Caixa.dataoper >= '" & Trim(strDescricao) & "' and Caixa.dataoper <= '" & _Data & "' and caixa.formapgt = formapgto.codigo and formapgto.banco = bancos.codigo and bancos.codigo = '" & _Banco & "' order by caixa.dataoper")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Valor is the amount kept after change: a payment of 50 with troco 7 shows as 43. VlPago
        ' and Troco keep the two raw figures.
        sql.Append(" SELECT  caixa.sequencia, formapgto.forma, (caixa.valor - caixa.troco) as Valor, caixa.usuario, formapgto.opccupom, caixa.valor as VlPago, caixa.Troco")
        sql.Append(" FROM caixa, formapgto ")
        ' Rows with valor 0 are skipped, so payments recorded only as outflows for the same
        ' document do not appear. controle must be 'P'.
        sql.Append(" WHERE caixa.documento = '" & Trim(strDescricao) & "' and caixa.formapgt = formapgto.codigo and caixa.valor <> 0 and controle = 'P'")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function LstStatusPedido(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select  NumPedido as Pedido, cond_ped as Tp, Valor, impresso, Nome, Data, isnull(NFe,'') as NFe")
        sql.Append(" FROM Pedido ")
        ' Both dates are inclusive: the argument is the start and Data the end. The newest order
        ' numbers come first.
        sql.Append(" where estatus = 'P' and Data >= '" & Trim(strDescricao) & "' and data <='" & Trim(_Data) & "' order by Numpedido desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaDetCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  caixa.Documento as Pedido, formapgto.forma, (caixa.valor - caixa.troco) as Valor, caixa.usuario, caixa.dataoper as Data, caixa.formapgt as Codigo")
        sql.Append(" FROM caixa, formapgto ")
        ' Lists every incoming payment on one exact day. valor must be positive, and Valor is
        ' shown net of change, as in ListaCaixa.
        sql.Append(" WHERE caixa.Dataoper = '" & Trim(strDescricao) & "' and caixa.formapgt = formapgto.codigo and caixa.valor > 0 and controle = 'P' order by documento")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaCaixaSaida(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  caixa.sequencia, formapgto.forma, caixa.valorsaida, caixa.usuario")
        sql.Append(" FROM caixa, formapgto ")
        ' documento <> 0 excludes outflows not tied to a document, and only rows with a positive
        ' valorsaida are returned.
        sql.Append(" WHERE caixa.documento = '" & Trim(strDescricao) & "' and caixa.documento <> 0 and caixa.formapgt = formapgto.codigo and caixa.valorsaida > 0 and controle = 'P'")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaLancCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  caixa.sequencia as Seq, caixa.dataoper as Data, caixa.descricao, caixa.documento as Doc, formapgto.forma, caixa.valor as Credito, caixa.valorSaida as Debito, caixa.tiplan as Tipo, caixa.lanc as Lancamento, caixa.usuario as Usuario")
        sql.Append(" FROM caixa, formapgto ")
        ' Finds entries on one exact day (Data) whose description starts with the argument, with
        ' both values escaped. An empty argument lists the whole day.
        sql.Append(" WHERE caixa.descricao like '" & SqlTexto(Trim(strDescricao)) & "%' and caixa.dataoper = '" & SqlTexto(_Data) & "' and caixa.formapgt = formapgto.codigo order by caixa.dataoper desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function LEntrega(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  Entregas.numpedido as Pedido, Entregas.Data as Data, Produtos.Descricao as Produto, Entregas.Qtd, produtos.unidade as Und, entregas.obs as Observacao, Pedido.endereco, entregas.ordem, entregas.sequencia, entregas.cod_pro, entregas.estatus, entregas.seqped, entregas.motorista")
        sql.Append(" FROM Entregas, Produtos, Pedido ")

        If Trim(_Motorista) = "* TODOS *" Then
            sql.Append(" WHERE entregas.data >= '" & Trim(_Data) & "'  and entregas.data <= '" & Trim(strDescricao) & "' and entregas.cod_pro = produtos.codigo  and entregas.numpedido = pedido.numpedido and entregas.estatus = '" & _estatus & "' and entregas.motorista <> 'RETIRA' order by entregas.data, entregas.motorista")
        Else
            ' This branch also needs Motorista and Ordem set. Both are compared exactly, and
            ' Motorista is not trimmed here as it is in the test above.
            sql.Append(" WHERE entregas.data = '" & Trim(strDescricao) & "' and entregas.cod_pro = produtos.codigo and entregas.motorista = '" & _Motorista & "' and entregas.ordem = '" & _Ordem & "' and entregas.numpedido = pedido.numpedido and entregas.estatus = '" & _estatus & "'")
        End If


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function RelEntrega(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  Entregas.numpedido as Pedido, Entregas.Data as Data, Produtos.Descricao as Produto, Entregas.Qtd, produtos.Custo, (Entregas.Qtd * produtos.Custo) as Total, 'N' as I")
        sql.Append(" FROM Entregas, Produtos, Pedido ")
        ' Covers the inclusive range from the argument to Data, but only for pedidos with cond_ped
        ' 'E' and estatus 'P', excluding the driver literal 'RETIRADO'.
        sql.Append(" WHERE entregas.data >= '" & Trim(strDescricao) & "' and entregas.data <= '" & _Data & "' and entregas.cod_pro = produtos.codigo and entregas.numpedido = pedido.numpedido  and pedido.cond_ped = 'E' and pedido.estatus = 'P' and entregas.motorista <> 'RETIRADO' order by entregas.data")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaFCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Valor sums valor minus troco. Horas shows 'Sr' when HorasLanc is NULL. Because sequencia
        ' is in the GROUP BY, rows only merge when they share sequencia and every other grouped
        ' column.
        sql.Append(" select caixa.sequencia as seq, caixa.formapgt as Cod, formapgto.forma,  sum(caixa.valor - caixa.troco) as Valor, caixa.usuario, Caixa.Documento as Doc, isnull(caixa.HorasLanc,'Sr') as Horas")
        sql.Append(" from caixa, formapgto ")
        ' caixa.codigo = 0 limits the sheet to entries stored with Codigo 0, the same filter
        ' ListaFCxRes uses.
        sql.Append(" where caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & Trim(_Data) & "' and caixa.formapgt = formapgto.codigo and caixa.codigo = 0 group by  caixa.sequencia, caixa.formapgt, formapgto.forma, caixa.usuario, caixa.documento, caixa.HorasLanc")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaCCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  caixa.dataoper as Data, formapgto.forma, sum(caixa.valorsaida) as Debitos, tipoforma as Tipo")
        sql.Append(" from caixa, formapgto ")
        ' Sums outflows per day and payment form for forms whose tipoforma is 'C', newest day
        ' first.
        sql.Append(" WHERE caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & _Data & "' and caixa.formapgt = formapgto.codigo and tipoforma = 'C' group by dataoper,forma,tipoforma order by caixa.dataoper desc")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaSCCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  formapgto.forma, sum(caixa.valorsaida) as Debitos")
        sql.Append(" from caixa, formapgto ")
        ' Same as ListaCCaixa without the day, giving one outflow total per form for the whole
        ' range.
        sql.Append(" WHERE caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & _Data & "' and caixa.formapgt = formapgto.codigo and tipoforma = 'C' group by forma,tipoforma order by formapgto.forma desc")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaVCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  caixa.dataoper as Data, formapgto.forma, sum((caixa.valor - caixa.troco)) as Credito, tipoforma as Tipo, formapgto.somafec as O")
        sql.Append(" from caixa, formapgto ")
        ' Counterpart of ListaCCaixa for tipoforma 'V'. It sums valor minus troco per day and
        ' form, and returns somafec as column O.
        sql.Append(" WHERE caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & _Data & "' and caixa.formapgt = formapgto.codigo and tipoforma = 'V' group by dataoper,forma,tipoforma, somafec order by caixa.dataoper desc")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaSVCaixa(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  formapgto.forma, sum((caixa.valor - caixa.troco)) as Credito")
        sql.Append(" from caixa, formapgto ")
        ' Same as ListaVCaixa without the day, giving one net income total per form for the whole
        ' range.
        sql.Append(" WHERE caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & _Data & "' and caixa.formapgt = formapgto.codigo and tipoforma = 'V' group by forma,tipoforma order by formapgto.forma desc")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function LstResCustoXVenda(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Valor is the net unit price after both discounts. With valor 50, descontov 2 and
        ' DescontoPer 10, it is 50 − (2 + 50 × 0.10) = 43. It is not multiplied by qtd; quantity
        ' is returned separately.
        sql.Append(" select  Produtos.descricao, Det_Pedido.qtd , Produtos.custo, det_pedido.valor as venda , (Det_Pedido.valor - (Det_Pedido.descontov + (Det_Pedido.valor * (Pedido.DescontoPer/100) ))) as Valor")
        sql.Append(" from Pedido, Det_Pedido, Produtos ")
        sql.Append(" where pedido.data >= '" & Trim(strDescricao) & "' and pedido.data <= '" & _Data & "' and Pedido.estatus = 'P' and Pedido.numPedido = Det_Pedido.numPedido and Det_Pedido.cod_pro = Produtos.CODIGO")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaTransfer(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  numpedido, data, nome, observacao, Controle")
        sql.Append(" FROM pedido ")
        ' Lists every pedido with estatus 'T', newest first, with no date or text filter.
        sql.Append(" WHERE  estatus = 'T' order by data desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function PesquisaUsuario(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' The login is trimmed and escaped, then matched exactly. Every Usuarios column is
        ' returned for the caller to read.
        sql = "select * from Usuarios where login = '" & SqlTexto(Trim(nome)) & "' "

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function ListaSomaCredito(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append("  SELECT  formapgto.Forma, formapgto.prazo, sum(creditos.valor) as Credito, sum(creditos.valorori) as Valor")
        sql.Append(" FROM Creditos, formapgto ")
        ' The day comes from Data. Credito sums the current credit values and Valor sums valorori,
        ' one row per form and prazo.
        sql.Append(" WHERE creditos.datacred = '" & _Data & "' and creditos.formapgt = formapgto.codigo  group by forma,prazo  order by forma desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaNFeSituacao(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Counts as generated only pedidos from the given date onward whose NFe key is longer than
        ' 10 characters and whose PedidoAbre is blank. Gravar and Alterar write 'B' there, so a
        ' pedido shows up only after DesbloqueiaPed clears it.
        sql.Append("select NFe, 'Gerada' as Situacao  from Pedido where data >= '" & strDescricao & "' and PedidoAbre = '' and estatus = 'P' and len(nfe) > 10")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaNFCeSituacao(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Same as ListaNFeSituacao, checking the CFe key instead of the NFe key.
        sql.Append("select CFe, 'Gerada' as Situacao  from Pedido where data >= '" & strDescricao & "' and PedidoAbre = '' and estatus = 'P' and len(cfe) > 10")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function


    Public Function ListaFCaixa3(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select caixa.dataoper as Data, caixa.formapgt as Cod, formapgto.forma,  sum(caixa.valor) as Valor, caixa.documento as Doc")
        sql.Append(" from caixa, formapgto ")
        ' disporc <> 'N' also drops rows where disporc is NULL, because a comparison with NULL is
        ' not true. Totals are per day, form and document, and are not net of change.
        sql.Append(" where caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & Trim(_Data) & "' and caixa.formapgt = formapgto.codigo and formapgto.disporc <> 'N' group by   caixa.dataoper, caixa.formapgt, formapgto.forma, caixa.documento")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaCredFut(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  creditos.sequencia, formapgto.forma, creditos.datacred as credito, creditos.valor, creditos.Documento")
        sql.Append(" FROM Creditos, formapgto ")
        ' Filters on dataoper, the date the credit was recorded, not on its due date. The most
        ' recent sequence comes first.
        sql.Append(" WHERE creditos.dataoper >= '" & strDescricao & "' and creditos.dataoper <= '" & _Data & "' and creditos.formapgt = formapgto.codigo order by creditos.sequencia desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    ''' <summary>
    ''' Runs whatever statement ComaSql holds, after its upper-casing. An empty ComaSql sends an
    ''' empty command.
    ''' </summary>
    Public Sub ExecSql()

        Dim sql As New Text.StringBuilder

        sql.Append(_comaSql)


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Inserts one pedido from the current property values without supplying numpedido, so the
    ''' number comes from the table definition. UltimoRegistro lists numbers highest first.
    ''' </summary>
    Public Sub Gravar()

        Dim sql As New Text.StringBuilder

        sql.Append(" INSERT INTO Pedido ")
        sql.Append(" ( ")
        sql.Append(" data ")
        sql.Append(", dataentrega ")
        sql.Append(", cod_cli ")
        sql.Append(", cod_usu ")
        sql.Append(", valor ")
        sql.Append(", estatus ")
        sql.Append(", controle ")
        sql.Append(", nome ")
        sql.Append(", endereco ")
        sql.Append(", enderecoent ")
        sql.Append(", bairro ")
        sql.Append(", bairroent ")
        sql.Append(", cidade ")
        sql.Append(", telefone ")
        sql.Append(", cep ")
        sql.Append(", cepent ")
        sql.Append(", cpf_cnpj ")
        sql.Append(", cond_ped ")
        sql.Append(", tipopedido ")
        sql.Append(", descontoval ")
        sql.Append(", descontoper ")
        sql.Append(", observacao ")
        sql.Append(", disponivel ")
        sql.Append(", impresso ")
        sql.Append(", RegistroPed ")
        sql.Append(", PedidoAbre ")
        sql.Append(", Objetivo ")
        sql.Append(", Frete ")
        sql.Append(" ) ")

        sql.Append(" VALUES ( ")

        ' Every value is quoted, including Cod_Cli and Cod_Usu, which appear as their numbers,
        ' e.g. '0' when unset. Only the name, address, neighbourhood, city, phone, observation and
        ' objective texts are passed through SqlTexto.
        sql.Append(" '" & _Data & "' ")
        sql.Append(", '" & _DataEnt & "' ")
        sql.Append(", '" & _Cod_Cli & "'")
        sql.Append(", '" & _Cod_Usu & "'")
        sql.Append(", '" & _valor & "' ")
        sql.Append(", '" & _estatus & "' ")
        sql.Append(", '" & _controle & "' ")
        sql.Append(", '" & SqlTexto(_Nome) & "' ")
        sql.Append(", '" & SqlTexto(_Endereco) & "' ")
        sql.Append(", '" & SqlTexto(_EnderecoEnt) & "' ")
        sql.Append(", '" & SqlTexto(_Bairro) & "' ")
        sql.Append(", '" & SqlTexto(_BairroEnt) & "' ")
        sql.Append(", '" & SqlTexto(_Cidade) & "' ")
        sql.Append(", '" & SqlTexto(_Telefone) & "' ")
        sql.Append(", '" & _CEP & "' ")
        sql.Append(", '" & _CEPEnt & "' ")
        sql.Append(", '" & _Cpf_cnpj & "' ")
        sql.Append(", '" & _cond_ped & "' ")
        sql.Append(", '" & _TipoPedido & "' ")
        sql.Append(", '" & _DescontoV & "' ")
        sql.Append(", '" & _DescontoP & "' ")
        sql.Append(", '" & SqlTexto(_Observacao) & "' ")
        sql.Append(", '" & _Disponivel & "' ")
        sql.Append(", '" & _Impresso & "' ")
        sql.Append(", '" & _RegistroPed & "' ")
        ' PedidoAbre is always 'B' on insert. DesbloqueiaPed must clear it before the NFe and NFCe
        ' situation lists include this pedido.
        sql.Append(", 'B' ")
        sql.Append(", '" & SqlTexto(_Objetivo) & "' ")
        sql.Append(", '" & _Frete & "' ")
        sql.Append(" ); ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Adds one item to the pedido in NumPedido. The unit price comes from ValorUni, the delivery
    ''' date from DataEnt, and DescPro from Descricao, which the setter has already upper-cased.
    ''' </summary>
    Public Sub GravarItem()

        Dim sql As New Text.StringBuilder

        sql.Append(" INSERT INTO det_pedido ")
        sql.Append(" ( ")
        sql.Append(" numpedido ")
        sql.Append(", cod_pro ")
        sql.Append(", qtd ")
        sql.Append(", qtdent ")
        sql.Append(", qtdfator1 ")
        sql.Append(", qtdfator2 ")
        sql.Append(", estatus ")
        sql.Append(", valor ")
        sql.Append(", icm ")
        sql.Append(", ipi ")
        sql.Append(", iss ")
        sql.Append(", descontop ")
        sql.Append(", descontov ")
        sql.Append(", entrega ")
        sql.Append(", observacao ")
        sql.Append(", DescPro ")
        sql.Append(" ) ")

        sql.Append(" VALUES ( ")
        sql.Append(" '" & _NumPedido & "'")
        sql.Append(", '" & _CodPro & "' ")
        sql.Append(", '" & _qtd_prod & "' ")
        sql.Append(", '" & _qtd_entr & "' ")
        sql.Append(", '" & _qtd_fator1 & "' ")
        sql.Append(", '" & _qtd_fator2 & "' ")
        sql.Append(", '" & _estatus & "' ")
        sql.Append(", '" & _ValorUnit & "' ")
        sql.Append(", '" & _ICM & "' ")
        sql.Append(", '" & _IPI & "' ")
        sql.Append(", '" & _ISS & "' ")
        sql.Append(", '" & _DescontoP & "' ")
        sql.Append(", '" & _DescontoV & "' ")
        sql.Append(", '" & _DataEnt & "' ")
        sql.Append(", '" & SqlTexto(_Observacao) & "' ")
        sql.Append(", '" & _Descricao & "' ")

        sql.Append(" ); ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Column mapping: valor comes from ValorCred, valorori from valor, documento from NumPedido,
    ''' dataoper from Data and datacred from DataCred.
    ''' </summary>
    Public Sub GravarCredito()

        Dim sql As New Text.StringBuilder

        sql.Append(" INSERT INTO Creditos  ")
        sql.Append(" ( ")
        sql.Append(" formapgt ")
        sql.Append(", dataoper ")
        sql.Append(", datacred ")
        sql.Append(", valor ")
        sql.Append(", documento ")
        sql.Append(", valorori ")


        sql.Append(" ) ")

        sql.Append(" VALUES ( ")
        sql.Append(" '" & _FormaPgto & "'")
        sql.Append(", '" & _Data & "' ")
        sql.Append(", '" & _DataCred & "' ")
        sql.Append(", '" & _ValorCred & "' ")
        sql.Append(", '" & _NumPedido & "' ")
        sql.Append(", '" & _valor & "' ")

        sql.Append(" ); ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Column mapping: valor comes from ValorCred, valorsaida from valorSaida, documento from
    ''' NumPedido and HorasLanc from Hora (not HorLanc, which GrDespesas uses).
    ''' </summary>
    Public Sub GravarCaixa()

        Dim sql As New Text.StringBuilder

        sql.Append(" INSERT INTO Caixa   ")
        sql.Append(" ( ")
        sql.Append(" formapgt ")
        sql.Append(", dataoper ")
        sql.Append(", valor ")
        sql.Append(", valorsaida ")
        sql.Append(", documento ")
        sql.Append(", controle ")
        sql.Append(", usuario ")
        sql.Append(", descricao ")
        sql.Append(", tiplan ")
        sql.Append(", lanc ")
        sql.Append(", codigo ")
        sql.Append(", troco ")
        sql.Append(", HorasLanc ")
        sql.Append(" ) ")

        sql.Append(" VALUES ( ")
        sql.Append(" '" & _FormaPgto & "'")
        sql.Append(", '" & _Data & "' ")
        sql.Append(", '" & _ValorCred & "' ")
        sql.Append(", '" & _ValorSaida & "' ")
        sql.Append(", '" & _NumPedido & "' ")
        sql.Append(", '" & _controle & "' ")
        sql.Append(", '" & _Usuario & "' ")
        sql.Append(", '" & _Descricao & "' ")
        sql.Append(", '" & _TpLan & "' ")
        sql.Append(", '" & _Lanc & "' ")
        sql.Append(", '" & _Codigo & "' ")
        sql.Append(", '" & _Troco & "' ")
        sql.Append(", '" & _Hora & "' ")
        sql.Append(" ); ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub


    ''' <summary>
    ''' Rewrites the pedido's customer, address, date and delivery fields. It leaves estatus,
    ''' controle, impresso, RegistroPed, cod_cli and both discounts untouched; DescPedido and
    ''' AltCupomPed change some of those separately.
    ''' </summary>
    Public Sub Alterar()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE pedido ")
        sql.Append(" SET ")

        sql.Append(" valor = '" & _valor & "' ")
        sql.Append(", nome = '" & SqlTexto(_Nome) & "' ")
        sql.Append(", endereco = '" & SqlTexto(_Endereco) & "' ")
        sql.Append(", enderecoent = '" & SqlTexto(_EnderecoEnt) & "' ")
        sql.Append(", bairro = '" & SqlTexto(_Bairro) & "' ")
        sql.Append(", bairroent = '" & SqlTexto(_BairroEnt) & "' ")
        sql.Append(", cidade = '" & SqlTexto(_Cidade) & "' ")
        sql.Append(", telefone = '" & SqlTexto(_Telefone) & "' ")
        sql.Append(", cep = '" & _CEP & "' ")
        sql.Append(", cepent = '" & _CEPEnt & "' ")
        sql.Append(", cpf_cnpj = '" & _Cpf_cnpj & "' ")
        sql.Append(", dataentrega = '" & _DataEnt & "' ")
        sql.Append(", data = '" & _Data & "' ")
        sql.Append(", cond_ped = '" & _cond_ped & "' ")
        sql.Append(", tipopedido = '" & _TipoPedido & "' ")
        sql.Append(", observacao = '" & SqlTexto(_Observacao) & "' ")
        sql.Append(", disponivel = '" & _Disponivel & "' ")
        sql.Append(", objetivo = '" & SqlTexto(_Objetivo) & "' ")
        ' Editing re-blocks the pedido the same way Gravar does, so a pedido freed by
        ' DesbloqueiaPed is blocked again after this update.
        sql.Append(", PedidoAbre = 'B' ")
        sql.Append(", frete = '" & _Frete & "' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "' ")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Clears PedidoAbre for the pedido in NumPedido, which lets it match the blank-PedidoAbre
    ''' filter of ListaNFeSituacao and ListaNFCeSituacao.
    ''' </summary>
    Public Sub DesbloqueiaPed()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE pedido ")
        sql.Append(" SET ")

        sql.Append(" PedidoAbre = '' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "' ")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub
    ''' <summary>
    ''' Sets PedidoAbre to 'B', the same value Gravar and Alterar write.
    ''' </summary>
    Public Sub BloqueiaPed()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE pedido ")
        sql.Append(" SET ")

        sql.Append(" PedidoAbre = 'B' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "' ")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Finds the cash row by Sequencia and rewrites its document, amounts, description and code.
    ''' Forma de pagamento is changed by AtuCaixa instead.
    ''' </summary>
    Public Sub AlterarCaixa()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE Caixa ")
        sql.Append(" SET ")

        sql.Append(" documento = '" & _NumPedido & "' ")
        sql.Append(", valor = '" & _ValorCred & "' ")
        sql.Append(", valorsaida = '" & _ValorSaida & "' ")
        sql.Append(", descricao = '" & _Descricao & "' ")
        sql.Append(", codigo = '" & _Codigo & "' ")

        sql.Append(" WHERE ")
        sql.Append(" sequencia = '" & _Sequencia & "' ")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Column mapping: loja comes from NUnidade, saida from valor, entrada from ValorCred and
    ''' seqcad from Sequencia. ListaDespLoja later reads rows with codigo 0, and ListaValeFun reads
    ''' rows whose codigo matches a Funcionario.
    ''' </summary>
    Public Sub GrDespesas()

        Dim sql As New Text.StringBuilder

        sql.Append(" INSERT INTO Despesas   ")
        sql.Append(" ( ")
        sql.Append(" codigo ")
        sql.Append(", descricao ")
        sql.Append(", loja ")
        sql.Append(", data ")
        sql.Append(", saida ")
        sql.Append(", entrada ")
        sql.Append(", documento ")
        sql.Append(", seqcad ")
        sql.Append(", usuario ")
        sql.Append(", HorasLanc ")
        sql.Append(", Controle ")
        sql.Append(" ) ")

        sql.Append(" VALUES ( ")
        sql.Append(" '" & _Codigo & "'")
        sql.Append(", '" & _Descricao & "' ")
        sql.Append(", '" & _NUnidade & "' ")
        sql.Append(", '" & _Data & "' ")
        sql.Append(", '" & _valor & "' ")
        sql.Append(", '" & _ValorCred & "' ")
        sql.Append(", '" & _Documento & "' ")
        sql.Append(", '" & _Sequencia & "' ")
        sql.Append(", '" & _Usuario & "' ")
        sql.Append(", '" & _HorLanc & "' ")
        sql.Append(", '" & _controle & "' ")

        sql.Append(" ); ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Writes both discount fields of the pedido in NumPedido; neither value is checked against the
    ''' other.
    ''' </summary>
    Public Sub DescPedido()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE pedido ")
        sql.Append(" SET ")

        sql.Append(" descontoval = '" & _DescontoV & "' ")
        sql.Append(", descontoper = '" & _DescontoP & "' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "' ")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Targets one item by NumPedido and Sequencia, both quoted.
    ''' </summary>
    Public Sub AltDataEntrega()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")

        sql.Append(" entrega = '" & _DataEnt & "' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "' and sequencia = '" & _Sequencia & "'")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    Public Sub AltDetObsPed()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")

        sql.Append(" Observacao = '" & SqlTexto(_Observacao) & "' ")

        sql.Append(" WHERE ")
        ' Sequencia is inserted unquoted, so it must hold a number; an empty value leaves
        ' "sequencia =" with nothing after it. The same applies to AltDetPed, EsperaItem and
        ' AltQtdItem.
        sql.Append(" numpedido = '" & _NumPedido & "' and sequencia = " & _Sequencia)


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Replaces the item's quantities and its value discount in one statement. The unit price is
    ''' not changed here.
    ''' </summary>
    Public Sub AltDetPed()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")

        sql.Append(" qtd = '" & _qtd_prod & "' ")
        sql.Append(", qtdent = '" & _qtd_entr & "' ")
        sql.Append(", qtdfator1 = '" & _qtd_fator1 & "' ")
        sql.Append(", qtdfator2 = '" & _qtd_fator2 & "' ")
        sql.Append(", descontov = '" & _DescontoV & "' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "' and sequencia = " & _Sequencia)


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Sets the impresso flag, which the queries here test against 'I' (for example ListaECFSAT and
    ''' SomaCupomImp).
    ''' </summary>
    Public Sub AltCupomPed()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE pedido ")
        sql.Append(" SET ")

        sql.Append(" impresso = '" & _Impresso & "' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "'")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Changes the payment form and credit value of one cash row identified by Sequencia.
    ''' </summary>
    Public Sub AtuCaixa()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE Caixa ")
        sql.Append(" SET ")

        sql.Append(" formapgt = '" & _FormaPgto & "' ")
        sql.Append(", valor = '" & _ValorCred & "' ")

        sql.Append(" WHERE ")
        sql.Append(" sequencia = '" & _Sequencia & "' ")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Setting controle to '*' removes the pedido from every list here that requires controle = '
    ''' '.
    ''' </summary>
    Public Sub ConfTransf()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE pedido ")
        sql.Append(" SET ")

        sql.Append(" controle = '*' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "'")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Marks the pedido by setting tipopedido to 'S'; Alterar would overwrite it with the
    ''' TipoPedido property.
    ''' </summary>
    Public Sub ConfSincro()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE pedido ")
        sql.Append(" SET ")

        sql.Append(" tipopedido = 'S' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "'")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    Public Sub DevQtdPed()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")

        ' Subtracts a quantity from what has been delivered so far. The quoted value is converted
        ' by SQL Server to the column's type, so qtdent 5 with qtd_entr "2" becomes 3.
        sql.Append(" qtdent = qtdent - '" & _qtd_entr & "' ")

        sql.Append(" WHERE ")
        ' CodPro and Sequencia are inserted unquoted and must hold numeric text; NumPedido is
        ' quoted.
        sql.Append(" numpedido = '" & _NumPedido & "' and cod_pro = " & _CodPro & " and sequencia = " & _Sequencia)


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub


    ''' <summary>
    ''' Writes Estatus, already upper-cased by its setter, into the item's estatus.
    ''' </summary>
    Public Sub EsperaItem()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")

        sql.Append(" estatus = '" & _estatus & "' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "' and sequencia = " & _Sequencia)


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub

    ''' <summary>
    ''' Changes only qtd; qtdent and the fator quantities keep their values, unlike AltDetPed.
    ''' </summary>
    Public Sub AltQtdItem()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")

        sql.Append(" qtd = '" & _qtd_prod & "' ")

        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & _NumPedido & "' and sequencia = " & _Sequencia)


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)


    End Sub


    ''' <summary>
    ''' Deletes credits whose operation date lies in the inclusive range from the argument to Data.
    ''' </summary>
    Public Sub ExcluirPerCred(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM Creditos ")
        sql.Append(" WHERE dataoper >= '" & Trim(Nome) & "' and dataoper <= '" & _Data & "'")


        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Removes the delivery rows linked to one item through seqped. ExcluirItem filters on the same
    ''' Sequencia and NumPedido, so both can be called without resetting the properties.
    ''' </summary>
    Public Sub ExcItemEntrega()

        Dim sql As New Text.StringBuilder

        sql.Append(" delete from entregas ")
        sql.Append(" WHERE ")
        sql.Append(" seqped = '" & _Sequencia & "' and numpedido = '" & _NumPedido & "' ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Deletes a single item; its entregas rows are handled separately by ExcItemEntrega.
    ''' </summary>
    Public Sub ExcluirItem()

        Dim sql As New Text.StringBuilder

        sql.Append(" delete from det_pedido ")
        sql.Append(" WHERE ")
        sql.Append(" sequencia = '" & _Sequencia & "' and numpedido = '" & _NumPedido & "' ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Deletes every item of the given pedido. ExcluirPedido removes only the header row, so the
    ''' two are used together.
    ''' </summary>
    Public Sub ExcluirItensPed(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM det_pedido ")
        sql.Append(" WHERE numpedido = '" & Trim(Nome) & "'")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub


    ''' <summary>
    ''' The filter is on cod_pro, so this removes that product's items from every pedido, not from a
    ''' single one.
    ''' </summary>
    Public Sub ExcluirItensDet(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM det_pedido ")
        sql.Append(" WHERE cod_pro = '" & Trim(Nome) & "'")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Deletes only the pedido row; det_pedido, entregas and caixa rows for it are left to the
    ''' other methods.
    ''' </summary>
    Public Sub ExcluirPedido(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM pedido ")
        sql.Append(" WHERE numpedido = '" & Trim(Nome) & "'")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Matches on the despesas sequencia, quoted.
    ''' </summary>
    Public Sub ExcluirDesp(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM despesas ")
        sql.Append(" WHERE sequencia = '" & Trim(Nome) & "'")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Matches on the creditos sequencia, quoted.
    ''' </summary>
    Public Sub ExcluirCredito(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM creditos ")
        sql.Append(" WHERE sequencia = '" & Trim(Nome) & "'")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' The DELETE has no WHERE clause, so every row of Entregas is removed. The Mata methods that
    ''' follow empty their whole tables the same way.
    ''' </summary>
    Public Sub MataEntrega(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM entregas ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    Public Sub MataCaixa(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM caixa ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    Public Sub MataCompra1(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM det_compra ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    Public Sub MataCompra2(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM compra ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub


    Public Sub MataCr(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM ContasR ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    Public Sub MataCp(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM ContasP ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    Public Sub MataCreditos(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM Creditos ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Sets qtd and locacao to 0 on every product row.
    ''' </summary>
    Public Sub ZeraEstoque(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" Update produtos set qtd = 0, locacao = 0 ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Sets estatus to 'O' on every pedido row, because no filter is appended.
    ''' </summary>
    Public Sub MudaPedido(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" Update pedido set estatus = 'O' ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Removes every item row of det_pedido, whatever the pedido.
    ''' </summary>
    Public Sub ApagaPedido(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM det_pedido")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    Public Sub ApagaFolhaCaixa(ByVal Nome As String)

        Dim sql As New Text.StringBuilder

        sql.Append(" DELETE FROM Folhacaixa")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub


    ''' <summary>
    ''' Returns every Caixa column for one exact operation date.
    ''' </summary>
    Public Function ListarFCaixa(ByVal nome As String) As SqlDataReader

        Dim sql As String
        sql = "select * FROM caixa  WHERE dataoper = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)

    End Function


    Public Function LEstGrup(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Percente is a group's quantity as a share of all quantity sold in the range: 30 out of
        ' 120 gives 25. The denominator includes products outside any grupopro, so shares can sum
        ' below 100. If that total is 0 while rows exist, the division raises a divide-by-zero
        ' error.
        sql.Append(" SELECT  grupopro.grupo as Grupo, sum(det_pedido.qtd) as Qtd, (sum(det_pedido.qtd)/ (select sum(det_pedido.qtd) FROM det_pedido, pedido where det_pedido.numpedido = pedido.numpedido and pedido.estatus = 'P' and pedido.data >= '" & strDescricao & "' and pedido.data <= '" & _Data & "') * 100) as Percente, sum(det_pedido.qtd * (det_pedido.valor - det_pedido.descontov)) as total")
        sql.Append(" FROM det_pedido, produtos, pedido, grupopro")
        sql.Append(" where det_pedido.cod_pro = produtos.codigo and produtos.cod_gru = grupopro.cod_gru and det_pedido.numpedido = pedido.numpedido and pedido.estatus = 'P' and pedido.data >= '" & strDescricao & "' and pedido.data <= '" & _Data & "' group by Grupo order by total desc")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    ''' <summary>
    ''' Sums valor per payment form for one day; troco is not subtracted here.
    ''' </summary>
    Public Function ListarFechCaixa(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = " select  sum(caixa.valor) as valor,  formapgto.forma as Fechamento  from caixa, formapgto  where caixa.dataoper = '" & Trim(nome) & "' and caixa.formapgt = formapgto.codigo group by  caixa.dataoper, formapgto.forma"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function PesqLanCaixa(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "select * from caixa where sequencia = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    ''' <summary>
    ''' Orders all pedido numbers from highest to lowest, so the first row read holds the largest
    ''' number.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "select numpedido from pedido order by numpedido desc"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    ''' <summary>
    ''' Returns the full pedido row for a trimmed order number.
    ''' </summary>
    Public Function PesquisaVenda(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "select * from pedido where numpedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    ''' <summary>
    ''' Reads all rows of Empresa with no filter, the same query as ConsEmpre.
    ''' </summary>
    Public Function VerifiEmp(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "select * from Empresa"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function PesquisaCredito(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "select * from creditos where sequencia = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function PesquisaItemPed(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' NumPedido is inserted unquoted, so the item is found by the pair of item sequence and
        ' pedido number.
        sql = "select * from det_pedido where sequencia = '" & Trim(nome) & "' and numpedido = " & _NumPedido

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function PesqSaldoItem(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' ISNULL turns an empty sum into 0, so a pedido item with no pending deliveries returns
        ' one row with qtd 0 instead of NULL. NumPedido and Sequencia are unquoted and must be
        ' numeric.
        sql = "select isnull(sum(qtd),0) as qtd from entregas where cod_pro = '" & Trim(nome) & "' and numpedido = " & _NumPedido & " and seqped = " & _Sequencia & " and estatus = ' '"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function
    Public Function TotalPEntr(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' ROW_NUMBER is assigned in ascending numpedido order but rows come back descending. The
        ' first row read therefore holds the count of distinct pedidos with pending entregas that
        ' day: for pedidos 7, 9 and 12 it returns 3 first.
        sql = "select row_number() over (order by numpedido )  as TTPed from entregas where data = '" & Trim(nome) & "' and estatus = ' ' group by numpedido order by numpedido desc"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function TotalPago(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' SUM returns NULL when the document has no 'P' rows, so callers must handle a NULL
        ' wTotPag.
        sql = "select sum(valor) as wTotPag from caixa where documento = '" & Trim(nome) & "' and controle = 'P'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function TotalPagoCompra(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Outflow counterpart of TotalPago: it sums valorsaida and skips document 0.
        sql = "select sum(valorsaida) as wTotPag from caixa where documento = '" & Trim(nome) & "' and documento <> 0 and controle = 'P'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function TotalPedido(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Uses the same rounded net formula as ListaItens' Total column, summed over every item of
        ' the pedido.
        sql = "select sum(qtd * (round(valor,2) - descontov)) as wTotP from det_pedido where numpedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function TotalIPedido(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Totals ordered item quantity. TotalIProg totals the quantity placed in entregas for the
        ' same pedido.
        sql = "select sum(qtd) as wTotIP from det_pedido where numpedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function
    ''' <summary>
    ''' Sums entregas quantity for the pedido with no status or date filter.
    ''' </summary>
    Public Function TotalIProg(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "select sum(qtd) as wTotPP from entregas where numpedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function CancePedido(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Resets the pedido to estatus 'O' with a blank controle, which makes it eligible for
        ' ListaOrcame again.
        sql = "update pedido set controle = ' ', estatus = 'O' where numpedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)

    End Function

    Public Function TransfPedido(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' The valor > 0 condition leaves pedidos with zero value unchanged.
        sql = "update pedido set estatus = 'P' where numpedido = '" & Trim(nome) & "' and valor > 0"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)

    End Function

    Public Function CancePgPedido(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Deletes the document's cash rows that have a non-zero valor; rows with valor 0 remain.
        sql = "delete from caixa where documento = '" & Trim(nome) & "' and valor <> 0"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)

    End Function


    ''' <summary>
    ''' Deletes exactly one cash row by sequencia.
    ''' </summary>
    Public Function CancePgCaixa(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "delete from caixa where sequencia = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)

    End Function

    ''' <summary>
    ''' Writes chave_key on every Empresa row, since no filter is given.
    ''' </summary>
    Public Function AtuaSoft(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "update Empresa set chave_key = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)

    End Function

    ''' <summary>
    ''' Same effect as TrPedidoXOrcamento: the pedido's estatus becomes 'O'.
    ''' </summary>
    Public Function PedOrcamento(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "update pedido set estatus = 'O' where numpedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)

    End Function


    Public Function ListarClientes(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Returns all pedidos with cond_ped 'E' and a non-empty endereco, with no date limit.
        sql = "select * from pedido where cond_ped = 'E' and len(endereco) > 0"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function SomaCompra(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' The month comes from the argument and the year from Ano; both are compared as quoted
        ' text, which SQL Server converts to numbers.
        sql = "select sum(Valor) as Total from Compra where month(data) = '" & Trim(nome) & "' and year(data) = '" & _Ano & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function SomaCtaAb(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Sums only ContasP rows whose controle is 'A', by their data column.
        sql = "select sum(Valor) as Total from ContasP where month(data) = '" & Trim(nome) & "' and year(data) = '" & _Ano & "' and controle = 'A'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function SomaVendas(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Counts only 'P' cash rows with ValorSaida 0, so rows that record an outflow are left out
        ' of the month's sales total.
        sql = "select sum(Valor) as Total from Caixa where month(dataoper) = '" & Trim(nome) & "' and year(dataoper) = '" & _Ano & "' and controle = 'P' and ValorSaida = 0"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function ListaFCxRes(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Totals income net of change per payment form description for Codigo 0 rows, with somafec
        ' returned as column T.
        sql.Append(" select formapgto.Descricao,  sum((caixa.valor - caixa.troco)) as Valor, formapgto.somafec as T")
        sql.Append(" from caixa, formapgto ")
        sql.Append(" where caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & Trim(_Data) & "' and caixa.formapgt = formapgto.codigo and caixa.codigo = 0 group by  formapgto.descricao, formapgto.somafec")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function


    Public Function ListaTotLoja(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select Filiais.nomefantasia as Loja, SUM((caixa.valor - caixa.troco)) as valor")
        sql.Append(" from Filiais , Caixa, formapgto ")
        ' Groups income by branch through caixa.unidade = Filiais.cod_fil, counting only forms
        ' with somafec 'S'. Branches are ordered smallest total first.
        sql.Append(" where caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & Trim(_Data) & "' and Caixa .unidade = Filiais .cod_fil and caixa.formapgt = formapgto.codigo and formapgto.somafec = 'S' group by Filiais .nomefantasia order by valor")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaVendaFun(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select caixa.codigo, Caixa.usuario as Nome, sum((caixa.valor - caixa.troco)) as Valor")
        sql.Append(" from Caixa, formapgto ")
        ' Counts only cash rows whose description is exactly 'MOVIMENTACAO DE VENDAS', grouped by
        ' code and user.
        sql.Append(" where caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & Trim(_Data) & "' and  caixa.descricao = 'MOVIMENTACAO DE VENDAS'  and Caixa.formapgt = FormaPgto.codigo and FormaPgto.somafec = 'S' group by caixa.codigo, USUARIO")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaECFSAT(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select FormaPgto.forma as Forma, SUM(Caixa.Valor - Caixa.TROCO) as Valor")
        sql.Append(" from FormaPgto, Caixa, Pedido ")
        ' Sums payments net of change per form for pedidos marked impresso 'I' with estatus 'P',
        ' within the inclusive range from the argument to Data.
        sql.Append(" where FormaPgto.codigo = Caixa.formapgt and Caixa.Documento = Pedido.numPedido and Pedido.estatus = 'P' and Pedido.impresso = 'I' and Caixa.dataoper >= '" & Trim(strDescricao) & "' and Caixa.dataoper <= '" & Trim(_Data) & "' group by FormaPgto.forma ")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaFCaixa2(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select caixa.formapgt as Cod, formapgto.forma,  sum((caixa.valor - caixa.troco)) as Valor")
        sql.Append(" from caixa, formapgto ")
        ' Same disporc filter as ListaFCaixa3, but totals are net of change and are not split by
        ' day or document.
        sql.Append(" where caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & Trim(_Data) & "' and caixa.formapgt = formapgto.codigo and  formapgto.disporc <> 'N' group by   caixa.formapgt, formapgto.forma")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function


    Public Function ListaDespLoja(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select sequencia as Seq, descricao, Saida, Entrada, usuario, Documento")
        sql.Append(" from despesas")
        ' Despesas with codigo 0 are the store's own expenses, separate from the rows ListaValeFun
        ' reads.
        sql.Append(" where data >= '" & Trim(strDescricao) & "' and data <= '" & Trim(_Data) & "'  and despesas.codigo = 0")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function LtValeFun(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" SELECT  funcionario.nome, contasfun.Descricao, sum(ValorPgto) as Total")
        sql.Append(" FROM ContasFun,funcionario ")
        ' Excludes five description literals from the totals. Any other description is summed per
        ' employee and description, sorted by employee name.
        sql.Append(" WHERE Codigo = funcionario.cod_fun and datapgto >= '" & Trim(strDescricao) & "' and datapgto <= '" & Trim(_Data) & "' and descricao <> 'INSS S/13o Sal' and descricao <> '1a Parcela 13o Sal' and descricao <> '13o Salário' and descricao <> '1a Parcela Paga'  and descricao <> 'Vendas' group by funcionario.nome, contasfun.descricao order by funcionario.nome")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function PesqLCredito(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Returns every credit recorded on one exact operation date.
        sql = "select * FROM Creditos WHERE dataoper = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function ListaValeFun(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select Funcionario.Nome, despesas.saida as Valor, despesas.usuario")
        sql.Append(" from despesas, Funcionario")
        ' Joins despesas.codigo to Funcionario.Cod_Fun and also requires codigo > 0, so codigo 0
        ' expenses never appear here.
        sql.Append(" where despesas.data >= '" & Trim(strDescricao) & "' and despesas.data <= '" & Trim(_Data) & "'  and despesas.codigo = Funcionario.Cod_Fun and despesas.codigo > 0")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function ListaFCaixa6(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        sql.Append(" select caixa.sequencia as seq, caixa.formapgt as Cod, formapgto.forma,  sum((caixa.valor - caixa.troco)) as Valor, caixa.usuario, Caixa.Documento as Doc")
        sql.Append(" from caixa, formapgto ")
        ' Same as ListaFCaixa but without the Codigo 0 filter and without the hours column.
        sql.Append(" where caixa.dataoper >= '" & Trim(strDescricao) & "' and caixa.dataoper <= '" & Trim(_Data) & "' and caixa.formapgt = formapgto.codigo  group by  caixa.sequencia, caixa.formapgt, formapgto.forma, caixa.usuario, caixa.documento")

        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

    Public Function SomaContasR(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Sums credits by due date (datacred) for the given month of Ano.
        sql = "select sum(Valor) as Total from creditos where month(datacred) = '" & Trim(nome) & "' and year(datacred) = '" & _Ano & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function SomaContasP(ByVal nome As String) As SqlDataReader
        Dim sql As String

        ' With Estatus 'A' it sums Valor by data. With any other value it sums Valorpgto by
        ' datapgto, and that value is also the controle filter.
        If _estatus = "A" Then
            sql = "select sum(Valor) as Total from ContasP where month(data) = '" & Trim(nome) & "' and year(data) = '" & _Ano & "' and controle = '" & _estatus & "'"
        Else
            sql = "select sum(Valorpgto) as Total from ContasP where month(datapgto) = '" & Trim(nome) & "' and year(datapgto) = '" & _Ano & "' and controle = '" & _estatus & "'"

        End If

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function SomaCupomImp(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' The range runs from Data to the argument. Caixa.Valor is summed without subtracting
        ' troco or filtering on pedido status, so it can differ from ListaECFSAT for the same
        ' days.
        sql = "select isnull(SUM(Caixa.Valor),0) as Valor  from Pedido, Caixa  where Caixa.Documento = Pedido.numPedido  and Pedido.impresso = 'I' and Caixa.dataoper >= '" & _Data & "' and Caixa.dataoper <= '" & nome & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    ''' <summary>
    ''' Removes entregas of 'O' pedidos dated up to the argument. It must run before CompactaPed,
    ''' because the subquery finds those pedidos through the pedido table.
    ''' </summary>
    Public Function CompactaItemEn(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "delete Entregas where Entregas.numpedido in (select Pedido.numPedido from pedido where pedido.estatus = 'O' and data <= '" & Trim(nome) & "')"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function CompactaItem(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Same selection as CompactaItemEn for det_pedido, and it must also run before CompactaPed
        ' deletes the pedidos it looks up.
        sql = "delete Det_Pedido  where Det_Pedido.numpedido in (select Pedido.numPedido from pedido where pedido.estatus = 'O' and data <= '" & Trim(nome) & "')"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function CompactaPed(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Deletes the 'O' pedidos themselves; running it first would leave their items and
        ' entregas behind.
        sql = "delete pedido where estatus = 'O' and data <= '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function BuscaEndereco(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Now.AddDays(-150) is turned into text with the current culture's default date format, so
        ' the server must be able to parse that format. GROUP BY returns each delivery address
        ' once.
        sql = "select enderecoent from pedido where enderecoent <> '' and data >= '" & Now.AddDays(-150) & "' and estatus = 'P' group by enderecoent"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AjustaDataCrDom(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Moves credits whose DATEPART(DW) is 1 forward one day, landing on weekday number 2. The
        ' numbering depends on the session's DATEFIRST setting.
        sql = "update creditos set datacred = datacred + 1 where DATEpart(DW, datacred) = 1"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AjustaDataCrSab(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Moves weekday-number-7 credits forward two days, which also lands on weekday number 2.
        ' The two adjustments therefore do not interfere, whichever runs first.
        sql = "update creditos set datacred = datacred + 2 where DATEpart(DW, datacred) = 7"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function TrPedidoXOrcamento(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "update Pedido set estatus = 'O' where numPedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AtuUENFePedido(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Stores NNFe in UENFe and stamps DtUENFe with the server time.
        sql = "update Pedido set UENFe = '" & _NNFe & "', DtUENFe = getdate() where numPedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AtunNFePedido(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Records the NFe key from NNFe, the current server time, TNFe from TipoPedido and SeqNFe
        ' from Sequencia. ListaNFes reads these back, showing 'V' for a NULL TNFe and sorting by
        ' SeqNFe.
        sql = "update Pedido set NFe = '" & _NNFe & "', DtNFe = getdate(), TNFe = '" & _TipoPedido & "', SeqNFe = '" & _Sequencia & "' where numPedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AtunNFePedCanc(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Only stamps the cancellation time; the NFe key itself is kept.
        sql = "update Pedido set DtNFeCancelada = getdate() where numPedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AtunCFePedido(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Stores the CFe key from NCFe with the server time in DtCFe, which ListaCFes and
        ' ListaSitTrib filter on.
        sql = "update Pedido set CFE = '" & _NCFe & "', DtCFe = getdate() where numPedido = '" & Trim(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AtunContrato(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Both the user and the trimmed cnpj are escaped; acesso gets the server time.
        sql = "update Clientes set acesso = getdate(), usuario = '" & SqlTexto(_Usuario) & "' where cnpj = '" & SqlTexto(Trim(nome)) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AtuNumeracaoNfe(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Increments NumNFe in the database on every Empresa row. The NumNFe property of this
        ' object is not changed.
        sql = "update empresa set NumNFe = numnfe+1"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function AtuNumeracaoNFCe(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Same increment for NumNFCe.
        sql = "update empresa set NumNFCe = numnfce+1"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function ConsEmpre(ByVal nome As String) As SqlDataReader
        Dim sql As String
        sql = "Select * from empresa"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every Empresa row receives these values. Other statements
    ''' here also read or change Empresa without a row filter.
    ''' </summary>
    Public Sub AtuDadosEmpresa()

        Dim sql As New Text.StringBuilder

        sql.Append(" UPDATE empresa ")
        sql.Append(" SET ")

        ' Values are quoted as they stand. NumNFe and NumNFCe are Int32 and appear as numbers, so
        ' 0 is written when they are unset.
        sql.Append(" nome = '" & _Nome & "' ")
        sql.Append(", Razao = '" & _Razao & "' ")
        sql.Append(", endereco = '" & _Endereco & "' ")
        sql.Append(", cnpj = '" & _cnpj & "' ")
        sql.Append(", ie = '" & _IE & "' ")
        sql.Append(", email = '" & _Email & "' ")
        sql.Append(", portaemail = '" & _PortaEmail & "' ")
        sql.Append(", servidorsmtp = '" & _ServidorSMTP & "' ")
        sql.Append(", senhaemail = '" & _SenhaEmail & "' ")
        sql.Append(", telefone = '" & _Telefone & "' ")
        sql.Append(", ModImpressora = '" & _ModImpressora & "' ")
        sql.Append(", NomImpressora = '" & _NomImpressora & "' ")
        sql.Append(", ChaveVincula = '" & _CodigoVinc & "' ")
        sql.Append(", CodigoAtivSAT = '" & _CodigoAtiv & "' ")
        sql.Append(", icms = '" & _ICMS & "' ")
        sql.Append(", pis = '" & _PIS & "' ")
        sql.Append(", cofins = '" & _COFINS & "' ")
        sql.Append(", layoutSAT = '" & _LayoutSat & "' ")
        sql.Append(", icmsnfe = '" & _ICMSNFe & "' ")
        sql.Append(", pisnfe = '" & _PISNFe & "' ")
        sql.Append(", cofinsnfe = '" & _COFINSNFe & "' ")
        sql.Append(", layoutNFe = '" & _LayoutNFe & "' ")
        sql.Append(", modonfe = '" & _ModoNFe & "' ")
        sql.Append(", alicota = '" & _Alicota & "' ")
        sql.Append(", VencCertificado = '" & _DataCertificado & "' ")
        sql.Append(", numnfe = '" & _NumNFe & "' ")
        sql.Append(", numnfce = '" & _NumNFCe & "' ")
        sql.Append(", frete = '" & _Frete & "' ")
        sql.Append(", endrepli = '" & _EndReplica & "' ")

        Dim obj As New ClConBanco

        obj.ExecutaComando(sql.ToString)

    End Sub

    Public Function VerifiSTEmpresa(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' The cnpj is escaped but not trimmed, unlike in AtunContrato, so leading or trailing
        ' spaces must match the stored value.
        sql = "select * from Clientes where cnpj = '" & SqlTexto(nome) & "'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function SomaCupomSAT(ByVal nome As String) As SqlDataReader
        Dim sql As String
        ' Ano and Mes are inserted unquoted and must hold numbers. An empty month sums to 0.00
        ' through ISNULL only if the statement still parses.
        sql = "select isnull(SUM(valor),0.00) as Total from Pedido  where year(data) = " & _Ano & " and MONTH (data) = " & _Mes & " and impresso = 'I'"

        Dim obj As New ClConBanco

        Return obj.RetornaDataReader(sql)
    End Function

    Public Function ExisteConexaoInternet(ByVal url As String) As Boolean

        ' The Uri is built outside the Try, so a malformed url raises UriFormatException to the
        ' caller instead of returning False.
        Dim u As Uri = New Uri(url)
        Dim wr As System.Net.WebRequest = System.Net.WebRequest.Create(u)
        Dim response As System.Net.WebResponse

        Try
            ' GetResponse raises WebException for network failures and HTTP error statuses, both
            ' of which lead to the Catch branch.
            response = wr.GetResponse()
            response.Close()
            wr = Nothing
            Return True

        Catch e As Exception
            ' Every failure shows the same message box before returning False, so this method
            ' interacts with the user even when it is used only as a check.
            MessageBox.Show("Sem Acesso a Internet")
            wr = Nothing
            Return False

        End Try
    End Function

    Public Function LstVendas(ByRef strDescricao As String) As DataSet

        Dim sql As New Text.StringBuilder
        ' Vendido sums items of 'P' pedidos whose delivery date lies from Data to Data2 inclusive,
        ' and Recebido sums MovimentaAvulsa entries in the same range. Both fall back to 0 through
        ' ISNULL. Est_Inicio is the constant 0.0, so Data2 must be set along with Data.
        sql.Append(" select Produtos.codbarras as Barras, produtos.Descricao, Produtos.qtd as Estoque, isnull((select SUM(qtd) from det_Pedido,Pedido where det_Pedido.cod_pro = Produtos.codigo  and Det_Pedido.entrega >= '" & _Data & "' and Det_Pedido.entrega <= '" & _Data2 & "' and Pedido.numPedido = Det_Pedido .numPedido and Pedido.estatus = 'P'),0) as Vendido," &
                   "isnull((select SUM(entrada) from MovimentaAvulsa where MovimentaAvulsa.Codigo  = Produtos.codigo and MovimentaAvulsa.data >= '" & _Data & "' and MovimentaAvulsa.data <= '" & _Data2 & "'),0) as Recebido, " &
                   "isnull(produtos.custo,0) as MCusto , produtos.venda as Venda, Produtos.cod_gru  as Fam, Produtos.cod_ncm as NCM, 0.0 as Est_Inicio")
        sql.Append(" from Produtos")
        sql.Append(" group by Produtos.codigo, Produtos.codbarras, Produtos.descricao, produtos.Custo, produtos.venda, produtos.qtd, produtos.Custo, isnull(EstoqueNeg,''), Produtos.cod_gru , Produtos.cod_ncm order by Produtos.codbarras")


        Dim obj As New ClConBanco

        Return obj.RetornaDataSet(sql.ToString)

    End Function

End Class
