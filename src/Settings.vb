''' <summary>
''' The program's settings: a plain INI file beside the program's .exe, with "[section]" and
''' "key=value" lines. A missing file, section or key gives the default; a write keeps the rest.
''' </summary>
Module Settings
    ''' <summary>
    ''' The program's .exe path with its extension swapped for .ini, so the file sits beside the
    ''' program.
    ''' </summary>
    ReadOnly fileName As String = IO.Path.ChangeExtension(Reflection.Assembly.GetExecutingAssembly().Location, ".ini")

    Function GetString(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim lines As List(Of String) = ReadLines()
        Dim i As Integer = Find(lines, section, key)
        If i < 0 Then Return defaultValue
        ' Skips "key=" and keeps the rest, '=' included: for key Green, the line "Green=10" gives
        ' "10".
        Return lines(i).Substring(key.Length + 1)
    End Function

    Function GetInt(ByVal section As String, ByVal key As String, ByVal defaultValue As Integer) As Integer
        ' The default goes through CStr and back through CInt, so a missing key returns it
        ' unchanged.
        Return CInt(GetString(section, key, CStr(defaultValue)))
    End Function

    Sub WriteString(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As List(Of String) = ReadLines()
        Dim i As Integer = Find(lines, section, key)
        If i >= 0 Then
            lines(i) = key & "=" & value
        Else
            i = lines.IndexOf("[" & section & "]")
            If i < 0 Then
                lines.Add("[" & section & "]")
                i = lines.Count - 1
            End If
            ' A new key goes straight under its section's header, and a missing section is first
            ' added at the end of the file.
            lines.Insert(i + 1, key & "=" & value)
        End If
        IO.File.WriteAllLines(fileName, lines.ToArray())
    End Sub

    Sub WriteInt(ByVal section As String, ByVal key As String, ByVal value As Integer)
        WriteString(section, key, CStr(value))
    End Sub

    ' The index of the key's line within the section, or -1.
    Private Function Find(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
        Dim current As String = Nothing
        For i As Integer = 0 To lines.Count - 1
            If lines(i).StartsWith("[") Then
                current = lines(i)
            ElseIf current = "[" & section & "]" AndAlso lines(i).StartsWith(key & "=") Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Function ReadLines() As List(Of String)
        If Not IO.File.Exists(fileName) Then Return New List(Of String)
        Return New List(Of String)(IO.File.ReadAllLines(fileName))
    End Function
End Module
