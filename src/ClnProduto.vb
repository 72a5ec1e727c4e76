Imports System.Text
Imports System.Data.SqlClient
Public Class ClnProduto
    ''' <summary>
    ''' Every field is a String, including quantities, prices and dates. The SQL methods below pass
    ''' each one through Aspas and place it between single quotes, so numeric and date columns
    ''' receive text that SQL Server has to convert. A field that was never set is Nothing; Aspas
    ''' returns it unchanged, and the &amp; operator then turns it into an empty literal ''.
    ''' </summary>
    Private _nome As String
    Private _descricao As String
    Private _codigo As String
    Private _cod_aux As String
    Private _codigoBar As String
    Private _Referencia As String
    ''' <summary>
    ''' _qtd and _locacao are two stock quantities. Most listings report their sum as the stock
    ''' figure. The stock-movement methods (BaixaEst, DevolEst, EntraEst and the others) use
    ''' _locacao as the amount to move.
    ''' </summary>
    Private _qtd As String
    Private _locacao As String
    Private _qtdminima As String
    Private _qtdmaxima As String
    Private _densidade As String
    Private _custo As String
    Private _venda As String
    Private _Atacado As String
    Private _icm As String
    Private _iss As String
    Private _ipi As String
    Private _oim As String
    Private _CFOP As String
    Private _CEST As String
    Private _margem As String
    Private _Campo1 As String
    Private _Campo2 As String
    Private _Campo3 As String
    Private _margemvenda As String
    Private _cadastro As String
    Private _ultsaida As String
    Private _ultentrada As String
    Private _codigoGru As String
    Private _estatus As String
    Private _unidade As String
    Private _observacao As String
    Private _FormaCalculo As String
    Private _TProduto As String
    Private _cod_ncm As String
    Private _indncm As String
    ''' <summary>
    ''' _DataInic and _DataFinal bound the date filters of PesqLanAvu, ListaVenProd, ListaVenProdvw
    ''' and ListaComProd. Both ends are inclusive (&gt;= and &lt;=). GravarEAvul also stores
    ''' _DataInic as the movement date.
    ''' </summary>
    Private _DataInic As String
    Private _DataFinal As String
    Private _CAProd As String
    Private _EstoqueNeg As String
    ''' <summary>
    ''' Names the column that ListaNCM filters on. It goes through Coluna rather than Aspas because
    ''' it ends up in the SQL as an identifier, not as a quoted literal.
    ''' </summary>
    Private _PesqCampo As String
    Private _Sequencia As String
    Private _Validade As String
    Private _ContValidade As String
    Private _EdiValorFixo As String
    Private _TabelaProduto As String
    ''' <summary>
    ''' Read only by GravarEAvul, which records it in the MovimentaAvulsa row.
    ''' </summary>
    Private _Usuario As String

    Public Property Usuario() As String
        Get
            Return _Usuario
        End Get
        Set(ByVal Value As String)
            _Usuario = Value
        End Set
    End Property

    Public Property TabelaProduto() As String
        Get
            Return _TabelaProduto
        End Get
        Set(ByVal Value As String)
            ' ToUpper runs on the incoming value, so assigning Nothing throws a
            ' NullReferenceException here and in every other setter that uppercases. PesquisaItem
            ' compares against "V", so "v" and "V" both select the retail price; any other value,
            ' including an empty string, selects the wholesale price.
            _TabelaProduto = Value.ToUpper
        End Set
    End Property

    Public Property EdiValorFixo() As String
        Get
            Return _EdiValorFixo
        End Get
        Set(ByVal Value As String)
            _EdiValorFixo = Value.ToUpper
        End Set
    End Property

    Public Property ContValidade() As String
        Get
            Return _ContValidade
        End Get
        Set(ByVal Value As String)
            ' Stored uppercase, so ListaEstoque's test against "S" also accepts "s". Gravar,
            ' Alterar and AlterarCx write the same value to the contvalidade column.
            _ContValidade = Value.ToUpper
        End Set
    End Property

    Public Property Validade() As String
        Get
            Return _Validade
        End Get
        Set(ByVal Value As String)
            _Validade = Value
        End Set
    End Property

    Public Property CEST() As String
        Get
            Return _CEST
        End Get
        Set(ByVal Value As String)
            _CEST = Value
        End Set
    End Property

    Public Property CFOP() As String
        Get
            Return _CFOP
        End Get
        Set(ByVal Value As String)
            _CFOP = Value
        End Set
    End Property

    Public Property Sequencia() As String
        Get
            Return _Sequencia
        End Get
        Set(ByVal Value As String)
            ' AcertaVNCM uses this as its row key, so it must be set before that call.
            _Sequencia = Value
        End Set
    End Property

    Public Property PesqCampo() As String
        Get
            Return _PesqCampo
        End Get
        Set(ByVal Value As String)
            _PesqCampo = Value
        End Set
    End Property


    Public Property CAProd() As String
        Get
            Return _CAProd
        End Get
        Set(ByVal Value As String)
            _CAProd = Value.ToUpper
        End Set
    End Property
    Public Property EstoqueNeg() As String
        Get
            Return _EstoqueNeg
        End Get
        Set(ByVal Value As String)
            _EstoqueNeg = Value.ToUpper
        End Set
    End Property

    Public Property Datafinal() As String
        Get
            Return _DataFinal
        End Get
        Set(ByVal Value As String)
            _DataFinal = Value
        End Set
    End Property

    Public Property DataInic() As String
        Get
            Return _DataInic
        End Get
        Set(ByVal Value As String)
            _DataInic = Value
        End Set
    End Property

    Public Property indncm() As String
        Get
            Return _indncm
        End Get
        Set(ByVal Value As String)
            _indncm = Value
        End Set
    End Property

    Public Property TProduto() As String
        Get
            Return _TProduto
        End Get
        Set(ByVal Value As String)
            _TProduto = Value.ToUpper
        End Set
    End Property

    Public Property cod_ncm() As String
        Get
            Return _cod_ncm
        End Get
        Set(ByVal Value As String)
            _cod_ncm = Value.ToUpper
        End Set
    End Property

    Public Property Cadastro() As String
        Get
            Return _cadastro
        End Get
        Set(ByVal Value As String)
            _cadastro = Value.ToUpper
        End Set
    End Property


    Public Property Custo() As String
        Get
            Return _custo
        End Get
        Set(ByVal Value As String)
            _custo = Value
        End Set
    End Property

    Public Property Ipi() As String
        Get
            Return _ipi
        End Get
        Set(ByVal Value As String)
            _ipi = Value
        End Set
    End Property

    Public Property Oim() As String
        Get
            Return _oim
        End Get
        Set(ByVal Value As String)
            _oim = Value
        End Set
    End Property

    Public Property Venda() As String
        Get
            Return _venda
        End Get
        Set(ByVal Value As String)
            _venda = Value
        End Set
    End Property
    Public Property Atacado() As String
        Get
            Return _Atacado
        End Get
        Set(ByVal Value As String)
            _Atacado = Value
        End Set
    End Property
    Public Property Margem() As String
        Get
            Return _margem
        End Get
        Set(ByVal Value As String)
            _margem = Value
        End Set
    End Property

    Public Property Campo1() As String
        Get
            Return _Campo1
        End Get
        Set(ByVal Value As String)
            _Campo1 = Value
        End Set
    End Property

    Public Property Campo2() As String
        Get
            Return _Campo2
        End Get
        Set(ByVal Value As String)
            _Campo2 = Value
        End Set
    End Property


    Public Property Campo3() As String
        Get
            Return _Campo3
        End Get
        Set(ByVal Value As String)
            _Campo3 = Value
        End Set
    End Property

    Public Property FormaCalculo() As String
        Get
            Return _FormaCalculo
        End Get
        Set(ByVal Value As String)
            _FormaCalculo = Value
        End Set
    End Property
    Public Property MargemVenda() As String
        Get
            Return _margemvenda
        End Get
        Set(ByVal Value As String)
            _margemvenda = Value
        End Set
    End Property

    Public Property Icm() As String
        Get
            Return _icm
        End Get
        Set(ByVal Value As String)
            _icm = Value
        End Set
    End Property

    Public Property Iss() As String
        Get
            Return _iss
        End Get
        Set(ByVal Value As String)
            _iss = Value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return _nome
        End Get
        Set(ByVal Value As String)
            _nome = Value.ToUpper
        End Set
    End Property

    Public Property referencia() As String
        Get
            Return _Referencia
        End Get
        Set(ByVal Value As String)
            _Referencia = Value.ToUpper
        End Set
    End Property

    Public Property codigogru() As String
        Get
            Return _codigoGru
        End Get
        Set(ByVal Value As String)
            ' Holds the product's group code for Gravar, Alterar, AlterarCx and EntraEst3.
            ' GravarEAvul writes the same value into CodOrigem, which PesqLanAvu joins to
            ' Fornecedor.cod_For; for a movement to appear in that listing, this property must
            ' carry a supplier code.
            _codigoGru = Value.ToUpper
        End Set
    End Property

    Public Property estatus() As String
        Get
            Return _estatus
        End Get
        Set(ByVal Value As String)
            _estatus = Value.ToUpper
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Return _observacao
        End Get
        Set(ByVal Value As String)
            _observacao = Value.ToUpper
        End Set
    End Property

    Public Property Unidade() As String
        Get
            Return _unidade
        End Get
        Set(ByVal Value As String)
            _unidade = Value.ToUpper
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Return _descricao
        End Get
        Set(ByVal Value As String)
            _descricao = Value.ToUpper
        End Set
    End Property

    Public Property Codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal Value As String)
            ' Not uppercased, unlike Cod_Aux. Alterar, AlterarTabela, the stock-movement methods
            ' and the sales and purchase listings use it as the row key. RemotoBaixaEst, however,
            ' compares it with the cod_aux column.
            _codigo = Value
        End Set
    End Property

    Public Property Cod_Aux() As String
        Get
            Return _cod_aux
        End Get
        Set(ByVal Value As String)
            _cod_aux = Value.ToUpper
        End Set
    End Property

    Public Property CodigoBar() As String
        Get
            Return _codigoBar
        End Get
        Set(ByVal Value As String)
            _codigoBar = Value
        End Set
    End Property
    Public Property Qtd() As String
        Get
            Return _qtd
        End Get
        Set(ByVal Value As String)
            _qtd = Value
        End Set
    End Property

    Public Property Locacao() As String
        Get
            Return _locacao
        End Get
        Set(ByVal Value As String)
            _locacao = Value
        End Set
    End Property
    Public Property Qtdminima() As String
        Get
            Return _qtdminima
        End Get
        Set(ByVal Value As String)
            ' Besides the minimum stock, GravarEAvul stores this value in the Saida column of a
            ' loose movement.
            _qtdminima = Value
        End Set
    End Property
    Public Property Qtdmaxima() As String
        Get
            Return _qtdmaxima
        End Get
        Set(ByVal Value As String)
            _qtdmaxima = Value
        End Set
    End Property
    Public Property Densidade() As String
        Get
            Return _densidade
        End Get
        Set(ByVal Value As String)
            _densidade = Value
        End Set
    End Property

    ''' <summary>
    ''' Searches active products by the start of their description and returns cod_aux under the
    ''' name Codigo. The join with grupopro is an inner join, so a product whose cod_gru has no
    ''' grupopro row is left out. For example, "para " is trimmed and becomes LIKE 'para%'.
    ''' </summary>
    Public Function TransfereItem(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" Select (produtos.qtd + produtos.locacao) as qtd, produtos.referencia, produtos.descricao, produtos.unidade, produtos.cod_aux as Codigo")
        strSQL.Append(" FROM produtos, grupopro ")
        ' Aspas only doubles quotes, so a % or _ in the argument still acts as a LIKE wildcard. An
        ' empty or blank argument becomes LIKE '%' and returns every active product.
        strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and .produtos.estatus = 'A' order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Returns the same columns as TransfereItem, so callers can read both results the same way.
    ''' The difference is that this method matches cod_aux exactly instead of matching a description
    ''' prefix.
    ''' </summary>
    Public Function ItemRemoto(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" Select (produtos.qtd + produtos.locacao) as qtd, produtos.referencia, produtos.descricao, produtos.unidade, produtos.cod_aux as Codigo")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.cod_aux = '" & Aspas(Trim(strDescricao)) & "' and produtos.cod_gru = grupopro.cod_gru and .produtos.estatus = 'A' order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Both branches return the price under the column name Venda; in the wholesale branch, atacado
    ''' is aliased to it. Each branch drops products whose chosen price is zero or negative.
    ''' TabelaProduto must be set before the call.
    ''' </summary>
    Public Function PesquisaItem(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        If TabelaProduto = "V" Then
            strSQL.Append(" Select (produtos.qtd + produtos.locacao) as qtd, produtos.referencia, produtos.descricao, produtos.unidade, produtos.venda, produtos.codigo, produtos.FotoProduto")
            strSQL.Append(" FROM produtos, grupopro ")
            strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and .produtos.estatus = 'A' and produtos.venda > 0 order by produtos.descricao")
        Else
            strSQL.Append(" Select (produtos.qtd + produtos.locacao) as qtd, produtos.referencia, produtos.descricao, produtos.unidade, produtos.atacado as Venda, produtos.codigo, produtos.FotoProduto")
            strSQL.Append(" FROM produtos, grupopro ")
            strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and .produtos.estatus = 'A' and produtos.atacado > 0 order by produtos.descricao")
        End If
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Lists loose stock movements whose Data lies between DataInic and Datafinal, ordered by
    ''' document. The inner join with Fornecedor shows only movements whose CodOrigem matches a
    ''' supplier's cod_For.
    ''' </summary>
    Public Function PesqLanAvu(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" select MovimentaAvulsa.Data, MovimentaAvulsa.Documento as Doc, MovimentaAvulsa.Produto, MovimentaAvulsa.Entrada, MovimentaAvulsa.Saida, MovimentaAvulsa.Descricao, Fornecedor.nomefantasia as Fornecedor, MovimentaAvulsa.Registro, MovimentaAvulsa.Usuario")
        strSQL.Append(" from MovimentaAvulsa, Fornecedor ")
        strSQL.Append(" where MovimentaAvulsa.CodOrigem = Fornecedor .cod_For and MovimentaAvulsa.data >= '" & Aspas(Trim(_DataInic)) & "'  and MovimentaAvulsa .data <= '" & Aspas(_DataFinal) & "'  order by MovimentaAvulsa.Documento")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Margem is a fraction of the wholesale price, not a percentage. For example, custo 60 and
    ''' atacado 80 give 1 - 60/80 = 0.25. Only products with atacado above zero are returned.
    ''' </summary>
    Public Function PesquisaItemAtacado(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" Select (produtos.qtd + produtos.locacao) as qtd, produtos.referencia, produtos.descricao, produtos.unidade, produtos.Atacado, produtos.codigo, (1 - (produtos.custo / produtos.atacado)) as Margem")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and .produtos.estatus = 'A' and produtos.atacado > 0 order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Matches a barcode prefix and sorts by barcode. It always returns the retail venda price,
    ''' whatever TabelaProduto holds.
    ''' </summary>
    Public Function PesquisaItemBarras(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" Select (produtos.qtd + produtos.locacao) as qtd, produtos.referencia, produtos.descricao, produtos.unidade, produtos.venda, produtos.codigo, produtos.FotoProduto")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.codbarras like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and .produtos.estatus = 'A' order by produtos.codbarras")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Uses the same active-product description search as TransfereItem, but returns custo and the
    ''' real codigo, with referencia renamed Refer.
    ''' </summary>
    Public Function PesquisaItem2(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" Select (produtos.qtd + produtos.locacao) as qtd, produtos.descricao, produtos.referencia as Refer, produtos.unidade, produtos.custo, produtos.codigo")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and .produtos.estatus = 'A' order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Reads the vwCAProd view for one exact CAProd value, oldest first.
    ''' </summary>
    Public Function ListaCAProd(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT Data, Pedido, Descricao, Qtd, Observacao")
        strSQL.Append(" FROM vwCAProd ")
        strSQL.Append(" WHERE CAProd = '" & Aspas(Trim(strDescricao)) & "' order by Data")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' The argument is a group code, matched exactly. A product is listed when its combined stock
    ''' is strictly below qtdminima. For example, qtd 3, locacao 1 and minimum 5 give 4 &lt; 5, so
    ''' it is listed; a total of exactly 5 is not.
    ''' </summary>
    Public Function ListaBaixo(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT produtos.codigo, produtos.codbarras, produtos.referencia, produtos.descricao, produtos.unidade, (produtos.qtd + produtos.locacao) as Qtd, produtos.qtdminima as Minimo")
        strSQL.Append(" FROM produtos ")
        strSQL.Append(" WHERE (Produtos.qtd + Produtos.locacao) < Produtos.qtdminima and produtos.cod_gru = '" & Aspas(Trim(strDescricao)) & "' and estatus = 'A' order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Both branches return the same column names. The else branch emits '' as Validade so that a
    ''' grid bound to either result finds the same layout. Neither branch filters on estatus. Here
    ''' qtd is the qtd column alone, not qtd + locacao.
    ''' </summary>
    Public Function ListaEstoque(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        If ContValidade = "S" Then
            strSQL.Append(" SELECT produtos.codigo, produtos.cod_gru as cGrup, grupopro.grupo, produtos.descricao, produtos.unidade, produtos.qtd, produtos.Atacado, produtos.venda, produtos.cod_ncm as NCM, produtos.codBarras as Barras,Produtos.CFOP, Produtos.cod_CEST as CEST, Produtos.Validade, produtos.estatus")
            strSQL.Append(" FROM produtos, grupopro ")
            strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and Produtos.ContValidade = 'S'  order by produtos.descricao")
        Else
            strSQL.Append(" SELECT produtos.codigo, produtos.cod_gru as cGrup, grupopro.grupo, produtos.descricao, produtos.unidade, produtos.qtd, produtos.Atacado, produtos.venda, produtos.cod_ncm as NCM, produtos.codBarras as Barras,Produtos.CFOP, Produtos.cod_CEST as CEST, '' as Validade, produtos.estatus")
            strSQL.Append(" FROM produtos, grupopro ")
            strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru order by produtos.descricao")
        End If
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    Public Function ListaNCM(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT TabNCM.codigo, TabNCM.Descricao, TabNCM.Impost1, TabNCM.Impost2, TabNCM.Atualizacao, TabNCM.Sequencia as Seq")
        strSQL.Append(" FROM TabNCM ")
        ' The filter column is chosen at run time. For example, PesqCampo "TabNCM.Descricao" with
        ' argument "ab" gives WHERE [TabNCM].[Descricao] like 'ab%'.
        strSQL.Append(" WHERE " & Coluna(_PesqCampo) & " like '" & Aspas(Trim(strDescricao)) & "%' order by TabNCM.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Lista, ListaBarras and ListaRef share one column list. They differ only in which column is
    ''' prefix-matched and how the rows are sorted. None of them filters on estatus, so inactive
    ''' products appear too.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT produtos.codigo, grupopro.Grupo, produtos.referencia, produtos.descricao, produtos.unidade as Und, produtos.qtd, produtos.Custo, produtos.Venda, produtos.Margem, produtos.estatus")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function


    Public Function ListaBarras(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT produtos.codigo, grupopro.Grupo, produtos.referencia, produtos.descricao, produtos.unidade as Und, produtos.qtd, produtos.Custo, produtos.Venda, produtos.Margem, produtos.estatus")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.codBarras like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru order by produtos.codbarras")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function
    Public Function ListaRef(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT produtos.codigo, grupopro.Grupo, produtos.referencia, produtos.descricao, produtos.unidade as Und, produtos.qtd, produtos.Custo, produtos.Venda, produtos.Margem, produtos.estatus")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.Referencia like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru order by produtos.referencia")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Returns the same columns as Lista, but Custo and Margem are fixed at 0.00. A grid bound to
    ''' either result therefore sees identical columns, while the stored cost and margin are not
    ''' sent.
    ''' </summary>
    Public Function ListaRestrita(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT produtos.codigo, grupopro.Grupo, produtos.referencia, produtos.descricao, produtos.unidade as Und, produtos.qtd, 0.00 as Custo, produtos.Venda, 0.00 as Margem, produtos.estatus")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Lists active products only. Lista3 below is the same query with the retail price added.
    ''' </summary>
    Public Function Lista2(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT produtos.codigo, grupopro.grupo, produtos.codbarras, produtos.referencia, produtos.descricao, produtos.unidade, produtos.estatus")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and produtos.estatus = 'A' order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    Public Function Lista3(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT produtos.codigo, grupopro.grupo, produtos.codbarras, produtos.referencia, produtos.descricao, produtos.unidade, produtos.venda, produtos.estatus")
        strSQL.Append(" FROM produtos, grupopro ")
        strSQL.Append(" WHERE produtos.descricao like '" & Aspas(Trim(strDescricao)) & "%' and produtos.cod_gru = grupopro.cod_gru and produtos.estatus = 'A' order by produtos.descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' The argument is an exact group code. The retail price comes back as Varejo next to Atacado,
    ''' and the stock as qtd + locacao.
    ''' </summary>
    Public Function ListaPGru(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT codigo, Referencia, Descricao, Unidade, (Qtd + locacao) as Qtd, Custo, Venda as Varejo, Atacado, estatus")
        strSQL.Append(" FROM produtos ")
        strSQL.Append(" WHERE cod_gru = '" & Aspas(Trim(strDescricao)) & "'  and estatus = 'A' order by descricao")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Sales of one product in a date range, read from the vwdet_pedido and vwpedido views;
    ''' ListaVenProd runs the same query on the det_pedido and pedido tables. Codigo, DataInic and
    ''' Datafinal must be set first. Only orders with estatus 'P' are included, newest first.
    ''' </summary>
    Public Function ListaVenProdvw(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" select vwdet_pedido.numpedido as Pedido, vwpedido.data, vwdet_pedido.qtd, vwdet_pedido.observacao")
        strSQL.Append(" FROM vwdet_pedido, vwpedido ")
        strSQL.Append(" WHERE vwdet_pedido.cod_pro = '" & Aspas(_codigo) & "' and vwpedido.data >= '" & Aspas(_DataInic) & "' and vwpedido.data <= '" & Aspas(_DataFinal) & "' and vwdet_pedido.numpedido = vwpedido.numpedido and vwpedido.estatus = 'P' order by data desc")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    Public Function ListaVenProd(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" select det_pedido.numpedido as Pedido, pedido.data, det_pedido.qtd, det_pedido.observacao")
        strSQL.Append(" FROM det_pedido, pedido ")
        strSQL.Append(" WHERE det_pedido.cod_pro = '" & Aspas(_codigo) & "' and pedido.data >= '" & Aspas(_DataInic) & "' and pedido.data <= '" & Aspas(_DataFinal) & "' and det_pedido.numpedido = pedido.numpedido and pedido.estatus = 'P' order by data desc")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function
    ''' <summary>
    ''' Purchases of product Codigo between DataInic and Datafinal. The quantity shown is qtd +
    ''' qtdloc, mirroring how stock is totalled. There is no status filter.
    ''' </summary>
    Public Function ListaComProd(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" select det_compra.numpedido as Pedido, compra.data, (det_compra.qtd + det_compra.qtdloc) as qtd, det_compra.observacao")
        strSQL.Append(" FROM det_compra, compra ")
        strSQL.Append(" WHERE det_compra.cod_pro = '" & Aspas(_codigo) & "' and compra.data >= '" & Aspas(_DataInic) & "' and compra.data <= '" & Aspas(_DataFinal) & "' and det_compra.numpedido = compra.numpedido order by data desc")
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataSet(strSQL.ToString())
    End Function

    ''' <summary>
    ''' Despite its name, the parameter is matched against the codigo column after trimming. Every
    ''' row with that code is deleted.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim strSQL As New StringBuilder
        strSQL.Append(" DELETE FROM Produtos ")
        strSQL.Append(" WHERE codigo = '" & Aspas(Trim(Nome)) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' The column list and the VALUES list must stay in the same order and the same length, 37
    ''' entries each. A new column has to be added at the same position in both. codigo is not
    ''' inserted; after the insert, the first row from UltimoRegistro holds the highest codigo.
    ''' </summary>
    Public Sub Gravar()
        Dim strSQL As New StringBuilder
        strSQL.Append(" INSERT INTO Produtos ")
        strSQL.Append(" ( ")
        strSQL.Append(" descricao ")
        strSQL.Append(", referencia ")
        strSQL.Append(", codbarras ")
        strSQL.Append(", qtd ")
        strSQL.Append(", locacao ")
        strSQL.Append(", qtdminima ")
        strSQL.Append(", qtdmaxima ")
        strSQL.Append(", densidade ")
        strSQL.Append(", custo ")
        strSQL.Append(", venda ")
        strSQL.Append(", atacado ")
        strSQL.Append(", icm ")
        strSQL.Append(", iss ")
        strSQL.Append(", ipi ")
        ' This column is fed by the Oim property, at the same position in the VALUES list below.
        strSQL.Append(", outimp ")
        strSQL.Append(", margem ")
        strSQL.Append(", margemvenda ")
        strSQL.Append(", observacao ")
        strSQL.Append(", cod_gru ")
        strSQL.Append(", estatus ")
        strSQL.Append(", unidade ")
        strSQL.Append(", cadastro ")
        strSQL.Append(", campo1 ")
        strSQL.Append(", campo2 ")
        strSQL.Append(", campo3 ")
        strSQL.Append(", formacalculo ")
        strSQL.Append(", cod_aux ")
        strSQL.Append(", tproduto ")
        strSQL.Append(", cod_ncm ")
        strSQL.Append(", caprod ")
        strSQL.Append(", indncm ")
        strSQL.Append(", estoqueneg ")
        strSQL.Append(", cfop ")
        strSQL.Append(", cod_cest ")
        strSQL.Append(", validade ")
        strSQL.Append(", contvalidade ")
        ' Takes the EdiValorFixo property.
        strSQL.Append(", valorfixo ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & Aspas(_descricao) & "' ")
        strSQL.Append(", '" & Aspas(_Referencia) & "' ")
        strSQL.Append(", '" & Aspas(_codigoBar) & "' ")
        strSQL.Append(", '" & Aspas(_qtd) & "' ")
        strSQL.Append(", '" & Aspas(_locacao) & "' ")
        strSQL.Append(", '" & Aspas(_qtdminima) & "' ")
        strSQL.Append(", '" & Aspas(_qtdmaxima) & "' ")
        strSQL.Append(", '" & Aspas(_densidade) & "' ")
        strSQL.Append(", '" & Aspas(_custo) & "' ")
        strSQL.Append(", '" & Aspas(_venda) & "' ")
        strSQL.Append(", '" & Aspas(_Atacado) & "' ")
        strSQL.Append(", '" & Aspas(_icm) & "' ")
        strSQL.Append(", '" & Aspas(_iss) & "' ")
        strSQL.Append(", '" & Aspas(_ipi) & "' ")
        strSQL.Append(", '" & Aspas(_oim) & "' ")
        strSQL.Append(", '" & Aspas(_margem) & "' ")
        strSQL.Append(", '" & Aspas(_margemvenda) & "' ")
        strSQL.Append(", '" & Aspas(_observacao) & "' ")
        strSQL.Append(", '" & Aspas(_codigoGru) & "' ")
        strSQL.Append(", '" & Aspas(_estatus) & "' ")
        strSQL.Append(", '" & Aspas(_unidade) & "' ")
        strSQL.Append(", '" & Aspas(_cadastro) & "' ")
        strSQL.Append(", '" & Aspas(_Campo1) & "' ")
        strSQL.Append(", '" & Aspas(_Campo2) & "' ")
        strSQL.Append(", '" & Aspas(_Campo3) & "' ")
        strSQL.Append(", '" & Aspas(_FormaCalculo) & "' ")
        strSQL.Append(", '" & Aspas(_cod_aux) & "' ")
        strSQL.Append(", '" & Aspas(_TProduto) & "' ")
        strSQL.Append(", '" & Aspas(_cod_ncm) & "' ")
        strSQL.Append(", '" & Aspas(_CAProd) & "' ")
        strSQL.Append(", '" & Aspas(_indncm) & "' ")
        strSQL.Append(", '" & Aspas(_EstoqueNeg) & "' ")
        strSQL.Append(", '" & Aspas(_CFOP) & "' ")
        strSQL.Append(", '" & Aspas(_CEST) & "' ")
        strSQL.Append(", '" & Aspas(_Validade) & "' ")
        strSQL.Append(", '" & Aspas(_ContValidade) & "' ")
        strSQL.Append(", '" & Aspas(_EdiValorFixo) & "' ")
        strSQL.Append(" ); ")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Overwrites every listed column of the row whose codigo equals Codigo, so all properties
    ''' should be loaded first; an unset one is written as ''. The columns iss, outimp and cadastro
    ''' are written by Gravar but are not in this SET list, so they keep their stored values.
    ''' </summary>
    Public Sub Alterar()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE Produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" descricao = '" & Aspas(_descricao) & "'")
        strSQL.Append(", referencia = '" & Aspas(_Referencia) & "'")
        strSQL.Append(", codbarras = '" & Aspas(_codigoBar) & "'")
        strSQL.Append(", qtd = '" & Aspas(_qtd) & "'")
        strSQL.Append(", locacao = '" & Aspas(_locacao) & "'")
        strSQL.Append(", qtdminima = '" & Aspas(_qtdminima) & "'")
        strSQL.Append(", qtdmaxima = '" & Aspas(_qtdmaxima) & "'")
        strSQL.Append(", densidade = '" & Aspas(_densidade) & "'")
        strSQL.Append(", custo = '" & Aspas(_custo) & "'")
        strSQL.Append(", icm = '" & Aspas(_icm) & "'")
        strSQL.Append(", ipi = '" & Aspas(_ipi) & "'")
        strSQL.Append(", venda = '" & Aspas(_venda) & "'")
        strSQL.Append(", atacado = '" & Aspas(_Atacado) & "'")
        strSQL.Append(", unidade = '" & Aspas(_unidade) & "'")
        strSQL.Append(", estatus = '" & Aspas(_estatus) & "'")
        strSQL.Append(", cod_gru = '" & Aspas(_codigoGru) & "'")
        strSQL.Append(", margem = '" & Aspas(_margem) & "'")
        strSQL.Append(", margemvenda = '" & Aspas(_margemvenda) & "'")
        strSQL.Append(", observacao = '" & Aspas(_observacao) & "'")
        strSQL.Append(", campo1 = '" & Aspas(_Campo1) & "'")
        strSQL.Append(", campo2 = '" & Aspas(_Campo2) & "'")
        strSQL.Append(", campo3 = '" & Aspas(_Campo3) & "'")
        strSQL.Append(", formacalculo = '" & Aspas(_FormaCalculo) & "'")
        strSQL.Append(", cod_aux = '" & Aspas(_cod_aux) & "'")
        strSQL.Append(", tproduto = '" & Aspas(_TProduto) & "'")
        strSQL.Append(", cod_ncm = '" & Aspas(_cod_ncm) & "'")
        strSQL.Append(", caprod = '" & Aspas(_CAProd) & "'")
        strSQL.Append(", indncm = '" & Aspas(_indncm) & "'")
        strSQL.Append(", estoqueneg = '" & Aspas(_EstoqueNeg) & "'")
        strSQL.Append(", cfop = '" & Aspas(_CFOP) & "'")
        strSQL.Append(", cod_cest = '" & Aspas(_CEST) & "'")
        strSQL.Append(", validade = '" & Aspas(_Validade) & "'")
        strSQL.Append(", contvalidade = '" & Aspas(_ContValidade) & "'")
        strSQL.Append(", valorfixo = '" & Aspas(_EdiValorFixo) & "'")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "' ")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Uses the same SET list as Alterar minus cod_aux, but selects rows by cod_aux. Every row
    ''' sharing that cod_aux receives the same values.
    ''' </summary>
    Public Sub AlterarCx()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE Produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" descricao = '" & Aspas(_descricao) & "'")
        strSQL.Append(", referencia = '" & Aspas(_Referencia) & "'")
        strSQL.Append(", codbarras = '" & Aspas(_codigoBar) & "'")
        strSQL.Append(", qtd = '" & Aspas(_qtd) & "'")
        strSQL.Append(", locacao = '" & Aspas(_locacao) & "'")
        strSQL.Append(", qtdminima = '" & Aspas(_qtdminima) & "'")
        strSQL.Append(", qtdmaxima = '" & Aspas(_qtdmaxima) & "'")
        strSQL.Append(", densidade = '" & Aspas(_densidade) & "'")
        strSQL.Append(", custo = '" & Aspas(_custo) & "'")
        strSQL.Append(", icm = '" & Aspas(_icm) & "'")
        strSQL.Append(", ipi = '" & Aspas(_ipi) & "'")
        strSQL.Append(", venda = '" & Aspas(_venda) & "'")
        strSQL.Append(", atacado = '" & Aspas(_Atacado) & "'")
        strSQL.Append(", unidade = '" & Aspas(_unidade) & "'")
        strSQL.Append(", estatus = '" & Aspas(_estatus) & "'")
        strSQL.Append(", cod_gru = '" & Aspas(_codigoGru) & "'")
        strSQL.Append(", margem = '" & Aspas(_margem) & "'")
        strSQL.Append(", margemvenda = '" & Aspas(_margemvenda) & "'")
        strSQL.Append(", observacao = '" & Aspas(_observacao) & "'")
        strSQL.Append(", campo1 = '" & Aspas(_Campo1) & "'")
        strSQL.Append(", campo2 = '" & Aspas(_Campo2) & "'")
        strSQL.Append(", campo3 = '" & Aspas(_Campo3) & "'")
        strSQL.Append(", formacalculo = '" & Aspas(_FormaCalculo) & "'")
        strSQL.Append(", tproduto = '" & Aspas(_TProduto) & "'")
        strSQL.Append(", cod_ncm = '" & Aspas(_cod_ncm) & "'")
        strSQL.Append(", caprod = '" & Aspas(_CAProd) & "'")
        strSQL.Append(", indncm = '" & Aspas(_indncm) & "'")
        strSQL.Append(", estoqueneg = '" & Aspas(_EstoqueNeg) & "'")
        strSQL.Append(", cfop = '" & Aspas(_CFOP) & "'")
        strSQL.Append(", cod_cest = '" & Aspas(_CEST) & "'")
        strSQL.Append(", validade = '" & Aspas(_Validade) & "'")
        strSQL.Append(", contvalidade = '" & Aspas(_ContValidade) & "'")
        strSQL.Append(", valorfixo = '" & Aspas(_EdiValorFixo) & "'")
        strSQL.Append(" WHERE ")
        strSQL.Append(" cod_aux = '" & Aspas(_cod_aux) & "' ")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Maps properties onto MovimentaAvulsa columns: Codigo to Codigo, Descricao to Produto,
    ''' DataInic to Data, referencia to Documento, Observacao to Descricao, codigogru to CodOrigem,
    ''' Qtd to Entrada, Qtdminima to Saida, Usuario to Usuario and Custo to Valor.
    ''' </summary>
    Public Sub GravarEAvul()
        Dim strSQL As New StringBuilder
        strSQL.Append(" INSERT INTO MovimentaAvulsa ")
        strSQL.Append(" ( ")
        strSQL.Append(" Codigo  ")
        strSQL.Append(", Produto ")
        strSQL.Append(", Registro ")
        strSQL.Append(", Data ")
        strSQL.Append(", Documento ")
        strSQL.Append(", Descricao ")
        strSQL.Append(", CodOrigem ")
        strSQL.Append(", Origem ")
        strSQL.Append(", Entrada ")
        strSQL.Append(", Saida ")
        strSQL.Append(", Usuario ")
        strSQL.Append(", Valor ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & Aspas(_codigo) & "' ")
        strSQL.Append(", '" & Aspas(_descricao) & "' ")
        ' Registro gets the current local date and time. The & operator converts it to text using
        ' the current culture's format, and it does not pass through Aspas.
        strSQL.Append(", '" & Date.Now & "' ")
        strSQL.Append(", '" & Aspas(_DataInic) & "' ")
        strSQL.Append(", '" & Aspas(_Referencia) & "' ")
        strSQL.Append(", '" & Aspas(_observacao) & "' ")
        strSQL.Append(", '" & Aspas(_codigoGru) & "' ")
        ' Origem is always stored as an empty string.
        strSQL.Append(", '' ")
        strSQL.Append(", '" & Aspas(_qtd) & "' ")
        strSQL.Append(", '" & Aspas(_qtdminima) & "' ")
        strSQL.Append(", '" & Aspas(_Usuario) & "' ")
        strSQL.Append(", '" & Aspas(_custo) & "' ")
        strSQL.Append(" ); ")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Changes only custo, venda and margem for product Codigo. venda is stored as given and is not
    ''' recomputed from margem here.
    ''' </summary>
    Public Sub AlterarTabela()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE Produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" custo = '" & Aspas(_custo) & "'")
        strSQL.Append(", venda = '" & Aspas(_venda) & "'")
        strSQL.Append(", margem = '" & Aspas(_margem) & "'")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "' ")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub


    ''' <summary>
    ''' Subtracts the Locacao amount from qtd for product Codigo and leaves the locacao column
    ''' unchanged. For example, qtd 10 with Locacao "3" becomes 7. The result can go below zero.
    ''' </summary>
    Public Sub BaixaEst()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" qtd = qtd - '" & Aspas(_locacao) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Adds the Locacao amount to qtd, selecting the row whose cod_aux equals the Codigo property.
    ''' Callers must therefore put the auxiliary code into Codigo before calling.
    ''' </summary>
    Public Sub RemotoBaixaEst()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" qtd = qtd + '" & Aspas(_locacao) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" cod_aux = '" & Aspas(_codigo) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Reverses BaixaEst: running BaixaEst and then DevolEst with the same Codigo and Locacao
    ''' leaves qtd where it started.
    ''' </summary>
    Public Sub DevolEst()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" qtd = qtd + '" & Aspas(_locacao) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub


    ''' <summary>
    ''' Adds Qtd to every row whose codbarras equals CodigoBar. Several rows sharing a barcode all
    ''' receive the amount; with no match, nothing changes.
    ''' </summary>
    Public Sub EntraNFe()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" qtd = qtd + '" & Aspas(_qtd) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codbarras = '" & Aspas(_codigoBar) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Both increments happen in one statement, so the combined stock rises by Qtd + Locacao. For
    ''' example, qtd 5 and locacao 2 with Qtd "4" and Locacao "1" become 9 and 3, a total of 12.
    ''' </summary>
    Public Sub EntraEst()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" locacao = locacao + '" & Aspas(_locacao) & "' ")
        strSQL.Append(", qtd = qtd + '" & Aspas(_qtd) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub
    ''' <summary>
    ''' Same increments as EntraEst, and it also overwrites custo. venda is untouched; AtuaPrecos2
    ''' can rederive it from the new cost.
    ''' </summary>
    Public Sub EntraEst2()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" locacao = locacao + '" & Aspas(_locacao) & "' ")
        strSQL.Append(", qtd = qtd + '" & Aspas(_qtd) & "' ")
        strSQL.Append(", custo = '" & Aspas(_custo) & "'")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub
    ''' <summary>
    ''' Unlike EntraEst, this assigns qtd outright instead of adding to it, and locacao stays as it
    ''' was. It also rewrites atacado and the classification codes of product Codigo.
    ''' </summary>
    Public Sub EntraEst3()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" atacado = '" & Aspas(_Atacado) & "' ")
        strSQL.Append(", qtd = '" & Aspas(_qtd) & "' ")
        strSQL.Append(", cod_ncm = '" & Aspas(_cod_ncm) & "' ")
        strSQL.Append(", cod_gru = '" & Aspas(_codigoGru) & "' ")
        strSQL.Append(", codbarras = '" & Aspas(_codigoBar) & "' ")
        strSQL.Append(", cfop = '" & Aspas(_CFOP) & "' ")
        strSQL.Append(", cod_cest = '" & Aspas(_CEST) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Adds Qtd to stock and overwrites custo, margem and venda with the given values in the same
    ''' statement.
    ''' </summary>
    Public Sub AtualiEst()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        strSQL.Append(" qtd = qtd + '" & Aspas(_qtd) & "' ")
        strSQL.Append(", custo =  '" & Aspas(_custo) & "' ")
        strSQL.Append(", margem = '" & Aspas(_margem) & "'")
        strSQL.Append(", venda = '" & Aspas(_venda) & "'")
        strSQL.Append(" WHERE ")
        strSQL.Append(" codigo = '" & Aspas(_codigo) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    Public Sub AtuaPrecos()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        ' With no WHERE clause, every product's margem is multiplied by the factor in Margem. For
        ' example, margem 40 with Margem "1.10" becomes 44. venda stays as it was until
        ' AtuaPrecos3 or AtuaPrecos2 recomputes it.
        strSQL.Append(" margem = margem * '" & Aspas(Trim(_margem)) & "' ")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub
    Public Sub AtuaPrecos3()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        ' Recomputes the retail price of every product, treating margem as a percentage. For
        ' example, custo 50 and margem 30 give 50 * 1.3 = 65.
        strSQL.Append(" venda = custo * (1 + (margem/100))")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub
    Public Sub AtuaPrecos2()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        ' Applies the same formula as AtuaPrecos3, but only to product Codigo.
        strSQL.Append(" venda = custo * (1 + (margem/100)) where  codigo = '" & Aspas(_codigo) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    Public Sub AtuaPrecosLeituraNFe()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE produtos ")
        strSQL.Append(" SET ")
        ' Applies the same formula to every row whose codbarras equals CodigoBar, the key that
        ' EntraNFe also uses.
        strSQL.Append(" venda = custo * (1 + (margem/100)) where  codbarras = '" & Aspas(_codigoBar) & "'")
        Dim conBanco As New ClConBanco
        conBanco.ExecutaComando(strSQL.ToString())
    End Sub

    Public Function UltimoRegistro(ByVal nome As String) As SqlDataReader
        ' Returns every product ordered by descending codigo, so the first row read holds the
        ' highest code.
        Dim strSQL As String = "select Descricao,codigo from Produtos order by codigo desc"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function

    Public Function PesqProd(ByVal nome As String) As SqlDataReader
        ' Returns only active products. PesqProdTodos below runs the same lookup without the
        ' status filter. PesqProdCAux and PesqProdBarras look up by cod_aux and codBarras instead.
        Dim strSQL As String = "select * from Produtos where codigo = '" & Aspas(Trim(nome)) + "' and estatus = 'A'"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function

    Public Function PesqProdTodos(ByVal nome As String) As SqlDataReader
        Dim strSQL As String = "select * from Produtos where codigo = '" & Aspas(Trim(nome)) + "'"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function
    Public Function PesqProdCAux(ByVal nome As String) As SqlDataReader
        Dim strSQL As String = "select * from Produtos where cod_aux = '" & Aspas(Trim(nome)) + "'"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function

    Public Function PesqProdBarras(ByVal nome As String) As SqlDataReader
        Dim strSQL As String = "select * from Produtos where codBarras = '" & Aspas(Trim(nome)) + "'"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function


    Public Function PesqNCM(ByVal nome As String) As SqlDataReader
        Dim strSQL As String = "select * from TabNcm where codigo = '" & Aspas(Trim(nome)) + "'"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function

    Public Function PesqCEST(ByVal nome As String) As SqlDataReader
        ' The argument is matched against TabCEST's ncm column, so one call can return several
        ' rows.
        Dim strSQL As String = "select * from TabCEST where ncm = '" & Aspas(Trim(nome)) + "'"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function

    '--------acerta locacao negativa
    Public Function AcertaLocacao(ByVal nome As String) As SqlDataReader
        ' Folds a negative locacao into qtd for every product. For example, qtd 10 and locacao -3
        ' become qtd 7 and locacao 0, so the combined stock stays 7. Rows with locacao zero or
        ' above are untouched.
        Dim strSQL As String = "update Produtos set qtd = qtd + locacao, locacao = 0 where locacao < 0"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function
    Public Function AcertaVNCM(ByVal nome As String) As SqlDataReader
        ' Sets impost1 to the trimmed argument on the TabNCM row whose sequencia equals the
        ' Sequencia property, which must be set beforehand.
        Dim strSQL As String = "update TabNCM set impost1 = '" & Aspas(Trim(nome)) & "' where sequencia = '" & Aspas(Trim(_Sequencia)) & "'"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function
    '-------------- acerta locacao negativa produto
    Public Function AcertaLocProduto(ByVal nome As String) As SqlDataReader
        ' Applies the same correction as AcertaLocacao, limited to the product whose cod_aux
        ' equals the argument.
        Dim strSQL As String = "update Produtos set qtd = qtd + locacao, locacao = 0 where locacao < 0 and cod_aux = '" & Aspas(Trim(nome)) & "'"
        Dim conBanco As New ClConBanco
        Return conBanco.RetornaDataReader(strSQL)
    End Function

    ''' <summary>
    ''' Doubles every single quote so the value stays inside one SQL string literal; for example,
    ''' D'AGUA becomes D''AGUA. No other character is changed. Nothing is returned as Nothing, and
    ''' the callers' &amp; then yields ''.
    ''' </summary>
    Private Shared Function Aspas(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns a possibly dotted name into bracketed identifiers. Each part is trimmed, and any ]
    ''' inside it is doubled. For example, " TabNCM . Descricao " becomes [TabNCM].[Descricao], and
    ''' a]b becomes [a]]b]. An empty name yields [].
    ''' </summary>
    Private Shared Function Coluna(ByVal nome As String) As String
        Dim partes() As String = Trim(nome).Split("."c)
        For i As Integer = 0 To partes.Length - 1
            partes(i) = "[" & partes(i).Trim().Replace("]", "]]") & "]"
        Next
        Return String.Join(".", partes)
    End Function

End Class
