Imports System.IO

''' <summary>
''' Reads and writes settings files in the INI layout: [section] lines, then key=value lines.
''' Section and key names match without regard to case, values are trimmed and lose enclosing
''' double quotes, and lines starting with ";" are comments.
''' </summary>
Public Module clsINI

    ''' <summary>
    ''' The value of key in section, or def when the file, the section or the key is missing.
    ''' </summary>
    Public Function INI_LEGGI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal def As String) As String
        Dim lines() As String = leggiRighe(file)
        Dim i As Integer = trovaSezione(lines, section)
        If i < 0 Then Return def
        For i = i + 1 To lines.Length - 1
            If isSezione(lines(i)) Then Exit For
            If String.Equals(nomeChiave(lines(i)), key, StringComparison.OrdinalIgnoreCase) Then
                Dim v As String = lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
                If v.Length >= 2 AndAlso v.StartsWith("""") AndAlso v.EndsWith("""") Then v = v.Substring(1, v.Length - 2)
                Return v
            End If
        Next
        Return def
    End Function

    ''' <summary>
    ''' The key names of section in file order; an empty array when the file or the section is
    ''' missing or holds no key.
    ''' </summary>
    Public Function INI_LEGGI(ByVal file As String, ByVal section As String) As String()
        Dim keys As New List(Of String)
        Dim lines() As String = leggiRighe(file)
        Dim i As Integer = trovaSezione(lines, section)
        If i >= 0 Then
            For i = i + 1 To lines.Length - 1
                If isSezione(lines(i)) Then Exit For
                Dim k As String = nomeChiave(lines(i))
                If k.Length > 0 Then keys.Add(k)
            Next
        End If
        Return keys.ToArray()
    End Function

    ''' <summary>
    ''' Writes key=value into section, replacing the key's line when it is there, adding the key at
    ''' the end of the section, or the section at the end of the file; the file is created when
    ''' missing.
    ''' </summary>
    Public Sub INI_SCRIVI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)(leggiRighe(file))
        Dim riga As String = key & "=" & value
        Dim i As Integer = trovaSezione(lines.ToArray(), section)
        If i < 0 Then
            lines.Add("[" & section & "]")
            lines.Add(riga)
        Else
            Dim fine As Integer = i + 1
            Do While fine < lines.Count AndAlso Not isSezione(lines(fine))
                If String.Equals(nomeChiave(lines(fine)), key, StringComparison.OrdinalIgnoreCase) Then
                    lines(fine) = riga
                    IO.File.WriteAllLines(file, lines)
                    Return
                End If
                fine += 1
            Loop
            ' A new key goes after the section's last non-blank line.
            Do While fine > i + 1 AndAlso lines(fine - 1).Trim().Length = 0
                fine -= 1
            Loop
            lines.Insert(fine, riga)
        End If
        IO.File.WriteAllLines(file, lines)
    End Sub

    Private Function leggiRighe(ByVal file As String) As String()
        If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return New String() {}
        Return IO.File.ReadAllLines(file)
    End Function

    Private Function isSezione(ByVal riga As String) As Boolean
        Return riga.TrimStart().StartsWith("[")
    End Function

    Private Function trovaSezione(ByVal lines() As String, ByVal section As String) As Integer
        For i As Integer = 0 To lines.Length - 1
            Dim r As String = lines(i).Trim()
            If r.StartsWith("[") AndAlso r.IndexOf("]"c) > 0 AndAlso
               String.Equals(r.Substring(1, r.IndexOf("]"c) - 1).Trim(), section, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>The key of a key=value line; "" for a blank or comment line.</summary>
    Private Function nomeChiave(ByVal riga As String) As String
        Dim r As String = riga.Trim()
        If r.Length = 0 OrElse r.StartsWith(";") Then Return ""
        If r.IndexOf("="c) >= 0 Then r = r.Substring(0, r.IndexOf("="c)).Trim()
        Return r
    End Function

End Module
