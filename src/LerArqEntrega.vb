''' <summary>
''' Reads a delivery text file from the drive whose letter is typed in txtLocal, where each line
''' starts with a four-character tag such as RCSP, RCSD or RCSM, and applies its records through
''' ClnEntregas and ClnVendas. Login.wLinha4 decides the file: SuEntFig.txt when it is "01",
''' SuEntCia.txt otherwise. The Read button scans the file to list its orders and enables the
''' Process button only if at least one RCSP line was found. The Process button reads the same file
''' again, gathers tag values into shared locals, and makes the database calls for each record when
''' that record's RCSM line arrives. The Load handler fills in the default drive letter before
''' either button is used.
''' </summary>
Public Class LerArqEntrega
    ''' <summary>
    ''' Holds the number of RCSP lines counted by the last read; btnLer_Click sets it each time it
    ''' counts an order.
    ''' </summary>
    Public WwLinha As Integer = 0
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Previews the file without changing data, and disables its own button so the preview runs
    ''' once per opening of the form. If the chosen file does not exist, nothing is shown and
    ''' Process stays disabled.
    ''' </summary>
    Private Sub btnLer_Click(sender As Object, e As EventArgs) Handles btnLer.Click
        Label5.Text = "Pedidos inclusos neste Arquivo."
        btnLer.Enabled = False
        Dim line As String
        Dim Linha As Integer = 0
        Dim LinhaAt As Integer = 0
        Dim tLinha As Integer

        lbl1.Text = ""

        ' The "01" branch ends with Exit Sub, so the SuEntCia.txt branch below runs only for other
        ' values, even when SuEntFig.txt is missing.
        If Login.wLinha4 = "01" Then
            ' The path is the drive letter, a colon, a separator and the file name; with the
            ' default "D" this checks "D:/SuEntFig.txt". The reader below uses a backslash, which
            ' names the same file on Windows.
            If System.IO.File.Exists(txtLocal.Text + ":" + "/" + "SuEntFig.txt") = True Then

                Try
                    ' Create an instance of StreamReader to read from a file.
                    Dim sr As System.IO.StreamReader = New System.IO.StreamReader(txtLocal.Text + ":" + "\" + "SuEntFig.txt", System.Text.Encoding.Default)

                    ' Read and display the lines from the file until the end of the file is reached.
                    Do
                        Linha = Linha + 1
                        line = sr.ReadLine()
                        ' The null test stops work at end of file. Lines of four characters or
                        ' fewer, such as a bare tag, are skipped, because Substring(4, ...) needs
                        ' text after the tag.
                        If line IsNot Nothing AndAlso line.Length > 4 Then
                            If line.Substring(0, 4) = "RCSF" Then
                                ' Each RCSF line overwrites lbl2, so only the last one in the file
                                ' is shown.
                                lbl2.Text = line.Substring(4, line.Length - 4).ToUpper
                            End If
                            If line.Substring(0, 4) = "RCSD" Then
                                ' RCSD values accumulate in lbl1, each after a space; lbl1 was
                                ' emptied above so a reread does not append to old text.
                                lbl1.Text = lbl1.Text + " " + line.Substring(4, line.Length - 4).ToUpper
                            End If
                            If line.Substring(0, 4) = "RCSP" Then
                                ' LinhaAt counts RCSP lines; lbl3 gets the running count through
                                ' implicit conversion to text. Example: a line "RCSP 4521 " adds
                                ' "Pedido: 4521" and a line break to TextBox1.
                                LinhaAt = LinhaAt + 1
                                lbl3.Text = LinhaAt
                                WwLinha = LinhaAt
                                TextBox1.Text = TextBox1.Text + "Pedido: " + Trim(line.Substring(4, line.Length - 4).ToUpper) + vbCrLf
                            End If
                        End If
                        ' This also runs once for the final Nothing, writing an empty console
                        ' line.
                        Console.WriteLine(line)

                    Loop Until line Is Nothing
                    sr.Close()

                Catch ex As Exception
                    Console.Write("Erro ao ler o arquivo: ")
                    Console.WriteLine(ex.Message)
                End Try
                ' A read error is reported only on the console, so if some orders were counted
                ' before it, Process is still enabled.
                If LinhaAt > 0 Then
                    btnProcessar.Enabled = True
                End If

            End If
            Exit Sub
        End If

        ' Same scan as the "01" branch, applied to SuEntCia.txt.
        If System.IO.File.Exists(txtLocal.Text + ":" + "/" + "SuEntCia.txt") = True Then

            Try
                ' Create an instance of StreamReader to read from a file.
                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(txtLocal.Text + ":" + "\" + "SuEntCia.txt", System.Text.Encoding.Default)

                ' Read and display the lines from the file until the end of the file is reached.
                Do
                    Linha = Linha + 1
                    line = sr.ReadLine()
                    If line IsNot Nothing AndAlso line.Length > 4 Then
                        If line.Substring(0, 4) = "RCSF" Then
                            lbl2.Text = line.Substring(4, line.Length - 4).ToUpper
                        End If
                        If line.Substring(0, 4) = "RCSD" Then
                            lbl1.Text = lbl1.Text + " " + line.Substring(4, line.Length - 4).ToUpper
                        End If
                        If line.Substring(0, 4) = "RCSP" Then
                            LinhaAt = LinhaAt + 1
                            lbl3.Text = LinhaAt
                            WwLinha = LinhaAt
                            TextBox1.Text = TextBox1.Text + "Pedido: " + Trim(line.Substring(4, line.Length - 4).ToUpper) + vbCrLf
                        End If
                    End If
                    Console.WriteLine(line)

                Loop Until line Is Nothing
                sr.Close()

            Catch ex As Exception
                Console.Write("Erro ao ler o arquivo: ")
                Console.WriteLine(ex.Message)
            End Try
            If LinhaAt > 0 Then
                btnProcessar.Enabled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Applies the file to the database, one record at a time. TextBox1 is cleared and the button
    ''' disabled, so each opening of the form processes the file once.
    ''' </summary>
    Private Sub btnProcessar_Click(sender As Object, e As EventArgs) Handles btnProcessar.Click
        Label5.Text = "Pedidos que apresentaram problemas."
        Dim Qtd_Entr As String

        TextBox1.Clear()
        btnProcessar.Enabled = False

        Dim line As String

        ' The two branches differ only in the file name; a change to the record handling must be
        ' made in both.
        If Login.wLinha4 = "01" Then
            'Processar aqui o TXT de Entregas Cliente Fígado
            Try

                '// Create an instance of StreamReader to read from a file.
                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(txtLocal.Text + ":" + "\" + "SuEntFig.txt", System.Text.Encoding.Default)

                ' These values are set once here and never reset between records, so a tag missing
                ' from a later record keeps the previous record's value.
                Dim wPedido, wMotorista, wEstatus, wSequencia, wSeqPed, wObs As String
                Dim wDescricao, wOrdem, wQtd, wStatus As String
                wPedido = ""
                wMotorista = ""
                wSequencia = ""
                wOrdem = ""
                wDescricao = ""
                wEstatus = ""
                wSeqPed = ""
                wStatus = ""
                wQtd = ""
                wObs = ""

                Dim wTipoRegis As Integer = 0
                Dim w1 As Integer
                '// Read and display the lines from the file until the end of the file is reached.
                For w1 = 1 To 7000
                    line = sr.ReadLine()
                    If line.Length > 4 Then
                        If line.Substring(0, 4) = "RCSP" Then
                            wPedido = Trim(line.Substring(4, line.Length - 4).ToUpper)
                        End If
                        If line.Substring(0, 4) = "RCSC" Then
                            wDescricao = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Codigo do Produto
                        End If

                        If line.Substring(0, 4) = "RCSO" Then
                            wOrdem = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Ordem da entrega
                        End If
                        If line.Substring(0, 4) = "RCSS" Then
                            wSequencia = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Sequencia cadastrada
                        End If
                        If line.Substring(0, 4) = "RCS/" Then
                            wEstatus = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Estatus da entrega 
                        End If
                        If line.Substring(0, 4) = "RCSX" Then
                            wObs = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Motivo
                        End If
                        If line.Substring(0, 4) = "RCSI" Then
                            wSeqPed = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Sequencia do pedido
                        End If
                        If line.Substring(0, 4) = "RCSQ" Then
                            wQtd = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Quantidade
                        End If

                        ' RCSM closes a record: all other tags of a record must come before its
                        ' RCSM line, because the updates below run in this same iteration.
                        If line.Substring(0, 4) = "RCSM" Then
                            wMotorista = Trim(line.Substring(4, line.Length - 4).ToUpper)
                            wTipoRegis = 7
                        End If
                        If wTipoRegis = 7 Then
                            wTipoRegis = 0
                            Dim bxPed As New ClnEntregas
                            ' Looks up the stored delivery by the RCSS sequence. If a row is
                            ' found, wStatus takes its estatus column; if not, wStatus keeps the
                            ' value from the previous record, or "" for the first.
                            Dim dr As SqlClient.SqlDataReader = bxPed.PesSeqEnt(wSequencia)

                            If dr.Read = True Then
                                wStatus = dr("estatus")
                            End If

                            ' Converts a decimal-comma quantity to a dot form by dropping
                            ' thousands dots and then turning the comma into a dot: "1.234,50"
                            ' becomes "1234.50".
                            Qtd_Entr = wQtd
                            Qtd_Entr = Replace(Qtd_Entr, ".", "")
                            Qtd_Entr = Replace(Qtd_Entr, ",", ".")

                            'Alterar em Entregas - registro em Entregas e Rechamadas
                            With bxPed
                                .NumPedido = wPedido
                                .cod_pro = wDescricao
                                .Motorista = wMotorista
                                .Sequencia = wSequencia
                                .Ordem = wOrdem
                                .Estatus = wEstatus
                                .SeqPed = wSeqPed
                                .Qtd = Qtd_Entr
                                .Obs = wObs
                            End With
                            ' AlterarMot runs for every record, before and regardless of the
                            ' status checks below.
                            bxPed.AlterarMot()

                            '//Chamar a rotina de atualização da quantidade entregue e alterar o estatus
                            'Somente quando o estatus for "/"
                            If wEstatus = "/" Then
                                bxPed.AltBaixa()
                                'Atualizar somente se no Estatus da Entregas o codigo for "ESPACO"
                                If wStatus = " " Then
                                    bxPed.BxPedido2()
                                End If

                                'Somente será alterado estatus == "/" quando o estatus for "/"
                            ElseIf wStatus = "/" Then
                                ' wQtd itself is converted here in the same way as Qtd_Entr,
                                ' because ClnVendas receives wQtd rather than Qtd_Entr.
                                wQtd = Replace(wQtd, ".", "")
                                wQtd = Replace(wQtd, ",", ".")
                                'Quando EstatusEntrega for diferente do EstatusVendas, pq voltou no veiculo
                                Dim bxPed2 As New ClnVendas
                                With bxPed2
                                    .NumPedido = wPedido
                                    .qtd_entr = wQtd
                                    ' ClnVendas gets the RCSI value as its Sequencia, while
                                    ' ClnEntregas got the RCSS value as Sequencia and the RCSI
                                    ' value as SeqPed.
                                    .Sequencia = wSeqPed
                                    .CodPro = wDescricao
                                End With
                                ' DevQtdPed is called before AltBaixa3; both use values already
                                ' set on their objects.
                                bxPed2.DevQtdPed()
                                bxPed.AltBaixa3()
                            End If

                        End If

                    End If
                    Console.WriteLine(line)
                    ' The length test keeps Substring(0, 3) from running on lines shorter than
                    ' three characters.
                    If line.Length >= 3 Then
                        If line.Substring(0, 3) = "FIM" Then
                            w1 = 7000
                        End If
                    End If
                Next

                sr.Close()

            Catch ex As Exception
                ' Let the user know what went wrong.
                MessageBox.Show("Erro ao ler o arquivo: " & ex.Message)
                Return
            End Try

        Else

            ' Same processing as the "01" branch, reading SuEntCia.txt.
            Try

                '// Create an instance of StreamReader to read from a file.
                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(txtLocal.Text + ":" + "\" + "SuEntCia.txt", System.Text.Encoding.Default)

                ' As in the other branch, these values carry over from record to record unless a
                ' new tag replaces them.
                Dim wPedido, wMotorista, wEstatus, wSequencia, wSeqPed, wObs As String
                Dim wDescricao, wOrdem, wQtd, wStatus As String
                wPedido = ""
                wMotorista = ""
                wSequencia = ""
                wOrdem = ""
                wDescricao = ""
                wEstatus = ""
                wSeqPed = ""
                wStatus = ""
                wQtd = ""
                wObs = ""

                Dim wTipoRegis As Integer = 0
                Dim w1 As Integer
                '// Read and display the lines from the file until the end of the file is reached.
                For w1 = 1 To 7000
                    line = sr.ReadLine()
                    If line.Length > 4 Then
                        If line.Substring(0, 4) = "RCSP" Then
                            wPedido = Trim(line.Substring(4, line.Length - 4).ToUpper)
                        End If
                        If line.Substring(0, 4) = "RCSC" Then
                            wDescricao = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Codigo do Produto
                        End If

                        If line.Substring(0, 4) = "RCSO" Then
                            wOrdem = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Ordem da entrega
                        End If
                        If line.Substring(0, 4) = "RCSS" Then
                            wSequencia = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Sequencia cadastrada
                        End If
                        If line.Substring(0, 4) = "RCS/" Then
                            wEstatus = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Estatus da entrega 
                        End If
                        If line.Substring(0, 4) = "RCSX" Then
                            wObs = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Motivo
                        End If
                        If line.Substring(0, 4) = "RCSI" Then
                            wSeqPed = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Sequencia do pedido
                        End If
                        If line.Substring(0, 4) = "RCSQ" Then
                            wQtd = Trim(line.Substring(4, line.Length - 4).ToUpper) 'Quantidade
                        End If

                        ' The RCSM line triggers the updates for the record gathered so far.
                        If line.Substring(0, 4) = "RCSM" Then
                            wMotorista = Trim(line.Substring(4, line.Length - 4).ToUpper)
                            wTipoRegis = 7
                        End If
                        If wTipoRegis = 7 Then
                            wTipoRegis = 0
                            Dim bxPed As New ClnEntregas
                            ' A missing row leaves wStatus as it was for the previous record.
                            Dim dr As SqlClient.SqlDataReader = bxPed.PesSeqEnt(wSequencia)

                            If dr.Read = True Then
                                wStatus = dr("estatus")
                            End If

                            ' Same conversion as above: "2.000,5" becomes "2000.5".
                            Qtd_Entr = wQtd
                            Qtd_Entr = Replace(Qtd_Entr, ".", "")
                            Qtd_Entr = Replace(Qtd_Entr, ",", ".")

                            'Alterar em Entregas - registro em Entregas e Rechamadas
                            With bxPed
                                .NumPedido = wPedido
                                .cod_pro = wDescricao
                                .Motorista = wMotorista
                                .Sequencia = wSequencia
                                .Ordem = wOrdem
                                .Estatus = wEstatus
                                .SeqPed = wSeqPed
                                .Qtd = Qtd_Entr
                                .Obs = wObs
                            End With
                            bxPed.AlterarMot()

                            '//Chamar a rotina de atualização da quantidade entregue e alterar o estatus
                            'Somente quando o estatus for "/"
                            If wEstatus = "/" Then
                                bxPed.AltBaixa()
                                'Atualizar somente se no Estatus da Entregas o codigo for "ESPACO"
                                If wStatus = " " Then
                                    bxPed.BxPedido2()
                                End If

                                'Somente será alterado estatus == "/" quando o estatus for "/"
                            ElseIf wStatus = "/" Then
                                ' wQtd is converted for ClnVendas here as well.
                                wQtd = Replace(wQtd, ".", "")
                                wQtd = Replace(wQtd, ",", ".")
                                'Quando EstatusEntrega for diferente do EstatusVendas, pq voltou no veiculo
                                Dim bxPed2 As New ClnVendas
                                With bxPed2
                                    .NumPedido = wPedido
                                    .qtd_entr = wQtd
                                    .Sequencia = wSeqPed
                                    .CodPro = wDescricao
                                End With
                                bxPed2.DevQtdPed()
                                bxPed.AltBaixa3()
                            End If

                        End If

                    End If
                    Console.WriteLine(line)
                    If line.Length >= 3 Then
                        If line.Substring(0, 3) = "FIM" Then
                            w1 = 7000
                        End If
                    End If
                Next

                sr.Close()

            Catch ex As Exception
                ' Let the user know what went wrong.
                MessageBox.Show("Erro ao ler o arquivo: " & ex.Message)
                Return
            End Try
        End If

        ' Reached only when the file was processed to its end; an error is shown by the Catch.
        MessageBox.Show("Processo Concluido..")

        ' Moves focus to the exit button, since Process and Read are both disabled by now.
        btnSair.Focus()

    End Sub

    ''' <summary>
    ''' Sets the default drive letter. Both handlers join it with ":" and a file name, so the field
    ''' should hold a single drive letter.
    ''' </summary>
    Private Sub LerArqEntrega_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtLocal.Text = "D"
    End Sub
End Class
