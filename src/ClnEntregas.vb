Imports System.Data.SqlClient

''' <summary>
''' Holds one delivery's values as strings and builds SQL text over the entregas, det_pedido, pedido
''' and produtos tables, which ClConBanco runs. Callers set the properties first, and each method
''' reads the private fields at call time. What must be set depends on the method: Gravar uses
''' eleven of the fields, while AltBaixa uses only Qtd, NumPedido, cod_pro and Sequencia. Every
''' value spliced into the SQL passes through Esc. Queries return a DataSet or an open
''' SqlDataReader, and the Sub methods return nothing.
''' </summary>
Public Class ClnEntregas
    ''' <summary>
    ''' Product code, which together with NumPedido forms part of the WHERE key in most UPDATE
    ''' statements here.
    ''' </summary>
    Private _Cod_Pro As String
    ''' <summary>
    ''' Key of one entregas row in AltBaixa, AltBaixa2, AltBaixa3, AlterarDat, ReprogramarDat,
    ''' AlterarMot and AlterarOrdemMot; BxPedido matches det_pedido.sequencia against it.
    ''' </summary>
    Private _Sequencia As String
    ''' <summary>
    ''' Date text that Gravar stores and AlterarDat and ReprogramarDat write; Lista2 matches it
    ''' exactly, and LstEstoqueCli uses it as the lower bound of pedido.data.
    ''' </summary>
    Private _Data As String
    ''' <summary>
    ''' Used only by ListaArq as the upper bound, compared with &lt;= so the end date is included.
    ''' </summary>
    Private _DataFinal As String
    Private _numpedido As String
    ''' <summary>
    ''' Quantity kept as text and quoted in the SQL; BxPedido, BxPedido2 and VoltaPedido add it to
    ''' or subtract it from det_pedido.qtdent.
    ''' </summary>
    Private _qtd As String
    Private _estatus As String
    Private _obs As String
    Private _obsstatus As String
    Private _motorista As String
    ''' <summary>
    ''' Gravar stores it as entregas.seqped, and BxPedido2 matches det_pedido.sequencia against it
    ''' instead of Sequencia.
    ''' </summary>
    Private _SeqPed As String
    Private _Ordem As String
    ''' <summary>
    ''' Gravar saves it into the DescPro column, which ListaEntrega reads back as Descricao.
    ''' </summary>
    Private _Descricao As String

    Public Property Descricao() As String
        Get
            Return _Descricao
        End Get
        Set(ByVal value As String)
            _Descricao = value
        End Set
    End Property

    Public Property Ordem() As String
        Get
            Return _Ordem
        End Get
        Set(ByVal value As String)
            ' Uppercased on set; like every ToUpper setter here, it throws when assigned Nothing
            ' because the method is called on the value itself.
            _Ordem = value.ToUpper()
        End Set
    End Property

    Public Property SeqPed() As String
        Get
            Return _SeqPed
        End Get
        Set(ByVal value As String)
            _SeqPed = value.ToUpper()
        End Set
    End Property

    Public Property Motorista() As String
        Get
            Return _motorista
        End Get
        Set(ByVal value As String)
            ' Lista filters on this value, while Lista2 takes the driver from its argument and
            ' ReprogramarDat writes a fixed one.
            _motorista = value.ToUpper()
        End Set
    End Property


    Public Property Sequencia() As String
        Get
            Return _Sequencia
        End Get
        Set(ByVal value As String)
            _Sequencia = value.ToUpper()
        End Set
    End Property

    Public Property DataFinal() As String
        Get
            Return _DataFinal
        End Get
        Set(ByVal value As String)
            _DataFinal = value
        End Set
    End Property


    Public Property Data() As String
        Get
            Return _Data
        End Get
        Set(ByVal value As String)
            _Data = value
        End Set
    End Property


    Public Property cod_pro() As String
        Get
            Return _Cod_Pro
        End Get
        Set(ByVal value As String)
            _Cod_Pro = value
        End Set
    End Property


    Public Property Qtd() As String
        Get
            Return _qtd
        End Get
        Set(ByVal value As String)
            _qtd = value
        End Set
    End Property


    Public Property NumPedido() As String
        Get
            Return _numpedido
        End Get
        Set(ByVal value As String)
            _numpedido = value
        End Set
    End Property

    Public Property Obs() As String
        Get
            Return _obs
        End Get
        Set(ByVal value As String)
            ' Uppercased; AltBaixa2 and AlterarMot write it to entregas.obs.
            _obs = value.ToUpper()
        End Set
    End Property


    Public Property ObsStatus() As String
        Get
            Return _obsstatus
        End Get
        Set(ByVal value As String)
            _obsstatus = value.ToUpper()
        End Set
    End Property

    Public Property Estatus() As String
        Get
            Return _estatus
        End Get
        Set(ByVal value As String)
            ' Only Gravar writes this value; AltBaixa and AltBaixa3 set fixed statuses instead.
            _estatus = value.ToUpper()
        End Set
    End Property

    ''' <summary>
    ''' Returns every row of vwEntregas; strDescricao is accepted but not used.
    ''' </summary>
    Public Function LstViewEnt(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        sql.Append(" select * from vwEntregas")

        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString)
    End Function

    Public Function LstViewEntCli(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        ' Exact match on vwEntregas.Cliente with the trimmed argument, returning four columns; the
        ' ByRef argument is left unchanged.
        sql.Append("select vwEntregas.Pedido, vwEntregas.Entrega, vwEntregas.Qtd, vwEntregas.Descricao From vwEntregas where vwEntregas.Cliente = '" & _
                Esc(Trim(strDescricao)) & "'")
        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString)
    End Function

    Public Function LstEstoqueCli(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder

        ' When Data is unset or shorter than two characters, the method returns a new DataSet
        ' holding no tables and runs no query.
        If _Data IsNot Nothing AndAlso _Data.Length > 1 Then
            ' Returns lines of orders with estatus 'P' whose cpf_cnpj equals the trimmed argument
            ' and whose date is Data or later, keeping a line only while qtd exceeds qtdent.
            ' Estoque is the difference: qtd 10 and qtdent 4 give 6, while qtdent 10 drops the
            ' line.
            sql.Append("select Det_Pedido.numPedido as Pedido" & _
                           ",Det_Pedido.qtd" & _
                           ", (Det_Pedido.qtd - Det_Pedido.qtdent) as Estoque" & _
                           ", Produtos.descricao " & _
                            " from Det_Pedido, Pedido, Produtos" & _
                           " where Det_Pedido.numPedido = Pedido.numPedido" & _
                           " and Det_Pedido.cod_pro = Produtos.codigo " & _
                           " and Pedido.estatus  = 'P'" & _
                           " and Det_Pedido.qtd > Det_Pedido.qtdent" & _
                           " and Pedido.cpf_cnpj  = '" & Esc(Trim(strDescricao)) & "'" & _
                           " and pedido.data >= '" & Esc(_Data) & "'")
        Else
            Return New DataSet()
        End If

        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString)
    End Function

    Public Function ListaArq(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  entregas.numpedido as Pedido, produtos.Descricao, entregas.qtd, produtos.unidade as unid, entregas.obs, pedido.endereco, entregas.cod_pro, entregas.sequencia, entregas.ordem, entregas.seqped, entregas.motorista, entregas.estatus as st")
        sql.Append(" FROM entregas, produtos, pedido ")


        ' Both ends are inclusive: strDescricao is the start date and DataFinal the end. If
        ' DataFinal is unset, Esc returns Nothing and & turns it into '' as the upper bound.
        sql.Append(" WHERE entregas.data >= '" & Esc(strDescricao) & "' and entregas.data <= '" & Esc(_DataFinal) & "' and entregas.cod_pro = produtos.codigo and  entregas.numpedido = pedido.numpedido")


        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString)
    End Function

    Public Function Lista(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  entregas.numpedido as Pedido, produtos.Descricao, entregas.qtd, produtos.unidade as unid, entregas.obs, pedido.enderecoent, entregas.cod_pro, entregas.sequencia, entregas.ordem, entregas.seqped, entregas.motorista, produtos.referencia")
        sql.Append(" FROM entregas, produtos, pedido ")


        ' Motorista and Ordem must be set beforehand; all three filters are exact matches, and
        ' rows are sorted by pedido.enderecoent.
        sql.Append(" WHERE entregas.data = '" & Esc(strDescricao) & "' and entregas.cod_pro = produtos.codigo and entregas.motorista = '" & Esc(_motorista) & "' and entregas.ordem = '" & Esc(_Ordem) & "' and entregas.numpedido = pedido.numpedido order by pedido.enderecoent")


        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString)
    End Function

    Public Function Lista2(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        sql.Append(" SELECT  entregas.sequencia as Seq, entregas.numpedido as Pedido, produtos.descricao as Produto, entregas.qtd, entregas.seqped as SeqPedido")
        sql.Append(" FROM entregas, produtos ")
        ' The driver comes from the argument and the date from Data, the reverse of Lista; only
        ' rows whose cod_pro exists in produtos are returned.
        sql.Append(" WHERE entregas.motorista = '" & Esc(strDescricao) & "' and entregas.data = '" & Esc(_Data) & "' and entregas.cod_pro = produtos.codigo")
        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString)
    End Function

    Public Function ListaEntrega(ByRef strDescricao As String) As DataSet

        Dim sql As New System.Text.StringBuilder
        ' Reads the description stored on the entregas row instead of joining produtos, so a later
        ' change to produtos.descricao does not show here.
        sql.Append(" SELECT  entregas.data, entregas.numpedido as Pedido, entregas.DescPro as Descricao, entregas.qtd, entregas.obs, entregas.motorista, entregas.estatus as ST, entregas.sequencia, entregas.cod_pro, entregas.seqped as seq")
        sql.Append(" FROM entregas")
        sql.Append(" WHERE entregas.numpedido = '" & Esc(strDescricao) & "'")

        Dim obj As New ClConBanco
        Return obj.RetornaDataSet(sql.ToString)
    End Function

    Public Function PesSeqEnt(ByVal nome As String) As SqlClient.SqlDataReader
        ' The reader is returned open; the caller reads and closes it, as Cln_Pdf does with its
        ' readers.
        Dim strLista As String = "select * from entregas where sequencia = '" & Esc(Trim(nome)) & "'"

        Dim obj As New ClConBanco
        Return obj.RetornaDataReader(strLista)

    End Function

    ''' <summary>
    ''' Inserts one entregas row from the current fields; sequencia is not among the columns, and
    ''' any unset field goes in as '' because &amp; treats Nothing as an empty string.
    ''' </summary>
    Public Sub Gravar()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" INSERT INTO Entregas ")
        sql.Append(" ( ")
        sql.Append(" data ")
        sql.Append(", numpedido ")
        sql.Append(", cod_pro ")
        sql.Append(", qtd ")
        sql.Append(", estatus ")
        sql.Append(", obs ")
        sql.Append(", obsstatus ")
        sql.Append(", motorista ")
        sql.Append(", seqped ")
        sql.Append(", ordem ")
        sql.Append(", DescPro ")
        sql.Append(" ) ")
        sql.Append(" VALUES ( ")
        sql.Append(" '" & Esc(_Data) & "' ")
        sql.Append(", '" & Esc(_numpedido) & "' ")
        sql.Append(", '" & Esc(_Cod_Pro) & "'")
        sql.Append(", '" & Esc(_qtd) & "'")
        sql.Append(", '" & Esc(_estatus) & "' ")
        sql.Append(", '" & Esc(_obs) & "' ")
        sql.Append(", '" & Esc(_obsstatus) & "' ")
        sql.Append(", '" & Esc(_motorista) & "' ")
        sql.Append(", '" & Esc(_SeqPed) & "' ")
        sql.Append(", '" & Esc(_Ordem) & "' ")
        sql.Append(", '" & Esc(_Descricao) & "' ")
        sql.Append(" ); ")


        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Updates driver and quantity on every entregas row with this order and product, whatever its
    ''' sequencia, so split deliveries of one item all receive the same values.
    ''' </summary>
    Public Sub Alterar()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE entregas ")
        sql.Append(" SET ")
        sql.Append(" motorista = '" & Esc(_motorista) & "' ")
        sql.Append(", qtd = '" & Esc(_qtd) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Sets status '/' and the final quantity on the delivery matching order, product and
    ''' Sequencia; AltBaixa3 puts a single space back.
    ''' </summary>
    Public Sub AltBaixa()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE entregas ")
        sql.Append(" SET ")
        sql.Append(" estatus = '/' ")
        sql.Append(", qtd = '" & Esc(_qtd) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "' and sequencia = '" & Esc(_Sequencia) & "'")
        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Writes only the note, using the same three-part key as AltBaixa.
    ''' </summary>
    Public Sub AltBaixa2()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE entregas ")
        sql.Append(" SET ")
        sql.Append(" obs = '" & Esc(_obs) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "' and sequencia = '" & Esc(_Sequencia) & "'")
        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Sets the status to a single space on the AltBaixa key, replacing the '/' that AltBaixa
    ''' writes.
    ''' </summary>
    Public Sub AltBaixa3()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE entregas ")
        sql.Append(" SET ")
        sql.Append(" estatus = ' ' ")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "' and sequencia = '" & Esc(_Sequencia) & "'")
        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub
    ''' <summary>
    ''' Keyed by Sequencia alone, so only the date of that delivery changes.
    ''' </summary>
    Public Sub AlterarDat()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE entregas ")
        sql.Append(" SET ")
        sql.Append(" data = '" & Esc(_Data) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" sequencia = '" & Esc(_Sequencia) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub
    ''' <summary>
    ''' Uses the same key as AlterarDat but also sets the driver to the literal PROGRAMADO, so the
    ''' row no longer matches Lista or Lista2 for any other driver name.
    ''' </summary>
    Public Sub ReprogramarDat()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE entregas ")
        sql.Append(" SET ")
        sql.Append(" motorista = 'PROGRAMADO' ")
        sql.Append(", data = '" & Esc(_Data) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" sequencia = '" & Esc(_Sequencia) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Reassigns driver, note and ordem together on one delivery; AlterarOrdemMot does the same
    ''' without touching obs.
    ''' </summary>
    Public Sub AlterarMot()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE entregas ")
        sql.Append(" SET ")
        sql.Append(" motorista = '" & Esc(_motorista) & "' ")
        sql.Append(", obs = '" & Esc(_obs) & "' ")
        sql.Append(", ordem = '" & Esc(_Ordem) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "' and sequencia = '" & Esc(_Sequencia) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub
    Public Sub AlterarOrdemMot()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE entregas ")
        sql.Append(" SET ")
        sql.Append(" motorista = '" & Esc(_motorista) & "' ")
        sql.Append(", ordem = '" & Esc(_Ordem) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "' and sequencia = '" & Esc(_Sequencia) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Adds Qtd to det_pedido.qtdent on the line whose sequencia equals Sequencia. For example,
    ''' qtdent 4 plus Qtd 3 leaves 7, and LstEstoqueCli then shows 10 - 7 = 3 for a 10-unit line.
    ''' </summary>
    Public Sub BxPedido()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")
        sql.Append(" qtdent = qtdent + '" & Esc(_qtd) & "'")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "' and sequencia = '" & Esc(_Sequencia) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub
    ''' <summary>
    ''' Same increment as BxPedido, but the det_pedido line is found through SeqPed instead of
    ''' Sequencia.
    ''' </summary>
    Public Sub BxPedido2()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")
        sql.Append(" qtdent = qtdent + '" & Esc(_qtd) & "'")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "' and sequencia = '" & Esc(_SeqPed) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub
    ''' <summary>
    ''' Subtracts Qtd from qtdent with no sequencia filter, so every det_pedido line of this order
    ''' and product drops by Qtd; for example, two lines at qtdent 5 both fall to 3 when Qtd is 2.
    ''' </summary>
    Public Sub VoltaPedido()
        Dim sql As New System.Text.StringBuilder
        sql.Append(" UPDATE det_pedido ")
        sql.Append(" SET ")
        sql.Append(" qtdent = qtdent - '" & Esc(_qtd) & "' ")
        sql.Append(" WHERE ")
        sql.Append(" numpedido = '" & Esc(_numpedido) & "' and cod_pro = '" & Esc(_Cod_Pro) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)


    End Sub


    ''' <summary>
    ''' Deletes the delivery with the trimmed sequencia; det_pedido.qtdent is not changed here.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim sql As New System.Text.StringBuilder
        sql.Append(" DELETE FROM entregas ")
        sql.Append(" WHERE sequencia = '" & Esc(Trim(Nome)) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Removes every delivery of the given product code, across all orders.
    ''' </summary>
    Public Sub ExcluirPro(ByVal Nome As String)
        Dim sql As New System.Text.StringBuilder
        sql.Append(" DELETE FROM entregas ")
        sql.Append(" WHERE cod_pro = '" & Esc(Trim(Nome)) & "'")

        Dim obj As New ClConBanco
        obj.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Looks in det_pedido, not entregas, for the line with this sequencia.
    ''' </summary>
    Public Function PesItem(ByVal Nome As String) As SqlClient.SqlDataReader
        Dim sql As New System.Text.StringBuilder
        sql.Append(" Select * FROM det_pedido ")
        sql.Append(" WHERE sequencia = '" & Esc(Trim(Nome)) & "'")

        Dim obj As New ClConBanco
        Return obj.RetornaDataReader(sql.ToString)

    End Function

    ''' <summary>
    ''' Returns all deliveries of one order as a reader; ListaEntrega applies the same filter but
    ''' returns a DataSet with renamed columns.
    ''' </summary>
    Public Function ListEntregas(ByVal nome As String) As SqlClient.SqlDataReader
        Dim strLista As String = "select * from entregas where numpedido = '" & Esc(Trim(nome)) & "'"

        Dim obj As New ClConBanco
        Return obj.RetornaDataReader(strLista)

    End Function

    ''' <summary>
    ''' Doubles each single quote, so ITEM 'A' becomes ITEM ''A'' inside the quoted literal; Nothing
    ''' passes through unchanged.
    ''' </summary>
    Private Function Esc(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("'", "''")
    End Function

End Class
