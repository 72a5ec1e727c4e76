''' <summary>
''' Opens Google Maps directions between an origin and a destination inside the embedded browser. On
''' load, the origin comes from Login.wEmpEnder and the destination from Pedido's address and city
''' boxes. The button checks both boxes and then hands them to NavigateToRoute, which builds the
''' URL. The browser's Navigated and DocumentCompleted events switch the progress bar to marquee
''' while loading and back to blocks when the main page ends. FixBrowser separately writes a browser
''' emulation value for this executable under the local machine registry.
''' </summary>
Public Class Rota
    Private Sub btnCriarRota_Click(sender As System.Object, e As System.EventArgs) Handles btnCriarRota.Click
        ' Both-empty is tested first so that its combined message is shown instead of a
        ' single-field one.
        If txtOrigem.Text = "" And txtDestino.Text = "" Then
            MessageBox.Show("Por favor informe o ponto de início e o ponto de chegada")
        ElseIf txtOrigem.Text = "" Then
            MessageBox.Show("Por favor informe o ponto de início")
        ElseIf txtDestino.Text = "" Then
            MessageBox.Show("Por favor informe o ponto chegada")
        Else
            NavigateToRoute(New String(1) {txtOrigem.Text, txtDestino.Text})
        End If
    End Sub
    Public Sub NavigateToRoute(points As IEnumerable(Of String))
        Dim baseLink As String = "https://www.google.com.br/maps/dir/"
        ' Each point is escaped and followed by a slash, so origin "Rua A 1" and destination
        ' "Centro" give .../maps/dir/Rua%20A%201/Centro/.
        Dim link As New Text.StringBuilder(baseLink)
        For Each p As String In points
            'se o texto contiver um espaço dá erro ao navegar
            link.Append(Uri.EscapeDataString(p))
            link.Append("/")
        Next
        WebBrowser1.Navigate(New Uri(link.ToString()))
    End Sub

    Private Sub FixBrowser()

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            Dim regKeyapp As Microsoft.Win32.RegistryKey

            Dim keyname As String

            regKey = Nothing
            regKeyapp = Nothing

            keyname = ""
            keyname = "SOFTWARE\Microsoft\Internet Explorer\MAIN\FeatureControl\FEATURE_BROWSER_EMULATION"

            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(keyname, False)

            ' when key is nothing , we need to create it
            If regKey Is Nothing Then
                regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(keyname)
            End If

            If Not regKey Is Nothing Then
                Dim filename As String = System.Environment.GetCommandLineArgs()(0)
                Dim Appfilename As String
                Appfilename = System.IO.Path.GetFileName(filename)

                ' A value already present for this executable is left as it is; the key is
                ' reopened for writing only when there is none.
                If regKey.GetValue(Appfilename) Is Nothing Then
                    regKey.Close()
                    regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(keyname, True)
                    regKeyapp = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(keyname, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)

                    ' On any OS version other than the three listed, no value is written.
                    Dim ieVer As System.[Version] = Environment.OSVersion.Version
                    ' check Regedit and BrowserEmulationg section for more options
                    If ieVer.Major = 6 And ieVer.Minor = 1 Then
                        ' Windows 7 - ie 9
                        regKeyapp.SetValue(Appfilename, 9000, Microsoft.Win32.RegistryValueKind.DWord)
                    ElseIf ieVer.Major = 6 And ieVer.Minor = 2 Then
                        ' Windows 8 - ie 10
                        regKeyapp.SetValue(Appfilename, 10000, Microsoft.Win32.RegistryValueKind.DWord)
                    ElseIf ieVer.Major = 5 And ieVer.Minor = 1 Then
                        ' Windows Xp - ie 8
                        regKeyapp.SetValue(Appfilename, 8000, Microsoft.Win32.RegistryValueKind.DWord)
                    End If
                    regKeyapp.Close()
                End If
                If Not regKey Is Nothing Then regKey.Close()
            End If

        Catch ex As Exception
            ' Any failure, such as lacking rights to create or write the key, ends here in a
            ' message box.
            MessageBox.Show(ex.Message, "Ocorreu um erro!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub webBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' The event also fires for frames, so only the main page's completion stops the marquee.
        If (e.Url = WebBrowser1.Url) Then
            ProgressBar1.Style = ProgressBarStyle.Blocks
        End If
    End Sub

    Private Sub webBrowser1_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ProgressBar1.Style = ProgressBarStyle.Marquee
    End Sub

    Private Sub Rota_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtOrigem.Text = Login.wEmpEnder
        Try
            ' If reading Pedido's boxes fails, the destination is left empty and the button will
            ' ask for it.
            txtDestino.Text = Pedido.txtEndereco.Text & " - " & Pedido.txtCidade.Text
        Catch ex As Exception
            txtDestino.Text = ""
        End Try
    End Sub
End Class
