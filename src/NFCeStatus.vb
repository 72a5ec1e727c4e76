' Lists one day's NFC-e or NF-e documents in a grid and checks each against a local XML copy and
' an authorized-documents folder. It rewrites the emission time of rows marked "Não Autorizada"
' into an output folder and can email the grid as an HTML status table. Loading the form, changing
' the date and toggling the mode all rebind the grid through CarregaGrid. Verificar writes the
' status column that Validar, the double-click handler and Email then read. The field wdados
' serves as the shared row cursor for those loops.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Xml
Public Class NFCeStatus
    Dim wContTempo As Integer = 0
    ''' <summary>
    ''' Row index used by the Verificar, Validar and Email loops; each one resets it to 0 and walks
    ''' rows 0 to RowCount-1.
    ''' </summary>
    Dim wdados As Int32 = 0
    ''' <summary>
    ''' Set to "1" by the double-click handler only when one of its two candidate XML files was
    ''' loaded, so the rewrite runs only on a loaded document.
    ''' </summary>
    Dim wwOk As String = "0"


    ''' <summary>
    ''' Picks the NFC-e or NF-e query by the checkbox and binds its first table, which replaces any
    ''' statuses Verificar wrote into the grid.
    ''' </summary>
    Private Sub CarregaGrid()
        Try
            Dim wNFCe As New ClnVendas

            If chkNFeNFCe.Checked = True Then
                ' The date is passed as text, for example day 5 of month 3 becomes "05/03/yyyy"
                ' with the year filled in.
                Me.dgvNFCe.DataSource = wNFCe.ListaNFCeSituacao(Trim(Format(Me.dtpData.Value, "dd/MM/yyyy"))).Tables(0)
            Else
                Me.dgvNFCe.DataSource = wNFCe.ListaNFeSituacao(Trim(Format(Me.dtpData.Value, "dd/MM/yyyy"))).Tables(0)
            End If


            Me.dgvNFCe.AlternatingRowsDefaultCellStyle.BackColor = Color.Gainsboro

            If chkNFeNFCe.Checked = True Then
                ' The key column is named CFe in NFC-e mode and NFe otherwise; a name missing from
                ' the result set throws, and the Catch then skips the remaining styling.
                dgvNFCe.Columns.Item("CFe").Width = 340
            Else
                dgvNFCe.Columns.Item("NFe").Width = 340
            End If

            dgvNFCe.Columns.Item("Situacao").Width = 90
            ' Column 1 is the status column that the other handlers read and overwrite by index.
            With dgvNFCe.Columns.Item(1)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            End With


        Catch ex As Exception


        End Try

    End Sub
    Private Sub btnSair_Click(sender As Object, e As System.EventArgs) Handles btnSair.Click
        Close()

    End Sub

    Private Sub NFCeStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Validar stays off until Verificar has run, since it acts only on rows that carry the
        ' "Não Autorizada" status.
        Me.btnValidar.Enabled = False
        Me.btnVerificar.Enabled = True
        ' Only access level 4 or higher may pick another date.
        If Login.wAcesso >= 4 Then Me.dtpData.Enabled = True
        Me.CarregaGrid()

    End Sub

    Private Sub dtpData_ValueChanged(sender As Object, e As EventArgs) Handles dtpData.ValueChanged
        ' The grid now shows a different day, so Email waits for a new Verificar or Validar.
        btnEmail.Enabled = False
        Me.CarregaGrid()
    End Sub

    Private Sub btnVerificar_Click(sender As System.Object, e As System.EventArgs) Handles btnVerificar.Click
        ToolStripStatusLabel1.Text = "Varificando Status da NF-e"

        Me.btnValidar.Enabled = True
        Me.btnEmail.Enabled = True
        wdados = 0

        Dim wTexto As String = ""

        Do While wdados <= Me.dgvNFCe.RowCount - 1

            wTexto = Me.dgvNFCe.Rows(wdados).Cells(0).Value

            ' Without the local copy (an NFC-e's -nfe.xml, an NF-e's .xml, as Cupom writes them) the
            ' row is marked "Não Presente" and the authorized folder is not checked.
            If System.IO.File.Exists(Application.StartupPath & "\" & wTexto & If(chkNFeNFCe.Checked, "-nfe.xml", ".xml")) = True Then

                ' The folder path is cut from the key: characters 9-22 name the top folder, and
                ' characters 5-8 follow "20", so "2403" there gives the subfolder "202403".
                If System.IO.File.Exists("C:\Unimake\UniNFe\" & wTexto.Substring(9, 14) & "\Enviado\Autorizados\20" & wTexto.Substring(5, 2) & wTexto.Substring(7, 2) & "\" & wTexto & "-procNFe.xml") = True Then
                    dgvNFCe.Rows(wdados).Cells(1).Value = "Autorizada"
                Else
                    dgvNFCe.Rows(wdados).Cells(1).Value = "Não Autorizada"
                End If

            Else
                dgvNFCe.Rows(wdados).Cells(1).Value = "Não Presente"
            End If

            wdados = wdados + 1
        Loop

        ToolStripStatusLabel1.Text = "...."

    End Sub

    ''' <summary>
    ''' Handles every "Não Autorizada" row in turn, and afterwards the reload leaves the grid ready
    ''' for another Verificar.
    ''' </summary>
    Private Sub btnValidar_Click(sender As System.Object, e As System.EventArgs) Handles btnValidar.Click

        Me.btnEmail.Enabled = True
        btnValidar.Enabled = False
        btnVerificar.Enabled = True
        ToolStripStatusLabel1.Text = "Validando NF-e"
        Dim wArquivo As New XmlDocument
        wdados = 0
        Dim wTexto As String = ""
        Do While wdados <= Me.dgvNFCe.RowCount - 1

            wTexto = Me.dgvNFCe.Rows(wdados).Cells(0).Value

            If dgvNFCe.Rows(wdados).Cells(1).Value = "Não Autorizada" Then
                If System.IO.File.Exists(Application.StartupPath & "\" & wTexto & If(chkNFeNFCe.Checked, "-nfe.xml", ".xml")) = True Then
                    wArquivo.Load(Application.StartupPath & "\" & wTexto & If(chkNFeNFCe.Checked, "-nfe.xml", ".xml"))
                Else
                    ' Used when the mode's own local copy is absent.
                    wArquivo.Load(Application.StartupPath & "\" & wTexto & "-env-dpec.xml")
                End If

                Try
                    Dim wRoot As XmlNode = wArquivo.DocumentElement
                    With wRoot

                        For Each childrenode1 As XmlNode In wRoot.ChildNodes
                            ' Only the children of each root child's first child are searched, so
                            ' dhEmi is found only at that depth.
                            For Each childrenode2 As XmlNode In childrenode1.FirstChild
                                If childrenode2.Name = "dhEmi" Then
                                    Dim wHoje As Date = Date.Now
                                    ' The "zzz" specifier appends the local UTC offset, for
                                    ' example "-03:00".
                                    Dim wtextohoje As String = wHoje.ToString("yyyy-MM-ddTHH:mm:sszzz")
                                    childrenode2.InnerText = wtextohoje
                                End If
                            Next

                        Next

                    End With
                    ' The file is always saved with the "-nfe.xml" suffix into Login.wLocalNFe,
                    ' whatever the mode or the file it came from.
                    wArquivo.Save(Login.wLocalNFe & "\" & wTexto & "-nfe.xml")
                Catch ex As Exception
                End Try
                wContTempo = 0


                ToolStripStatusLabel1.Text = "Validando NF-e"
                Do While wContTempo < 5

                    wContTempo = wContTempo + 1
                Loop
                ToolStripStatusLabel1.Text = "...."

            End If
            wdados = wdados + 1

        Loop

        ToolStripStatusLabel1.Text = "...."
        ' Reloading replaces the statuses just used, so Verificar must run again before the grid
        ' shows fresh results.
        Me.CarregaGrid()

    End Sub

    ''' <summary>
    ''' Builds one HTML table row per grid row from the cells as currently displayed and sends it
    ''' over SSL.
    ''' </summary>
    Private Sub btnEmail_Click(sender As System.Object, e As System.EventArgs) Handles btnEmail.Click

        btnEmail.Enabled = False
        If Me.dgvNFCe.RowCount > 0 Then
            Dim wmailObj As New System.Net.Mail.MailMessage
            Dim wNFe As String
            Dim wstatus As String
            Dim wMensagem As String
            Dim wContVeiculo As String = "0"
            wdados = 0


            wMensagem = "<head><title> Detalhamento das NF-es </title></head>"
            ' The table heading carries the date as the picker shows it.
            wMensagem = "<h3> Detalhamento das NF-es: " & dtpData.Text & " </h3>"
            wMensagem = wMensagem & "<br>"
            wMensagem = wMensagem & "<table border=1>"
            wMensagem = wMensagem & "<tr><td bgcolor=LightSkyBlue> NF-e <td bgcolor=Gold> Situação </tr>"

            Do While wdados <= Me.dgvNFCe.RowCount - 1
                wNFe = Me.dgvNFCe.Rows(wdados).Cells(0).Value
                wstatus = Me.dgvNFCe.Rows(wdados).Cells(1).Value

                wMensagem = wMensagem & "<tr><td style='text-align: center;'>" & wNFe & "<td style='text-align: center;'>" & wstatus & "</tr>"
                wdados = wdados + 1
            Loop

            wMensagem = wMensagem & "</table>"
            wMensagem = wMensagem & " <br />"
            wMensagem = wMensagem & " <br />"
            wMensagem = wMensagem & "Enviado por.." & Login.UsernameTextBox.Text & "<br />"
            wMensagem = wMensagem & "_________________________________________<br />"
            wMensagem = wMensagem & Login.wwwtxtEmail & "<br />"


            wmailObj.From = New MailAddress(Login.wwwtxtEmail)
            ' The only recipient is a blind copy to the fiscal address, with the logged-in address
            ' as sender.
            wmailObj.Bcc.Add(Login.wEmailFiscal)
            wmailObj.IsBodyHtml = True
            wmailObj.Subject = "Fechamento NFe: ( " & dtpData.Text & " )" & Login.wEmpreNome
            wmailObj.Body = "<b>" & wMensagem & "</b>"
            Dim cliente As New SmtpClient(Login.wwwSerSMTP)

            ' The stored password passes through Login.Crypt before it is used as the credential.
            cliente.Credentials = New System.Net.NetworkCredential(Login.wwwtxtEmail, Login.Crypt(Login.wwwSenhaEmail))
            cliente.EnableSsl = True
            cliente.Port = Login.wwwtxtPorta
            ' 250000 ms, that is 250 seconds, before Send gives up and the failure message is
            ' shown.
            cliente.Timeout = 250000

            Try

                cliente.Send(wmailObj)
                MessageBox.Show("Arquivo Enviado com sucesso")
            Catch ex As Exception
                MessageBox.Show("Não foi possível enviar o arquivo")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Single-row form of Validar that tries "-nfe.xml" first in both modes and then
    ''' "-env-dpec.xml".
    ''' </summary>
    Private Sub dgvNFCe_DoubleClick(sender As Object, e As EventArgs) Handles dgvNFCe.DoubleClick
        ' A day with no rows has no current row, and there is nothing to validate.
        If dgvNFCe.CurrentRow Is Nothing Then Exit Sub
        ToolStripStatusLabel1.Text = "Validando NF-e"
        Dim wArquivo As New XmlDocument
        Dim wTexto As String = ""

        wTexto = dgvNFCe.CurrentRow.Cells(0).Value
        wwOk = "0"
        If dgvNFCe.CurrentRow.Cells(1).Value = "Não Autorizada" Then
            If System.IO.File.Exists(Application.StartupPath & "\" & wTexto & "-nfe.xml") = True Then
                wArquivo.Load(Application.StartupPath & "\" & wTexto & "-nfe.xml")
                wwOk = "1"
            ElseIf System.IO.File.Exists(Application.StartupPath & "\" & wTexto & "-env-dpec.xml") = True Then
                wArquivo.Load(Application.StartupPath & "\" & wTexto & "-env-dpec.xml")
                wwOk = "1"
            End If
            If wwOk = "1" Then
                Try
                    Dim wRoot As XmlNode = wArquivo.DocumentElement
                    With wRoot

                        For Each childrenode1 As XmlNode In wRoot.ChildNodes
                            For Each childrenode2 As XmlNode In childrenode1.FirstChild
                                If childrenode2.Name = "dhEmi" Then
                                    Dim wHoje As Date = Date.Now
                                    Dim wtextohoje As String = wHoje.ToString("yyyy-MM-ddTHH:mm:sszzz")
                                    childrenode2.InnerText = wtextohoje
                                End If
                            Next

                        Next

                    End With
                    wArquivo.Save(Login.wLocalNFe & "\" & wTexto & "-nfe.xml")
                Catch ex As Exception
                End Try
                ' Blocks the UI thread for 7000 ms before the grid is reloaded.
                System.Threading.Thread.Sleep(7000)
            End If
            ToolStripStatusLabel1.Text = "...."
        End If

        ' Shown whether or not the row was processed.
        MessageBox.Show("O Processo de Validação costuma a demorar cerca de 5 segundos", "Atenção")
        ToolStripStatusLabel1.Text = "...."
        CarregaGrid()
    End Sub


    ''' <summary>
    ''' Swaps labels and image for the mode, and the reload then switches the query and the key
    ''' column.
    ''' </summary>
    Private Sub chkNFeNFCe_Click(sender As Object, e As EventArgs) Handles chkNFeNFCe.Click


        If chkNFeNFCe.Checked = True Then
            Me.GroupBox1.Text = "NFC-e Emitidas"
            Me.btnValidar.Text = "&Validar NFC-e"
            Me.PictureBox1.Image = My.Resources._06_regua_icon_256x256
            Me.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            chkNFeNFCe.Text = "Trocar para NF-e  "
        Else
            Me.GroupBox1.Text = "NF-e Emitidas"
            Me.btnValidar.Text = "&Validar NF-e"
            Me.PictureBox1.Image = My.Resources.nfe
            Me.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            chkNFeNFCe.Text = "Trocar para NFC-e  "
        End If

        Me.CarregaGrid()
    End Sub
End Class
