' Holds the fields of a bank account and of a cash-sheet (FolhaCaixa) entry as strings, and each
' method turns those fields or its argument into one SQL statement. That statement goes to a new
' ClConBanco, which either runs it as a command or returns it as a DataSet or SqlDataReader.
' Methods read the private fields rather than parameters, so callers set properties first: Mes and
' Ano before ListaFolhaCaixa and the month-to-date sums, Registro before the daily sums, and
' Codigo and Saldo before the balance updates. Every field or argument value is put inside a
' quoted literal through Esc. The Nome, Banco and Descricao setters upper-case their value and
' Usuario lower-cases it.
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient

Public Class ClnBancos
    ''' <summary>
    ''' Bank-account fields read by Gravar, Alterar, AlterarSaldo and RetiraSaldo. _banco and _nome
    ''' are also written into FolhaCaixa rows, as banco and fontededados.
    ''' </summary>
    Private _nome As String
    Private _banco As String
    Private _agencia As String
    Private _contato As String
    Private _conta As String
    Private _saldo As String
    Private _codigo As String

    ''' <summary>
    ''' Month and year are stored on every FolhaCaixa insert and filter ListaFolhaCaixa. SomaCreDia
    ''' and SomaCreDiaC build the first day of the month from them as '01/' &amp; Mes &amp; '/'
    ''' &amp; Ano.
    ''' </summary>
    Private _Mes As String
    Private _Ano As String

    ''' <summary>
    ''' Cash-sheet entry fields. _Registro is the entry date on inserts and the single day matched
    ''' by the daily sums. _Sequencia selects the row AltFolhaCaixa updates.
    ''' </summary>
    Private _Registro As String
    Private _Fator As String
    Private _Descricao As String
    Private _Credito As String
    Private _Debito As String
    Private _Usuario As String
    Private _Sequencia As String
    Private _Tipo As String

    Private _Unidade As String

    ''' <summary>
    ''' Doubles each single quote so the value stays inside the '...' literal it is concatenated
    ''' into, so O'Neil becomes O''Neil. Every field and argument value put in quotes by this class
    ''' passes through here.
    ''' </summary>
    Private Shared Function Esc(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Public Property Unidade() As String
        Get
            Return _Unidade
        End Get
        Set(ByVal Value As String)
            _Unidade = Value
        End Set
    End Property

    Public Property Tipo() As String
        Get
            Return _Tipo
        End Get
        Set(ByVal Value As String)
            _Tipo = Value
        End Set
    End Property

    Public Property Sequencia() As String
        Get
            Return _Sequencia
        End Get
        Set(ByVal Value As String)
            _Sequencia = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored in lower case; assigning Nothing throws, because ToLower is called on the value.
    ''' </summary>
    Public Property Usuario() As String
        Get
            Return _Usuario
        End Get
        Set(ByVal Value As String)
            _Usuario = Value.ToLower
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

    Public Property Debito() As String
        Get
            Return _Debito
        End Get
        Set(ByVal Value As String)
            _Debito = Value
        End Set
    End Property

    ''' <summary>
    ''' Upper-cased on assignment, so text read back from the database after an insert or update is
    ''' in capitals.
    ''' </summary>
    Public Property Descricao() As String
        Get
            Return _Descricao
        End Get
        Set(ByVal Value As String)
            _Descricao = Value.ToUpper
        End Set
    End Property

    Public Property Fator() As String
        Get
            Return _Fator
        End Get
        Set(ByVal Value As String)
            _Fator = Value
        End Set
    End Property

    Public Property Registro() As String
        Get
            Return _Registro
        End Get
        Set(ByVal Value As String)
            _Registro = Value
        End Set
    End Property

    Public Property Mes() As String
        Get
            Return _Mes
        End Get
        Set(ByVal Value As String)
            _Mes = Value
        End Set
    End Property

    Public Property Ano() As String
        Get
            Return _Ano
        End Get
        Set(ByVal Value As String)
            _Ano = Value
        End Set
    End Property

    ''' <summary>
    ''' Upper-cased like Banco and Descricao. GraLancFolhaCaixa writes this value into
    ''' FolhaCaixa.fontededados.
    ''' </summary>
    Public Property Nome() As String
        Get
            Return _nome
        End Get
        Set(ByVal Value As String)
            _nome = Value.ToUpper
        End Set
    End Property

    Public Property Banco() As String
        Get
            Return _banco
        End Get
        Set(ByVal Value As String)
            _banco = Value.ToUpper
        End Set
    End Property

    Public Property Conta() As String
        Get
            Return _conta
        End Get
        Set(ByVal Value As String)
            _conta = Value
        End Set
    End Property

    Public Property Codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal Value As String)
            _codigo = Value
        End Set
    End Property

    Public Property Agencia() As String
        Get
            Return _agencia
        End Get
        Set(ByVal Value As String)
            _agencia = Value
        End Set
    End Property

    Public Property Contato() As String
        Get
            Return _contato
        End Get
        Set(ByVal Value As String)
            _contato = Value
        End Set
    End Property

    Public Property Saldo() As String
        Get
            Return _saldo
        End Get
        Set(ByVal Value As String)
            _saldo = Value
        End Set
    End Property
    ''' <summary>
    ''' Prefix search on the bank name: 'ITA' matches every banco that starts with ITA. A blank
    ''' argument trims to LIKE '%' and returns all banks, ordered by name.
    ''' </summary>
    Public Function Lista(ByRef strDescricao As String) As DataSet
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" SELECT codigo, banco, agencia, conta, contato, saldo")
        sql.Append(" FROM bancos ")
        sql.Append(" WHERE banco like '" & Esc(Trim(strDescricao)) & "%'  order by banco")
        objConexao = New ClConBanco
        Return objConexao.RetornaDataSet(sql.ToString)
    End Function

    ''' <summary>
    ''' Returns the entries for the month in _Mes/_Ano, which must be set first. A trimmed argument
    ''' of "0" selects every bank; any other value must equal banco exactly. Saldo comes back as a
    ''' constant 0.00 column, not a computed balance. Rows are ordered by date, then tipo, then
    ''' larger credits first.
    ''' </summary>
    Public Function ListaFolhaCaixa(ByRef strDescricao As String) As DataSet
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" select sequencia as Seq, Registro as Data, Descricao, Credito, Debito, 0.00 as Saldo, Tipo as Tp, Usuario ")
        sql.Append(" from FolhaCaixa  ")
        If Trim(strDescricao) = "0" Then
            sql.Append(" WHERE mes = '" & Esc(Trim(_Mes)) & "' and ano = '" & Esc(Trim(_Ano)) & "' order by Registro, Tipo, Credito desc")
        Else
            sql.Append(" WHERE banco = '" & Esc(Trim(strDescricao)) & "'  and mes = '" & Esc(Trim(_Mes)) & "' and ano = '" & Esc(Trim(_Ano)) & "' order by Registro, Tipo, Credito desc")
        End If
        objConexao = New ClConBanco
        Return objConexao.RetornaDataSet(sql.ToString)
    End Function

    ''' <summary>
    ''' Deletes the Bancos row whose codigo equals the trimmed argument. If no row matches, nothing
    ''' is deleted.
    ''' </summary>
    Public Sub Excluir(ByVal Nome As String)
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" DELETE FROM Bancos ")
        sql.Append(" WHERE codigo = '" & Esc(Trim(Nome)) & "'")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Deletes the single cash-sheet entry identified by sequencia, the same key PesqCred and
    ''' AltFolhaCaixa use.
    ''' </summary>
    Public Sub ExcluirFolhaCaixa(ByVal Nome As String)
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" DELETE FROM FolhaCaixa ")
        sql.Append(" WHERE sequencia = '" & Esc(Trim(Nome)) & "'")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Inserts a bank from the current fields. codigo is not supplied, so its value comes from the
    ''' table. UltimoRegistro lists banks by codigo in descending order.
    ''' </summary>
    Public Sub Gravar()
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" INSERT INTO Bancos ")
        sql.Append(" ( ")
        sql.Append(" banco ")
        sql.Append(", agencia ")
        sql.Append(", conta ")
        sql.Append(", contato ")
        sql.Append(", saldo ")
        sql.Append(" ) ")
        sql.Append(" VALUES ( ")
        sql.Append(" '" & Esc(_banco) & "' ")
        sql.Append(", '" & Esc(_agencia) & "' ")
        sql.Append(", '" & Esc(_conta) & "' ")
        sql.Append(", '" & Esc(_contato) & "' ")
        sql.Append(", '" & Esc(_saldo) & "' ")
        sql.Append(" ); ")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Inserts an entry for the month with tipo fixed to '?', credito and debito at 0, and
    ''' fontededados and usuario empty. Only Mes, Ano, Registro, Descricao, Banco and Fator come
    ''' from fields. atualizacao receives Date.Now converted to text in the current culture's
    ''' format.
    ''' </summary>
    Public Sub CriaFolhaCaixa()
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" INSERT INTO FolhaCaixa ")
        sql.Append(" ( ")
        sql.Append(" mes ")
        sql.Append(", ano ")
        sql.Append(", registro ")
        sql.Append(", tipo ")
        sql.Append(", descricao ")
        sql.Append(", credito ")
        sql.Append(", debito ")
        sql.Append(", fontededados ")
        sql.Append(", banco ")
        sql.Append(", fator ")
        sql.Append(", usuario ")
        sql.Append(", atualizacao ")
        sql.Append(" ) ")
        sql.Append(" VALUES ( ")
        sql.Append(" '" & Esc(_Mes) & "' ")
        sql.Append(", '" & Esc(_Ano) & "' ")
        sql.Append(", '" & Esc(_Registro) & "' ")
        sql.Append(", '?' ")
        sql.Append(", '" & Esc(_Descricao) & "' ")
        sql.Append(", 0 ")
        sql.Append(", 0 ")
        sql.Append(", '' ")
        sql.Append(", '" & Esc(_banco) & "' ")
        sql.Append(", '" & Esc(_Fator) & "' ")
        sql.Append(", '' ")
        sql.Append(", '" & Date.Now & "' ")
        sql.Append(" ); ")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Rewrites every editable column of the row selected by _codigo from the fields. The fields
    ''' should therefore hold the full record, not only the values that changed.
    ''' </summary>
    Public Sub Alterar()
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder
        sql.Append(" UPDATE Bancos ")
        sql.Append(" SET ")
        sql.Append(" banco = '" & Esc(_banco) & "'")
        sql.Append(", agencia = '" & Esc(_agencia) & "'")
        sql.Append(", conta = '" & Esc(_conta) & "'")
        sql.Append(", contato = '" & Esc(_contato) & "'")
        sql.Append(", saldo = '" & Esc(_saldo) & "'")
        sql.Append(" WHERE ")
        sql.Append(" codigo = '" & Esc(_codigo) & "' ")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Full insert of one cash-sheet entry. Unlike CriaFolhaCaixa, it takes tipo, credito, debito
    ''' and usuario from the fields, and it fills fontededados from Nome.
    ''' </summary>
    Public Sub GraLancFolhaCaixa()
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" INSERT INTO FolhaCaixa ")
        sql.Append(" ( ")
        sql.Append(" mes ")
        sql.Append(", ano ")
        sql.Append(", registro ")
        sql.Append(", tipo ")
        sql.Append(", descricao ")
        sql.Append(", credito ")
        sql.Append(", debito ")
        sql.Append(", fontededados ")
        sql.Append(", banco ")
        sql.Append(", fator ")
        sql.Append(", usuario ")
        sql.Append(", atualizacao ")
        sql.Append(" ) ")
        sql.Append(" VALUES ( ")
        sql.Append(" '" & Esc(_Mes) & "' ")
        sql.Append(", '" & Esc(_Ano) & "' ")
        sql.Append(", '" & Esc(_Registro) & "' ")
        sql.Append(", '" & Esc(_Tipo) & "' ")
        sql.Append(", '" & Esc(_Descricao) & "' ")
        sql.Append(", '" & Esc(_Credito) & "' ")
        sql.Append(", '" & Esc(_Debito) & "' ")
        sql.Append(", '" & Esc(_nome) & "' ")
        sql.Append(", '" & Esc(_banco) & "' ")
        sql.Append(", '" & Esc(_Fator) & "' ")
        sql.Append(", '" & Esc(_Usuario) & "' ")
        sql.Append(", '" & Date.Now & "' ")
        sql.Append(" ); ")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Changes only credito, debito, descricao and tipo of the entry with _Sequencia. Its date,
    ''' bank, month and year stay as stored.
    ''' </summary>
    Public Sub AltFolhaCaixa()
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" UPDATE FolhaCaixa ")
        sql.Append(" SET ")
        sql.Append(" Credito = '" & Esc(_Credito) & "'")
        sql.Append(", Debito = '" & Esc(_Debito) & "'")
        sql.Append(", Descricao = '" & Esc(_Descricao) & "'")
        sql.Append(", tipo = '" & Esc(_Tipo) & "'")
        sql.Append(" WHERE ")
        sql.Append(" Sequencia = '" & Esc(_Sequencia) & "' ")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Adds _saldo to the stored balance on the server rather than writing a new value. With saldo
    ''' 100 and _saldo "25", the row ends at 125. The quoted amount is converted by the server to
    ''' the column's type.
    ''' </summary>
    Public Sub AlterarSaldo()
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" UPDATE Bancos ")
        sql.Append(" SET ")
        sql.Append("saldo = saldo + '" & Esc(_saldo) & "'")
        sql.Append(" WHERE ")
        sql.Append(" codigo = '" & Esc(_codigo) & "' ")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Mirror of AlterarSaldo: a balance of 100 with _saldo "25" becomes 75. Running AlterarSaldo
    ''' and then RetiraSaldo with the same amount and codigo leaves the balance unchanged.
    ''' </summary>
    Public Sub RetiraSaldo()
        Dim objConexao As ClConBanco
        Dim sql As New StringBuilder

        sql.Append(" UPDATE Bancos ")
        sql.Append(" SET ")
        sql.Append("saldo = saldo - '" & Esc(_saldo) & "'")
        sql.Append(" WHERE ")
        sql.Append(" codigo = '" & Esc(_codigo) & "' ")
        objConexao = New ClConBanco
        objConexao.ExecutaComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Lists banks with the highest codigo first, so the first row the reader yields is the one
    ''' with the largest code.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select banco,codigo from bancos order by codigo desc"

        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function

    ''' <summary>
    ''' Every column of every bank, in no ORDER BY order.
    ''' </summary>
    Public Function ListarBanco(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select * from bancos "
        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function


    ''' <summary>
    ''' Looks a bank up by codigo, the same key that Excluir, Alterar and the balance updates use.
    ''' </summary>
    Public Function PesqBanco(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select * from bancos where codigo = '" & Esc(Trim(nome)) & "'"
        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function

    ''' <summary>
    ''' Fetches the FolhaCaixa entry with the given sequencia.
    ''' </summary>
    Public Function PesqCred(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select * from Folhacaixa where sequencia = '" & Esc(Trim(nome)) & "'"
        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function

    ''' <summary>
    ''' Totals Creditos.Valor for the day in _Registro, joining to FormaPgto through formapgt. An
    ''' argument of exactly "0" counts every payment form; any other value keeps only forms whose
    ''' banco matches. Unlike ListaFolhaCaixa there is no Trim, so " 0" is treated as a bank value.
    ''' ISNULL makes VCred 0 when no row matches.
    ''' </summary>
    Public Function SomaCreditosCartao(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        If nome = "0" Then
            strSql = "select isnull(SUM(Creditos.Valor),0) as VCred from Creditos, FormaPgto where Creditos.formapgt = FormaPgto.codigo and datacred = '" & Esc(_Registro) & "'"
        Else
            strSql = "select isnull(SUM(Creditos.Valor),0) as VCred from Creditos, FormaPgto where Creditos.formapgt = FormaPgto.codigo and FormaPgto.banco = '" & Esc(nome) & "' and datacred = '" & Esc(_Registro) & "'"
        End If

        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function

    ''' <summary>
    ''' Day total of ContasR values with controle 'A' for _Registro. VCred is 0 when nothing
    ''' matches.
    ''' </summary>
    Public Function SomaCreditos(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select isnull(SUM(Valor),0) as VCred from ContasR where  data = '" & Esc(_Registro) & "' and controle = 'A'"
        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function

    ''' <summary>
    ''' Sums the day's caixa movements whose payment form has somafec = 'S'. The total is aliased
    ''' VCred, like the credit sums.
    ''' </summary>
    Public Function SomaCaixa(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select isnull(SUM(caixa.Valor),0) as VCred from caixa, formapgto where caixa.dataoper = '" & Esc(_Registro) & "' and caixa.formapgt = formapgto.codigo and formapgto.somafec = 'S'"
        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function

    ''' <summary>
    ''' ContasP counterpart of SomaCreditos, with the alias VDeb.
    ''' </summary>
    Public Function SomaDebitos(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select isnull(SUM(Valor),0) as VDeb from ContasP where  data = '" & Esc(_Registro) & "' and controle = 'A'"
        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function
    ''' <summary>
    ''' Month-to-date net of credito minus debito, from the first of _Mes/_Ano up to the date passed
    ''' as the argument. With Mes "05", the lower bound is '01/05/' followed by Ano. There is no
    ''' ISNULL here, so Tot is NULL when no entry falls in the range.
    ''' </summary>
    Public Function SomaCreDia(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select sum(credito-debito) as Tot from FolhaCaixa where Registro >= '01/" & Esc(_Mes) & "/" & Esc(_Ano) & "' and Registro <= '" & Esc(nome) & "'"
        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function

    ''' <summary>
    ''' Month-to-date Creditos total up to the argument date, across all payment forms. It counts
    ''' only credits whose datacred is at most four days after dataoper, and VCred is 0 when nothing
    ''' qualifies.
    ''' </summary>
    Public Function SomaCreDiaC(ByVal nome As String) As SqlDataReader
        Dim strSql As String
        Dim objConexao As ClConBanco

        strSql = "select isnull(SUM(Creditos.Valor),0) as VCred from Creditos, FormaPgto where Creditos.formapgt = FormaPgto.codigo and datacred >= '01/" & Esc(_Mes) & "/" & Esc(_Ano) & "' and datacred <= '" & Esc(nome) & "' and datacred <= (dataoper + 4)"

        objConexao = New ClConBanco
        Return objConexao.RetornaDataReader(strSql)
    End Function

End Class
