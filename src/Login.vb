Imports System
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms

Public Class Login
    Public wcxbanco As String
    Public wcxbanco2 As String
    Public wUsuario As String
    Public wAcesso As String
    Public wUltAce As String
    Public wLocalImp As String 'Local de Gravação de impressao bematec
    Public wLocalACBr As String 'Local de ACBr
    Public wLocalACBrGer As String 'Local de ACBr do Gerador
    Public wLocalNFe As String
    Public wLocalNFeXML As String
    Public wLocalNFeXMLDen As String
    Public wLocalNFePDF As String
    Public wLocalNFeVali As String
    Public wLocalNFeRet As String
    Public wLocalFiscal As String
    Public wEmailFiscal As String
    Public wTArqFiscal As String
    Public wBloqPe As String = "" 'Bloqueio de Pedido sem Frente de Caixa
    Public wEndMACServidor As String = ""
    Public wEmpreRazao As String = "Peltebex Up Soluções em Informática"
    Public wEmpreNome As String = "Peltebex Up Soluções em Informática"
    Public wEmpreCnpj As String = ""
    Public wEmpEnder As String = ""
    Public wEmpBairro As String = ""
    Public wEmpMunicipio As String = ""
    Public wEmpCEP As String = ""
    Public wEmpreIE As String = ""
    Public wEmpreIM As String = ""
    Public wEmpreCVSAT As String = ""
    Public wEmpreCASAT As String = ""
    Public wLayoutSAT As String = ""
    Public wLayoutNFe As String = ""
    Public wEmpNumer As String = "00"
    Public wEmpCNAE As String = ""
    Public wEmpcMuniFG As String = ""
    Public wEmpNumNFe As String = 0
    Public wEmpNumNFCe As String = 0
    Public wEmpTel As String = "(11)90000-0000"
    Public wEmpCel As String = ""
    Public wwwSerSMTP As String = ""
    Public wwwSenhaEmail As String = ""
    Public wwwtxtEmail As String = ""
    Public wwwtxtPorta As String = "587"
    Public wEmpICMS As String = "00"
    Public wEmpCOFINS As String = "04"
    Public wEmpPIS As String = "04"
    Public wEmpCOFINSAliq As String = 0.0
    Public wEmpPISAliq As String = 0.0
    Public wEmpICMSNFe As String = "00"
    Public wEmpCOFINSNFe As String = "04"
    Public wEmpPISNFe As String = "04"
    Public wEmpCOFINSAliqNFe As String = 0.0
    Public wEmpPISAliqNFe As String = 0.0
    Public wEmpFrete As String = 0.0
    Public wEmpIPINFe As String = "04"
    Public wAlicota As String = ""
    Public wCupomFisc As String = ""
    Public wEmpEndRepli As String = "" 'Endereço da Mesa de Servidores Replicadores
    Public wChv_Key As String = "MTADM1310"
    Public wModeloImpressora As String = 0
    Public wModuloFiscal As String = 4
    Public wLayOutProg As String = 0
    Public wTabelaProd As String = 0
    Public wLinha4 As String = "01" 'Usuário para Desbloqueio
    Public wLinha1 As String = ""  'Variavel Interna do Arquivo
    Public wLinha2 As String = ""  'Variavel Interna do Arquivo
    Public wTipoPedido As String = ""
    Public wCSRT As String = ""
    Public wCRT As String = "1"
    Public wModoNFe As String = "2 - Homologação"
    Public wFonteTipoPedido As String = "Arial"
    Public wPedOrcAbe As Integer = 0
    Public wTDescItemCup As String = "N"
    Public wPortaImpressora As String = ""
    Public wVerSistema As String = "01/10/2020"
    Public wVencCertificado As String = "14/07/2020"
    Public wNumSessaoSAT As String = ""
    Public wTermImpNFe As String = "N"
    Public wChaveCli As String = ""
    Public wNomeImpressoraCupom As String = ""
    Public wGerenImp As String = "N"
    Public wContinNFe As String = "N"
    Public wwwSTCont As String = "A"
    Public wwwSTFin As String = "S"

    Private iRetorno As Integer

    Public Declare Function EPSON_SAT_Imprimir Lib "InterfaceEpsonNF.dll" (ByVal szXML As String, ByVal szTipo As String) As Integer
    Public Declare Function EPSON_SAT_Imprimir_Cancelamento Lib "InterfaceEpsonNF.dll" (ByVal szXML As String, ByVal szQRCodeVenda As String, ByVal szTeste As String) As Integer
    Public Declare Function ConfiguraTaxaSerial Lib "InterfaceEpsonNF.dll" (ByVal dwTaxa As Integer) As Integer
    Public Declare Function IniciaPorta Lib "InterfaceEpsonNF.dll" (ByVal pszPorta As String) As Integer
    Public Declare Function FechaPorta Lib "InterfaceEpsonNF.dll" () As Integer
    Public Declare Function ImprimeTexto Lib "InterfaceEpsonNF.dll" (ByVal pszTexto As String) As Integer

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        'Determina usuário com acesso total
        Dim wSenhaE, wSenha1 As String
        wSenha1 = "mestre"
        wSenhaE = PasswordTextBox.Text 'Senha de Entrada do Login
        If wSenhaE = wSenha1 & Trim(Month(Date.Now).ToString) & "01" And UsernameTextBox.Text = "suporte" Then
            UsernameTextBox.Clear()
            PasswordTextBox.Clear()
            wAcesso = 10
            Pessoal.Show()
            Me.Hide()
            Exit Sub
        End If
        'Limpeza de Dados Parcial (Compras, Vendas, Cp, Cr...)
        wSenha1 = "fim"
        wSenhaE = PasswordTextBox.Text 'Senha de Entrada do Login
        If wSenhaE = wSenha1 & Trim(Month(Date.Now).ToString) & "del" And UsernameTextBox.Text = "fim" Then
            Dim resposta As Integer
            Try
                resposta = MessageBox.Show("Confirma Eliminar Registros do BD? ", "Procedimento para Zerar Dados Parcialmente", MessageBoxButtons.YesNo)
                If resposta = DialogResult.Yes Then 'yes
                    Dim clnLimpeza As New ClnVendas()
                    clnLimpeza.MataCaixa("")
                    clnLimpeza.MataCompra1("")
                    clnLimpeza.MataCompra2("")
                    clnLimpeza.MataCp("")
                    clnLimpeza.MataCr("")
                    clnLimpeza.MataCreditos("")
                    clnLimpeza.MataEntrega("")
                    clnLimpeza.ZeraEstoque("")
                    clnLimpeza.MudaPedido("")
                    clnLimpeza.ApagaPedido("")
                    clnLimpeza.ApagaFolhaCaixa("")
                    MessageBox.Show("Registro excluído com sucesso", "Caixa, Compras, Cr, Cp, Creditos e Entregas", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")
            End Try
            UsernameTextBox.Clear()
            PasswordTextBox.Clear()
            Me.UsernameTextBox.Focus()
            Exit Sub
        End If
        Try
            Dim login As New ClnLogin()
            login.Usuario = UsernameTextBox.Text
            Dim leitor As SqlClient.SqlDataReader
            leitor = login.PesquisaUsuario(UsernameTextBox.Text)
            If leitor.Read Then
                wUsuario = leitor("login")
                Dim wSenhaS As String = leitor("senha")
                wAcesso = leitor("acesso")
                wUltAce = Trim(Format(leitor("data"), "dd/MM/yyyy"))
                If wAcesso >= 8 Then 'Limita a Quantidade de Menu dos Vendedores
                    wAcesso = 7
                End If
                If Crypt(wSenhaS) = PasswordTextBox.Text And CDate(wUltAce) <= CDate(Trim(Format(Date.Now, "dd/MM/yyyy"))) Then
                    login.Alterar()
                    Dim cln As New ClnVendas()
                    cln.Usuario = UsernameTextBox.Text.ToLower 'Dados da Empresa (DS Vendas)
                    Dim rk1 As SqlClient.SqlDataReader
                    rk1 = cln.VerifiEmp("")
                    If rk1.Read Then
                        wEmpreRazao = Trim(rk1("Razao"))
                        wEmpreNome = Trim(rk1("Nome"))
                        wEmpreCnpj = Trim(rk1("cnpj"))
                        wEmpreIE = Trim(rk1("IE"))
                        wEmpreIM = Trim(rk1("IM"))
                        wEmpEnder = Trim(rk1("Endereco"))
                        wEmpBairro = Trim(rk1("Bairro"))
                        wEmpMunicipio = Trim(rk1("Municipio"))
                        wEmpCEP = Trim(rk1("CEP"))
                        wEmpTel = Trim(rk1("Telefone"))
                        wEmpCel = Trim(rk1("Celular"))
                        wBloqPe = Trim(rk1("BloqPed"))
                        wwwSerSMTP = rk1("ServidorSMTP")
                        wwwSenhaEmail = rk1("SenhaEmail")
                        wwwtxtEmail = rk1("Email")
                        wwwtxtPorta = rk1("PortaEmail")
                        wEmpICMS = Trim(rk1("icms"))
                        wEmpPIS = Trim(rk1("pis"))
                        wEmpCOFINS = Trim(rk1("cofins"))
                        wEmpPISAliq = Trim(rk1("pisaliq"))
                        wEmpCOFINSAliq = Trim(rk1("cofinsaliq"))
                        wEmpICMSNFe = Trim(rk1("icmsnfe"))
                        wEmpPISNFe = Trim(rk1("pisnfe"))
                        wEmpCOFINSNFe = Trim(rk1("cofinsnfe"))
                        wEmpPISAliqNFe = Trim(rk1("pisaliqnfe"))
                        wEmpCOFINSAliqNFe = Trim(rk1("cofinsaliqnfe"))
                        wEmpIPINFe = Trim(rk1("ipinfe"))
                        wEmpNumNFe = Trim(rk1("numnfe"))
                        wEmpNumNFCe = Trim(rk1("numnfce"))
                        wLayoutSAT = Trim(rk1("layoutsat"))
                        wTDescItemCup = Trim(rk1("TDescItemCupom"))
                        wVerSistema = rk1("DtVersaoSistema")
                        wEmpCNAE = rk1("cnae")
                        wEmpcMuniFG = rk1("cmunifg")
                        wLayoutNFe = rk1("LayOutNFe")
                        wChaveCli = rk1("ChaveCli")
                        wEmpreCVSAT = Trim(rk1("ChaveVincula"))
                        wEmpreCASAT = Trim(rk1("CodigoAtivSAT")) ' Codigo de Ativação do SAT
                        wTipoPedido = Trim(rk1("TipoPedido"))
                        wFonteTipoPedido = Trim(rk1("FonteTipoPedido"))
                        wGerenImp = Trim(rk1("GerenImp"))
                        wCSRT = Trim(rk1("CSRT"))
                        wVencCertificado = Trim(rk1("VencCertificado"))
                        wLayOutProg = Trim(rk1("LayOutPrg"))
                        wTabelaProd = Trim(rk1("TabelaPro"))
                        wModuloFiscal = Trim(rk1("modimpressora"))
                        wContinNFe = Trim(rk1("ContingNFe"))
                        wModoNFe = Trim(rk1("modonfe"))
                        wEmpFrete = Trim(rk1("frete"))
                        wEmpEndRepli = Trim(rk1("EndRepli"))
                        Try
                            wCRT = Trim(rk1("CRT"))
                        Catch ex As Exception

                        End Try
                    End If
                    rk1.Close()
                    wcxbanco = "workstation id=licencas.host.example;packet size=4096;user id=USUARIO_LICENCAS;pwd=SENHA_LICENCAS;data source=licencas.host.example;persist security info=False;initial catalog=Licencas"
                    lblVeriServ.Visible = True
                    lblVeriServ.Refresh()
                    Try
                        rk1 = cln.VerifiSTEmpresa(wEmpreCnpj)
                        If rk1.Read Then
                            wwwSTCont = Trim(rk1("STCont"))
                            wwwSTFin = Trim(rk1("STFin"))
                            wVerSistema = Format(rk1("Atualizacao"), "dd/MM/yyyy")
                        End If
                        cln.AtunContrato(wEmpreCnpj)
                    Catch ex As Exception

                    End Try
                    wcxbanco = "Data Source=" & wLinha1 & "user id=sa;pwd=SENHA_SA"
                    lblVeriServ.Visible = False
                    lblVeriServ.Refresh()
                    PasswordTextBox.Clear()
                    If Val(wAcesso) > 2 Then
                        If Val(wAcesso) = 6 Then
                            FechaCupom.Show()
                            Me.Hide()
                        ElseIf ComboBox1.SelectedIndex = 1 Then
                            Pessoal.Show()
                            Me.Hide()
                        Else
                            Princi.Show()
                            Me.Hide()
                        End If
                    Else
                        Princi.Show()
                        Me.Hide()
                    End If
                Else ' MsgBox do Erro no Login (Flag)
                    MessageBox.Show("Senha Inválidos ou Usuário sem permissão de acesso ao Sistema..!")
                    UsernameTextBox.Clear()
                    PasswordTextBox.Clear()
                    Me.UsernameTextBox.Focus()
                End If
            Else
                UsernameTextBox.Clear()
                PasswordTextBox.Clear()
                MessageBox.Show("Usuário não Cadastrado..!!!")
                Me.UsernameTextBox.Focus()
            End If
            leitor.Close()
        Catch ex As Exception
            UsernameTextBox.Clear()
            PasswordTextBox.Clear()
            MessageBox.Show("Falha ao Estabelecer Conexão..")
            Me.UsernameTextBox.Focus()
            'Pergunta o Ip do Servidor
            Dim strInput As String
            strInput = InputBox("Informe o Numero do IP do Servidor ", "Servidor não encontrado", 0, 30, 500)
            wcxbanco = "Server=" & Trim(strInput) & ",1433;Initial Catalog=DB_Deposito; user id=sa;pwd=SENHA_SA"
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub Login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strArquivo As StreamReader
        Dim strArquivo1 As StreamReader
        Dim strArquivo2 As StreamReader
        Dim strArquivo3 As StreamReader
        'Carrega o Local de Impressão
        Dim strLinha As String
        Dim strLinha1 As String
        Dim strLinha2 As String
        Dim strLinha3 As String
        strLinha = ""  'Inicializa a variavel
        wLocalImp = "" 'Inicializa a variavel
        If File.Exists(Application.StartupPath & "\ArqImp.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\ArqImp.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalImp = wLocalImp & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        End If
        If File.Exists(Application.StartupPath & "\ArqNFe.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\ArqNFe.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalNFe = wLocalNFe & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\ArqNFe.Prn", False)
            objWriter.WriteLine(Application.StartupPath)
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Local NFe")
            Close()
        End If
        'Carrega Local da NFe de Retorno se Encontrar o Arquivo
        If File.Exists(Application.StartupPath & "\ArqNFeRet.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\ArqNFeRet.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalNFeRet = wLocalNFeRet & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\ArqNFeRet.Prn", False)
            objWriter.WriteLine(Application.StartupPath)
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Local NFe Retorno")
            Close()
        End If
        If File.Exists(Application.StartupPath & "\NomImpPedido.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\NomImpPedido.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wNomeImpressoraCupom = wNomeImpressoraCupom & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\NomImpPedido.Prn", False)
            objWriter.WriteLine("PDFCreator")
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo de Identificação da Impressora")
            Close()
        End If
        'Arquivo Local de Validação da NFe
        If File.Exists(Application.StartupPath & "\ArqNFeVali.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\ArqNFeVali.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalNFeVali = wLocalNFeVali & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\ArqNFeVali.Prn", False)
            objWriter.WriteLine(Application.StartupPath)
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Local NFe Validação")
            Close()
        End If
        If File.Exists(Application.StartupPath & "\ArqNFeXML.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\ArqNFeXML.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalNFeXML = wLocalNFeXML & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\ArqNFeXML.Prn", False)
            objWriter.WriteLine(Application.StartupPath)
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Local XML da NFe")
            Close()
        End If

        'Arquivo Local de Denegada da NFe
        If File.Exists(Application.StartupPath & "\ArqNFeXMLDen.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\ArqNFeXMLDen.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalNFeXMLDen = wLocalNFeXMLDen & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\ArqNFeXMLDen.Prn", False)
            objWriter.WriteLine(Application.StartupPath)
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Local XML da NFe")
            Close()
        End If

        'Arquivo Local dos Arquivos PDFs das NFe
        If File.Exists(Application.StartupPath & "\ArqNFePDF.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\ArqNFePDF.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalNFePDF = wLocalNFePDF & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\ArqNFePDF.Prn", False)
            objWriter.WriteLine(Application.StartupPath)
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Local PDF da NFe")
            Close()
        End If
        'Arquivo Local da Porta de Impressão (Nome Padrão USB)
        If File.Exists(Application.StartupPath & "\PortaImpre.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\PortaImpre.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wPortaImpressora = wPortaImpressora & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\PortaImpre.Prn", False)
            objWriter.WriteLine("USB")
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo da Pronta da Impressora")
            Close()
        End If
        If File.Exists(Application.StartupPath & "\LocalACBr.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\LocalACBr.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalACBr = wLocalACBr & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\LocalACBr.Prn", False)
            objWriter.WriteLine(Application.StartupPath)
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Local ACBr")
            Close()
        End If
        'Carrega o Caminho dos ACBr(Gerador)
        If File.Exists(Application.StartupPath & "\LocalACBrGer.Prn") Then
            strArquivo = New StreamReader(Application.StartupPath & "\LocalACBrGer.Prn")
            strLinha = strArquivo.ReadLine()
            Do Until strLinha = Nothing
                wLocalACBrGer = wLocalACBrGer & strLinha
                strLinha = strArquivo.ReadLine()
            Loop
            strArquivo.Close()
        Else ' cria o arquivo e grava
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\LocalACBrGer.Prn", False)
            objWriter.WriteLine(Application.StartupPath)
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Local ACBrGer")
            Close()
        End If
        'Verificando se o Arquivo Existe
        If Not File.Exists(Application.StartupPath & "\ArqFiscal.Txt") Then
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\ArqFiscal.Txt", False)
            objWriter.WriteLine(Application.StartupPath & _
                                vbCrLf & "suportesoutoup@hotmail.com" & vbCrLf & "BEE")
            objWriter.Close()
            MsgBox("Arquivo criado com sucesso", MsgBoxStyle.Information, "Arquivo Fiscal")
            Close()
        Else
            strArquivo = New StreamReader(Application.StartupPath & "\ArqFiscal.Txt")
            For i As Integer = 1 To 5
                Dim strLinhaF As String = strArquivo.ReadLine()
                If i = 1 Then
                    wLocalFiscal = strLinhaF
                ElseIf i = 2 Then
                    wEmailFiscal = strLinhaF
                    'Carrega Nome de Backup do Fiscal
                ElseIf i = 3 Then
                    wTArqFiscal = strLinhaF
                ElseIf i = 4 Then
                    wNumSessaoSAT = strLinhaF
                Else
                    wTermImpNFe = strLinhaF
                End If
            Next i
            strArquivo.Close()
        End If
        'Carrega o Id da Unidade e do Usuário
        strLinha3 = ""
        wLinha4 = ""
        If File.Exists(Application.StartupPath & "\SGDepositoCFG.txt") Then
            strArquivo1 = New StreamReader(Application.StartupPath & "\SGDepositoCFG.txt")
            strLinha3 = strArquivo1.ReadLine()
            Do Until strLinha3 = Nothing
                wLinha4 = wLinha4 & strLinha3
                strLinha3 = strArquivo1.ReadLine()
            Loop
            strArquivo1.Close()
        Else
            MessageBox.Show("Não foi encontrado arquivo de Unidade")
            Close()
        End If
        'Carrega Configuração do Cupom Fiscal
        strLinha1 = ""
        strLinha2 = ""
        If File.Exists(Application.StartupPath & "\SGDepositoCup.txt") Then
            strArquivo2 = New StreamReader(Application.StartupPath & "\SGDepositoCup.txt")
            strLinha1 = strArquivo2.ReadLine()
            Do Until strLinha1 = Nothing
                strLinha2 = strLinha2 & strLinha1
                strLinha1 = strArquivo2.ReadLine()
            Loop
            strArquivo2.Close()
        Else
            MessageBox.Show("Não foi encontrado arquivo de Configuração")
            Close()
        End If
        If strLinha2.Length < 6 Then
            strLinha2 = (strLinha2 & "300").PadRight(6)
        End If
        If strLinha2.Substring(0, 1) = "I" Then
            wAlicota = strLinha2.Substring(1, 4)
            wCupomFisc = "I"
            Label1.Visible = True
        End If
        'Carrega Modelo da Impressora
        If Not Trim(strLinha2.Substring(5, 1)) = "" Then
            wModeloImpressora = strLinha2.Substring(5, 1)
        Else
            wModeloImpressora = 0
        End If

        Dim strLinhaX As String
        strLinhaX = ""  'Inicializa a variavel
        'Carrega BD de Intercambio de Dados
        If File.Exists(Application.StartupPath & "\Banco2.txt") Then
            strArquivo3 = New StreamReader(Application.StartupPath & "\banco2.txt")
            strLinhaX = strArquivo3.ReadLine()
            Do Until strLinhaX = Nothing
                wLinha2 = wLinha2 & strLinhaX
                strLinhaX = strArquivo3.ReadLine()
            Loop
            strArquivo3.Close()
        Else
            Close()
        End If
        wcxbanco2 = "Server=" & wLinha2 & "user id=sa;pwd=SENHA_SA"
        'Carrega BD do Servidor
        strLinhaX = ""  'Inicializa a variavel
        If File.Exists(Application.StartupPath & "\Banco.txt") Then
            strArquivo3 = New StreamReader(Application.StartupPath & "\banco.txt")
            strLinhaX = strArquivo3.ReadLine()
            Do Until strLinhaX = Nothing
                wLinha1 = wLinha1 & strLinhaX
                strLinhaX = strArquivo3.ReadLine()
            Loop
            strArquivo3.Close()
        Else
            Close()
        End If
        wcxbanco = "Server=" & wLinha1 & "user id=sa;pwd=SENHA_SA"

        'Carrega Endereço do Computador Servidor
        If wLinha1.StartsWith("127.0.0.1", StringComparison.Ordinal) Then
            Dim Cln11 As New ClnVendas()
            Dim rk11 As SqlClient.SqlDataReader
            rk11 = Cln11.VerifiEmp("")
            If rk11.Read Then 'Dados da Empresa
                wEndMACServidor = Trim(rk11("EndServidor"))
            End If
            rk11.Close()
        Else ' Caso a chave foi alterada no Servidor
            Dim strLinhaEnd As String = ""
            If File.Exists(Application.StartupPath & "\LogAcesso.txt") Then
                strArquivo3 = New StreamReader(Application.StartupPath & "\LogAcesso.txt")
                strLinhaX = strArquivo3.ReadLine()
                Do Until strLinhaX = Nothing
                    strLinhaEnd = strLinhaEnd & strLinhaX
                    strLinhaX = strArquivo3.ReadLine()
                Loop
                strArquivo3.Close()
            Else
                Close()
            End If
            Try
                Dim Cln12 As New ClnVendas()
                Dim rk12 As SqlClient.SqlDataReader
                rk12 = Cln12.VerifiEmp("")
                If rk12.Read Then 'Dados da Empresa
                    wEndMACServidor = Trim(rk12("EndServidor"))
                End If
                rk12.Close()
                If wEndMACServidor <> Trim(strLinhaEnd) Then
                    wChv_Key = "0000000000"
                End If
            Catch ex As Exception

            End Try
        End If

        ComboBox1.SelectedIndex = 0 'Pessoal de Venda
        Me.UsernameTextBox.Focus()
        Select Case wModeloImpressora
            Case 0
                lblModeloImp.Text = "Generica"
            Case 1
                lblModeloImp.Text = "Sweda"
            Case 2
                lblModeloImp.Text = "Epson TM T20"
            Case 3
                lblModeloImp.Text = "Bematech MP"
            Case 4
                lblModeloImp.Text = "Elgin"
            Case 5
                lblModeloImp.Text = "Epson TM T20 (USB)"
        End Select
    End Sub

    Private Sub UsernameTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UsernameTextBox.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub PasswordTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordTextBox.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            btnOk.Focus()
        End If
    End Sub

    'Funcao Crypt
    Function Crypt(ByVal Text As String) As String
        Dim intLen, intCount As Integer
        Dim strCode As String = ""

        intLen = Len(Text)
        For intCount = 1 To intLen
            If Asc(Mid(Text, intCount, 1)) < 128 Then
                strCode = Asc(Mid(Text, intCount, 1)) + 128
            ElseIf Asc(Mid(Text, intCount, 1)) > 128 Then
                strCode = Asc(Mid(Text, intCount, 1)) - 128
            End If
            Mid$(Text, intCount, 1) = Chr(strCode)
        Next

        Crypt = Text

    End Function 'End Crypt

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub btnOffLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffLine.Click
        FrmOffLine.ShowDialog()
    End Sub
End Class
