''' <summary>
''' Holds the fields of one row of the transfer table and moves data between that table and the
''' caller by building SQL text and passing it to ClConBanco. Lista returns each distinct date and
''' document pair, ListaItens returns the item rows of one document, and Gravar inserts the current
''' property values as a new row.
''' </summary>
Public Class ClnTransfer

    Public Property Data As String
    Public Property Documento As String
    Public Property Codigo As String

    Private _Produto As String
    Public Property Produto As String
        Get
            Return _Produto
        End Get
        Set(ByVal value As String)
            ' The value is uppercased on assignment, so Gravar stores the uppercased product;
            ' assigning Nothing throws, because ToUpper is called on it.
            _Produto = value.ToUpper
        End Set
    End Property

    Public Property Qtd As String

    Public Property Usuario As String
    Public Property Responsavel As String

    Private _Controle As String
    Public Property Controle As String
        Get
            Return _Controle
        End Get
        Set(ByVal value As String)
            ' Same uppercase-on-assignment rule as Produto.
            _Controle = value.ToUpper
        End Set
    End Property

    Function Lista(ByRef strDescricao As String) As DataSet

        Dim StrSQL As New System.Text.StringBuilder
        StrSQL.Append(" select DATA, documento")
        StrSQL.Append(" from transfer ")
        ' Grouping by both columns yields one row per distinct data and documento pair, ordered by
        ' data.
        StrSQL.Append(" group by DATA, documento order by data")

        Dim objConexao As New ClConBanco
        Lista = objConexao.RetornaDataSet(StrSQL.ToString)

    End Function

    Function ListaItens(ByRef strDescricao As String) As DataSet

        Dim StrSQL As New System.Text.StringBuilder
        StrSQL.Append(" select codigo, produto, qtd, Usuario, responsavel")
        StrSQL.Append(" from transfer ")
        ' The argument is trimmed and its single quotes doubled before embedding, so " O'B "
        ' becomes 'O''B'.
        StrSQL.Append(" where documento = '" & Replace(Trim(strDescricao), "'", "''") & "' order by data")

        Dim objConexao As New ClConBanco
        ListaItens = objConexao.RetornaDataSet(StrSQL.ToString)

    End Function


    Sub Gravar()
        Dim StrSQL As New System.Text.StringBuilder
        StrSQL.Append(" INSERT INTO Transfer ")
        StrSQL.Append(" ( ")
        StrSQL.Append(" data ")
        StrSQL.Append(", Documento ")
        StrSQL.Append(", codigo ")
        StrSQL.Append(", produto ")
        StrSQL.Append(", qtd ")
        StrSQL.Append(", usuario ")
        StrSQL.Append(", responsavel ")
        StrSQL.Append(", controle ")
        StrSQL.Append(" ) ")
        StrSQL.Append(" VALUES ( ")
        StrSQL.Append(" '" & Replace(_Data, "'", "''") & "' ")
        StrSQL.Append(", '" & Replace(_Documento, "'", "''") & "' ")
        StrSQL.Append(", '" & Replace(_Codigo, "'", "''") & "'")
        StrSQL.Append(", '" & Replace(_Produto, "'", "''") & "'")
        ' Qtd is parsed with the invariant culture and written unquoted as a number, so "2.5"
        ' becomes 2.5, while "2,5" or an empty value throws before any command runs.
        StrSQL.Append(", " & Decimal.Parse(_Qtd, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture))
        StrSQL.Append(", '" & Replace(_Usuario, "'", "''") & "' ")
        StrSQL.Append(", '" & Replace(_Responsavel, "'", "''") & "' ")
        StrSQL.Append(", '" & Replace(_Controle, "'", "''") & "' ")
        StrSQL.Append(" ); ")
        Dim objConexao As New ClConBanco
        objConexao.ExecutaComando(StrSQL.ToString)
    End Sub
End Class
