' Holds the fields of one purchase order (compra) and its item lines (det_compra), and turns them
' into SQL text for SQL Server. That text goes to ClConBanco, which runs it as a DataSet query, a
' SqlDataReader query or a command. Callers must fill the properties first, because most methods
' read these fields rather than their arguments. Order state lives in the data: controle ' ' marks
' an open order until ConfCompra sets '*', and TransfPedido and PedOrcamento set estatus to 'P' or
' 'O'. The header and its lines are written, changed and deleted by separate methods.
Imports System.Data.SqlClient
Imports System.Text

Public Class ClnCompra

    ''' <summary>
    ''' Order number that links the compra header to its det_compra lines. Every update, delete or
    ''' lookup by order reads it, and because it is an Integer it is appended as plain digits
    ''' without SqlTexto.
    ''' </summary>
    Private _NumPedido As Integer
    Private _FormaPgto As String
    Private _Nota As String
    Private _estatus As String
    Private _Disponivel As String
    Private _cond_ped As String
    Private _controle As String
    Private _CodPro As String
    ''' <summary>
    ''' Feeds two columns: the header's dataentrega in Gravar and Alterar, and the line's entrega in
    ''' GravarItem and AltDataEntrega. It is also the entrega filter of ListaItemEntrega.
    ''' </summary>
    Private _DataEnt As String
    ''' <summary>
    ''' Is the order date written by Gravar and Alterar, and also the lower date bound read by
    ''' Lista2, PRefCompra and LstCompraDet, so set it to the bound before those queries.
    ''' </summary>
    Private _Data As String
    Private _DataIni As String
    Private _DataFin As String
    Private _Data2 As String
    Private _Data3 As String
    Private _Data4 As String
    Private _Data5 As String
    Private _Data6 As String
    Private _Data7 As String
    Private _Data8 As String
    Private _DataCred As String
    Private _ValorCred As String
    Private _ValorOrig As String
    Private _valor As String
    Private _ICM As String
    Private _IPI As String
    Private _ISS As String
    Private _ValorSaida As String
    Private _ValorUnit As String
    Private _Cod_For As Integer
    Private _Cod_Usu As Integer

    Private _loc_prod As String
    Private _qtd_prod As String
    Private _qtd_entr As String

    Private _Observacao As String
    Private _Telefone As String
    Private _Representante As String

    ''' <summary>
    ''' Is the line number within an order for det_compra updates, deletes and lookups, but
    ''' AtuDtCompra compares it with ContasP.documento instead.
    ''' </summary>
    Private _Sequencia As String
    Private _DescontoP As String
    Private _DescontoV As String
    Private _Usuario As String
    Private _Descricao As String
    Private _TipoPedido As String
    Private _TpLan As String
    Private _Lanc As String

    Private _Codigo As String

    ''' <summary>
    ''' Text holding a day count; AtuDtCompra casts it to int inside the SQL.
    ''' </summary>
    Private _Dias As String

    ''' <summary>
    ''' Doubles every apostrophe so the value stays one SQL string literal. For example, D'AVILA
    ''' becomes D''AVILA, and the server reads it back as D'AVILA. Only text fields pass through
    ''' here; Integer fields are appended as digits.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Public Property Dias() As String
        Get
            Return _Dias
        End Get
        Set(ByVal value As String)
            _Dias = value
        End Set
    End Property

    Public Property Nota() As String
        Get
            Return _Nota
        End Get
        Set(ByVal value As String)
            _Nota = value
        End Set
    End Property


    Public Property TpLan() As String
        Get
            Return _TpLan
        End Get
        Set(ByVal value As String)
            _TpLan = value.ToUpper
        End Set
    End Property
    Public Property Lanc() As String
        Get
            Return _Lanc
        End Get
        Set(ByVal value As String)
            _Lanc = value.ToUpper
        End Set
    End Property

    Public Property Codigo() As String
        Get
            Return _Codigo
        End Get
        Set(ByVal value As String)
            _Codigo = value
        End Set
    End Property

    Public Property TipoPedido() As String
        Get
            Return _TipoPedido
        End Get
        Set(ByVal value As String)
            _TipoPedido = value.ToUpper
        End Set
    End Property
    Public Property Descricao() As String
        Get
            Return _Descricao
        End Get
        Set(ByVal value As String)
            _Descricao = value.ToUpper
        End Set
    End Property

    Public Property Usuario() As String
        Get
            Return _Usuario
        End Get
        Set(ByVal value As String)
            _Usuario = value
        End Set
    End Property

    Public Property Telefone() As String
        Get
            Return _Telefone
        End Get
        Set(ByVal value As String)
            _Telefone = value
        End Set
    End Property


    Public Property Representante() As String
        Get
            Return _Representante
        End Get
        Set(ByVal value As String)
            _Representante = value.ToUpper
        End Set
    End Property

    Public Property DescontoP() As String
        Get
            Return _DescontoP
        End Get
        Set(ByVal value As String)
            _DescontoP = value
        End Set
    End Property

    Public Property DescontoV() As String
        Get
            Return _DescontoV
        End Get
        Set(ByVal value As String)
            _DescontoV = value
        End Set
    End Property

    Public Property Sequencia() As String
        Get
            Return _Sequencia
        End Get
        Set(ByVal value As String)
            _Sequencia = value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Return _Observacao
        End Get
        Set(ByVal value As String)
            _Observacao = value
        End Set
    End Property

    Public Property DataCred() As String
        Get
            Return _DataCred
        End Get
        Set(ByVal value As String)
            _DataCred = value
        End Set
    End Property

    Public Property ValorCred() As String
        Get
            Return _ValorCred
        End Get
        Set(ByVal value As String)
            _ValorCred = value
        End Set
    End Property

    ''' <summary>
    ''' Upper bound of LstCompraDet's entrega range. ToUpper leaves the digits and separators of a
    ''' date text unchanged.
    ''' </summary>
    Public Property Data2() As String
        Get
            Return _Data2
        End Get
        Set(ByVal value As String)
            _Data2 = value.ToUpper
        End Set
    End Property

    Public Property Data3() As String
        Get
            Return _Data3
        End Get
        Set(ByVal value As String)
            _Data3 = value.ToUpper
        End Set
    End Property

    Public Property Data4() As String
        Get
            Return _Data4
        End Get
        Set(ByVal value As String)
            _Data4 = value.ToUpper
        End Set
    End Property

    Public Property Data5() As String
        Get
            Return _Data5
        End Get
        Set(ByVal value As String)
            _Data5 = value.ToUpper
        End Set
    End Property

    Public Property Data6() As String
        Get
            Return _Data6
        End Get
        Set(ByVal value As String)
            _Data6 = value.ToUpper
        End Set
    End Property

    Public Property Data7() As String
        Get
            Return _Data7
        End Get
        Set(ByVal value As String)
            _Data7 = value.ToUpper
        End Set
    End Property

    Public Property Data8() As String
        Get
            Return _Data8
        End Get
        Set(ByVal value As String)
            _Data8 = value.ToUpper
        End Set
    End Property

    Public Property DataFin() As String
        Get
            Return _DataFin
        End Get
        Set(ByVal value As String)
            _DataFin = value
        End Set
    End Property

    Public Property DataIni() As String
        Get
            Return _DataIni
        End Get
        Set(ByVal value As String)
            _DataIni = value
        End Set
    End Property

    Public Property ValorOrig() As String
        Get
            Return _ValorOrig
        End Get
        Set(ByVal value As String)
            _ValorOrig = value
        End Set
    End Property

    Public Property qtd_prod() As String
        Get
            Return _qtd_prod
        End Get
        Set(ByVal value As String)
            _qtd_prod = value
        End Set
    End Property

    Public Property loc_prod() As String
        Get
            Return _loc_prod
        End Get
        Set(ByVal value As String)
            _loc_prod = value
        End Set
    End Property

    Public Property qtd_entr() As String
        Get
            Return _qtd_entr
        End Get
        Set(ByVal value As String)
            _qtd_entr = value
        End Set
    End Property

    ''' <summary>
    ''' Read by every method that keys on the order, so set it before updating or reading lines. If
    ''' it is left at the default 0, those statements target order 0.
    ''' </summary>
    Public Property NumPedido() As Integer
        Get
            Return _NumPedido
        End Get
        Set(ByVal value As Integer)
            _NumPedido = value
        End Set
    End Property


    ''' <summary>
    ''' Written into compra.cod_for by Gravar and Alterar as digits inside quotes.
    ''' </summary>
    Public Property cod_for() As Integer
        Get
            Return _Cod_For
        End Get
        Set(ByVal value As Integer)
            _Cod_For = value
        End Set
    End Property

    ''' <summary>
    ''' The backing field is an Integer while this property is a String. The setter converts the
    ''' text, so non-numeric input raises an InvalidCastException, and the getter returns the number
    ''' as text.
    ''' </summary>
    Public Property Cod_Usu() As String
        Get
            Return _Cod_Usu
        End Get
        Set(ByVal value As String)
            _Cod_Usu = value
        End Set
    End Property

    Public Property CodPro() As String
        Get
            Return _CodPro
        End Get
        Set(ByVal value As String)
            _CodPro = value
        End Set
    End Property

    Public Property DataEnt() As String
        Get
            Return _DataEnt
        End Get
        Set(ByVal value As String)
            _DataEnt = value.ToUpper
        End Set
    End Property

    Public Property Data() As String
        Get
            Return _Data
        End Get
        Set(ByVal value As String)
            _Data = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Like every setter here that calls ToUpper, this stores an uppercase copy, and a Nothing
    ''' value raises a NullReferenceException. Uppercasing lets input such as 'p' match the 'P' that
    ''' Lista2 and ListaEntrega filter on.
    ''' </summary>
    Public Property Estatus() As String
        Get
            Return _estatus
        End Get
        Set(ByVal value As String)
            _estatus = value.ToUpper
        End Set
    End Property

    Public Property Disponivel() As String
        Get
            Return _Disponivel
        End Get
        Set(ByVal value As String)
            _Disponivel = value.ToUpper
        End Set
    End Property

    Public Property Cond_Ped() As String
        Get
            Return _cond_ped
        End Get
        Set(ByVal value As String)
            _cond_ped = value.ToUpper
        End Set
    End Property

    Public Property Controle() As String
        Get
            Return _controle
        End Get
        Set(ByVal value As String)
            _controle = value.ToUpper
        End Set
    End Property

    Public Property formapgto() As String
        Get
            Return _FormaPgto
        End Get
        Set(ByVal value As String)
            _FormaPgto = value.ToUpper
        End Set
    End Property


    ''' <summary>
    ''' Header total written by Gravar and Alterar; TransfPedido only changes an order whose stored
    ''' valor is above zero.
    ''' </summary>
    Public Property valor() As String
        Get
            Return _valor
        End Get
        Set(ByVal value As String)
            _valor = value
        End Set
    End Property

    Public Property ICM() As String
        Get
            Return _ICM
        End Get
        Set(ByVal value As String)
            _ICM = value
        End Set
    End Property

    Public Property Ipi() As String
        Get
            Return _IPI
        End Get
        Set(ByVal value As String)
            _IPI = value
        End Set
    End Property

    Public Property Iss() As String
        Get
            Return _ISS
        End Get
        Set(ByVal value As String)
            _ISS = value
        End Set
    End Property

    Public Property valorSaida() As String
        Get
            Return _ValorSaida
        End Get
        Set(ByVal value As String)
            _ValorSaida = value
        End Set
    End Property

    ''' <summary>
    ''' Written as the line's valor column in GravarItem; the header's value comes from the valor
    ''' property instead.
    ''' </summary>
    Public Property ValorUni() As String
        Get
            Return _ValorUnit
        End Get
        Set(ByVal value As String)
            _ValorUnit = value
        End Set
    End Property

    ''' <summary>
    ''' Lists the open orders (controle ' ') of one supplier, newest first. strDescricao is compared
    ''' with compra.cod_for, not with a name. The join to fornecedor drops orders whose supplier row
    ''' is missing, and ConfCompra's '*' removes an order from this list.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" SELECT  compra.numpedido as Pedido, compra.data as Data, compra.Representante, compra.valor")
        sb.Append(" FROM compra, fornecedor ")
        sb.Append(" WHERE compra.controle = ' ' and compra.cod_for = fornecedor.cod_for and  compra.cod_for = '" & SqlTexto(strDescricao) & "' order by Pedido desc")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function
    ''' <summary>
    ''' Lists open orders with estatus 'P' dated on or after _Data whose supplier razao starts with
    ''' strDescricao, because % is appended after it. For example, "SAN" matches "SANTOS LTDA". Set
    ''' Data before calling.
    ''' </summary>
    Public Function Lista2(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        ' The last column is the value net of descontoval, the discount's amount. For example,
        ' valor 200 with descontoval 10 gives 190. The column has no alias.
        sb.Append(" SELECT  compra.numpedido, compra.data, fornecedor.razao, fornecedor.telefone, fornecedor.endereco, compra.valor, compra.descontoval, (compra.valor - compra.descontoval)")
        sb.Append(" FROM compra, fornecedor ")
        sb.Append(" WHERE compra.controle = ' ' and compra.estatus = 'P' and compra.cod_for = fornecedor.cod_for and compra.data >= '" & SqlTexto(_Data) & "' and fornecedor.razao like '" & SqlTexto(strDescricao) & "%' order by compra.data, compra.numpedido desc")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function

    ''' <summary>
    ''' Returns one row per order that still has undelivered quantity due on the date in
    ''' strDescricao. A line qualifies while qtdent &lt; qtd, for example 4 of 10 delivered, and its
    ''' header must be open with estatus 'P', cond_ped 'E' and disponivel 'D'. GROUP BY folds an
    ''' order's several qualifying lines into one row, and higher tipopedido values come first.
    ''' </summary>
    Public Function ListaEntrega(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" SELECT  det_compra.numpedido as Pedido, fornecedor.nome as Fornecedor, fornecedor.enderecoent as Endereco, compra.tipopedido")
        sb.Append(" FROM compra, fornecedor, det_compra ")
        sb.Append(" WHERE compra.controle = ' ' and compra.estatus = 'P'  and det_compra.numpedido = compra.numpedido and compra.cod_for = fornecedor.cod_for and det_compra.entrega = '" & SqlTexto(strDescricao) & "' and det_compra.qtdent < det_compra.qtd  and compra.cond_ped = 'E' and compra.disponivel = 'D' group by det_compra.numpedido, fornecedor.nome, fornecedor.enderecoent, compra.tipopedido order by compra.tipopedido desc")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function

    ''' <summary>
    ''' Item grid for one order, newest line first. Qtd adds qtdloc to qtd, and ipi and iss appear
    ''' as Frete and Descarga. Total is Qtd times (valor + ipi + iss − descontov): for example, qtd
    ''' 3, qtdloc 2, valor 10, ipi 1, iss 0.5 and descontov 2 give 5 × 9.5 = 47.5.
    ''' </summary>
    Public Function ListaItens(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" SELECT  det_compra.sequencia as Seq, produtos.descricao as Descricao, produtos.unidade as Unid, (det_compra.qtd + det_compra.qtdloc) as Qtd, det_compra.valor as Valor, det_compra.ipi as Frete, det_compra.iss as Descarga, det_compra.descontov as Desconto, (((det_compra.qtd + det_compra.qtdloc) * ((det_compra.valor + det_compra.ipi + det_compra.iss)- det_compra.descontov))) as Total, det_compra.qtdent as Entregue, det_compra.estatus as Sit, det_compra.observacao as Observacao, det_compra.cod_pro as Codigo")
        sb.Append(" FROM det_compra, produtos ")
        sb.Append(" WHERE numpedido = '" & SqlTexto(Trim(strDescricao)) & "' and det_compra.cod_pro = produtos.codigo order by det_compra.sequencia desc")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function
    ''' <summary>
    ''' Lists the lines of one order due on _DataEnt. The # column is what remains to deliver, qtd −
    ''' qtdent, so 10 ordered with 4 delivered shows 6. Unlike ListaItens, qtdloc is not counted
    ''' here. Set DataEnt first.
    ''' </summary>
    Public Function ListaItemEntrega(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" SELECT  det_compra.sequencia as Seq, produtos.descricao, det_compra.qtd, (det_compra.qtd - det_compra.qtdent) as #, det_compra.cod_pro")
        sb.Append(" FROM det_compra, produtos ")
        sb.Append(" WHERE numpedido = '" & SqlTexto(Trim(strDescricao)) & "' and det_compra.cod_pro = produtos.codigo and det_compra.entrega = '" & SqlTexto(_DataEnt) & "'")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function

    ''' <summary>
    ''' Lists all orders, open or confirmed, dated on or after the date in strDescricao, with
    ''' controle included so the caller can tell them apart. Rows are sorted by date ascending and,
    ''' within a date, by number descending.
    ''' </summary>
    Public Function ListaCompra(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" SELECT  compra.numpedido, compra.data, fornecedor.nomefantasia, compra.representante, compra.telefone, compra.Controle, compra.dataentrega, compra.nota")
        sb.Append(" FROM compra, fornecedor ")
        sb.Append(" WHERE  compra.data >= '" & SqlTexto(Trim(strDescricao)) & "' and compra.cod_for = fornecedor.cod_for order by data,numpedido desc")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function

    ''' <summary>
    ''' Inserts the order header from the fields. numpedido is not supplied here; UltimoRegistro
    ''' reads back the highest number. Every value, numbers included, is sent as a quoted literal
    ''' that SQL Server converts to the column's type, so text that fails conversion makes the
    ''' insert fail.
    ''' </summary>
    Public Sub Gravar()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" INSERT INTO Compra ")
        sb.Append(" ( ")
        sb.Append(" data ")
        sb.Append(", dataentrega ")
        sb.Append(", cod_for ")
        sb.Append(", telefone ")
        sb.Append(", representante ")
        sb.Append(", cod_usu ")
        sb.Append(", valor ")
        sb.Append(", estatus ")
        sb.Append(", controle ")
        sb.Append(", cond_ped ")
        sb.Append(", tipopedido ")
        ' descontoval takes DescontoV and descontoper takes DescontoP. Lista2 later subtracts
        ' descontoval from the value.
        sb.Append(", descontoval ")
        sb.Append(", descontoper ")
        sb.Append(", observacao ")
        sb.Append(", disponivel ")
        sb.Append(", nota ")
        sb.Append(" ) ")
        sb.Append(" VALUES ( ")
        sb.Append(" '" & SqlTexto(_Data) & "' ")
        sb.Append(", '" & SqlTexto(_DataEnt) & "' ")
        ' _Cod_For and _Cod_Usu are Integers, so they render as digits and need no SqlTexto.
        sb.Append(", '" & _Cod_For & "'")
        sb.Append(", '" & SqlTexto(_Telefone) & "'")
        sb.Append(", '" & SqlTexto(_Representante) & "'")
        sb.Append(", '" & _Cod_Usu & "'")
        sb.Append(", '" & SqlTexto(_valor) & "' ")
        sb.Append(", '" & SqlTexto(_estatus) & "' ")
        sb.Append(", '" & SqlTexto(_controle) & "' ")
        sb.Append(", '" & SqlTexto(_cond_ped) & "' ")
        sb.Append(", '" & SqlTexto(_TipoPedido) & "' ")
        sb.Append(", '" & SqlTexto(_DescontoV) & "' ")
        sb.Append(", '" & SqlTexto(_DescontoP) & "' ")
        sb.Append(", '" & SqlTexto(_Observacao) & "' ")
        sb.Append(", '" & SqlTexto(_Disponivel) & "' ")
        sb.Append(", '" & SqlTexto(_Nota) & "' ")

        sb.Append(" ); ")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Inserts one line under the order in _NumPedido, so set NumPedido to the header's number
    ''' first. loc_prod goes to qtdloc, qtd_prod to qtd, qtd_entr to qtdent, and ValorUni to valor.
    ''' Ipi and Iss fill the columns ListaItens shows as Frete and Descarga. sequencia is not
    ''' supplied here, though later updates and deletes key on it.
    ''' </summary>
    Public Sub GravarItem()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" INSERT INTO det_compra ")
        sb.Append(" ( ")
        sb.Append(" numpedido ")
        sb.Append(", cod_pro ")
        sb.Append(", qtdloc ")
        sb.Append(", qtd ")
        sb.Append(", qtdent ")
        sb.Append(", estatus ")
        sb.Append(", valor ")
        sb.Append(", icm ")
        sb.Append(", ipi ")
        sb.Append(", iss ")
        sb.Append(", descontop ")
        sb.Append(", descontov ")
        sb.Append(", entrega ")
        sb.Append(", observacao ")
        sb.Append(" ) ")
        sb.Append(" VALUES ( ")
        sb.Append(" '" & _NumPedido & "'")
        sb.Append(", '" & SqlTexto(_CodPro) & "' ")

        sb.Append(", '" & SqlTexto(_loc_prod) & "' ")
        sb.Append(", '" & SqlTexto(_qtd_prod) & "' ")
        sb.Append(", '" & SqlTexto(_qtd_entr) & "' ")

        sb.Append(", '" & SqlTexto(_estatus) & "' ")
        sb.Append(", '" & SqlTexto(_ValorUnit) & "' ")
        sb.Append(", '" & SqlTexto(_ICM) & "' ")
        sb.Append(", '" & SqlTexto(_IPI) & "' ")
        sb.Append(", '" & SqlTexto(_ISS) & "' ")
        sb.Append(", '" & SqlTexto(_DescontoP) & "' ")
        sb.Append(", '" & SqlTexto(_DescontoV) & "' ")
        sb.Append(", '" & SqlTexto(_DataEnt) & "' ")
        sb.Append(", '" & SqlTexto(_Observacao) & "' ")
        sb.Append(" ); ")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Rewrites the editable header columns of order _NumPedido and leaves estatus, controle,
    ''' cod_usu and the discounts alone; DescPedido, ConfCompra, TransfPedido and PedOrcamento
    ''' change those. Every listed field is written, so a field left unset still overwrites its
    ''' column.
    ''' </summary>
    Public Sub Alterar()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" UPDATE Compra ")
        sb.Append(" SET ")
        sb.Append(" cod_for = '" & _Cod_For & "' ")
        sb.Append(", valor = '" & SqlTexto(_valor) & "' ")
        sb.Append(", dataentrega = '" & SqlTexto(_DataEnt) & "' ")
        sb.Append(", telefone = '" & SqlTexto(_Telefone) & "' ")
        sb.Append(", representante = '" & SqlTexto(_Representante) & "' ")
        sb.Append(", data = '" & SqlTexto(_Data) & "' ")
        sb.Append(", cond_ped = '" & SqlTexto(_cond_ped) & "' ")
        sb.Append(", tipopedido = '" & SqlTexto(_TipoPedido) & "' ")
        sb.Append(", observacao = '" & SqlTexto(_Observacao) & "' ")
        sb.Append(", disponivel = '" & SqlTexto(_Disponivel) & "' ")
        sb.Append(", nota = '" & SqlTexto(_Nota) & "' ")

        sb.Append(" WHERE ")
        sb.Append(" numpedido = '" & _NumPedido & "' ")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub
    ''' <summary>
    ''' Writes only the header's discount value and percentage for order _NumPedido, leaving every
    ''' other header column as stored.
    ''' </summary>
    Public Sub DescPedido()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" UPDATE Compra ")
        sb.Append(" SET ")
        sb.Append(" descontoval = '" & SqlTexto(_DescontoV) & "' ")
        sb.Append(", descontoper = '" & SqlTexto(_DescontoP) & "' ")
        sb.Append(" WHERE ")
        sb.Append(" numpedido = '" & _NumPedido & "' ")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Moves one line, picked by NumPedido plus Sequencia, to the delivery date in DataEnt. Because
    ''' ListaEntrega and ListaItemEntrega filter on entrega, the line then appears under the new
    ''' date.
    ''' </summary>
    Public Sub AltDataEntrega()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" UPDATE det_Compra ")
        sb.Append(" SET ")
        sb.Append(" entrega = '" & SqlTexto(_DataEnt) & "' ")
        sb.Append(" WHERE ")
        sb.Append(" numpedido = '" & _NumPedido & "' and sequencia = '" & SqlTexto(_Sequencia) & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Rewrites the quantities and value discount of one line. descontop is not touched, so the
    ''' percentage stored by GravarItem stays.
    ''' </summary>
    Public Sub AltDetPed()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" UPDATE det_Compra ")
        sb.Append(" SET ")
        sb.Append(" qtdloc = '" & SqlTexto(_loc_prod) & "' ")
        sb.Append(", qtd = '" & SqlTexto(_qtd_prod) & "' ")
        sb.Append(", qtdent = '" & SqlTexto(_qtd_entr) & "' ")
        sb.Append(", descontov = '" & SqlTexto(_DescontoV) & "' ")
        sb.Append(" WHERE ")
        sb.Append(" numpedido = '" & _NumPedido & "' and sequencia = '" & SqlTexto(_Sequencia) & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub
    ''' <summary>
    ''' Subtracts qtd_entr from the stored delivered quantity: for example, qtdent 8 minus 3 leaves
    ''' 5, which can put the line back under ListaEntrega's qtdent &lt; qtd test. It keys on
    ''' cod_pro, not sequencia, so every line of that product in the order is reduced by the same
    ''' amount. Since the server subtracts from the stored value, repeating the call subtracts
    ''' again.
    ''' </summary>
    Public Sub DevQtdPed()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" UPDATE det_Compra ")
        sb.Append(" SET ")
        sb.Append(" qtdent = qtdent - '" & SqlTexto(_qtd_entr) & "' ")
        sb.Append(" WHERE ")
        sb.Append(" numpedido = '" & _NumPedido & "' and cod_pro = '" & SqlTexto(_CodPro) & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub
    ''' <summary>
    ''' Sets one line's estatus. LstCompraDet lists only lines whose estatus is a single space, so
    ''' any other code drops the line from it.
    ''' </summary>
    Public Sub EsperaItem()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" UPDATE det_Compra ")
        sb.Append(" SET ")
        sb.Append(" estatus = '" & SqlTexto(_estatus) & "' ")
        sb.Append(" WHERE ")
        sb.Append(" numpedido = '" & _NumPedido & "' and sequencia = '" & SqlTexto(_Sequencia) & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Marks the order confirmed with controle '*', which removes it from Lista, Lista2 and
    ''' ListaEntrega, since all three filter on controle ' '.
    ''' </summary>
    Public Sub ConfCompra()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" UPDATE compra ")
        sb.Append(" SET ")
        sb.Append(" controle = '*' ")
        sb.Append(" WHERE ")
        sb.Append(" numpedido = '" & _NumPedido & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Deletes one line, matched on both its sequencia and its order number.
    ''' </summary>
    Public Sub ExcluirItem()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" delete from det_Compra ")
        sb.Append(" WHERE ")
        sb.Append(" sequencia = '" & SqlTexto(_Sequencia) & "' and numpedido = '" & _NumPedido & "' ")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Deletes a product's lines across every order; Nome is the product code matched against
    ''' cod_pro.
    ''' </summary>
    Public Sub ExcItensDet(ByVal Nome As String)
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" DELETE FROM det_compra ")
        sb.Append(" WHERE cod_pro = '" & SqlTexto(Trim(Nome)) & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Deletes all lines of the order in Nome but not its header; ExcluirPedido removes the header
    ''' in a separate call.
    ''' </summary>
    Public Sub ExcluirItensPed(ByVal Nome As String)
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" DELETE FROM det_Compra ")
        sb.Append(" WHERE numpedido = '" & SqlTexto(Trim(Nome)) & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub


    ''' <summary>
    ''' Deletes only the header row; lines of that order stay in det_compra unless ExcluirItensPed
    ''' is called too.
    ''' </summary>
    Public Sub ExcluirPedido(ByVal Nome As String)
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" DELETE FROM Compra ")
        sb.Append(" WHERE numpedido = '" & SqlTexto(Trim(Nome)) & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Ignores its argument and reads every order number in descending order, so the first row read
    ''' holds the highest number.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "select numpedido from Compra order by numpedido desc"

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function

    ''' <summary>
    ''' Reads every header column for the order number in nome.
    ''' </summary>
    Public Function PesquisaVenda(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "select * from Compra where numpedido = '" & SqlTexto(Trim(nome)) & "'"

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function

    ''' <summary>
    ''' Reads one line: sequencia comes from the argument, and numpedido from _NumPedido, appended
    ''' unquoted as an Integer. Set NumPedido first.
    ''' </summary>
    Public Function PesquisaItemPed(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "select * from det_compra where sequencia = '" & SqlTexto(Trim(nome)) & "' and numpedido = " & _NumPedido

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function

    ''' <summary>
    ''' Order total in wTotP, summed over lines as (qtd + qtdloc) × (valor + ipi − descontov). iss
    ''' is left out, so the ListaItens example line gives 5 × 9 = 45, not 47.5. SUM over an order
    ''' with no lines yields NULL, not 0.
    ''' </summary>
    Public Function TotalPedido(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "select sum((qtd+qtdloc) * ((valor+ipi) - descontov)) as wTotP from det_compra where numpedido = '" & SqlTexto(Trim(nome)) & "'"

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function

    ''' <summary>
    ''' Sum of the column ListaItens shows as Frete, returned as wTotiPi: (qtd + qtdloc) × ipi,
    ''' which is 5 × 1 = 5 for the example line. It is NULL when the order has no lines.
    ''' </summary>
    Public Function TotalFrete(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "select sum((qtd+qtdloc) * ipi) as wTotiPi from det_compra where numpedido = '" & SqlTexto(Trim(nome)) & "'"

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function
    ''' <summary>
    ''' Same sum for the Descarga column, returned as wTotiss: 5 × 0.5 = 2.5 for the example line.
    ''' </summary>
    Public Function TotalDescarga(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "select sum((qtd+qtdloc) * iss) as wTotiss from det_compra where numpedido = '" & SqlTexto(Trim(nome)) & "'"

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function

    ''' <summary>
    ''' Deletes caixa rows whose documento equals the given text and whose valorsaida is positive,
    ''' leaving rows with zero or negative valorsaida. The statement runs through RetornaDataReader
    ''' rather than ExecutaComando.
    ''' </summary>
    Public Function CancePgPedido(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "delete from caixa where documento = '" & SqlTexto(Trim(nome)) & "' and valorsaida > 0"

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function


    ''' <summary>
    ''' Sets estatus 'P' only when the order's stored valor is above zero; an order with valor 0
    ''' keeps its current status. Lista2 and ListaEntrega only show orders in 'P'.
    ''' </summary>
    Public Function TransfPedido(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "update compra set estatus = 'P' where numpedido = '" & SqlTexto(Trim(nome)) & "' and valor > 0"

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function
    ''' <summary>
    ''' Sets estatus 'O' with no value condition, which also takes the order out of Lista2 and
    ''' ListaEntrega.
    ''' </summary>
    Public Function PedOrcamento(ByVal nome As String) As SqlDataReader
        Dim st As String
        st = "update compra set estatus = 'O' where numpedido = '" & SqlTexto(Trim(nome)) & "'"

        Dim cls As New ClConBanco
        Return cls.RetornaDataReader(st)
    End Function
    ''' <summary>
    ''' Adds Dias days to data and datapgto on every ContasP row whose documento equals Sequencia.
    ''' In SQL Server, datetime + int adds days, so Dias "15" moves the 10th to the 25th and "-5"
    ''' moves it five days back. Non-numeric Dias makes the CAST fail and the statement changes
    ''' nothing.
    ''' </summary>
    Public Sub AtuDtCompra()
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" update ContasP set data = data + CAST('" & SqlTexto(_Dias) & "' AS int), datapgto = datapgto + CAST('" & SqlTexto(_Dias) & "' AS int) where documento = '" & SqlTexto(_Sequencia) & "'")
        stSQL = sb.ToString
        Dim cls As New ClConBanco
        cls.ExecutaComando(stSQL)
    End Sub

    ''' <summary>
    ''' Lists the lines of every order whose nota equals strDescricao, so orders sharing one nota
    ''' all appear. Produto is looked up per line from cod_pro.
    ''' </summary>
    Public Function PCinCompra(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" select Compra.numPedido as Pedido,Compra.Data, Det_Compra.estatus, Det_Compra.cor, Det_Compra.produto as Referencia, (select descricao from Produtos where Produtos.codigo = Det_Compra.cod_pro) as Produto, Det_Compra.qtd, det_compra.valor as Custo, Fornecedor.nomefantasia as Fornecedor")
        sb.Append(" from Compra, Det_Compra, fornecedor ")
        sb.Append(" where Det_Compra.numPedido = Compra.numPedido and Compra.cod_for = Fornecedor.cod_For and Compra.nota = '" & SqlTexto(Trim(strDescricao)) & "'")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function
    ''' <summary>
    ''' Lists lines whose produto equals the reference in strDescricao, from orders dated on or
    ''' after Data. The Produto subquery is the same for every row, looked up by
    ''' Produtos.Referencia. It must yield at most one distinct descricao, or SQL Server rejects the
    ''' query.
    ''' </summary>
    Public Function PRefCompra(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" select Compra.numPedido as Pedido,Compra.Data, Det_Compra.estatus, Det_Compra.cor, Det_Compra.produto as Referencia, (select descricao from Produtos where Produtos .Referencia = '" & SqlTexto(Trim(strDescricao)) & "' group by descricao) as Produto, Det_Compra.qtd, det_compra.valor as Custo, Fornecedor.nomefantasia as Fornecedor")
        sb.Append(" from Compra, Det_Compra, fornecedor ")

        sb.Append(" where Det_Compra.numPedido = Compra.numPedido and Compra.cod_for = Fornecedor.cod_For and Det_Compra.produto = '" & SqlTexto(Trim(strDescricao)) & "' and compra.data >= '" & SqlTexto(Trim(_Data)) & "'")

        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function


    ''' <summary>
    ''' Lists open lines (estatus ' ') of products in group strDescricao due between Data and Data2,
    ''' both ends included. The qtd column adds qtdloc.
    ''' </summary>
    Public Function LstCompraDet(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" select det_compra.numpedido as Pedido, det_compra.cod_pro as Codigo, produtos.descricao , Produtos.referencia , (det_compra.qtd + det_compra.qtdloc) as qtd, det_compra.valor, Fornecedor.razao as Fornecedor, det_compra.entrega As Programada")
        sb.Append(" from Det_Compra, Fornecedor,compra,Produtos")
        sb.Append(" where Det_Compra.numPedido = Compra.numPedido and Compra.cod_for = Fornecedor.cod_For and Det_Compra.cod_pro = Produtos.codigo and  Produtos.cod_gru  = '" & SqlTexto(strDescricao) & "' and det_compra.entrega >= '" & SqlTexto(_Data) & "' and det_compra.entrega <= '" & SqlTexto(_Data2) & "' and det_compra.estatus = ' '")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function
    ''' <summary>
    ''' Returns one row per product group with three figures. Est_Atual is stock on hand, the sum of
    ''' produtos.qtd. Compra is the quantity bought on orders dated DataIni to DataFin, summing
    ''' det_compra.qtd only, without qtdloc. Vendas is the quantity on Pedido orders in the same
    ''' range. isnull turns a sum over no rows into 0.
    ''' </summary>
    Public Function LstCompra(ByRef strDescricao As String) As DataSet
        Dim sb As New StringBuilder
        Dim stSQL As String
        sb.Append(" select GrupoPro.cod_gru  as Cod, GrupoPro.Grupo as Descricao, isnull((Select sum(produtos.qtd) from produtos where  produtos.cod_gru  = GrupoPro.cod_gru  ),0) as Est_Atual, isnull((Select sum(det_compra.qtd) from Det_Compra ,produtos,Compra  where Det_Compra.cod_pro  = produtos.codigo and produtos.cod_gru = GrupoPro.cod_gru  and Det_Compra.numPedido = Compra.numPedido and Compra.data  >= '" & SqlTexto(_DataIni) & "' and Compra.data  <= '" & SqlTexto(_DataFin) & "'),0) as Compra, isnull((Select sum(Det_Pedido.qtd) from Det_Pedido ,produtos,Pedido  where Det_Pedido.cod_pro  = produtos.codigo and produtos.cod_gru  = GrupoPro.cod_gru and Det_Pedido.numPedido = Pedido.numPedido and pedido.data >= '" & SqlTexto(_DataIni) & "' and pedido.data <= '" & SqlTexto(_DataFin) & "'),0) as Vendas")
        ' Each isnull-wrapped sum is 0 or more unless stored quantities are negative, so this
        ' filter keeps every group whose stock or purchase total is not below zero.
        sb.Append(" from GrupoPro  where (isnull((Select sum(produtos.qtd) from produtos where  produtos.cod_gru  = GrupoPro.cod_gru  ),0) >=0   or isnull((Select sum(det_compra.qtd) from Det_Compra ,produtos,Compra  where Det_Compra.cod_pro  = produtos.codigo and produtos.cod_gru = GrupoPro.cod_gru  and Det_Compra.numPedido = Compra.numPedido and Compra.data  >= '" & SqlTexto(_DataIni) & "' and Compra.data  <= '" & SqlTexto(_DataFin) & "'),0) >=0 )")
        sb.Append(" group by GrupoPro.cod_gru, GrupoPro.grupo")
        stSQL = sb.ToString()
        Dim cls As New ClConBanco
        Return cls.RetornaDataSet(stSQL)
    End Function

End Class
