Imports System.Text


''' <summary>
''' Holds one user's values and writes them to Usuarios, plus audit rows to RegOcorrencia. Each
''' method builds one statement from fields set beforehand and runs it on a new ClConBanco. Some
''' updates locate the row by login (_Usuario) and others by cod_usu (_Codigo), so the matching
''' property must be filled first.
''' </summary>
Public Class ClnLogin
    Private _Usuario As String
    Private _Senha As String
    Private _Acesso As String
    Private _Estatus As String
    Private _Codigo As String
    Private _Ocorrencia As String

    Public Property Ocorrencia() As String
        Get
            Return _Ocorrencia
        End Get
        Set(ByVal value As String)
            _Ocorrencia = value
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

    Public Property Usuario() As String
        Get
            Return _Usuario
        End Get
        Set(ByVal value As String)
            _Usuario = value
        End Set
    End Property

    Public Property Senha() As String
        Get
            Return _Senha
        End Get
        Set(ByVal value As String)
            _Senha = value
        End Set
    End Property

    Public Property Acesso() As String
        Get
            Return _Acesso
        End Get
        Set(ByVal value As String)
            ' Access level and status are stored upper-cased, so Gravar, AlterarAce and AlterarEst
            ' always write upper case. Assigning Nothing throws at ToUpper.
            _Acesso = value.ToUpper
        End Set
    End Property

    Public Property Estatus() As String
        Get
            Return _Estatus
        End Get
        Set(ByVal value As String)
            _Estatus = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Doubles single quotes so text fits inside a quoted SQL literal; for example, O'NEIL becomes
    ''' O''NEIL.
    ''' </summary>
    Private Shared Function Aspas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Returns every user with login, data, code, status and access, with no filter applied.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT login, data, cod_usu as Codigo, estatus, acesso from usuarios")

        Dim conLista As New ClConBanco
        Return conLista.RetornaDataSet(strSQL.ToString)

    End Function

    ''' <summary>
    ''' Matches the login against the trimmed name. A reader with no rows means no such login
    ''' exists.
    ''' </summary>
    Public Function PesquisaUsuario(ByVal nome As String) As SqlClient.SqlDataReader
        Dim Strsql As String = "select * from Usuarios where login = '" & Aspas(Trim(nome)) & "' "
        Dim Pesqtecnico As New ClConBanco
        Return Pesqtecnico.RetornaDataReader(Strsql)
    End Function

    ''' <summary>
    ''' Deletes by cod_usu, comparing it with the trimmed argument.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim strSQL As New StringBuilder
        strSQL.Append(" DELETE FROM Usuarios ")
        strSQL.Append(" WHERE cod_usu = '" & Aspas(Trim(Nome)) & "'")

        Dim conExcluir As New ClConBanco
        conExcluir.ExecutaComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' The data column receives the client's DateTime.Now converted to text in the current
    ''' culture's format, so the database must accept that date layout. AtuSen instead takes the
    ''' server's GETDATE().
    ''' </summary>
    Public Sub Gravar()
        Dim strSQL As New StringBuilder
        strSQL.Append(" INSERT INTO Usuarios ")
        strSQL.Append(" ( ")
        strSQL.Append(" Login ")
        strSQL.Append(", Senha ")
        strSQL.Append(", Acesso ")
        strSQL.Append(", data ")
        strSQL.Append(", estatus ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & Aspas(_Usuario) & "' ")
        strSQL.Append(", '" & Aspas(_Senha) & "'")
        strSQL.Append(", '" & Aspas(_Acesso) & "' ")
        strSQL.Append(", '" & System.DateTime.Now & "' ")
        strSQL.Append(", '" & Aspas(_Estatus) & "' ")
        strSQL.Append(" ); ")

        Dim conGravar As New ClConBanco
        conGravar.ExecutaComando(strSQL.ToString)

    End Sub
    ''' <summary>
    ''' Only data is refreshed, and the row is found by login through _Usuario; no other column
    ''' changes.
    ''' </summary>
    Public Sub Alterar()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE Usuarios ")
        strSQL.Append(" SET ")
        strSQL.Append(" data = '" & System.DateTime.Now & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" login = '" & Aspas(_Usuario) & "' ")


        Dim conAlterar As New ClConBanco
        conAlterar.ExecutaComando(strSQL.ToString)


    End Sub

    ''' <summary>
    ''' Writes _Senha and refreshes data, locating the row by login. AtuSen does the same update but
    ''' locates the row by cod_usu and uses the server clock.
    ''' </summary>
    Public Sub AltSen()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE Usuarios ")
        strSQL.Append(" SET ")
        strSQL.Append(" data = '" & System.DateTime.Now & "' ")
        strSQL.Append(", senha = '" & Aspas(_Senha) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" login = '" & Aspas(_Usuario) & "' ")


        Dim conAlterar As New ClConBanco
        conAlterar.ExecutaComando(strSQL.ToString)


    End Sub

    ''' <summary>
    ''' Requires Codigo and Senha. Here data comes from the database server's clock, not the
    ''' client's.
    ''' </summary>
    Public Sub AtuSen()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE Usuarios ")
        strSQL.Append(" SET ")
        strSQL.Append(" data = GETDATE() ")
        strSQL.Append(", senha = '" & Aspas(_Senha) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" cod_usu = '" & Aspas(_Codigo) & "' ")


        Dim conAlterar As New ClConBanco
        conAlterar.ExecutaComando(strSQL.ToString)


    End Sub

    ''' <summary>
    ''' Requires Codigo and Estatus; the status written is already upper-cased by its setter.
    ''' </summary>
    Public Sub AlterarEst()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE Usuarios ")
        strSQL.Append(" SET ")
        strSQL.Append(" estatus = '" & Aspas(_Estatus) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" cod_usu = '" & Aspas(_Codigo) & "' ")


        Dim conAlterar As New ClConBanco
        conAlterar.ExecutaComando(strSQL.ToString)


    End Sub

    ''' <summary>
    ''' Requires Codigo and Acesso; the value written is already upper-cased by its setter.
    ''' </summary>
    Public Sub AlterarAce()
        Dim strSQL As New StringBuilder
        strSQL.Append(" UPDATE Usuarios ")
        strSQL.Append(" SET ")
        strSQL.Append(" acesso = '" & Aspas(_Acesso) & "' ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" cod_usu = '" & Aspas(_Codigo) & "' ")


        Dim conAlterar As New ClConBanco
        conAlterar.ExecutaComando(strSQL.ToString)


    End Sub

    ''' <summary>
    ''' Returns the user whose cod_usu equals the trimmed argument, whereas PesquisaUsuario matches
    ''' on login.
    ''' </summary>
    Public Function ListarUsuario(ByVal nome As String) As SqlClient.SqlDataReader
        Dim Strsql As String = "select * from usuarios where cod_usu = '" & Aspas(Trim(nome)) & "'"
        Dim PesqGrupo As New ClConBanco
        Return PesqGrupo.RetornaDataReader(Strsql)
    End Function

    ''' <summary>
    ''' Appends one audit row stamped with the client's current time, taking only _Usuario and
    ''' _Ocorrencia. Both should be set first, since nothing else is read.
    ''' </summary>
    Public Sub GravOcorrencia()
        Dim strSQL As New StringBuilder
        strSQL.Append(" INSERT INTO RegOcorrencia ")
        strSQL.Append(" ( ")
        strSQL.Append(" Data ")
        strSQL.Append(", Usuario ")
        strSQL.Append(", Ocorrencia ")
        strSQL.Append(" ) ")
        strSQL.Append(" VALUES ( ")
        strSQL.Append(" '" & System.DateTime.Now & "' ")
        strSQL.Append(", '" & Aspas(_Usuario) & "'")
        strSQL.Append(", '" & Aspas(_Ocorrencia) & "' ")
        strSQL.Append(" ); ")

        Dim conGravar As New ClConBanco
        conGravar.ExecutaComando(strSQL.ToString)

    End Sub
End Class
