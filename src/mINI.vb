''' <summary>
''' The plain text INI at myModule.ini: "[section]" lines, each followed by its "key=value" lines.
''' </summary>
Friend Module mINI
    ''' <summary>
    ''' "" when the file, the section or the key is missing.
    ''' </summary>
    Public Function getinistring(ByVal section As String, ByVal key As String) As String
        Dim lines As List(Of String) = ReadLines()
        Dim i As Integer = Find(lines, section, key, 0)
        If i < 0 Then Return ""
        Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim
    End Function
    ''' <summary>
    ''' Replaces the key's line, or adds it at the end of its section, adding the section when it
    ''' is missing.
    ''' </summary>
    Public Sub writeinistring(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As List(Of String) = ReadLines()
        Dim n As Integer
        Dim i As Integer = Find(lines, section, key, n)
        If i >= 0 Then
            lines(i) = key & "=" & value
        Else
            If n < 0 Then lines.Add("[" & section & "]") : n = lines.Count
            lines.Insert(n, key & "=" & value)
        End If
        IO.File.WriteAllLines(ini, lines)
    End Sub
    Private Function ReadLines() As List(Of String)
        If IO.File.Exists(ini) Then Return New List(Of String)(IO.File.ReadAllLines(ini))
        Return New List(Of String)
    End Function
    ''' <summary>
    ''' The index of the key's line, or -1. n is set to the line after the section's last entry, or
    ''' to -1 when there is no such section.
    ''' </summary>
    Private Function Find(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef n As Integer) As Integer
        Dim inside As Boolean = False
        n = -1
        For i As Integer = 0 To lines.Count - 1
            Dim l As String = lines(i).Trim
            If l.StartsWith("[") Then
                inside = String.Equals(l, "[" & section & "]", StringComparison.OrdinalIgnoreCase)
                If inside Then n = i + 1
            ElseIf inside AndAlso l.Contains("=") Then
                n = i + 1
                If String.Equals(l.Split("="c)(0).Trim, key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function
End Module
