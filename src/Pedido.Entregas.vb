Imports BemaFiscal
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Windows.Forms
Imports SYREVEL.UtilBase

Imports Ionic.Zip


Partial Public Class Pedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Event handlers of the order form that save the edited order and its customer, schedule
    ''' deliveries for the order's items, record a full withdrawal, remove delivery entries and put
    ''' items on hold. Scheduling and withdrawal follow one rule: an item's open quantity is its qtd
    ''' minus qtdent from PesquisaItemPed, and the amount written is that open quantity less the qtd
    ''' that PesqSaldoItem returns for the product. Both bulk loops use the form-level wdados field
    ''' as their row index and reset it to 0 afterwards. After each change, CarregaGrid and
    ''' CarregaGrid2 reload the grids so they show the new rows. Scheduling a single item takes two
    ''' steps: btnProgItem shows the date and quantity inputs, and pressing Enter in the quantity
    ''' box writes the entry. Items whose status cell (column 8) holds "E" are skipped by both bulk
    ''' loops until btnAguardaItem clears that mark.
    ''' </summary>
    Private Sub btnAtualiza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtualiza.Click

        ' Nothing is saved unless the order number parses to a positive value and the CPF mask has
        ' text. Val reads only leading digits, so "0" or non-numeric text exits without a message.
        If Val(txtPedido.Text) > 0 And mskCPF.Text.Length > 0 Then
            ' An empty freight box is set to 0 so that Frete is sent as a number rather than an
            ' empty value.
            If txtFrete.Text = "" Then
                txtFrete.Text = 0
                lblFrete.Text = 0

            End If

            ' The label holds the freight with a dot decimal separator, so "12,50" becomes
            ' "12.50". Frete is taken later from this label, not from the text box.
            lblFrete.Text = Replace(txtFrete.Text, ",", ".")

            ' The grids are reloaded before the total is read, so lblTotalNota is used as it
            ' stands after these loads.
            CarregaGrid()
            CarregaGrid2()
            CarregaGrid3()
            Dim wavalor As String = lblTotalNota.Text
            ' Converts the displayed amount to dot-decimal text. "1.234,56" first loses the
            ' thousands dot to become "1234,56", then becomes "1234.56". The order of the two
            ' Replace calls matters: reversed, "1.234,56" would become "1.234.56" and then
            ' "123456".
            wavalor = Replace(wavalor, ".", "")
            wavalor = Replace(wavalor, ",", ".")

            ' The order is always saved with availability "D".
            Dim WDISPON As String = "D"
            
            Dim OCLNVENDAS As New ClnVendas
            With OCLNVENDAS

                .valor = wavalor
                ' Free text is cleaned before saving. Each pair of spaces becomes one in a single
                ' pass, so four spaces end as two. "&" becomes "e", and straight quotes, acute
                ' marks and backticks are dropped. The same chain is repeated for every free-text
                ' field below.
                .Nome = txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                .Endereco = txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                .Bairro = txtBairro.Text
                .Cidade = txtCidade.Text
                .Telefone = mskTelefone.Text
                .NumPedido = txtPedido.Text
                .Cpf_cnpj = mskCPF.Text
                .EnderecoEnt = txtEndEntre.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                .BairroEnt = txtBaiEntre.Text
                .CEP = mskCEP.Text
                .CEPEnt = mskCEPEntre.Text
                .DataEnt = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                .Data = DtpData.Text
                ' Only the first character of each combo's text is stored as the code. An empty
                ' combo text makes Substring throw, and nothing in this handler catches it.
                .Cond_Ped = cmbCond_ped.Text.Substring(0, 1)
                .TipoPedido = cmbTipoPed.Text.Substring(0, 1)
                .Observacao = txtObs.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                .Disponivel = WDISPON
                .Objetivo = txtPontoDeRefer.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                .Frete = lblFrete.Text.Replace(",", ".")
            End With
            ' Alterar saves the order with the properties set above; the customer record is
            ' handled separately below.
            OCLNVENDAS.Alterar()


            Dim OCLNCLIENTES As New clnClientes
            With OCLNCLIENTES
                .nome = txtNome.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                .endereco = txtEndereco.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
                .bairro = txtBairro.Text
                .cidade = txtCidade.Text
                .telefone = mskTelefone.Text
                .cpf_cnpj = mskCPF.Text
                .cep = mskCEP.Text
                .data = DtpData.Text
                .observacao = txtObs.Text.Replace("  ", " ").Replace("&", "e").Replace("'", "").Replace("""", "").Replace("´", "").Replace("`", "")
            End With
            Dim dr As SqlDataReader
            ' The customer is looked up by trimmed CPF to decide between updating an existing
            ' record and inserting a new one.
            dr = OCLNCLIENTES.PesqCliente(Trim(mskCPF.Text))

            If Not Trim(mskCPF.Text) = "" Then

                ' If a row comes back, the CPF already exists and AltCliPed updates it. Otherwise
                ' GraCliPed creates the customer from the same values.
                If dr.Read = True Then
                    OCLNCLIENTES.AltCliPed()
                Else
                    OCLNCLIENTES.GraCliPed()
                End If
            End If
            MessageBox.Show("Dados do Pedido Atualizado", "Atualização de Pedido")

        End If

    End Sub

    Private Sub btnAjuste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjuste.Click
        ' Both dates are cut to day precision by formatting them as dd/MM/yyyy and parsing them
        ' back. Scheduling for today therefore passes, and only earlier days are refused.
        If CDate(Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))) < CDate(Trim(Format(Date.Now, "dd/MM/yyyy"))) Then
            MessageBox.Show("Não é possível realizar a programação", "Programação com Data Retroativa")
            Exit Sub
        End If
        Dim resposta As Integer
        ' MessageBox.Show returns a DialogResult, which goes through CStr and back to Integer, so
        ' the test below compares the enum's numeric value.
        resposta = CStr(MessageBox.Show("Confirma a Programação de Entrega Total para: " & dtpDatEntrega.Text, txtNome.Text, MessageBoxButtons.YesNo))
        If resposta <> DialogResult.Yes Then
            Exit Sub
        End If

        Dim wFalhas As String = ""
        ' wdados is a form-level field used as the row index; it is reset to 0 here and again
        ' after the loop.
        wdados = 0
        While wdados <= dgvItens.RowCount - 1
            ' Rows with status "E" are on hold and are not scheduled.
            If dgvItens.Rows(wdados).Cells(8).Value <> "E" Then
                Dim Wseqped As String = dgvItens.Rows(wdados).Cells(0).Value
                Dim wqtdped As String = dgvItens.Rows(wdados).Cells(3).Value - dgvItens.Rows(wdados).Cells(7).Value
                Dim wqtdped_x As String = wqtdped
                wqtdped_x = Replace(wqtdped_x, ".", "")
                wqtdped_x = Replace(wqtdped_x, ",", ".")

                Dim WCODPRO As String = ""
                Dim OCLNVENDAS As New ClnVendas
                With OCLNVENDAS
                    .NumPedido = txtPedido.Text
                    .Sequencia = dgvItens.Rows(wdados).Cells(0).Value
                End With

                Try
                    Dim WQTD As String = 0
                    Dim WQTDONLINE As String = 0

                    Dim rg As SqlDataReader

                    rg = OCLNVENDAS.PesquisaItemPed(Wseqped)
                    ' If no item row is found, WCODPRO stays empty and WQTD stays 0, so nothing is
                    ' scheduled for that row.
                    If rg.Read = True Then
                        WCODPRO = rg("cod_pro")
                        WQTD = rg("qtd")
                        WQTD = rg("qtdent")
                        ' Only this assignment counts, because the two before it are overwritten.
                        ' The open quantity is ordered minus delivered: for example, 10 ordered
                        ' with 3 delivered leaves 7.
                        WQTD = CStr(rg("qtd")) - CStr(rg("qtdent"))
                    End If
                    rg.Close()

                    Try
                        ' The qtd returned for the product is subtracted from the open quantity,
                        ' and a null qtd leaves the full open quantity. For example, open 7 with
                        ' qtd 4 gives 3 to schedule; a qtd above 7 gives a negative result and the
                        ' item is skipped.
                        rg = OCLNVENDAS.PesqSaldoItem(WCODPRO)
                        If rg.Read = True Then
                            If rg("qtd") Is DBNull.Value Then
                                WQTDONLINE = WQTD
                            Else
                                Dim WENCOMEND As String = rg("qtd")
                                WQTDONLINE = WQTD - WENCOMEND

                            End If

                        End If
                        rg.Close()

                    Catch ex As Exception
                        ' A failure in the balance query is recorded against the item's
                        ' description but does not stop the row. WQTDONLINE keeps its initial 0,
                        ' so the test below skips the write.
                        wFalhas = wFalhas & dgvItens.Rows(wdados).Cells(1).Value & ": " & ex.Message & vbCrLf
                    End Try


                    ' An entry is written only when both the open quantity and the available
                    ' amount are positive. Fully delivered items and items with nothing available
                    ' produce no entry.
                    If WQTDONLINE > 0 And WQTD > 0 Then
                        ' Converts the amount to dot-decimal text, in the same way as the order
                        ' total, before it is assigned to Qtd.
                        WQTDONLINE = Replace(WQTDONLINE, ".", "")
                        WQTDONLINE = Replace(WQTDONLINE, ",", ".")

                        Dim OCLNENTREGAS As New ClnEntregas
                        With OCLNENTREGAS
                            ' A blank status with the Motorista text "Programado" marks the entry
                            ' as scheduled, unlike the "/" and "Retirado" written by the
                            ' withdrawal path.
                            .Estatus = " "
                            .Data = Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy"))
                            .NumPedido = Trim(txtPedido.Text)
                            .Qtd = WQTDONLINE
                            .cod_pro = WCODPRO
                            .Motorista = "Programado"
                            .Obs = ""
                            .ObsStatus = ""
                            .SeqPed = Wseqped
                            .Ordem = 0


                            .Descricao = dgvItens.Rows(wdados).Cells(1).Value
                        End With
                        ' Gravar runs once per item, so items written before a later failure stay
                        ' saved; failures are only reported at the end.
                        OCLNENTREGAS.Gravar()
                    End If

                Catch ex As Exception
                    ' Any other exception for this row is appended as "description: message", and
                    ' the loop moves on to the next row.
                    wFalhas = wFalhas & dgvItens.Rows(wdados).Cells(1).Value & ": " & ex.Message & vbCrLf
                End Try
            End If
            wdados = wdados + 1
        End While

        wdados = 0
        CarregaGrid()
        CarregaGrid2()
        ' An empty failure list means every eligible row ran without an exception. Otherwise, all
        ' collected messages are shown together in one box.
        If wFalhas = "" Then
            MessageBox.Show("Procedimento Realizado Com Sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Itens não programados:" & vbCrLf & wFalhas, txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub btnRetiraTot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetiraTot.Click
        ' Withdrawal is only allowed when the payment grid has at least one row.
        If dgvPgto.RowCount > 0 Then
            Dim resposta As Integer
            resposta = CStr(MessageBox.Show("Confirma a Retirada Total ?", txtNome.Text, MessageBoxButtons.YesNo))
            If resposta <> DialogResult.Yes Then
                Exit Sub
            End If

            Dim wFalhas As String = ""
            wdados = 0
            While wdados <= dgvItens.RowCount - 1
                If dgvItens.Rows(wdados).Cells(8).Value <> "E" Then
                    Dim Wseqped As String = dgvItens.Rows(wdados).Cells(0).Value
                    Dim wqtdped As String = dgvItens.Rows(wdados).Cells(3).Value - dgvItens.Rows(wdados).Cells(7).Value
                    Dim wqtdped_x As String = wqtdped
                    Dim WCODPRO As String = ""
                    Dim OCLNVENDAS As New ClnVendas
                    With OCLNVENDAS
                        .NumPedido = txtPedido.Text
                        .Sequencia = dgvItens.Rows(wdados).Cells(0).Value
                    End With
                    Try
                        Dim WQTD As String = 0
                        ' WQTDONLINE starts as an empty string here. If the balance query returns
                        ' no row or throws, the inner Catch ignores it and the value stays empty.
                        ' The numeric comparison below then cannot convert it, and the outer Catch
                        ' records the item as a failure.
                        Dim WQTDONLINE As String = ""

                        Dim rg As SqlDataReader

                        rg = OCLNVENDAS.PesquisaItemPed(Wseqped)

                        If rg.Read = True Then
                            WCODPRO = rg("cod_pro")
                            WQTD = CStr(rg("qtd")) - CStr(rg("qtdent"))
                        End If
                        rg.Close()

                        Try
                            rg = OCLNVENDAS.PesqSaldoItem(WCODPRO)
                            If rg.Read = True Then
                                If rg("qtd") Is DBNull.Value Then
                                    WQTDONLINE = WQTD
                                Else
                                    Dim WENCOMEND As String = rg("qtd")
                                    WQTDONLINE = WQTD - WENCOMEND
                                End If
                            End If
                            rg.Close()
                        Catch ex As Exception

                        End Try


                        If WQTDONLINE > 0 And WQTD > 0 Then

                            WQTDONLINE = Replace(WQTDONLINE, ".", "")
                            WQTDONLINE = Replace(WQTDONLINE, ",", ".")

                            Dim OCLNENTREGAS As New ClnEntregas
                            With OCLNENTREGAS
                                ' Status "/" with Motorista "Retirado" and today's date marks the
                                ' entry as withdrawn. btnCanRetira checks for this "/" to decide
                                ' whether to call DevQtdPed.
                                .Estatus = "/"
                                .Data = Trim(Format(Date.Now, "dd/MM/yyyy"))
                                .NumPedido = Trim(txtPedido.Text)
                                .Qtd = WQTDONLINE
                                .cod_pro = WCODPRO
                                .Motorista = "Retirado"
                                .Obs = ""
                                .ObsStatus = ""
                                .SeqPed = Wseqped
                                .Ordem = 0
                                ' Unlike the scheduling path, Sequencia is also set here, to the
                                ' item's sequence.
                                .Sequencia = Wseqped

                                .Descricao = dgvItens.Rows(wdados).Cells(1).Value
                            End With
                            OCLNENTREGAS.Gravar()
                            ' BxPedido is called on the same object whose properties were just
                            ' set, after the entry is saved. If it throws, the entry written by
                            ' Gravar remains and the item is listed as a failure.
                            OCLNENTREGAS.BxPedido()

                        End If

                    Catch ex As Exception
                        wFalhas = wFalhas & dgvItens.Rows(wdados).Cells(1).Value & ": " & ex.Message & vbCrLf
                    End Try
                End If
                wdados = wdados + 1
            End While

            wdados = 0
            CarregaGrid()
            CarregaGrid2()
            If wFalhas = "" Then
                MessageBox.Show("Procedimento Realizado Com Sucesso", txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Itens não retirados:" & vbCrLf & wFalhas, txtPedido.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If


    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' Shell starts the system calculator as a separate process and returns without waiting for
        ' it.
        Shell("calc")
    End Sub

    Private Sub btnCanRetira_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanRetira.Click
        If dgvPgto.RowCount > 0 Then
            Dim resposta As Integer
            Try
                ' Column 7 of the selected delivery row is the key passed to Excluir. If no row is
                ' selected, CurrentRow is Nothing and the Catch shows the generic failure message.
                Dim WSEQPED As String = dgvEntrega.CurrentRow.Cells(7).Value

                resposta = CStr(MessageBox.Show("Deseja excluir o Item de Entrega? " & dgvEntrega.CurrentRow.Cells(7).Value, dgvEntrega.CurrentRow.Cells(2).Value, MessageBoxButtons.YesNo))

                If resposta = DialogResult.Yes Then

                    Dim WQTD As String = dgvEntrega.CurrentRow.Cells(3).Value
                    Dim WSEQ As String = dgvEntrega.CurrentRow.Cells(9).Value
                    Dim WCODPRO As String = dgvEntrega.CurrentRow.Cells(8).Value
                    Dim WPEDIDO As String = dgvEntrega.CurrentRow.Cells(1).Value
                    Dim wStatus As String = dgvEntrega.CurrentRow.Cells(6).Value

                    Dim OBJINI As New ClnEntregas
                    ' The entry is deleted first and the quantity is handled afterwards. If
                    ' DevQtdPed fails, the entry is already gone and only the generic message is
                    ' shown.
                    OBJINI.Excluir(WSEQPED)


                    ' Uses the same thousands and decimal conversion as elsewhere, so "1.250,5"
                    ' becomes "1250.5".
                    WQTD = Replace(WQTD, ".", "")
                    WQTD = Replace(WQTD, ",", ".")
                    ' Only entries written by the withdrawal path carry status "/". Only for them
                    ' is DevQtdPed called with the entry's quantity, sequence and product; other
                    ' entries are simply deleted.
                    If wStatus = "/" Then

                        Dim OCLNVENDAS As New ClnVendas
                        With OCLNVENDAS
                            .NumPedido = WPEDIDO
                            .qtd_entr = WQTD
                            .Sequencia = WSEQ
                            .CodPro = WCODPRO
                        End With
                        OCLNVENDAS.DevQtdPed()
                    End If

                    MessageBox.Show("Registro excluído com sucesso", WSEQPED, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    CarregaGrid()
                    CarregaGrid2()
                End If

            Catch ex As Exception
                MessageBox.Show("Não foi Possivel Realizar a Exclusão..")
            End Try

        End If
    End Sub

    Private Sub btnProgItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgItem.Click
        ' Shows the inputs for scheduling a single item; the entry is written when Enter is
        ' pressed in txtQtdItem.
        dtpDatProg.Visible = True
        txtQtdItem.Visible = True
        Label39.Visible = True
        ' Assigning 0.0 goes through implicit conversion and puts "0" in the box.
        txtQtdItem.Text = 0.0
        dtpDatProg.Focus()
    End Sub

    Private Sub txtCodItem_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter is consumed and replaced by a Tab, so focus moves to the next control and the key
        ' never reaches the box.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtQtdItem_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtdItem.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            ' An empty box becomes 0. That passes the first test but fails the WQTD > 0 check, so
            ' the refusal message is shown.
            If txtQtdItem.Text = "" Then
                txtQtdItem.Text = 0
            End If
            Try
                ' The text is compared as a number. Non-numeric input throws, and the outer Catch
                ' only hides the inputs, without a message.
                If txtQtdItem.Text > -1 Then
                    Try
                        Dim WSEQPED As String = dgvItens.CurrentRow.Cells(0).Value

                        Dim WQTD As String = 0
                        ' CDbl parses using the current culture, and the result is stored back as
                        ' text in that culture's format before the decimal conversion below.
                        WQTD = CDbl(txtQtdItem.Text)

                        Dim Wcodpro As String = ""
                        Dim WQTDATUAL As String = 0
                        Dim WQTDONLINE As String = 0

                        Dim OCLNVENDAS As New ClnVendas
                        With OCLNVENDAS
                            .NumPedido = txtPedido.Text
                            .Sequencia = dgvItens.CurrentRow.Cells(0).Value
                        End With

                        Dim rg As SqlDataReader

                        rg = OCLNVENDAS.PesquisaItemPed(WSEQPED)

                        If rg.Read = True Then
                            Wcodpro = rg("cod_pro")
                            ' The open quantity for the selected item is its qtd minus qtdent.
                            WQTDATUAL = CStr(rg("qtd")) - CStr(rg("qtdent"))
                        End If
                        ' A returned qtd is converted with CDbl here, so a null value throws and
                        ' the inner Catch ends the attempt with no message. When no row comes
                        ' back, the whole open quantity is available.
                        rg = OCLNVENDAS.PesqSaldoItem(Wcodpro)
                        If rg.Read = True Then
                            WQTDONLINE = WQTDATUAL - CDbl(rg("qtd"))
                        Else
                            WQTDONLINE = WQTDATUAL
                        End If


                        ' The requested amount must be positive and within both limits. For
                        ' example, with open 10 and balance qtd 4, 6 is available: entering 5
                        ' writes an entry, and entering 7 shows the refusal message.
                        If WQTD > 0 And CDbl(WQTD) <= CDbl(WQTDATUAL) And CDbl(WQTD) <= CDbl(WQTDONLINE) Then

                            WQTD = Replace(WQTD, ".", "")
                            WQTD = Replace(WQTD, ",", ".")

                            Dim OCLNENTREGAS As New ClnEntregas
                            With OCLNENTREGAS
                                .Estatus = " "
                                ' The entry uses the date chosen in dtpDatProg, not the order's
                                ' delivery date.
                                .Data = Trim(Format(dtpDatProg.Value, "dd/MM/yyyy"))
                                .NumPedido = Trim(txtPedido.Text)
                                .Qtd = WQTD
                                .cod_pro = Wcodpro
                                .Motorista = "Programado"
                                .Obs = ""
                                .ObsStatus = ""
                                .SeqPed = WSEQPED
                                .Ordem = 0

                                .Descricao = dgvItens.CurrentRow.Cells(1).Value
                            End With
                            OCLNENTREGAS.Gravar()

                        Else
                            MessageBox.Show("Não Será possível Realizar esta programação..", "* A T E N Ç Ã O *")
                        End If

                        ' This reset and the grid reload run only when a request was processed,
                        ' whether written or refused. The reset below also runs after exceptions,
                        ' but without reloading the grids.
                        txtQtdItem.Text = 0
                        dtpDatProg.Visible = False
                        txtQtdItem.Visible = False
                        Label39.Visible = False

                        CarregaGrid()
                        CarregaGrid2()

                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception

            End Try
            txtQtdItem.Text = 0
            dtpDatProg.Visible = False
            txtQtdItem.Visible = False
            Label39.Visible = False

        End If

    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' The withdrawal and cancel buttons are enabled on every tab except the first.
        If TabControl1.SelectedIndex = 0 Then
            btnRetiraTot.Enabled = False
            btnCanRetira.Enabled = False
        Else
            btnRetiraTot.Enabled = True
            btnCanRetira.Enabled = True
            
        End If
        ' Focus is a method call: it tries to move focus to TabPage2 and returns whether that
        ' worked. btnImpVale is shown only when it does.
        If TabPage2.Focus Then
            btnImpVale.Visible = True
        Else
            btnImpVale.Visible = False
        End If


    End Sub


    Private Sub btnAguardaItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAguardaItem.Click

        If Val(txtPedido.Text) > 0 And dgvItens.RowCount > 0 Then
            Dim resposta As Integer

            Dim WSEQPED As String = dgvItens.CurrentRow.Cells(0).Value
            Dim wstat As String = dgvItens.CurrentRow.Cells(8).Value
            Try
                ' The status cell toggles. An item marked "E" is offered release to blank, and any
                ' other status is offered the "E" mark. wstat holds the new value before the
                ' answer is known, but it is saved only on Yes.
                If wstat = "E" Then
                    resposta = CStr(MessageBox.Show("Deseja Tirar o Item da  Espera? " & dgvItens.CurrentRow.Cells(1).Value, WSEQPED, MessageBoxButtons.YesNo))
                    wstat = " "
                Else
                    resposta = CStr(MessageBox.Show("Deseja colocar o Item em Espera? " & dgvItens.CurrentRow.Cells(1).Value, WSEQPED, MessageBoxButtons.YesNo))
                    wstat = "E"
                End If
                If resposta = DialogResult.Yes Then
                    Dim OCLNVENDAS As New ClnVendas
                    With OCLNVENDAS
                        .NumPedido = txtPedido.Text
                        .Sequencia = WSEQPED
                        .Estatus = wstat
                    End With
                    ' EsperaItem stores the new status for this order and sequence. All three
                    ' grids are reloaded, so column 8 of dgvItens, which the bulk loops test,
                    ' shows the change.
                    OCLNVENDAS.EsperaItem()

                    CarregaGrid()
                    CarregaGrid2()
                    CarregaGrid3()

                    MessageBox.Show("Registro Atualizado com sucesso", WSEQPED, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Catch ex As Exception
                ' Any exception raised inside the Try ends with this generic message.
                MessageBox.Show("Ocorreu um erro, talvez não foi definido nenhum valor para exclusão(")

            End Try

        End If

    End Sub

    Private Sub dtpDatEntrega_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatEntrega.ValueChanged
        Dim OCLNENTREGAS As New ClnVendas
        Dim DR As SqlDataReader
        ' Queries TotalPEntr for the chosen date and shows its TTPed value. A value that fails to
        ' convert, or no row at all, shows 0.
        DR = OCLNENTREGAS.TotalPEntr(Trim(Format(dtpDatEntrega.Value, "dd/MM/yyyy")))

        If DR.Read Then
            Try
                lblPedEntre.Text = DR("TTPed")
            Catch ex As Exception
                lblPedEntre.Text = 0
            End Try

        Else
            lblPedEntre.Text = 0

        End If
        DR.Close()

    End Sub

    Private Sub txtNome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        ' wControleGrid is set to 2 before CarregaGrid4 runs, so the shared field already holds
        ' that value during the load. This happens on every change to the name text.
        wControleGrid = 2
        CarregaGrid4()
    End Sub

    Private Sub txtNome_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNome.Validated
        ' Each Validated handler sets its control's background back to white once the control
        ' passes validation.
        txtNome.BackColor = Color.White
    End Sub

    Private Sub mskTelefone_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskTelefone.Validated
        mskTelefone.BackColor = Color.White
    End Sub

    Private Sub txtEndereco_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEndereco.Validated
        txtEndereco.BackColor = Color.White
    End Sub


    Private Sub txtCidade_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCidade.Validated
        txtCidade.BackColor = Color.White
    End Sub

    Private Sub txtObs_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObs.Validated
        txtObs.BackColor = Color.White
    End Sub

    Private Sub txtBairro_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBairro.Validated
        txtBairro.BackColor = Color.White
    End Sub

End Class
