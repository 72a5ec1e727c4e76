Imports System.Text

''' <summary>
''' Carries the values of one note header or one item as text and runs the TabNFE and Det_TabNFe
''' statements. Items point to their header through TabNFeSeq, which GravarItem and ExcluirItem fill
''' from NUMNFe. A header is created with Gravar, its new Sequencia can be read back with
''' UltimoRegistro, and items are then written with NUMNFe set to that number.
''' </summary>
Public Class ClnNFe

    ''' <summary>
    ''' Every value is kept as a string and copied into the SQL as quoted text. Numbers and dates
    ''' must therefore already be in a form the database can convert, such as a decimal separator it
    ''' accepts.
    ''' </summary>
    Private _Data As String
    Private _DataEmissao As String
    Private _DataSaida As String
    Private _estatus As String
    Private _Usuario As String
    Private _Produto As String
    Private _Qtd As String
    Private _Desconto As String
    Private _ICM As String
    Private _IPI As String
    Private _NCM As String
    Private _EAN As String
    Private _Unidade As String
    Private _Valor As String
    Private _NUMNFe As String
    Private _Sequencia As String
    Private _Observacao As String


    Public Property Produto() As String
        Get
            Return _Produto
        End Get
        Set(ByVal value As String)
            ' Product, NCM, dates and status are upper-cased on assignment, while quantities and
            ' prices are kept exactly as given. Assigning Nothing to any of the upper-casing
            ' properties throws at ToUpper.
            _Produto = value.ToUpper
        End Set
    End Property

    Public Property Qtd() As String
        Get
            Return _Qtd
        End Get
        Set(ByVal value As String)
            _Qtd = value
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
    Public Property ICM() As String
        Get
            Return _ICM
        End Get
        Set(ByVal value As String)
            _ICM = value
        End Set
    End Property
    Public Property IPI() As String
        Get
            Return _IPI
        End Get
        Set(ByVal value As String)
            _IPI = value
        End Set
    End Property

    Public Property Valor() As String
        Get
            Return _Valor
        End Get
        Set(ByVal value As String)
            _Valor = value
        End Set
    End Property

    Public Property Unidade() As String
        Get
            Return _Unidade
        End Get
        Set(ByVal value As String)
            _Unidade = value
        End Set
    End Property


    Public Property NCM() As String
        Get
            Return _NCM
        End Get
        Set(ByVal value As String)
            _NCM = value.ToUpper
        End Set
    End Property

    Public Property NUMNFe() As String
        Get
            Return _NUMNFe
        End Get
        Set(ByVal value As String)
            _NUMNFe = value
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

    Public Property Data() As String
        Get
            Return _Data
        End Get
        Set(ByVal value As String)
            _Data = value.ToUpper

        End Set
    End Property

    Public Property DataEmissao() As String
        Get
            Return _DataEmissao
        End Get
        Set(ByVal value As String)
            _DataEmissao = value.ToUpper
        End Set
    End Property

    Public Property DataSaida() As String
        Get
            Return _DataSaida
        End Get
        Set(ByVal value As String)
            _DataSaida = value.ToUpper
        End Set
    End Property

    Public Property Estatus() As String
        Get
            Return _estatus
        End Get
        Set(ByVal value As String)
            _estatus = value.ToUpper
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

    Public Property Sequencia() As String
        Get
            Return _Sequencia
        End Get
        Set(ByVal value As String)
            _Sequencia = value
        End Set
    End Property

    ''' <summary>
    ''' Doubles single quotes so each value fits inside a quoted SQL literal; for example, CAIXA
    ''' D'AGUA becomes CAIXA D''AGUA.
    ''' </summary>
    Private Shared Function Aspas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Lists all headers with the highest Sequencia first; no filter is applied.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT  TabNFE.Sequencia, TabNFE.Data, TabNFE.Nome, TabNFE.Valor, TabNFE.Documento")
        strSQL.Append(" FROM TabNFE  order by TabNFE.Sequencia desc")

        Dim conLista As New ClConBanco
        Return conLista.RetornaDataSet(strSQL.ToString)

    End Function

    ''' <summary>
    ''' Returns the items of the header whose Sequencia equals the trimmed text, highest item
    ''' sequence first. Total is qtd * (valor - Desconto), so the discount applies per unit: qtd 2,
    ''' valor 10 and Desconto 1 give 2 * 9 = 18. Callers see the aliased names (Seq, Descricao,
    ''' Unid, NCM, St) as the DataSet columns.
    ''' </summary>
    Public Function ListaItens(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append(" SELECT  Det_TabNFe.sequencia as Seq, Det_TabNFe.Produto as Descricao, Det_TabNFe.unidade as Unid, Det_TabNFe.qtd as Qtd, Det_TabNFe.valor as Valor, Det_TabNFe.Desconto, ((Det_TabNFe.qtd  * (Det_TabNFe.valor - Det_TabNFe.Desconto))) as Total, Det_TabNFe.CodNCM as NCM, Det_TabNFe.ICM, Det_TabNFe.IPI, Det_TabNFe.EAN, Det_TabNFe.Codigo, Det_TabNFe.Observacao, Det_TabNFe.Estatus as St")
        strSQL.Append(" FROM Det_TabNFe")
        strSQL.Append(" WHERE TabNFeSeq = '" & Aspas(Trim(strDescricao)) & "' order by seq desc")

        Dim conLista As New ClConBanco
        Return conLista.RetornaDataSet(strSQL.ToString)

    End Function

    ''' <summary>
    ''' Creates a header in which the single _Data value fills data, DataEmissao and DataSaida. Nome
    ''' is always the literal 'Padrão', and Documento, Valor and Transportadora start at 0.
    ''' Sequencia is not supplied here.
    ''' </summary>
    Public Sub Gravar()
        Dim strSQL As New StringBuilder
        strSQL.Append(" INSERT INTO TabNFE ")
        strSQL.Append(" ( ")
        strSQL.Append(" data ")
        strSQL.Append(", Nome ")
        strSQL.Append(", DataEmissao ")
        strSQL.Append(", DataSaida ")
        strSQL.Append(", Documento ")
        strSQL.Append(", Valor ")
        strSQL.Append(", UsuarioCria ")
        strSQL.Append(", Transportadora ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & Aspas(_Data) & "' ")
        strSQL.Append(", 'Padrão' ")
        strSQL.Append(", '" & Aspas(_Data) & "' ")
        strSQL.Append(", '" & Aspas(_Data) & "' ")
        strSQL.Append(", 0 ")
        strSQL.Append(", 0 ")
        strSQL.Append(", '" & Aspas(_Usuario) & "' ")
        strSQL.Append(", 0 ")
        strSQL.Append(" ); ")

        Dim conGravar As New ClConBanco
        conGravar.ExecutaComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' NUMNFe must hold the Sequencia of an existing header, because it is written into TabNFeSeq,
    ''' the column that ListaItens and ExcluirItem filter on. The codigo, indncm and iss columns
    ''' always receive '0'.
    ''' </summary>
    Public Sub GravarItem()
        Dim strSQL As New StringBuilder
        strSQL.Append(" INSERT INTO Det_TabNFe ")
        strSQL.Append(" ( ")
        strSQL.Append(" TabNFeSeq ")
        strSQL.Append(", codigo ")
        strSQL.Append(", produto ")
        strSQL.Append(", unidade ")
        strSQL.Append(", qtd ")
        strSQL.Append(", valor ")
        strSQL.Append(", desconto ")
        strSQL.Append(", icm ")
        strSQL.Append(", ipi ")
        strSQL.Append(", codncm ")
        strSQL.Append(", indncm ")
        strSQL.Append(", iss ")
        strSQL.Append(", ean ")
        strSQL.Append(", observacao ")
        strSQL.Append(", estatus ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & Aspas(_NUMNFe) & "'")
        strSQL.Append(", '0' ")
        strSQL.Append(", '" & Aspas(_Produto) & "' ")
        strSQL.Append(", '" & Aspas(_Unidade) & "' ")
        strSQL.Append(", '" & Aspas(_Qtd) & "' ")
        strSQL.Append(", '" & Aspas(_Valor) & "' ")
        strSQL.Append(", '" & Aspas(_Desconto) & "' ")
        strSQL.Append(", '" & Aspas(_ICM) & "' ")
        ' An empty or Nothing IPI is sent as '0', so IPI "" becomes '0'. No other value gets this
        ' default.
        strSQL.Append(", '" & Aspas(If(String.IsNullOrEmpty(_IPI), "0", _IPI)) & "' ")
        strSQL.Append(", '" & Aspas(_NCM) & "' ")
        strSQL.Append(", '0' ")
        strSQL.Append(", '0' ")
        strSQL.Append(", '" & Aspas(_EAN) & "' ")
        strSQL.Append(", '" & Aspas(_Observacao) & "' ")
        strSQL.Append(", '" & Aspas(_estatus) & "' ")
        strSQL.Append(" ); ")

        Dim conGravar As New ClConBanco
        conGravar.ExecutaComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' Both Sequencia and NUMNFe are needed, so only that item of that note is removed. A pair that
    ''' matches nothing deletes no rows.
    ''' </summary>
    Public Sub ExcluirItem()
        Dim strSQL As New StringBuilder
        strSQL.Append(" delete from Det_TabNFe ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" sequencia = '" & Aspas(_Sequencia) & "' and TabNFeSeq = '" & Aspas(_NUMNFe) & "' ")

        Dim conGravar As New ClConBanco
        conGravar.ExecutaComando(strSQL.ToString)

    End Sub
    ''' <summary>
    ''' The reader yields every header's Sequencia, highest first. Its first row is therefore the
    ''' newest header, whose number a caller can place in NUMNFe before GravarItem.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As SqlClient.SqlDataReader
        Dim Strsql As String = "select Sequencia from TabNFE order by Sequencia desc"
        Dim PesqGrupo As New ClConBanco
        Return PesqGrupo.RetornaDataReader(Strsql)
    End Function


End Class
