' Runs SQL text against SQL Server through one connection string captured when the object is
' built. Each public method opens its own connection via AbreBanco, builds a text command with the
' given parameters and runs it. ExecutaComando and RetornaDataSet close the connection in Finally
' before returning; RetornaDataReader leaves it open and ties its lifetime to the returned reader.
Imports System.Data.SqlClient

Public Class ClConBanco


    Private _caminho As String
    Dim StringConexao As String

    Sub New()
        ' The value is read once here, so later changes to it are not seen by this instance.
        StringConexao = Login.wcxbanco.ToString


    End Sub


    ''' <summary>
    ''' Metodo para criar uma nova conexão
    ''' </summary>
    ''' <returns>SqlConnection</returns>
    Private Function AbreBanco() As SqlConnection
        Dim Conn As New SqlConnection

        With Conn
            .ConnectionString = StringConexao
            .Open()
        End With

        Return Conn
    End Function

    ''' <summary>
    ''' Metodo para fechar conexão
    ''' </summary>
    Private Sub FechaBanco(ByVal Conn As SqlConnection)
        ' Skips Close when the connection never opened, as when AbreBanco failed and Conn is still
        ' the empty one made by the caller.
        If Conn.State = ConnectionState.Open Then
            Conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Meodo para executar comandos Insert, Update e Delete
    ''' </summary>
    Public Sub ExecutaComando(ByVal strQuery As String, ByVal ParamArray parametros() As SqlParameter)
        ' Starts as an unopened connection so FechaBanco in Finally has an object to check if
        ' AbreBanco throws.
        Dim Conn As New SqlConnection
        Dim Cmd As SqlCommand

        Try
            Conn = AbreBanco()
            Cmd = New SqlCommand

            With Cmd
                .CommandText = strQuery
                .CommandType = CommandType.Text
                .Connection = Conn
                ' With no parameters passed the array is empty and nothing is added.
                .Parameters.AddRange(parametros)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            FechaBanco(Conn)
        End Try
    End Sub

    Public Function RetornaDataSet(ByVal strQuery As String, ByVal ParamArray parametros() As SqlParameter) As DataSet
        Dim Conn As New SqlConnection
        Dim Cmd As SqlCommand
        Dim Da As SqlDataAdapter
        Dim Ds As DataSet

        Try
            Conn = AbreBanco()

            Cmd = New SqlCommand

            With Cmd
                .CommandText = strQuery
                .CommandType = CommandType.Text
                .Connection = Conn
                .Parameters.AddRange(parametros)
            End With

            Da = New SqlDataAdapter
            Ds = New DataSet

            Da.SelectCommand = Cmd
            ' Fill copies the rows into the DataSet, so it stays readable after Finally closes the
            ' connection.
            Da.Fill(Ds)

            Return Ds

        Catch ex As Exception
            Throw ex
        Finally
            FechaBanco(Conn)

        End Try
    End Function

    ''' <summary>
    ''' The connection is left open on return because the reader can only be read while it stays
    ''' open; closing the reader closes it.
    ''' </summary>
    Public Function RetornaDataReader(ByVal strQuery As String, ByVal ParamArray parametros() As SqlParameter) As SqlDataReader
        Dim Conn As New SqlConnection
        Dim Cmd As SqlCommand

        Try
            Conn = AbreBanco()
            Cmd = New SqlCommand

            With Cmd
                .CommandText = strQuery
                .CommandType = CommandType.Text
                .Connection = Conn
                .Parameters.AddRange(parametros)
            End With

            ' CloseConnection makes closing the reader also close Conn; nothing else here closes
            ' it.
            Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)

        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Function
End Class
