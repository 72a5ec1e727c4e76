' Lists one month's NF-e and CF-e records from ClnVendas in two grids, with the month and year
' combos as the period for every query and file path. Button1 then copies that period's CF-e XML
' files into a folder on the startup drive, zips that folder and the authorized NF-e folder, and
' writes an HTML summary of both totals. It then sends an e-mail by writing one command at a time
' to ENT.Txt under Login.wLocalACBr. The field wdados is shared as the row index of every total
' loop, and each loop resets it before use.
Imports System.IO

Public Class CompactArq

    ''' <summary>
    ''' Set on load from the "razao" column of the first row VerifiEmp returns, or to the fixed name
    ''' in the Catch if that call throws; no code shown here reads it afterwards.
    ''' </summary>
    Dim wNomeEmpresa As String = ""
    Dim wdados As Integer = 0
    ''' <summary>
    ''' Builds the year as "20" plus the combo text, so "24" gives "2024", and passes the first two
    ''' characters of the month text to ListaNFes. Any exception is swallowed, so a failure part-way
    ''' leaves the grid bound but only partly styled.
    ''' </summary>
    Private Sub CarregaGrid()

        Try


            Dim wCln As New ClnVendas
            With wCln

                .Ano = "20" & cmbAno.Text
            End With

            ' Substring(0, 2) throws on month text shorter than two characters, and the empty
            ' Catch hides that too.
            Me.dgvNFes.DataSource = wCln.ListaNFes(Me.cmbMes.Text.Substring(0, 2)).Tables(0)
            With Me.dgvNFes
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
                ' Columns are looked up by name, so a table lacking any of these names stops the
                ' styling at that line.
                .Columns("TNfe").Width = 20
                .Columns("SeqNfe").Width = 50
                .Columns("NFe").Width = 180
                .Columns("DtNfe").Width = 100
                .Columns("Valor").DefaultCellStyle.Format = "C2"
                .Columns("Valor").Width = 80
                .Columns("data").Width = 70
                .Columns("nome").Width = 100
                .Columns("estatus").Width = 20
                ' Columns are styled by position; the fifth column is the one the total loops read
                ' as Cells(4).
                With Me.dgvNFes.Columns(0).DefaultCellStyle
                    .Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With Me.dgvNFes.Columns(1).DefaultCellStyle
                    .Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With Me.dgvNFes.Columns(2).DefaultCellStyle
                    .Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With Me.dgvNFes.Columns(3).DefaultCellStyle
                    .Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With Me.dgvNFes.Columns(4).DefaultCellStyle
                    .Alignment = DataGridViewContentAlignment.BottomRight
                End With
            End With


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same steps as CarregaGrid, for the CF-e list and grid.
    ''' </summary>
    Private Sub CarregaGrid2()

        Try


            Dim wCln As New ClnVendas
            With wCln

                .Ano = "20" & cmbAno.Text
            End With

            Me.dgvCFes.DataSource = wCln.ListaCFes(Me.cmbMes.Text.Substring(0, 2)).Tables(0)
            With Me.dgvCFes
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue

                .Columns("CFe").Width = 180
                .Columns("DtCFe").Width = 100
                .Columns("Valor").DefaultCellStyle.Format = "C2"
                .Columns("Valor").Width = 80
                .Columns("data").Width = 70
                .Columns("CFeCancelada").Width = 100
                .Columns("estatus").Width = 20
                With Me.dgvCFes.Columns(0).DefaultCellStyle
                    .Alignment = DataGridViewContentAlignment.BottomCenter
                End With
                With Me.dgvCFes.Columns(1).DefaultCellStyle
                    .Alignment = DataGridViewContentAlignment.BottomCenter
                End With

                With Me.dgvCFes.Columns(2).DefaultCellStyle
                    .Alignment = DataGridViewContentAlignment.BottomRight
                End With

            End With


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Clears the main form's status text before closing.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        Princi.ToolStripStatusLabel4.Text = "..."
        Princi.StatusStrip1.Refresh()
        Me.Close()


    End Sub

    ''' <summary>
    ''' Reads the company name first. Only the first row of the reader is used.
    ''' </summary>
    Private Sub CompactArq_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        Try
            Dim wClas As New ClnVendas
            Dim wLerEmp As SqlClient.SqlDataReader
            wLerEmp = wClas.VerifiEmp("")

            If wLerEmp.Read = True Then

                wNomeEmpresa = wLerEmp("razao")

            End If
        Catch ex As Exception
            wNomeEmpresa = "Loja Modelo Ltda"
        End Try

        ' Setting the indexes raises the handlers below. The month is set while the year is
        ' still empty, so the year assignment is what loads both grids for a valid period.
        Me.cmbMes.SelectedIndex = 0
        Me.cmbAno.SelectedIndex = 0
        ' This reloads the NF-e grid once more. It does not touch the CF-e grid or the total
        ' label.
        CarregaGrid()


    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click


        ' Opened without append, so ENT.Txt is emptied here, long before the first command is
        ' written.
        Dim wEnt As New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)

        Dim wTotCup As String = CStr(0)
        Dim wCln As New ClnVendas
        With wCln
            .Ano = "20" & Trim(cmbAno.Text)
            .Mes = Trim(cmbMes.Text.Substring(0, 2))

        End With

        Dim wLer As SqlClient.SqlDataReader
        ' SomaCupomSAT works from the Ano and Mes set above; if it returns no row, wTotCup stays
        ' "0".
        wLer = wCln.SomaCupomSAT("")
        If wLer.Read = True Then
            wTotCup = wLer("Total")
        End If


        Princi.ToolStripStatusLabel4.Text = "Buscando Arquivos"
        Princi.StatusStrip1.Refresh()

        'Defini pasta para receber e procurar arquivos SATs

        Dim wCam As String = Application.StartupPath
        Dim wPasta As String = wCam.Substring(0, 3) & cmbMes.Text
        Dim wsArq As String = ""
        Dim wzArqNFe As String = ""

        Dim wLocalEnv As String = ""

        '-------------- Defini pasta considerando o caminho do NFe ----------------------------------
        Dim wPastaNFe As String = ""

        If System.IO.Directory.Exists(wPasta) = False Then

            My.Computer.FileSystem.CreateDirectory(wCam.Substring(0, 3) & cmbMes.Text & Trim(cmbAno.Text))

        End If

        ' The first three characters of the startup path are its drive root. With "C:\App", month
        ' text "03" and year "24", this gives "C:\0324\".
        wLocalEnv = wCam.Substring(0, 3) & cmbMes.Text & Trim(cmbAno.Text) & "\"


        Try
            ' Takes the first 33 characters of Login.wLocalNFe and appends the period, e.g.
            ' "...Enviado\Autorizados\202403\". If that path is shorter than 33 characters,
            ' Substring throws and wPastaNFe stays empty.
            wPastaNFe = String.Concat(Login.wLocalNFe.Substring(0, 33), "Enviado\Autorizados\20", Trim(cmbAno.Text), cmbMes.Text.Substring(0, 2), "\")
        Catch ex As Exception

        End Try

        'Copia arquivos para a pasta do Periodo processado
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\CFes", FileIO.SearchOption.SearchTopLevelOnly, "CFe35" & Trim(cmbAno.Text) & Trim(cmbMes.Text.Substring(0, 2)) & "*.xml")

            ' The files come from the top level of the CFes folder and match "CFe35" + year +
            ' month. With year "24" and month "03", that is "CFe352403*.xml".
            Try
                ' A file that fails to copy, for example because it already exists, is skipped and the
                ' loop continues.
                My.Computer.FileSystem.CopyFile(foundFile, wCam.Substring(0, 3) & cmbMes.Text & Trim(cmbAno.Text) & "\" & Path.GetFileName(foundFile))
            Catch ex As Exception

                Exit Try

            End Try

        Next

        ' This blocks until OK is pressed, so zipping starts only after the user confirms.
        MessageBox.Show("Os arquivos SATs foram Transferidos para pasta: " & wLocalEnv & vbCrLf &
                        "Após clicar no Botão OK a aplicação irá Compactar os Arquivos", "Cópia de Segurança")

        Princi.ToolStripStatusLabel4.Text = "Arquivos Transferidos"
        Princi.StatusStrip1.Refresh()

        'Compacta Arquivos SATs
        Dim zip As New Ionic.Zip.ZipFile
        Try
            ' AddDirectory takes the whole period folder, so files copied by earlier runs for the
            ' same period are zipped again. An exception here is not caught and leaves the
            ' handler.
            zip.AddDirectory(wLocalEnv)
            Dim dialog As New SaveFileDialog
            ' The parts are not zero-padded. 5 March 2024 at 09:07:03 gives "SUCFe532024973.zip".
            ' The dialog is never shown and only carries the name.
            wsArq = Application.StartupPath & "\SUCFe" & Microsoft.VisualBasic.Day(Date.Now) & Month(Date.Now) & Year(Date.Now) & Hour(System.DateTime.Now) & Minute(Date.Now) & Second(Date.Now) & ".zip"
            dialog.FileName = wsArq
            zip.Save(dialog.FileName)
        Finally
            If Not (zip Is Nothing) Then
                CType(zip, IDisposable).Dispose()
            End If
        End Try

        Princi.ToolStripStatusLabel4.Text = "Compactando para Envio"
        Princi.StatusStrip1.Refresh()


        ' Compacta Arquivos NFes

        Try

            Dim zip2 As New Ionic.Zip.ZipFile
            Try
                ' If wPastaNFe is empty or missing, this throws before wzArqNFe is set. The outer
                ' empty Catch then leaves wzArqNFe as "", and the attachment step further down is
                ' skipped.
                zip2.AddDirectory(wPastaNFe)
                Dim dialog2 As New SaveFileDialog
                wzArqNFe = Application.StartupPath & "\SUNFe" & Microsoft.VisualBasic.Day(Date.Now) & Month(Date.Now) & Year(Date.Now) & Hour(System.DateTime.Now) & Minute(Date.Now) & Second(Date.Now) & ".zip"
                dialog2.FileName = wzArqNFe
                zip2.Save(dialog2.FileName)
            Finally
                If Not (zip2 Is Nothing) Then
                    CType(zip2, IDisposable).Dispose()
                End If
            End Try


        Catch ex As Exception

        End Try

        MessageBox.Show("Os arquivos SATs e NFes foram Compactados. " & vbCrLf &
                        "Após clicar no Botão OK será inciado a Transferência dos arquivos compactados.",
                        "* Transferência *")

        ' Totals the fifth NF-e grid column, starting from "0", so an empty grid reports 0.
        Dim wTotDoc As String = CStr(0)
        wdados = 0
        Do While wdados <= dgvNFes.RowCount - 1
            wTotDoc = CStr(wTotDoc + dgvNFes.Rows(wdados).Cells(4).Value)
            wdados = wdados + 1
        Loop

        ' Without an append flag, each run overwrites ArqFisc.html.
        Dim wEntHtml As New StreamWriter(Application.StartupPath & "\ArqFisc.html")

        wdados = 0
        Dim wCont As Integer = 0


        Princi.ToolStripStatusLabel4.Text = "Preparando Arquivo para Envio"
        Princi.StatusStrip1.Refresh()
        Dim wTexto As String = ""

        wTexto = "<head><title> Relatório Tributário </title></head>"
        wTexto = wTexto & "<h4> Periodo: " & cmbMes.Text & " de  " & cmbAno.Text & " </h4>"
        wTexto = wTexto & "<br>"
        wTexto = wTexto & "<table border=1>"
        wTexto = wTexto & "<tr><td bgcolor=LightSkyBlue> Origem <td bgcolor=LightGreen> Valor </tr>"
        ' The NF-e total uses a fixed pattern, while the CF-e total below uses FormatCurrency in
        ' the current culture.
        wTexto = wTexto & "<tr><td style='text-align: center;'>Valor Apurado (NF-e)<td style='text-align: right;'>" & Format(CDbl(wTotDoc), "##,##0.00") & "</tr>"
        wTexto = wTexto & "<tr><td style='text-align: center;'>Valor Apurado (ECF/SAT CF-e)<td style='text-align: right;'>" & FormatCurrency(wTotCup, 2) & "</tr>"
        wTexto = wTexto & "</table>"
        wTexto = wTexto & " <br />"
        wTexto = wTexto & " " & System.DateTime.Now & "<br />"
        wTexto = wTexto & " <br />"
        wTexto = wTexto & "Enviado por.." & Login.UsernameTextBox.Text & "<br />"
        wTexto = wTexto & "_________________________________________<br />"
        wTexto = wTexto & Login.wwwtxtEmail & "<br />"

        wEntHtml.Write(wTexto)
        wEntHtml.Close()


        Princi.ToolStripStatusLabel4.Text = "Gerando E-mail"
        Princi.StatusStrip1.Refresh()

        ' Each command replaces the whole content of ENT.Txt and is followed by a pause. The order
        ' is fixed: Novo first, then HTML mode, recipients, subject and attachments, with Enviar
        ' last.
        wEnt.WriteLine("EMAIL.Novo()")
        wEnt.Close()
        Threading.Thread.Sleep(1000)

        '--------- Gerando como Html

        wEnt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        wEnt.WriteLine("EMAIL.USARHTML(TRUE)")
        wEnt.Close()
        Threading.Thread.Sleep(1000)

        '------------------ Enviado para 
        wEnt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        ' The address is placed inside the parentheses exactly as stored, with no quoting.
        wEnt.WriteLine("EMAIL.AdicionaPara(" & Login.wwwtxtEmail & ")")
        wEnt.Close()
        Threading.Thread.Sleep(1000)

        '---------------Enviando Cópia
        wEnt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        wEnt.WriteLine("EMAIL.AdicionaCC(" & Login.wEmailFiscal & ")")
        wEnt.Close()
        Threading.Thread.Sleep(1000)

        wEnt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        ' The subject uses the first two characters of the month text and the year as typed, e.g.
        ' "03/24".
        wEnt.WriteLine("EMAIL.Assunto(" & "Cópia dos Arquivos Fiscais Referente a: " & cmbMes.Text.Substring(0, 2) & "/" & cmbAno.Text & ")")
        wEnt.Close()
        Threading.Thread.Sleep(1000)

        'Copiar Anexos
        Princi.ToolStripStatusLabel4.Text = "Anexando Arquivos no E-mail"
        Princi.StatusStrip1.Refresh()
        Threading.Thread.Sleep(1000)

        'Anexado arquivo 1
        If System.IO.File.Exists(wsArq) = True Then

            ' The CF-e zip is attached only if the save above produced it.
            Threading.Thread.Sleep(1000)
            wEnt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            wEnt.WriteLine("EMAIL.AdicionaAnexo(" & wsArq & ")")
            wEnt.Close()
        End If

        Threading.Thread.Sleep(2000)

        'Anexa o relatório HTML
        wEnt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        ' The HTML report is always attached, since it was written unconditionally above.
        wEnt.WriteLine("EMAIL.AdicionaAnexo(" & Application.StartupPath & "\ArqFisc.html" & ")")
        wEnt.Close()

        Threading.Thread.Sleep(2000)


        'Anexado arquivo 2 - arquivo gerado com XMLs das NFes

        If System.IO.File.Exists(wzArqNFe) = True Then

            ' The NF-e zip is attached only when its folder could be zipped.
            Threading.Thread.Sleep(1000)
            wEnt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
            wEnt.WriteLine("EMAIL.AdicionaAnexo(" & wzArqNFe & ")")
            wEnt.Close()
        End If

        Threading.Thread.Sleep(1000)

        '------------------------------------ Enviar
        wEnt = New StreamWriter(Login.wLocalACBr & "\ENT.Txt", False)
        ' Enviar is written last, after every attachment command has had its pause.
        wEnt.WriteLine("EMAIL.Enviar()")
        wEnt.Close()

        Princi.ToolStripStatusLabel4.Text = "Arquivos Enviados"
        Princi.StatusStrip1.Refresh()

        MessageBox.Show("Arquivo Enviado com sucesso")

        ' The status text is reset after Close, so the main form ends this flow showing "...".
        Me.Close()

        Princi.ToolStripStatusLabel4.Text = "..."
        Princi.StatusStrip1.Refresh()

    End Sub

    ''' <summary>
    ''' Reloads both grids for the new month and rebuilds the NF-e total. The label text starts at 0
    ''' and each fifth-column value is added to it, so rows of 100.5 and 20 give 120.5, shown in the
    ''' current culture's currency format.
    ''' </summary>
    Private Sub cmbMes_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbMes.SelectedIndexChanged
        CarregaGrid()
        CarregaGrid2()

        Me.lblTotNfe.Text = 0.0
        wdados = 0
        Do While wdados <= dgvNFes.RowCount - 1
            lblTotNfe.Text = lblTotNfe.Text + dgvNFes.Rows(wdados).Cells(4).Value
            wdados = wdados + 1
        Loop

        Me.lblTotNfe.Text = FormatCurrency(lblTotNfe.Text, 2)
    End Sub

    ''' <summary>
    ''' Same steps as the month handler. This is the call that loads both grids on form load,
    ''' because the year is set after the month.
    ''' </summary>
    Private Sub cmbAno_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbAno.SelectedIndexChanged
        CarregaGrid()
        CarregaGrid2()
        Me.lblTotNfe.Text = 0.0
        wdados = 0
        Do While wdados <= dgvNFes.RowCount - 1
            lblTotNfe.Text = lblTotNfe.Text + dgvNFes.Rows(wdados).Cells(4).Value
            wdados = wdados + 1
        Loop

        Me.lblTotNfe.Text = FormatCurrency(lblTotNfe.Text, 2)
    End Sub
End Class
