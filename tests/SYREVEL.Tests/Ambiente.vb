' Puts each test behind the sign-in, where the program stands after Login_Load: Login's own Load handler
' reads the run folder's settings files (copied beside this exe), so ClConBanco reaches the database stand-in.
Public Module Ambiente
    Public ReadOnly Property Login As SYREVEL.Login
        Get
            Return SYREVEL.My.MyProject.Forms.Login
        End Get
    End Property

    Public Sub Prepara(Optional ByVal usuario As String = "teste", Optional ByVal acesso As String = "7")
        If String.IsNullOrEmpty(Login.wcxbanco) Then
            GetType(SYREVEL.Login).GetMethod("Login_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Login, {Nothing, EventArgs.Empty})
        End If
        Login.wUsuario = usuario
        Login.wAcesso = acesso
    End Sub
End Module
