''' <summary>
''' Sends a support message by writing commands one at a time into ENT.Txt under Login.wLocalACBr:
''' new email, recipient, subject, the text box as body, then send.
''' </summary>
Public Class Suporte

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' False opens for overwrite, so each command replaces the previous one rather than adding
        ' to it.
        Dim objWriter As New System.IO.StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
        'Apaga Conteudo do ENT.txt
        objWriter.WriteLine("EMAIL.Novo()")
        objWriter.Close()
        ' The one-second pause keeps a command in the file before the next write overwrites it.
        Threading.Thread.Sleep(1000)
        objWriter = New System.IO.StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
        'Adiciona Destino
        objWriter.WriteLine("EMAIL.AdicionaPara(suporte@fornecedor.example,Fornecedor Suporte)")
        objWriter.Close()
        Threading.Thread.Sleep(1000)
        objWriter = New System.IO.StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
        'Adiciona Assunto
        objWriter.WriteLine("EMAIL.Assunto(Suporte)")
        objWriter.Close()
        Threading.Thread.Sleep(1000)
        objWriter = New System.IO.StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
        'Adiciona Corpo da mensagem
        ' The monitor takes one command a line, so the message's line breaks become spaces.
        objWriter.WriteLine("EMAIL.TextoAlternativo(" + TextBox1.Text.Replace(vbCr, "").Replace(vbLf, " ") + ")")
        objWriter.Close()
        Threading.Thread.Sleep(1000)
        ' No pause follows the send command; the confirmation and clearing happen at once.
        objWriter = New System.IO.StreamWriter(Login.wLocalACBr + "\ENT.Txt", False)
        'Envia Mensagem
        objWriter.WriteLine("EMAIL.Enviar()")
        objWriter.Close()
        MessageBox.Show("Mensagem Enviada")
        TextBox1.Clear()

    End Sub

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()

    End Sub
End Class
