' A PDF of plain text (A4 pages of 64 lines, Courier 9 pt, WinAnsi), the form the monitor's PDFs take here.
Module Pdf
    Sub Grava(ByVal destino As String, ByVal texto As String)
        Directory.CreateDirectory(Path.GetDirectoryName(destino))
        Dim paginas = texto.Replace(vbCr, "").Split(ControlChars.Lf).Chunk(64).ToList()
        Dim objetos As New List(Of String) From {
            "<< /Type /Catalog /Pages 2 0 R >>",
            "<< /Type /Pages /Count " & paginas.Count & " /Kids [" & String.Join(" ", paginas.Select(Function(p, i) (4 + 2 * i) & " 0 R")) & "] >>",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>"}
        For i = 0 To paginas.Count - 1
            Dim s As New StringBuilder("BT /F1 9 Tf 11 TL 36 806 Td" & vbLf)
            For Each l In paginas(i)
                s.Append("(" & l.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '" & vbLf)
            Next
            s.Append("ET")
            objetos.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * i) & " 0 R >>")
            objetos.Add("<< /Length " & Encoding.Latin1.GetByteCount(s.ToString()) & " >>" & vbLf & "stream" & vbLf & s.ToString() & vbLf & "endstream")
        Next
        Dim saida As New StringBuilder("%PDF-1.4" & vbLf), posicoes As New List(Of Integer)
        For i = 0 To objetos.Count - 1
            posicoes.Add(Encoding.Latin1.GetByteCount(saida.ToString()))
            saida.Append((i + 1) & " 0 obj" & vbLf & objetos(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref = Encoding.Latin1.GetByteCount(saida.ToString())
        saida.Append("xref" & vbLf & "0 " & (objetos.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
        posicoes.ForEach(Sub(p) saida.Append(p.ToString("0000000000") & " 00000 n " & vbLf))
        saida.Append("trailer" & vbLf & "<< /Size " & (objetos.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        File.WriteAllBytes(destino, Encoding.Latin1.GetBytes(saida.ToString()))
    End Sub
End Module
