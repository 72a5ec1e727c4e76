' Word documents: Clientes' collection letter and Funcionarios' contract, filled from a copied template by the
' Word stand-in (stubs/Word) and kept, filled in, where the program copied the template.
Public Class WordTests
    Private Shared Function Pasta() As String
        ' Templates are copied and filled in here, so the documents the tests read are under this
        ' folder.
        Return Application.StartupPath
    End Function

    <Fact>
    Public Sub CartaDeCobrancaSaiPreenchida()
        Ambiente.Prepara()
        Dim nome = "COBRADO " & Now.Ticks
        ' Seeds one payment form, removed again by the cleanup.
        Dim forma = ApoioTelas.Escalar("insert into FormaPgto (forma, estatus, tipoforma, datadisp, somafec, disporc, gercred, opccupom, taxa, desconto, aluguel, banco, credito, prazo, descricao) values ('DINHEIRO', 'A', 'V', 'N', 'S', 'S', 'N', '01', 0, 0, 0, 0, '', '', ''); select max(codigo) from FormaPgto")
        ' The address fields are the ones the letter prints.
        Dim cod = ApoioTelas.Escalar("insert into Cliente (Data, Nome, Sexo, cpf_cnpj, endereco, bairro, cidade, estado, cep, site, email, telefone, fax, celular, tipo_pessoa, observacao, contato, ins_estadual, ins_municipal, apelido, credito, desconto, cabecalho, ApresentaOco, TipoCli) " &
                                     "values (@p0, @p1, 'M', '123.456.789-09', 'Rua das Palmeiras, 45', 'Jardim Europa', 'Campinas', 'SP', '13040-120', '', '', '1932345678', '', '19987654321', 'F', '', '', '', '', '', 0, 0, '', 'N', 'V'); select max(cod_cli) from Cliente where Nome = @p1", New Date(2024, 5, 5), nome)
        ' Two open receivables, 150.00 and 50.50, so the letter must total 200.50, formatted as
        ' currency like Format(200.5, "c2").
        ApoioTelas.Executa("insert into ContasR (data, codigo, valor, descricao, controle, documento) values (@p0, @p1, 150.00, 'PEDIDO', 'A', '77'), (@p0, @p1, 50.50, 'PEDIDO', 'A', '78')", New Date(2024, 6, 6), cod)
        Try
            Using f As New SYREVEL.Clientes
                f.Show()
                f.txtNomes.Text = nome
                ' Clicking the grid loads the client found by the name search.
                Apoio.Clique(f.dgv)
                ' Yes answers the confirmation before the document opens; it is the only message
                ' expected.
                Dim msgs = ApoioTelas.Responde(DialogResult.Yes, Sub() f.btnCartaCob.PerformClick())
                Assert.Equal({"Confirma abertura do documento?"}, msgs)

                Dim carta = File.ReadAllText(Path.Combine(Pasta, "CartaCob.doc"))
                Assert.Contains("Ao(À) Sr(a). " & nome, carta)
                Assert.Contains("Rua das Palmeiras, 45  - Jardim Europa", carta)
                ' The CEP is taken from the form's mask box, since the mask decides how it is
                ' written.
                Assert.Contains("Campinas  - CEP " & f.mskCEP.Text, carta)
                Assert.Contains("Ctas em Aberto --> " & Format(200.5, "c2"), carta)
                ' No @ left means every placeholder in the copy was replaced.
                Assert.DoesNotContain("@", carta)
                ' The template still holds its placeholders, so only the copy CartaCob.doc was
                ' filled.
                Assert.Contains("@debitos", File.ReadAllText(Path.Combine(Pasta, "ModeloCob.doc")))
            End Using
        Finally
            ' cod is both the client code and the ContasR codigo, so one parameter removes the
            ' receivables and the client.
            ApoioTelas.Executa("delete from ContasR where codigo = @p0; delete from Cliente where cod_cli = @p0; delete from FormaPgto where codigo = @p1", cod, forma)
        End Try
    End Sub

    ' An employee on contract model A of branch 1 (the only branch Funcionarios' company list offers),
    ' loaded by double-clicking the search grid; the action runs with the form open and the message
    ' boxes answered Yes. Returns the messages shown.
    Private Shared Function ComContrato(ByVal acao As Action(Of SYREVEL.Funcionarios, String)) As List(Of String)
        Ambiente.Prepara()
        Dim nome = "CONTRATADO " & Now.Ticks
        ' The employee below points at this voucher through tipovt.
        Dim vt = ApoioTelas.Escalar("insert into ValeTransp (Nome, valor) values ('URBANO', 4.50); select max(cod_vt) from ValeTransp")
        ' Branch 1 is created only when missing, and novaFilial remembers that so the cleanup
        ' removes it only in that case.
        Dim novaFilial = CInt(ApoioTelas.Escalar("select count(*) from Filiais where cod_fil = 1")) = 0
        ' IDENTITY_INSERT lets the insert give cod_fil the explicit value 1, and it is switched
        ' off again in the same batch.
        If novaFilial Then ApoioTelas.Executa("SET IDENTITY_INSERT Filiais ON; insert into Filiais (cod_fil, razao, cnpj, endereco, bairro, cidade, estado, cep, socio, rg) values (1, 'MATERIAIS SOL LTDA', '12.345.678/0001-90', 'Av. Brasil, 100', 'Centro', 'Campinas', 'SP', '13010-000', 'Carlos Souza', '11.222.333-4'); SET IDENTITY_INSERT Filiais OFF")
        Dim d = New Date(2020, 3, 3)
        Dim colunas = "Nome, Sexo, nascimento, cpf, endereco, bairro, cidade, estado, cep, telefone, email, celular, cargo, observacao, data, rg, pis, registro, ferias, apelido, salario, estatus, " &
                      "nomedep1, nomedep2, nomedep3, nomedep4, nomedep5, datadep1, datadep2, datadep3, datadep4, datadep5, pardep1, pardep2, pardep3, pardep4, pardep5, grau, empresa, contrato, pai, mae, " &
                      "horario1, almoco1, horario2, almoco2, horario3, almoco3, valetransp, localnasc, tiporem, cnh, vencnh, ctps, serie, qtddep, comissao, estciv, titulo, reservista, tipovt, controle, " &
                      "exame, zona, secao, CategoRese, datarg, datapis, referencia, atualizacao, demissao"
        ' Each value lines up by position with a column in colunas; salario 1234.5, estciv C and
        ' comissao 2.5 are what the contract later prints in words, as Casado(a) and as the
        ' commission.
        Dim valores() As Object = {nome, "M", d, "12345678909", "Rua Sete, 7", "Vila Nova", "Campinas", "SP", "13050000", "", "", "", "VENDEDOR", "", d, "22.333.444-5", "", d, d, "", 1234.5D, "A",
                                   "", "", "", "", "", d, d, d, d, d, "", "", "", "", "", 0, 1, "1", "", "",
                                   "08:00 ás 18:00", "12:00 ás 13:00", "08:00 ás 12:00", "", "08:00 ás 17:00", "12:00 ás 13:00", 0D, "", "2", "SSP", d, "12345", "001-SP", 0, 2.5D, "C", "", "", vt, "",
                                   d, "", "", "", d, d, "", d, d}
        ' One marker per value, so three values would give @p0, @p1, @p2.
        Dim marcas = String.Join(", ", Enumerable.Range(0, valores.Length).Select(Function(i) "@p" & i))
        ' The max(cod_fun) of the same batch is the new employee's code, which also names the
        ' copied contract.
        Dim cod = ApoioTelas.Escalar("insert into Funcionario (" & colunas & ") values (" & marcas & "); select max(cod_fun) from Funcionario", valores)
        Try
            Using f As New SYREVEL.Funcionarios
                f.Show()
                f.txtNomes.Text = nome
                Apoio.Duplo(f.dgv)
                ' The action gets the path the contract is copied to, Documento/Contrato plus the
                ' code; the Return still runs the Using disposal and the Finally cleanup before
                ' the messages reach the caller.
                Return ApoioTelas.Responde(DialogResult.Yes, Sub() acao(f, Path.Combine(Pasta, "Documento", "Contrato" & cod & ".doc")))
            End Using
        Finally
            ApoioTelas.Executa("delete from Funcionario where cod_fun = @p0; delete from ValeTransp where cod_vt = @p1", cod, vt)
            If novaFilial Then ApoioTelas.Executa("delete from Filiais where cod_fil = 1")
        End Try
    End Function

    <Fact>
    Public Sub ContratoSaiPreenchido()
        Dim contrato = "", filial = ""
        Dim msgs = ComContrato(Sub(f, copia)
                                   f.btnContra.PerformClick()
                                   contrato = File.ReadAllText(copia)
                                   ' Read inside the action because branch 1 may be deleted by the
                                   ' cleanup once it returns.
                                   filial = ApoioTelas.Escalar("select razao from Filiais where cod_fil = 1")
                               End Sub)
        Assert.Equal({"Confirma abertura do documento?"}, msgs)
        Assert.StartsWith("CONTRATO DE TRABALHO A TÍTULO DE EXPERIÊNCIA", contrato)
        Assert.Contains("EMPREGADORA: " & filial & " , inscrita", contrato)
        Assert.Contains("EMPREGADO(A): CONTRATADO ", contrato)
        Assert.Contains("estado civil Casado(a) , contratado(a) para a função de VENDEDOR ,", contrato)
        Assert.Contains("RG 22.333.444-5 ", contrato)
        Assert.Contains("CTPS nº 12345  série 001-SP ", contrato)
        ' Salary 1234.5 written out in words; the commission of 2.5 is matched only up to its
        ' first digit.
        Assert.Contains("(Mil, Duzentos e Trinta e Quatro Reais e Cinquenta centavos ), acrescido de comissão de 2", contrato)
        ' Neither @ nor # may remain, so every placeholder in the contract was replaced.
        Assert.DoesNotContain("@", contrato)
        Assert.DoesNotContain("#", contrato)
    End Sub

    ' The contract and the record sheet, once filled in, go by mail as attachments.
    <Fact>
    Public Sub ContratoEFichaVaoPorEmail()
        ' inicio, taken one second early, bounds the mail files counted as written by this test.
        Dim inicio = Now.AddSeconds(-1), contrato = ""
        Dim msgs = ComContrato(Sub(f, copia)
                                   ' Only the file name is kept; the record sheet's attachment has
                                   ' the same name with Ficha for Contrato.
                                   contrato = Path.GetFileName(copia)
                                   f.btnContra.PerformClick()
                                   f.btnFicha.PerformClick()
                                   ' The designer hides both send buttons and nothing shows them: their handlers are run directly.
                                   For Each envio In {"btnEnvCont_Click", "btnEnvFicha_Click"}
                                       ' Informa answers the recipient prompt that each send
                                       ' handler shows.
                                       ApoioTelas.Informa("contador@escritorio.example", Sub() Evento(f, envio))
                                   Next
                               End Sub)
        ' Each send reports a message starting with Ok..., so two are expected.
        Assert.Equal(2, msgs.Where(Function(m) m.StartsWith("Ok...")).Count)
        ' Mail files written since inicio, read as text, must name both attachments.
        Dim correio = Directory.GetFiles("/var/tmp/syrevel/mail").Where(Function(x) File.GetLastWriteTime(x) >= inicio).Select(Function(x) File.ReadAllText(x)).ToList()
        Assert.Contains(correio, Function(m) m.Contains(contrato))
        Assert.Contains(correio, Function(m) m.Contains(contrato.Replace("Contrato", "Ficha")))
    End Sub

    <Fact>
    Public Sub ContratoSemSalarioAvisaEDescartaOPreenchimento()
        Dim contrato = ""
        Dim msgs = ComContrato(Sub(f, copia)
                                   ' An empty salary is what makes the contract refuse to fill.
                                   f.txtSalario.Text = ""
                                   f.btnContra.PerformClick()
                                   contrato = File.ReadAllText(copia)
                               End Sub)
        Assert.Single(msgs)
        Assert.NotEqual("Confirma abertura do documento?", msgs(0))
        ' The copy equals the unchanged model A template, so the filling was discarded and the
        ' copy left as copied.
        Assert.Equal(File.ReadAllText(Path.Combine(Pasta, "Modelos", "ContratoA.doc")), contrato)
    End Sub
End Class
