Imports System.Text
Imports System.Data.SqlClient

Public Class ClnContas

    ''' <summary>
    ''' Every value is held as a String and placed into SQL text as a quoted literal, so turning it
    ''' into a date or number is left to the database; numbers and dates must already be in a form
    ''' the server accepts.
    ''' </summary>
    Private _codigo, _banco, _sequencia, _dataini, _datafin, _data, _dataPg As String
    Private _valor, _valorSai, _valorPg, _controle, _descricao, _comissao, _Documento, _Ano, _Mes As String
    Private _Tipo, _TipoDoc, _obs, _Cod_Forma, _Empresa, _TipFun, _Hora, _Usuario As String

    Public Property Usuario() As String
        Get
            Return _Usuario
        End Get
        Set(ByVal value As String)
            _Usuario = value
        End Set
    End Property

    Public Property Hora() As String
        Get
            Return _Hora
        End Get
        Set(ByVal value As String)
            _Hora = value
        End Set
    End Property

    ''' <summary>
    ''' Upper-cased on assignment, so "g" and "G" both select the store-sales branch in SomaVenda;
    ''' assigning Nothing throws, because ToUpper is called on it.
    ''' </summary>
    Public Property TipFun() As String
        Get
            Return _TipFun
        End Get
        Set(ByVal value As String)
            _TipFun = value.ToUpper
        End Set
    End Property

    Public Property Empresa() As String
        Get
            Return _Empresa
        End Get
        Set(ByVal value As String)
            _Empresa = value
        End Set
    End Property



    ''' <summary>
    ''' Upper-cased; ListaCredF compares it with creditos.formapgt. As with every ToUpper setter
    ''' here, it must not be set to Nothing.
    ''' </summary>
    Public Property Cod_forma() As String
        Get
            Return _Cod_Forma
        End Get
        Set(ByVal value As String)
            _Cod_Forma = value.ToUpper
        End Set
    End Property

    Public Property Comissao() As String
        Get
            Return _comissao
        End Get
        Set(ByVal value As String)
            _comissao = value
        End Set
    End Property

    ''' <summary>
    ''' Upper-cased, then compared in ListaCredA, ListaCredF and ListaCredDesc with year(datacred),
    ''' so it must hold digits only.
    ''' </summary>
    Public Property Ano() As String
        Get
            Return _Ano
        End Get
        Set(ByVal value As String)
            _Ano = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Compared with month(datacred). The quoted text is converted to a number by the server, so
    ''' "3" and "03" both match March.
    ''' </summary>
    Public Property Mes() As String
        Get
            Return _Mes
        End Get
        Set(ByVal value As String)
            _Mes = value.ToUpper
        End Set
    End Property


    Public Property TipoDoc() As String
        Get
            Return _TipoDoc
        End Get
        Set(ByVal value As String)
            _TipoDoc = value
        End Set
    End Property


    ''' <summary>
    ''' Upper-cased, so "p" also takes the "P" branch in ListaCr and ListaPg; those methods also use
    ''' it as the controle filter value.
    ''' </summary>
    Public Property Tipo() As String
        Get
            Return _Tipo
        End Get
        Set(ByVal value As String)
            _Tipo = value.ToUpper
        End Set
    End Property


    Public Property Documento() As String
        Get
            Return _Documento
        End Get
        Set(ByVal value As String)
            _Documento = value.ToUpper
        End Set
    End Property


    ''' <summary>
    ''' Upper-cased on assignment, so stored descriptions are upper case; ListaCredDesc also uses it
    ''' as the formapgto.descricao filter.
    ''' </summary>
    Public Property Descricao() As String
        Get
            Return _descricao
        End Get
        Set(ByVal value As String)
            _descricao = value.ToUpper
        End Set
    End Property


    ''' <summary>
    ''' Upper-cased. The Gravar methods store it as the owner code of the entry (client, supplier,
    ''' employee or credit holder).
    ''' </summary>
    Public Property Codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal value As String)
            _codigo = value.ToUpper
        End Set
    End Property

    Public Property banco() As String
        Get
            Return _banco
        End Get
        Set(ByVal value As String)
            _banco = value
        End Set
    End Property


    Public Property Data() As String
        Get
            Return _data
        End Get
        Set(ByVal value As String)
            _data = value
        End Set
    End Property

    Public Property Sequencia() As String
        Get
            Return _sequencia
        End Get
        Set(ByVal value As String)
            _sequencia = value
        End Set
    End Property

    ''' <summary>
    ''' Lower date bound shared by the range queries. It is always inclusive (&gt;=).
    ''' </summary>
    Public Property DataIni() As String
        Get
            Return _dataini
        End Get
        Set(ByVal value As String)
            _dataini = value
        End Set
    End Property

    ''' <summary>
    ''' Upper date bound. Valor1Par, SomaVenda and SomaSalario exclude it (&lt;), while Calc13S,
    ''' Calc13V, ListaPg, ListaFun and ListaF2 include it (&lt;=).
    ''' </summary>
    Public Property DataFin() As String
        Get
            Return _datafin
        End Get
        Set(ByVal value As String)
            _datafin = value
        End Set
    End Property





    Public Property DataPg() As String
        Get
            Return _dataPg
        End Get
        Set(ByVal value As String)
            _dataPg = value
        End Set
    End Property


    Public Property Valor() As String
        Get
            Return _valor
        End Get
        Set(ByVal value As String)
            _valor = value
        End Set
    End Property


    Public Property ValorSai() As String
        Get
            Return _valorSai
        End Get
        Set(ByVal value As String)
            _valorSai = value
        End Set
    End Property


    Public Property ValorPg() As String
        Get
            Return _valorPg
        End Get
        Set(ByVal value As String)
            _valorPg = value
        End Set
    End Property

    Public Property Controle() As String
        Get
            Return _controle
        End Get
        Set(ByVal value As String)
            _controle = value
        End Set
    End Property

    ''' <summary>
    ''' Upper-cased and written to obspgto by the Alterar methods that update payment details.
    ''' </summary>
    Public Property Obs() As String
        Get
            Return _obs
        End Get
        Set(ByVal value As String)
            _obs = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Lists employee entries whose datapgto equals the given text and whose value is nonzero, each
    ''' joined to the employee name through contasfun.codigo = funcionario.cod_fun. ByRef is not
    ''' used to hand anything back; the argument is only trimmed and read.
    ''' </summary>
    Public Function ListaCx(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append("select contasfun.tipo, contasfun.descricao, contasfun.valor, funcionario.nome,contasfun.sequencia as seq")
        strSql.Append(" FROM Contasfun, funcionario")
        strSql.Append(" WHERE contasfun.datapgto = '" & Trim(strDescricao) & "' " & " and contasfun.valor <> 0 and contasfun.codigo = funcionario.cod_fun")

        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Sums valorpgto of one employee's entries described as '1A PARCELA 13O SAL' inside [DataIni,
    ''' DataFin). DataIni and DataFin must be set first. SQL SUM gives NULL when no row matches, so
    ''' the single Valor column may be DBNull. The caller must close the returned reader.
    ''' </summary>
    Public Function Valor1Par(ByVal nome As String) As Data.SqlClient.SqlDataReader
        Dim strsql As String = "select sum(valorpgto) as Valor from contasfun where descricao = '1A PARCELA 13O SAL' and codigo = '" & Trim(nome) & "' and data >= '" & _dataini & "' and data < '" & _datafin & "'"
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)

    End Function

    ''' <summary>
    ''' Sums the employee's 'SALÁRIO' entries. The upper bound here is inclusive, unlike
    ''' SomaSalario; with the same DataFin, an entry dated exactly on DataFin counts here but not
    ''' there.
    ''' </summary>
    Public Function Calc13S(ByVal nome As String) As Data.SqlClient.SqlDataReader
        Dim strsql As String = "select sum(valor) as Valor from contasfun where descricao = 'SALÁRIO' and codigo = '" & Trim(nome) & "' and data >= '" & _dataini & "' and data <= '" & _datafin & "'"
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)

    End Function

    ''' <summary>
    ''' Same shape as Calc13S, but for 'VENDAS' entries over the closed range [DataIni, DataFin].
    ''' </summary>
    Public Function Calc13V(ByVal nome As String) As Data.SqlClient.SqlDataReader
        Dim strsql As String = "select sum(valor) as valor from contasfun where descricao = 'VENDAS' and codigo = '" & Trim(nome) & "' and data >= '" & _dataini & "' and data <= '" & _datafin & "'"
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)

    End Function

    ''' <summary>
    ''' Returns the cash-book rows of one operation date. The valor and valorsaida columns, written
    ''' by GravarPg2, come back as Recebido and Pago.
    ''' </summary>
    Public Function LivroCx(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" SELECT Sequencia as Seq, DataOper as Data, descricao, Valor as Recebido, ValorSaida as Pago, Documento")
        strSql.Append(" FROM Caixa ")
        strSql.Append(" WHERE   caixa.dataoper = '" & Trim(strDescricao) & "'")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Tipo chooses both the controle filter and the date shown. With "P", entries are shown by
    ''' payment date, newest first. With any other Tipo (for example "A"), entries are shown by
    ''' entry date, oldest first. The argument is a client-name prefix: " SIL " is trimmed and
    ''' becomes LIKE 'SIL%', and an empty argument matches every client. Aspas doubles quotes, but %
    ''' and _ typed by the user keep their LIKE meaning.
    ''' </summary>
    Public Function ListaCr(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        If _Tipo = "P" Then
            strSql.Append(" SELECT contasr.tipodoc as Tipo, contasr.documento as Documento, contasr.DataPgto as Data,  contasr.descricao as Descricao, contasr.valor as Valor, contasr.valorpgto as Recebido, cliente.nome, contasr.Sequencia as Seq")
            strSql.Append(" FROM ContasR, Cliente ")
            strSql.Append(" WHERE  contasr.controle = '" & _Tipo & "' and cliente.nome like '" & Aspas(Trim(strDescricao)) & "%' and cliente.cod_cli = contasr.codigo order by datapgto desc")
        Else
            strSql.Append(" SELECT contasr.tipodoc as Tipo, contasr.documento as Documento, contasr.Data,  contasr.descricao as Descricao, contasr.valor as Valor, contasr.valorpgto as Recebido, cliente.nome, contasr.Sequencia as Seq")
            strSql.Append(" FROM ContasR, Cliente ")
            strSql.Append(" WHERE  contasr.controle = '" & _Tipo & "' and cliente.nome like '" & Aspas(Trim(strDescricao)) & "%' and  cliente.cod_cli = contasr.codigo order by data")

        End If

        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Supplier version of ListaCr, filtered by razao prefix and restricted to [DataIni, DataFin]
    ''' on the same date column the branch displays. isnull turns a missing tipodoc into an empty
    ''' string, so the grid never gets DBNull in Tipo.
    ''' </summary>
    Public Function ListaPg(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        If _Tipo = "P" Then
            strSql.Append(" SELECT isnull(contasp.tipodoc,'') as Tipo, contasp.documento as Documento, contasp.DataPgto as Data,  contasp.descricao as Descricao, contasp.valor as Valor, contasp.valorpgto as Recebido, fornecedor.razao, contasp.Sequencia as Seq")
            strSql.Append(" FROM ContasP, Fornecedor ")
            strSql.Append(" WHERE  contasp.controle = '" & _Tipo & "' and fornecedor.razao like '" & Aspas(Trim(strDescricao)) & "%' and fornecedor.cod_for = contasp.codigo  and contasp.datapgto >= '" & Aspas(_dataini) & "' and contasp.datapgto <= '" & Aspas(_datafin) & "' order by datapgto desc")
        Else
            strSql.Append(" SELECT isnull(contasp.tipodoc,'') as Tipo, contasp.documento as Documento, contasp.Data,  contasp.descricao as Descricao, contasp.valor as Valor, contasp.valorpgto as Recebido, fornecedor.razao, contasp.Sequencia as Seq")
            strSql.Append(" FROM ContasP, Fornecedor ")
            strSql.Append(" WHERE  contasp.controle = '" & _Tipo & "' and fornecedor.razao like '" & Aspas(Trim(strDescricao)) & "%' and  fornecedor.cod_for = contasp.codigo and contasp.data >= '" & Aspas(_dataini) & "' and contasp.data <= '" & Aspas(_datafin) & "' order by data")
        End If

        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function


    ''' <summary>
    ''' Open ('A') payables dated on or before the given date, oldest first. No supplier filter is
    ''' applied.
    ''' </summary>
    Public Function ListaPag(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" SELECT contasp.tipodoc as Tipo, contasp.documento as Documento, contasp.Data,  contasp.descricao as Descricao, contasp.valor as Valor, fornecedor.razao, contasp.Sequencia as Seq")
        strSql.Append(" FROM ContasP, Fornecedor ")
        strSql.Append(" WHERE  contasp.controle = 'A' and  fornecedor.cod_for = contasp.codigo and contasp.data <= '" & Trim(strDescricao) & "' order by data")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Receivables counterpart of ListaPag: open ContasR entries up to the given date, each joined
    ''' to the client name.
    ''' </summary>
    Public Function ListaRec(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" SELECT contasr.tipodoc as Tipo, contasr.documento as Documento, contasr.Data,  contasr.descricao as Descricao, contasr.valor as Valor, Cliente.Nome, contasr.Sequencia as Seq")
        strSql.Append(" FROM Contasr, Cliente ")
        strSql.Append(" WHERE  contasr.controle = 'A' and  cliente.cod_cli = contasr.codigo and contasr.data <= '" & Trim(strDescricao) & "' order by data")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function


    ''' <summary>
    ''' All entries of one employee code within [DataIni, DataFin], newest first. The closing quote
    ''' of the date literal lets "order by" follow without a space.
    ''' </summary>
    Public Function ListaFun(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append("select Tipo, descricao, Valor, Data, Documento, sequencia as Seq")
        strSql.Append(" FROM Contasfun")
        strSql.Append(" WHERE codigo = '" & Trim(strDescricao) & "' and data >= '" & _dataini & "' and Data <= '" & _datafin & "'order by data desc")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Employee entries whose controle equals the argument, without any date restriction, newest
    ''' first.
    ''' </summary>
    Public Function ListaF(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append("select tipo, descricao, valor, Data, Documento, sequencia")
        strSql.Append(" FROM Contasfun")
        strSql.Append(" WHERE controle = '" & Trim(strDescricao) & "'  order by data desc")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Open ('A') receivables of one client code. documento is shown as Pedido.
    ''' </summary>
    Public Function ListaR(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" SELECT contasr.Documento as Pedido, contasr.descricao, contasr.Data, contasr.valor, contasr.sequencia")
        strSql.Append(" FROM ContasR")
        strSql.Append(" WHERE   contasr.codigo = '" & Trim(strDescricao) & "' and controle = 'A' order by data desc")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Credit movements of one code, with zero-value rows dropped, newest first. Registro is shown
    ''' as Data, and negative rows come from GravarOcorCredPed.
    ''' </summary>
    Public Function ListaOcorCred(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" select Registro as Data,Descricao, Valor, Usuario, Sequencia as Seq from OcorCredido where codigo = '" & Trim(strDescricao) & "' and valor <> 0 order by data desc")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Reads one code's rows from the vwctapagas view, oldest first. The payment columns Pgto and
    ''' VPgto come from that view.
    ''' </summary>
    Public Function ListaR2(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" select Pedido,Descricao, Data, Valor, Pgto, VPgto, Sequencia from vwctapagas where codigo = '" & Trim(strDescricao) & "' order by data")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Open ('A') payables of one supplier code, newest first, with documento shown as Pedido.
    ''' </summary>
    Public Function ListaP(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" SELECT contasp.Documento as Pedido, contasp.descricao,  contasp.Data, contasp.valor, contasp.sequencia")
        strSql.Append(" FROM ContasP")
        strSql.Append(" WHERE   contasp.codigo = '" & Trim(strDescricao) & "' and controle = 'A' order by data desc")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function


    ''' <summary>
    ''' Payments recorded in ContasR for one document number. Only rows with valorpgto &gt; 0 are
    ''' returned, so entries still unpaid are left out.
    ''' </summary>
    Public Function ListaPgto(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" select datapgto as Pgto, valorpgto as Pago, obspgto as Forma")
        strSql.Append(" FROM ContasR")
        strSql.Append(" WHERE  documento = '" & Trim(strDescricao) & "' and valorpgto > 0 order by data desc")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Daily credit totals for the month given by Ano and Mes, one row per datacred. The argument
    ''' is not used; Ano and Mes must be set before the call.
    ''' </summary>
    Public Function ListaCredA(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" select datacred as Data, sum(valor) as Valor")
        strSql.Append("  from creditos ")
        strSql.Append("  where year(datacred) = '" & Aspas(_Ano) & "' and month(datacred) = '" & Aspas(_Mes) & "' group by datacred")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)

    End Function

    ''' <summary>
    ''' Daily totals for the month, limited to the form of payment whose code is in Cod_forma. The
    ''' join to formapgto supplies the form name, and grouping by date and form gives one row per
    ''' day.
    ''' </summary>
    Public Function ListaCredF(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" select creditos.datacred as Data, formapgto.Forma, sum(creditos.valor) as Valor")
        strSql.Append(" from creditos, formapgto ")
        strSql.Append(" where creditos.formapgt = formapgto.codigo and year(datacred) = '" & Aspas(_Ano) & "' and month(datacred) = '" & Aspas(_Mes) & "' and creditos.formapgt = '" & Aspas(_Cod_Forma) & "' group by datacred, forma")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Like ListaCredF, but the form is chosen by its formapgto description (the Descricao
    ''' property) instead of its code, and only positive credits are summed.
    ''' </summary>
    Public Function ListaCredDesc(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append(" select creditos.datacred as Data, formapgto.Descricao, sum(creditos.valor) as Valor")
        strSql.Append(" from creditos, formapgto ")
        strSql.Append(" where creditos.formapgt = formapgto.codigo and year(datacred) = '" & Aspas(_Ano) & "' and creditos.valor > 0" & " and month(datacred) = '" & Aspas(_Mes) & "' and formapgto.descricao = '" & Aspas(_descricao) & "'" & " group by datacred, descricao")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' Paid ('P') entries of one employee with datapgto in [DataIni, DataFin], newest payment
    ''' first. comissao is shown as Perc next to valor and ValorPgto.
    ''' </summary>
    Public Function ListaF2(ByRef strDescricao As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append("select tipo, descricao, comissao as Perc, valor, ValorPgto,Data, Documento, sequencia")
        strSql.Append(" FROM Contasfun")
        strSql.Append(" WHERE controle = 'P' and codigo = '" & Trim(strDescricao) & "' and datapgto >= '" & _dataini & "' and datapgto <= '" & _datafin & "' order by datapgto desc")
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataSet(strSql.ToString)
    End Function

    ''' <summary>
    ''' TipFun decides which sales total is read: "G" sums 'VENDAS LOJA', and any other value,
    ''' including Nothing, sums 'VENDAS'. The range is half-open [DataIni, DataFin), and a NULL sum
    ''' arrives as DBNull.
    ''' </summary>
    Public Function SomaVenda(ByVal nome As String) As Data.SqlClient.SqlDataReader
        Dim strsql As String
        If _TipFun = "G" Then
            strsql = "select sum(valor) as valor from contasfun where descricao = 'VENDAS LOJA' and codigo = '" & Trim(nome) & "' and data >= '" & _dataini & "' and data < '" & _datafin & "'"
        Else
            strsql = "select sum(valor) as valor from contasfun where descricao = 'VENDAS' and codigo = '" & Trim(nome) & "' and data >= '" & _dataini & "' and data < '" & _datafin & "'"
        End If

        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)
    End Function

    ''' <summary>
    ''' Salary total over the half-open range, unlike the closed range in Calc13S.
    ''' </summary>
    Public Function SomaSalario(ByVal nome As String) As Data.SqlClient.SqlDataReader
        Dim strsql As String = "select sum(valor) as valor from contasfun where descricao = 'SALÁRIO' and codigo = '" & Trim(nome) & "' and data >= '" & _dataini & "' and data < '" & _datafin & "'"
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)
    End Function


    ''' <summary>
    ''' Deletes the employee entry whose sequencia equals the argument. The parameter is called Nome
    ''' but must hold a sequencia number.
    ''' </summary>
    Public Sub ExcluirFu(ByVal Nome As String)
        Dim strSql As New StringBuilder
        strSql.Append(" DELETE FROM contasfun ")
        strSql.Append(" WHERE sequencia = '" & Trim(Nome) & "'")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the cash-book row whose sequencia matches, for example one listed by LivroCx in its
    ''' Seq column.
    ''' </summary>
    Public Sub ExcluirCx(ByVal Nome As String)
        Dim strSql As New StringBuilder
        strSql.Append(" DELETE FROM Caixa ")
        strSql.Append(" WHERE sequencia = '" & Trim(Nome) & "'")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes by documento, so every employee entry sharing that document number is removed, not
    ''' just one row.
    ''' </summary>
    Public Sub ExcluirF(ByVal Nome As String)
        Dim strSql As New StringBuilder
        strSql.Append(" DELETE FROM contasfun ")
        strSql.Append(" WHERE documento = '" & Trim(Nome) & "'")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Deletes one receivable. In the table built by CriarCr, sequencia is the identity primary
    ''' key, so at most one row matches.
    ''' </summary>
    Public Sub ExcluirCr(ByVal Nome As String)
        Dim strSql As New StringBuilder
        strSql.Append(" DELETE FROM contasr ")
        strSql.Append(" WHERE sequencia = '" & Trim(Nome) & "'")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Removes every receivable with the given documento, for example all instalments of one order.
    ''' </summary>
    Public Sub ExcluirR(ByVal Nome As String)
        Dim strSql As New StringBuilder
        strSql.Append(" DELETE FROM contasr ")
        strSql.Append(" WHERE documento = '" & Trim(Nome) & "'")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes one payable by its sequencia key.
    ''' </summary>
    Public Sub ExcluirPg(ByVal Nome As String)
        Dim strSql As New StringBuilder
        strSql.Append(" DELETE FROM contasp ")
        strSql.Append(" WHERE sequencia = '" & Trim(Nome) & "'")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Deletes every payable with the given documento.
    ''' </summary>
    Public Sub ExcluirP(ByVal Nome As String)
        Dim strSql As New StringBuilder
        strSql.Append(" DELETE FROM contasP ")
        strSql.Append(" WHERE documento = '" & Trim(Nome) & "'")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Builds the ContasR table. The identity primary key sequencia is the value that the Excluir,
    ''' Alterar and Pesq methods look up. The CREATE is rejected by the server if the table already
    ''' exists.
    ''' </summary>
    Public Sub CriarCr()
        Dim strSql As New StringBuilder
        strSql.Append(" Create table ContasR ")
        strSql.Append(" ( ")
        strSql.Append(" sequencia	int identity primary key ")
        strSql.Append(", data		smalldatetime	not null ")
        strSql.Append(", codigo		smallint ")
        strSql.Append(", valor		decimal(9,2) ")
        strSql.Append(", descricao	varchar(60) ")
        strSql.Append(", datapgto	smalldatetime	not null")
        strSql.Append(", valorpgto	decimal(9,2)")
        strSql.Append(", banco		smallint")
        strSql.Append(", documento	smallint")
        strSql.Append(", obspgto		varchar(60)")
        strSql.Append(", controle	char(1)")
        strSql.Append(" ); ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Adds a Documento column to contasr. A table made by CriarCr already has documento, so there
    ''' the server rejects the ADD; it succeeds only on a contasr that lacks the column.
    ''' </summary>
    Public Sub AlterCr()
        Dim strSql As New StringBuilder
        strSql.Append(" ALTER TABLE contasr ADD Documento smallint ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Same as AlterCr, but for contasp.
    ''' </summary>
    Public Sub AlterPg()
        Dim strSql As New StringBuilder
        strSql.Append(" ALTER TABLE contasp ADD Documento smallint ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Creates ContasP with the same layout as ContasR.
    ''' </summary>
    Public Sub CriarPg()
        Dim strSql As New StringBuilder
        strSql.Append(" Create table ContasP ")
        strSql.Append(" ( ")
        strSql.Append(" sequencia	int identity primary key ")
        strSql.Append(", data		smalldatetime	not null ")
        strSql.Append(", codigo		smallint ")
        strSql.Append(", valor		decimal(9,2) ")
        strSql.Append(", descricao	varchar(60) ")
        strSql.Append(", datapgto	smalldatetime	not null")
        strSql.Append(", valorpgto	decimal(9,2)")
        strSql.Append(", banco		smallint")
        strSql.Append(", documento	smallint")
        strSql.Append(", obspgto		varchar(60)")
        strSql.Append(", controle	char(1)")
        strSql.Append(" ); ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Inserts one employee entry from the properties, so every property used must be set first.
    ''' Banco goes into the formapgto column, obspgto gets a single space, and Sequencia is written
    ''' to seqven. The row's own sequencia is left for the database to generate. Only Descricao and
    ''' Documento pass through Aspas.
    ''' </summary>
    Public Sub GravarFun()
        Dim strSql As New StringBuilder
        strSql.Append(" INSERT INTO ContasFun ")
        strSql.Append(" ( ")
        strSql.Append(" data ")
        strSql.Append(", codigo ")
        strSql.Append(", valor ")
        strSql.Append(", descricao ")
        strSql.Append(", controle ")
        strSql.Append(", datapgto ")
        strSql.Append(", valorpgto ")
        strSql.Append(", formapgto ")
        strSql.Append(", obspgto ")
        strSql.Append(", documento ")
        strSql.Append(", tipodoc ")
        strSql.Append(", tipo ")
        strSql.Append(", comissao ")
        strSql.Append(", empresa ")
        strSql.Append(", seqven ")
        strSql.Append(" ) ")
        strSql.Append(" VALUES ( ")
        strSql.Append(" '" & _data & "' ")
        strSql.Append(", '" & _codigo & "' ")
        strSql.Append(", '" & _valor & "' ")
        strSql.Append(", '" & Aspas(_descricao) & "' ")
        strSql.Append(", '" & _controle & "' ")
        strSql.Append(", '" & _dataPg & "' ")
        strSql.Append(", '" & _valorPg & "' ")
        strSql.Append(", '" & _banco & "' ")
        strSql.Append(", ' ' ")
        strSql.Append(", '" & Aspas(_Documento) & "' ")
        strSql.Append(", '" & _TipoDoc & "' ")
        strSql.Append(", '" & _Tipo & "' ")
        strSql.Append(", '" & _comissao & "' ")
        strSql.Append(", '" & _Empresa & "' ")
        strSql.Append(", '" & _sequencia & "' ")
        strSql.Append(" ); ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Inserts a receivable. The banco column is fixed at 0 and obspgto at one space, so the Banco
    ''' property is not used here; Controle should hold 'A' for the entry to show in ListaRec and
    ''' ListaR.
    ''' </summary>
    Public Sub GravarCr()
        Dim strSql As New StringBuilder
        strSql.Append(" INSERT INTO ContasR ")
        strSql.Append(" ( ")
        strSql.Append(" data ")
        strSql.Append(", codigo ")
        strSql.Append(", valor ")
        strSql.Append(", descricao ")
        strSql.Append(", controle ")
        strSql.Append(", datapgto ")
        strSql.Append(", valorpgto ")
        strSql.Append(", banco ")
        strSql.Append(", obspgto ")
        strSql.Append(", documento ")
        strSql.Append(", tipodoc ")
        strSql.Append(" ) ")
        strSql.Append(" VALUES ( ")
        strSql.Append(" '" & _data & "' ")
        strSql.Append(", '" & _codigo & "' ")
        strSql.Append(", '" & _valor & "' ")
        strSql.Append(", '" & Aspas(_descricao) & "' ")
        strSql.Append(", '" & _controle & "' ")
        strSql.Append(", '" & _dataPg & "' ")
        strSql.Append(", '" & _valorPg & "' ")
        strSql.Append(", 0 ")
        strSql.Append(", ' ' ")
        strSql.Append(", '" & Aspas(_Documento) & "' ")
        strSql.Append(", '" & _TipoDoc & "' ")
        strSql.Append(" ); ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Inserts a payable with valorpgto and banco both 0, so it starts as nothing paid. ValorPg and
    ''' TipoDoc are not used here.
    ''' </summary>
    Public Sub GravarPg()
        Dim strSql As New StringBuilder
        strSql.Append(" INSERT INTO ContasP ")
        strSql.Append(" ( ")
        strSql.Append(" data ")
        strSql.Append(", codigo ")
        strSql.Append(", valor ")
        strSql.Append(", descricao ")
        strSql.Append(", controle ")
        strSql.Append(", datapgto ")
        strSql.Append(", valorpgto ")
        strSql.Append(", banco ")
        strSql.Append(", obspgto ")
        strSql.Append(", documento ")
        strSql.Append(" ) ")
        strSql.Append(" VALUES ( ")
        strSql.Append(" '" & _data & "' ")
        strSql.Append(", '" & _codigo & "' ")
        strSql.Append(", '" & _valor & "' ")
        strSql.Append(", '" & Aspas(_descricao) & "' ")
        strSql.Append(", '" & _controle & "' ")
        strSql.Append(", '" & _dataPg & "' ")
        strSql.Append(", 0 ")
        strSql.Append(", 0 ")
        strSql.Append(", ' ' ")
        strSql.Append(", '" & Aspas(_Documento) & "' ")
        strSql.Append(" ); ")

        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Writes a cash-book movement to Caixa. Valor is money in and ValorSai money out, matching the
    ''' Recebido and Pago columns of LivroCx. Banco goes into formapgt and Hora into HorasLanc;
    ''' troco is fixed at '0' and tiplan and lanc are left empty.
    ''' </summary>
    Public Sub GravarPg2()
        Dim strSql As New StringBuilder
        strSql.Append(" INSERT INTO Caixa ")
        strSql.Append(" ( ")
        strSql.Append(" dataoper ")
        strSql.Append(", codigo ")
        strSql.Append(", descricao ")
        strSql.Append(", controle ")
        strSql.Append(", valor ")
        strSql.Append(", valorsaida ")
        strSql.Append(", formapgt ")
        strSql.Append(", documento ")
        strSql.Append(", usuario ")
        strSql.Append(", HorasLanc ")
        strSql.Append(", troco ")
        strSql.Append(", tiplan ")
        strSql.Append(", lanc ")
        strSql.Append(" ) ")
        strSql.Append(" VALUES ( ")
        strSql.Append(" '" & _data & "' ")
        strSql.Append(", '" & _codigo & "' ")
        strSql.Append(", '" & Aspas(_descricao) & "' ")
        strSql.Append(", '" & _controle & "' ")
        strSql.Append(", '" & _valor & "' ")
        strSql.Append(", '" & _valorSai & "' ")
        strSql.Append(", '" & _banco & "' ")
        strSql.Append(", '" & Aspas(_Documento) & "' ")
        strSql.Append(", '" & Aspas(_Usuario) & "' ")
        strSql.Append(", '" & _Hora & "' ")
        strSql.Append(", '0' ")
        strSql.Append(", '' ")
        strSql.Append(", '' ")
        strSql.Append(" ); ")

        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)

    End Sub

    ''' <summary>
    ''' Records a credit movement with Valor as given; Data becomes the Registro column.
    ''' </summary>
    Public Sub GravarOcorCred()
        Dim strSql As New StringBuilder
        strSql.Append(" INSERT INTO OcorCredido ")
        strSql.Append(" ( ")
        strSql.Append(" Registro ")
        strSql.Append(", codigo ")
        strSql.Append(", descricao ")
        strSql.Append(", valor ")
        strSql.Append(", usuario ")
        strSql.Append(" ) ")
        strSql.Append(" VALUES ( ")
        strSql.Append(" '" & _data & "' ")
        strSql.Append(", '" & _codigo & "' ")
        strSql.Append(", '" & Aspas(_descricao) & "' ")
        strSql.Append(", '" & _valor & "' ")
        strSql.Append(", '" & _Usuario & "' ")
        strSql.Append(" ); ")

        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)

    End Sub

    ''' <summary>
    ''' Same insert as GravarOcorCred, but the text is prefixed with "-", so Valor "50.00" is stored
    ''' as '-50.00'. Valor must therefore be given without a sign, because "-5" would become '--5',
    ''' which is not a number.
    ''' </summary>
    Public Sub GravarOcorCredPed()
        Dim strSql As New StringBuilder
        strSql.Append(" INSERT INTO OcorCredido ")
        strSql.Append(" ( ")
        strSql.Append(" Registro ")
        strSql.Append(", codigo ")
        strSql.Append(", descricao ")
        strSql.Append(", valor ")
        strSql.Append(", usuario ")
        strSql.Append(" ) ")
        strSql.Append(" VALUES ( ")
        strSql.Append(" '" & _data & "' ")
        strSql.Append(", '" & _codigo & "' ")
        strSql.Append(", '" & Aspas(_descricao) & "' ")
        strSql.Append(", '-" & _valor & "' ")
        strSql.Append(", '" & _Usuario & "' ")
        strSql.Append(" ); ")

        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)

    End Sub

    ''' <summary>
    ''' Rewrites the dated, valued and payment fields of the employee entry whose sequencia is in
    ''' Sequencia. codigo, documento, tipodoc, comissao and empresa are kept as they are. Sequencia
    ''' must be set first, for example from a row read by PesqContasF.
    ''' </summary>
    Public Sub AlterarFu()
        Dim strSql As New StringBuilder
        strSql.Append(" UPDATE ContasFun ")
        strSql.Append(" SET ")
        strSql.Append(" data = '" & _data & "'")
        strSql.Append(", valor = '" & _valor & "'")
        strSql.Append(", descricao = '" & Aspas(_descricao) & "'")
        strSql.Append(", valorpgto = '" & _valorPg & "'")
        strSql.Append(", obspgto = '" & Aspas(_obs) & "'")
        strSql.Append(", datapgto = '" & _dataPg & "'")
        strSql.Append(", controle = '" & _controle & "'")
        strSql.Append(", tipo = '" & _Tipo & "'")
        strSql.Append(" WHERE ")
        strSql.Append(" sequencia = '" & _sequencia & "' ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Marks a receivable as fully paid by copying the row's own valor into valorpgto on the
    ''' server, so the Valor and ValorPg properties are ignored. The other listed fields come from
    ''' the properties.
    ''' </summary>
    Public Sub AlterarCrMult()
        Dim strSql As New StringBuilder
        strSql.Append(" UPDATE ContasR ")
        strSql.Append(" SET ")
        strSql.Append(" data = '" & _data & "'")
        strSql.Append(", descricao = '" & Aspas(_descricao) & "'")
        strSql.Append(", valorpgto = valor")
        strSql.Append(", obspgto = '" & Aspas(_obs) & "'")
        strSql.Append(", datapgto = '" & _dataPg & "'")
        strSql.Append(", controle = '" & _controle & "'")
        strSql.Append(", documento = '" & Aspas(_Documento) & "'")
        strSql.Append(", tipodoc = '" & _TipoDoc & "'")
        strSql.Append(" WHERE ")
        strSql.Append(" sequencia = '" & _sequencia & "' ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Overwrites every editable field of the receivable with the given sequencia, including valor
    ''' and valorpgto as the properties hold them.
    ''' </summary>
    Public Sub AlterarCr()
        Dim strSql As New StringBuilder
        strSql.Append(" UPDATE ContasR ")
        strSql.Append(" SET ")
        strSql.Append(" data = '" & _data & "'")
        strSql.Append(", valor = '" & _valor & "'")
        strSql.Append(", descricao = '" & Aspas(_descricao) & "'")
        strSql.Append(", valorpgto = '" & _valorPg & "'")
        strSql.Append(", obspgto = '" & Aspas(_obs) & "'")
        strSql.Append(", datapgto = '" & _dataPg & "'")
        strSql.Append(", controle = '" & _controle & "'")
        strSql.Append(", documento = '" & Aspas(_Documento) & "'")
        strSql.Append(", tipodoc = '" & _TipoDoc & "'")
        strSql.Append(" WHERE ")
        strSql.Append(" sequencia = '" & _sequencia & "' ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Changes only valor and the payment fields, keeping data, descricao, documento and tipodoc,
    ''' for example to send a paid entry back to open by setting Controle to 'A'.
    ''' </summary>
    Public Sub AlterarCrVolta()
        Dim strSql As New StringBuilder
        strSql.Append(" UPDATE ContasR ")
        strSql.Append(" SET ")
        strSql.Append(" valor = '" & _valor & "'")
        strSql.Append(", valorpgto = '" & _valorPg & "'")
        strSql.Append(", obspgto = '" & Aspas(_obs) & "'")
        strSql.Append(", datapgto = '" & _dataPg & "'")
        strSql.Append(", controle = '" & _controle & "'")
        strSql.Append(" WHERE ")
        strSql.Append(" sequencia = '" & _sequencia & "' ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Full rewrite of one payable by its sequencia, mirroring AlterarCr.
    ''' </summary>
    Public Sub AlterarPg()
        Dim strSql As New StringBuilder
        strSql.Append(" UPDATE ContasP ")
        strSql.Append(" SET ")
        strSql.Append(" data = '" & _data & "'")
        strSql.Append(", valor = '" & _valor & "'")
        strSql.Append(", descricao = '" & Aspas(_descricao) & "'")
        strSql.Append(", valorpgto = '" & _valorPg & "'")
        strSql.Append(", obspgto = '" & Aspas(_obs) & "'")
        strSql.Append(", datapgto = '" & _dataPg & "'")
        strSql.Append(", controle = '" & _controle & "'")
        strSql.Append(", documento = '" & Aspas(_Documento) & "'")
        strSql.Append(", tipodoc = '" & _TipoDoc & "'")
        strSql.Append(" WHERE ")
        strSql.Append(" sequencia = '" & _sequencia & "' ")
        Dim objCon As New ClConBanco
        objCon.ExecutaComando(strSql.ToString)
    End Sub


    ''' <summary>
    ''' Returns all banks ordered by codigo descending, so the first row read holds the highest
    ''' code. The argument is not used.
    ''' </summary>
    Public Function UltimoRegistro(ByVal nome As String) As Data.SqlClient.SqlDataReader
        Dim strsql As String = "select banco,codigo from bancos order by codigo desc"
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)
    End Function

    ''' <summary>
    ''' Returns every column of every bank. The argument is not used.
    ''' </summary>
    Public Function ListarBanco(ByVal nome As String) As Data.SqlClient.SqlDataReader
        Dim strsql As String = "select * from bancos "
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)
    End Function

    ''' <summary>
    ''' Reads the whole payable row for one sequencia, for example to fill the properties before
    ''' AlterarPg.
    ''' </summary>
    Public Function PesqContasP(ByVal nome As String) As SqlDataReader
        Dim strsql As String = "select * from contasp where sequencia = '" & Trim(nome) & "'"
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)
    End Function

    ''' <summary>
    ''' Reads the receivable row for one sequencia.
    ''' </summary>
    Public Function PesqContasR(ByVal nome As String) As SqlDataReader
        Dim strsql As String = "select * from contasr where sequencia = '" & Trim(nome) & "'"
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)
    End Function


    ''' <summary>
    ''' Reads the employee entry for one sequencia, the key that AlterarFu and ExcluirFu use.
    ''' </summary>
    Public Function PesqContasF(ByVal nome As String) As SqlDataReader
        Dim strsql As String = "select * from contasfun where sequencia = '" & Trim(nome) & "'"
        Dim objCon As New ClConBanco
        Return objCon.RetornaDataReader(strsql)
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal: D'ÁVILA becomes
    ''' D''ÁVILA. Nothing is returned unchanged, and concatenating Nothing yields an empty literal.
    ''' </summary>
    Private Function Aspas(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("'", "''")
    End Function

End Class
