' Puts each test behind the sign-in, where the program stands after Login_Load: Login's own Load handler
' reads the run folder's settings files (copied beside this exe), so ClConBanco reaches the database stand-in.
' Login's fields are kept as that first Load left them and given back after every test (Restaura), since
' tests and screens change some of them on the way (CAProd and the replication point wcxbanco elsewhere, …).
Public Module Ambiente
    Private estado As Dictionary(Of Reflection.FieldInfo, Object)

    Public ReadOnly Property Login As SYREVEL.Login
        Get
            Return SYREVEL.My.MyProject.Forms.Login
        End Get
    End Property

    Public Sub Prepara(Optional ByVal usuario As String = "teste", Optional ByVal acesso As String = "7")
        If estado Is Nothing Then
            GetType(SYREVEL.Login).GetMethod("Login_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Login, {Nothing, EventArgs.Empty})
            ' A class run on its own (Program.PorClasse) gets a new database of its own, made from the schema.
            Dim catalogo = Environment.GetEnvironmentVariable("SYREVEL_CATALOGO")
            If Not String.IsNullOrEmpty(catalogo) Then
                Login.wLinha1 = Login.wLinha1.Replace("Initial Catalog=DB_Deposito;", "Initial Catalog=" & catalogo & ";")
                Login.wcxbanco = Login.wcxbanco.Replace("Initial Catalog=DB_Deposito;", "Initial Catalog=" & catalogo & ";")
            End If
            estado = GetType(SYREVEL.Login).GetFields().Where(Function(c) c.DeclaringType Is GetType(SYREVEL.Login)).ToDictionary(Function(c) c, Function(c) c.GetValue(Login))
        End If
        Login.wUsuario = usuario
        Login.wAcesso = acesso
    End Sub

    Public Sub Restaura()
        If estado Is Nothing Then Return
        For Each c In estado
            c.Key.SetValue(Login, c.Value)
        Next
    End Sub
End Module
