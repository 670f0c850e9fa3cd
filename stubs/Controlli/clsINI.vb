' Replaces the Controlli library, which can't be had: reads and writes keys of a plain INI file
' ([SECTION] lines followed by KEY=VALUE lines).
Public Class clsINI

    ''' <summary>
    ''' The value of key in section, or def when the file, the section or the key is missing.
    ''' </summary>
    Public Shared Function INI_LEGGI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal def As String) As String
        If Not IO.File.Exists(file) Then Return def
        Dim inSection As Boolean = False
        For Each line As String In IO.File.ReadAllLines(file)
            If isSection(line) Then
                inSection = isSection(line, section)
            ElseIf inSection AndAlso isKey(line, key) Then
                Return line.Substring(line.IndexOf("=") + 1).Trim()
            End If
        Next
        Return def
    End Function

    ''' <summary>
    ''' Replaces the key's value in place, or adds the key at the end of its section, or adds the
    ''' section at the end of the file. A missing file is created together with its folder.
    ''' </summary>
    Public Shared Sub INI_SCRIVI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(file) Then
            lines.AddRange(IO.File.ReadAllLines(file))
        Else
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(file)))
        End If
        Dim entry As String = key & "=" & value
        Dim insertAt As Integer = -1
        Dim inSection As Boolean = False
        For i As Integer = 0 To lines.Count - 1
            If isSection(lines(i)) Then
                If inSection Then Exit For
                inSection = isSection(lines(i), section)
                If inSection Then insertAt = i + 1
            ElseIf inSection AndAlso isKey(lines(i), key) Then
                lines(i) = entry
                IO.File.WriteAllLines(file, lines)
                Return
            ElseIf inSection AndAlso lines(i).Trim() <> "" Then
                insertAt = i + 1
            End If
        Next
        If insertAt = -1 Then
            lines.Add("[" & section & "]")
            lines.Add(entry)
        Else
            lines.Insert(insertAt, entry)
        End If
        IO.File.WriteAllLines(file, lines)
    End Sub

    Private Shared Function isSection(ByVal line As String, Optional ByVal name As String = Nothing) As Boolean
        Dim t As String = line.Trim()
        If Not (t.StartsWith("[") AndAlso t.EndsWith("]")) Then Return False
        Return name Is Nothing OrElse String.Equals(t.Substring(1, t.Length - 2).Trim(), name, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function isKey(ByVal line As String, ByVal key As String) As Boolean
        Dim i As Integer = line.IndexOf("=")
        Return i > 0 AndAlso String.Equals(line.Substring(0, i).Trim(), key, StringComparison.OrdinalIgnoreCase)
    End Function

End Class
