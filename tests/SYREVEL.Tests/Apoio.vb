' What the tests share to drive the screens: SQL with parameters for their own rows, and answers to the
' message boxes, input boxes and grid clicks a handler waits for.
' Mono's MessageBox is a modal form, so a WinForms timer ticking inside its loop can read its text and close it.
Public Module ApoioTelas
    Private Function Comando(ByVal cn As SqlClient.SqlConnection, ByVal sql As String, ByVal valores() As Object) As SqlClient.SqlCommand
        Dim cmd As New SqlClient.SqlCommand(sql, cn)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        cn.Open()
        Return cmd
    End Function

    Public Sub Executa(ByVal sql As String, ByVal ParamArray valores() As Object)
        Using cn As New SqlClient.SqlConnection(Ambiente.Login.wcxbanco)
            Comando(cn, sql, valores).ExecuteNonQuery()
        End Using
    End Sub

    Public Function Escalar(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Using cn As New SqlClient.SqlConnection(Ambiente.Login.wcxbanco)
            Return Comando(cn, sql, valores).ExecuteScalar()
        End Using
    End Function

    Public Function Responde(ByVal resposta As DialogResult, ByVal acao As Action) As List(Of String)
        Dim textos As New List(Of String)
        Dim campo = GetType(MessageBox).GetNestedType("MessageBoxForm", Reflection.BindingFlags.NonPublic).GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick, Sub()
                                         For Each caixa In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList()
                                             textos.Add(campo.GetValue(caixa))
                                             caixa.DialogResult = resposta
                                         Next
                                     End Sub
            relogio.Start()
            acao()
        End Using
        Return textos
    End Function

    ' Answers the InputBox a handler opens (Mono's is a plain Form with one TextBox) with texto, as if typed
    ' and confirmed with Enter; gives back the box's titles.
    Public Function Informa(ByVal texto As String, ByVal acao As Action) As List(Of String)
        Dim titulos As New List(Of String)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick, Sub()
                                         For Each caixa In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType Is GetType(Form) AndAlso x.Modal).ToList()
                                             titulos.Add(caixa.Text)
                                             caixa.Controls.OfType(Of TextBox).First().Text = texto
                                             caixa.DialogResult = DialogResult.OK
                                         Next
                                     End Sub
            relogio.Start()
            acao()
        End Using
        Return titulos
    End Function

    ' Calls one of the form's own (private) event handlers, as its control would.
    Public Sub Evento(ByVal f As Form, ByVal nome As String, Optional ByVal e As EventArgs = Nothing)
        f.GetType().GetMethod(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
    End Sub

    Private Aninhados As Integer
    Private ReadOnly Vistas As New HashSet(Of Form)

    ' Answers, in order, the dialogs an action opens: a DialogResult for a MessageBox, a String typed
    ' into an InputBox (Nothing cancels it), an Action(Of Form) run on a screen of the program before it
    ' is closed (a Dialogos inside such an Action answers that screen's own dialogs). Returns the texts
    ' of the message boxes.
    Public Function Dialogos(ByVal acao As Action, ByVal ParamArray respostas() As Object) As List(Of String)
        Aninhados += 1
        Dim nivel = Aninhados
        Dim textos As New List(Of String)
        Dim fila As New Queue(Of Object)(respostas)
        Dim mensagem = GetType(MessageBox).GetNestedType("MessageBoxForm", Reflection.BindingFlags.NonPublic).GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick, Sub()
                                         If nivel <> Aninhados Then Return
                                         For Each caixa In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not Vistas.Contains(x)).ToList()
                                             Vistas.Add(caixa)
                                             Dim r = If(fila.Count > 0, fila.Dequeue(), Nothing)
                                             If caixa.GetType.Name = "MessageBoxForm" Then
                                                 textos.Add(mensagem.GetValue(caixa))
                                                 caixa.DialogResult = If(r Is Nothing, DialogResult.OK, CType(r, DialogResult))
                                             ElseIf caixa.GetType Is GetType(Form) Then
                                                 If r IsNot Nothing Then caixa.Controls.OfType(Of TextBox).First.Text = r
                                                 caixa.DialogResult = If(r Is Nothing, DialogResult.Cancel, DialogResult.OK)
                                             Else
                                                 If r IsNot Nothing Then CType(r, Action(Of Form))(caixa)
                                                 caixa.Close()
                                             End If
                                         Next
                                     End Sub
            relogio.Start()
            Try
                acao()
            Finally
                Aninhados -= 1
            End Try
        End Using
        Return textos
    End Function

    ' Answers message boxes (reply), input boxes (types `entrada`) and file dialogs (picks `entrada`)
    ' while acao runs; returns the message boxes' texts.
    Public Function Atende(ByVal entrada As String, ByVal resposta As DialogResult, ByVal acao As Action) As List(Of String)
        Dim textos As New List(Of String), vistos As New HashSet(Of Form)
        Dim campo = GetType(MessageBox).GetNestedType("MessageBoxForm", Reflection.BindingFlags.NonPublic).GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using relogio As New Timer With {.Interval = 150}
            AddHandler relogio.Tick, Sub()
                                         For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                             If vistos.Add(f) Then Continue For ' answered once it has settled (next tick)
                                             If f.GetType.Name = "MessageBoxForm" Then
                                                 textos.Add(campo.GetValue(f))
                                                 f.DialogResult = resposta
                                             ElseIf f.GetType.Name = "DialogForm" OrElse f.GetType Is GetType(Form) Then
                                                 Dim caixa = Controles(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType Is GetType(ComboBox))
                                                 Dim texto As Control = If(CType(caixa, Control), Controles(f).OfType(Of TextBox).FirstOrDefault())
                                                 If texto Is Nothing Then Continue For
                                                 texto.Text = entrada
                                                 Controles(f).OfType(Of Button).First(Function(b) b.DialogResult = DialogResult.OK OrElse b.Text.Replace("&", "") = "Open").PerformClick()
                                             End If
                                         Next
                                     End Sub
            relogio.Start()
            acao()
        End Using
        Return textos
    End Function

    Private Function Controles(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controles(x)))
    End Function
End Module

' Clicks for the area's tests: a grid's Click/DoubleClick handlers, which the program hangs its loads on.
Public Module Apoio
    ' FecCaixa loads its lists for dtpIni..dtpData2 when it opens; the dates are set once it is shown, since
    ' Mono's picker, before it has a handle, turns a Text write-back into today's date and ValueChanged again.
    Public Function AbreFecCaixa(ByVal dia As Date) As SYREVEL.FecCaixa
        If SYREVEL.My.MyProject.Forms.FecCaixa.Visible Then SYREVEL.My.MyProject.Forms.FecCaixa.Close()
        Dim fc = SYREVEL.My.MyProject.Forms.FecCaixa
        fc.Show()
        fc.dtpIni.Value = dia
        fc.dtpData2.Value = dia
        Return fc
    End Function

    Public Sub Clique(ByVal c As Control, Optional ByVal linha As Integer = 0)
        Dim g = TryCast(c, DataGridView)
        If g IsNot Nothing AndAlso g.Rows.Count > linha Then g.CurrentCell = g.Rows(linha).Cells.Cast(Of DataGridViewCell).First(Function(x) x.Visible)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Sub Duplo(ByVal c As Control, Optional ByVal linha As Integer = 0)
        Dim g = TryCast(c, DataGridView)
        If g IsNot Nothing AndAlso g.Rows.Count > linha Then g.CurrentCell = g.Rows(linha).Cells.Cast(Of DataGridViewCell).First(Function(x) x.Visible)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub
End Module
