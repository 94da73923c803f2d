Namespace Message
    ''' <summary>
    ''' Reads and writes INI files (section, key, value) in managed code; section and key names
    ''' are matched without regard to case, as the Windows profile functions do.
    ''' </summary>
    Public Class getmessage
        Public Function ReadINI(ByVal section As String, ByVal key As String, ByVal file As String) As String
            Dim insection As Boolean = False
            If Not IO.File.Exists(file) Then Return ""
            For Each line As String In IO.File.ReadAllLines(file)
                Dim l As String = line.Trim()
                If l.StartsWith("[") AndAlso l.EndsWith("]") Then
                    insection = String.Equals(l.Substring(1, l.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                ElseIf insection AndAlso l.Contains("=") Then
                    If String.Equals(l.Substring(0, l.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                        Return l.Substring(l.IndexOf("=") + 1).Trim()
                    End If
                End If
            Next
            Return ""
        End Function

        Public Sub WriteINI(ByVal section As String, ByVal key As String, ByVal value As String, ByVal file As String)
            Dim lines As New List(Of String)
            If IO.File.Exists(file) Then lines.AddRange(IO.File.ReadAllLines(file))
            Dim start As Integer = -1
            For i As Integer = 0 To lines.Count - 1
                Dim l As String = lines(i).Trim()
                If start >= 0 AndAlso l.StartsWith("[") Then Exit For
                If l.StartsWith("[") AndAlso String.Equals(l.Trim("["c, "]"c).Trim(), section, StringComparison.OrdinalIgnoreCase) Then
                    start = i
                ElseIf start >= 0 AndAlso l.Contains("=") AndAlso String.Equals(l.Substring(0, l.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    lines(i) = key & "=" & value
                    IO.File.WriteAllLines(file, lines)
                    Exit Sub
                End If
            Next
            If start < 0 Then
                lines.Add("[" & section & "]")
                start = lines.Count - 1
            End If
            Dim at As Integer = start + 1
            While at < lines.Count AndAlso Not lines(at).Trim().StartsWith("[")
                at += 1
            End While
            lines.Insert(at, key & "=" & value)
            IO.File.WriteAllLines(file, lines)
        End Sub
    End Class
End Namespace
