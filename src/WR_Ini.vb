''' <summary>
''' Reads and writes one value of a plain UTF-8 ini file: "[section]" lines, each followed by its
''' "key=value" lines.
''' </summary>
Module WR_Ini

    ''' <summary>
    ''' Index of the "[Section]" line, or -1.
    ''' </summary>
    Private Function FindSection(ByVal Lines As List(Of String), ByVal Section As String) As Integer
        Return Lines.FindIndex(Function(l) l.Trim() = "[" & Section & "]")
    End Function

    ''' <summary>
    ''' Index of the line after the section's last line: the next "[" line or the end.
    ''' </summary>
    Private Function SectionEnd(ByVal Lines As List(Of String), ByVal SectionLine As Integer) As Integer
        Dim ik As Integer = SectionLine + 1
        While ik < Lines.Count AndAlso Not Lines(ik).Trim().StartsWith("[")
            ik = ik + 1
        End While
        Return ik
    End Function

    ''' <summary>
    ''' Index of the "Key=" line inside the section, or -1.
    ''' </summary>
    Private Function FindKey(ByVal Lines As List(Of String), ByVal SectionLine As Integer, ByVal Key As String) As Integer
        Dim ik As Integer
        Dim Eq As Integer
        For ik = SectionLine + 1 To SectionEnd(Lines, SectionLine) - 1
            Eq = Lines(ik).IndexOf("=")
            If Eq > 0 AndAlso Lines(ik).Substring(0, Eq).Trim() = Key Then Return ik
        Next
        Return -1
    End Function

    Private Function ReadLines(ByVal FileName As String) As List(Of String)
        If File.Exists(FileName) Then Return New List(Of String)(File.ReadAllLines(FileName, Encoding.UTF8))
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' The value of Key in Section, or DefaultValue when the file, the section or the key is missing.
    ''' </summary>
    Public Function ReadOneString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String, ByVal FileName As String) As String
        Dim Lines As List(Of String) = ReadLines(FileName)
        Dim SectionLine As Integer = FindSection(Lines, Section)
        Dim KeyLine As Integer
        If SectionLine < 0 Then Return DefaultValue
        KeyLine = FindKey(Lines, SectionLine, Key)
        If KeyLine < 0 Then Return DefaultValue
        Return Lines(KeyLine).Substring(Lines(KeyLine).IndexOf("=") + 1).Trim()
    End Function

    ''' <summary>
    ''' Sets Key in Section to Value, adding the file, the section or the key as needed and keeping
    ''' every other line.
    ''' </summary>
    Public Sub WriteOneString(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FileName As String)
        Dim Lines As List(Of String) = ReadLines(FileName)
        Dim SectionLine As Integer = FindSection(Lines, Section)
        Dim KeyLine As Integer
        If SectionLine < 0 Then
            Lines.Add("[" & Section & "]")
            SectionLine = Lines.Count - 1
        End If
        KeyLine = FindKey(Lines, SectionLine, Key)
        If KeyLine >= 0 Then
            Lines(KeyLine) = Key & "=" & Value
        Else
            Lines.Insert(SectionEnd(Lines, SectionLine), Key & "=" & Value)
        End If
        File.WriteAllLines(FileName, Lines, New UTF8Encoding(False))
    End Sub
End Module
