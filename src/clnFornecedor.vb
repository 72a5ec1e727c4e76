' Holds one supplier record and builds SQL text for the fornecedor table: prefix searches by razao
' or cnpj, insert, partial update, delete by cod_for, and reads of one or all rows. Properties
' change case on assignment: names and addresses go upper, while email, site and the registration
' numbers go lower. Gravar and Alterar read the backing fields, so the properties must be set
' before those calls. Each statement passes text values through Aspas, wraps them in quotes and
' runs through a new ClConBanco. The nome property maps to the razao column, cpf_cnpj to cnpj and
' codigo to cod_for.
Imports System.Text
Imports System.Data.SqlClient


Public Class clnFornecedor
    Private _nome As String
    Private _nomefantasia As String
    Private _cpf_cnpj As String
    Private _endereco As String
    Private _bairro As String
    Private _cidade As String
    Private _estado As String
    Private _cep As String
    Private _site As String
    Private _email As String
    Private _telefone As String
    Private _fax As String
    Private _nascimento As String
    ''' <summary>
    ''' Unlike the other fields this one is a Date, and it keeps the default Date value until data
    ''' is set; Gravar writes it in either case.
    ''' </summary>
    Private _Data As Date

    ''' <summary>
    ''' These are public fields, so writing them directly skips the case conversion their properties
    ''' apply; codigo, for example, is upper-cased only when set through the property.
    ''' </summary>
    Public _txtNomes As String
    Public _contato As String
    Public _inscmun As String
    Public _codigo As String
    Public _inscest As String

    Public Property codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal value As String)
            _codigo = value.ToUpper
        End Set
    End Property
    Public Property contato() As String
        Get
            Return _contato
        End Get
        Set(ByVal value As String)
            _contato = value.ToUpper
        End Set
    End Property
    Public Property inscmun() As String
        Get
            Return _inscmun
        End Get
        Set(ByVal value As String)
            _inscmun = value.ToLower
        End Set
    End Property
    Public Property inscest() As String
        Get
            Return _inscest
        End Get
        Set(ByVal value As String)
            _inscest = value.ToLower
        End Set
    End Property
    Public Property email() As String
        Get
            Return _email
        End Get
        Set(ByVal value As String)
            _email = value.ToLower
        End Set
    End Property
    Public Property nome() As String
        Get
            Return _nome
        End Get
        Set(ByVal value As String)
            _nome = value.ToUpper
        End Set
    End Property
    Public Property nomefantasia() As String
        Get
            Return _nomefantasia
        End Get
        Set(ByVal value As String)
            _nomefantasia = value.ToUpper
        End Set
    End Property
    Public Property telefone() As String
        Get
            Return _telefone
        End Get
        Set(ByVal value As String)
            _telefone = value
        End Set
    End Property
    Public Property cpf_cnpj() As String
        Get
            Return _cpf_cnpj
        End Get
        Set(ByVal value As String)
            _cpf_cnpj = value
        End Set
    End Property
    Public Property endereco() As String
        Get
            Return _endereco
        End Get
        Set(ByVal value As String)
            _endereco = value.ToUpper
        End Set
    End Property
    Public Property fax() As String
        Get
            Return _fax
        End Get
        Set(ByVal value As String)
            _fax = value
        End Set
    End Property
    Public Property bairro() As String
        Get
            Return _bairro
        End Get
        Set(ByVal value As String)
            _bairro = value.ToUpper
        End Set
    End Property
    Public Property cidade() As String
        Get
            Return _cidade
        End Get
        Set(ByVal value As String)
            _cidade = value.ToUpper
        End Set
    End Property
    Public Property estado() As String
        Get
            Return _estado
        End Get
        Set(ByVal value As String)
            _estado = value.ToUpper
        End Set
    End Property
    Public Property cep() As String
        Get
            Return _cep
        End Get
        Set(ByVal value As String)
            _cep = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Converts with CStr and CDate, which follow the current culture, so the text layout can
    ''' differ between machines. A string CDate cannot parse throws InvalidCastException in the
    ''' setter.
    ''' </summary>
    Public Property data() As String
        Get
            Return CStr(_Data)
        End Get
        Set(ByVal value As String)
            _Data = CDate(value.ToUpper)
        End Set
    End Property
    Public Property site() As String
        Get
            Return _site
        End Get
        Set(ByVal value As String)
            _site = value.ToLower
        End Set
    End Property

    ''' <summary>
    ''' Doubles single quotes so a value such as D'AVILA stays inside its quoted literal; callers
    ''' add the quotes around it.
    ''' </summary>
    Private Shared Function Aspas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Matches razao by prefix on the trimmed text, with no ORDER BY, so row order is left to the
    ''' database. cod_for is aliased to codigo for callers.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder

        strSQL.Append(" SELECT  razao, Telefone, cnpj, email, cod_for as codigo")
        strSQL.Append(" FROM fornecedor ")
        strSQL.Append(" WHERE razao like '" & Aspas(Trim(strDescricao)) & "%'")

        Dim cndb As New ClConBanco

        Return cndb.RetornaDataSet(strSQL.ToString)
    End Function
    ''' <summary>
    ''' Same columns and alias as Lista, but the prefix is tested on cnpj, so the typed digits must
    ''' follow the same punctuation as the stored value.
    ''' </summary>
    Public Function Lista2(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder

        strSQL.Append(" SELECT  razao, Telefone, cnpj, email, cod_for as codigo")
        strSQL.Append(" FROM fornecedor ")
        strSQL.Append(" WHERE cnpj like '" & Aspas(Trim(strDescricao)) & "%'")

        Dim cndb As New ClConBanco

        Return cndb.RetornaDataSet(strSQL.ToString)
    End Function
    ''' <summary>
    ''' Returns a different column set, with cod_for not aliased, and sorts by razao, unlike Lista.
    ''' </summary>
    Public Function ListaFornec(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder

        strSQL.Append(" SELECT cod_for, razao,nomefantasia, telefone, cnpj")
        strSQL.Append(" FROM fornecedor ")
        strSQL.Append(" WHERE razao like '" & Aspas(Trim(strDescricao)) & "%' order by razao")

        Dim cndb As New ClConBanco

        Return cndb.RetornaDataSet(strSQL.ToString)
    End Function
    ''' <summary>
    ''' Despite the parameter name, the value is matched against cod_for; every row with that
    ''' trimmed code is removed.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim strSQL As New StringBuilder

        strSQL.Append(" DELETE FROM fornecedor ")
        strSQL.Append(" WHERE cod_for = '" & Aspas(Trim(Nome)) & "'")

        Dim cndb As New ClConBanco

        cndb.ExecutaComando(strSQL.ToString)
    End Sub
    ''' <summary>
    ''' Fourteen columns are paired with VALUES by position; cod_for is not sent. The date goes in
    ''' as CStr(_Data) without Aspas, so its text follows the current culture.
    ''' </summary>
    Public Sub Gravar()
        Dim strSQL As New StringBuilder


        strSQL.Append(" INSERT INTO Fornecedor ")
        strSQL.Append(" ( ")
        strSQL.Append(" Data ")
        strSQL.Append(", razao ")
        strSQL.Append(", nomefantasia ")
        strSQL.Append(", cnpj ")
        strSQL.Append(", endereco ")
        strSQL.Append(", bairro ")
        strSQL.Append(", cidade ")
        strSQL.Append(", estado ")
        strSQL.Append(", cep ")
        strSQL.Append(", site ")
        strSQL.Append(", email ")
        strSQL.Append(", telefone ")
        strSQL.Append(", fax ")
        strSQL.Append(", contato ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & CStr(_Data) & "' ")
        strSQL.Append(", '" & Aspas(_nome) & "'")
        strSQL.Append(", '" & Aspas(_nomefantasia) & "'")
        strSQL.Append(", '" & Aspas(_cpf_cnpj) & "' ")
        strSQL.Append(", '" & Aspas(_endereco) & "' ")
        strSQL.Append(", '" & Aspas(_bairro) & "' ")
        strSQL.Append(", '" & Aspas(_cidade) & "' ")
        ' Keeps at most the first two characters: "SP" stays "SP", but "SAO PAULO" is cut to "SA".
        strSQL.Append(", '" & Aspas(Microsoft.VisualBasic.Left(_estado, 2)) & "' ")
        strSQL.Append(", '" & Aspas(_cep) & "' ")
        strSQL.Append(", '" & Aspas(_site) & "' ")
        strSQL.Append(", '" & Aspas(_email) & "' ")
        strSQL.Append(", '" & Aspas(_telefone) & "' ")
        strSQL.Append(", '" & Aspas(_fax) & "' ")
        strSQL.Append(", '" & Aspas(_contato) & "' ")
        strSQL.Append(" ); ")

        Dim cndb As New ClConBanco
        cndb.ExecutaComando(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' Updates only eight columns of the row whose cod_for equals codigo. estado, cep, site, email,
    ''' fax and Data stay as stored, so changes to those properties are not saved here.
    ''' </summary>
    Public Sub Alterar()
        Dim strSQL As New StringBuilder

        strSQL.Append(" UPDATE fornecedor ")
        strSQL.Append(" SET ")
        strSQL.Append(" razao = '" & Aspas(_nome) & "' ")
        strSQL.Append(", nomefantasia = '" & Aspas(_nomefantasia) & "' ")
        strSQL.Append(", Telefone = '" & Aspas(_telefone) & "' ")
        strSQL.Append(", endereco = '" & Aspas(_endereco) & "' ")
        strSQL.Append(", Bairro = '" & Aspas(_bairro) & "' ")
        strSQL.Append(", cidade = '" & Aspas(_cidade) & "' ")
        strSQL.Append(", cnpj = '" & Aspas(_cpf_cnpj) & "' ")
        strSQL.Append(", contato = '" & Aspas(_contato) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" cod_for = '" & Aspas(_codigo) & "' ")

        Dim cndb As New ClConBanco
        cndb.ExecutaComando(strSQL.ToString)

    End Sub
    ''' <summary>
    ''' Fetches one supplier, all columns, by exact trimmed cod_for; the query is the same as
    ''' PesquisaFornec.
    ''' </summary>
    Public Function ListarUsuario(ByVal nome As String) As SqlDataReader
        Dim SQL As String
        SQL = "select * from fornecedor where cod_for = '" & Aspas(Trim(nome)) & "'"
        Dim cndb As New ClConBanco
        Return cndb.RetornaDataReader(SQL)

    End Function
    Public Function PesquisaFornec(ByVal nome As String) As System.Data.SqlClient.SqlDataReader
        Dim SQL As String
        SQL = "select * from fornecedor where cod_for = '" & Aspas(Trim(nome)) & "' "
        Dim cndb As New ClConBanco
        Return cndb.RetornaDataReader(SQL)

    End Function
    ''' <summary>
    ''' Returns every supplier with all columns, ordered by razao.
    ''' </summary>
    Public Function ListarFornecedor(ByVal nome As String) As System.Data.SqlClient.SqlDataReader
        Dim SQL As String
        SQL = "select * from Fornecedor order by razao "
        Dim cndb As New ClConBanco
        Return cndb.RetornaDataReader(SQL)

    End Function
End Class
