''' <summary>
''' The game's text is zero-terminated Big5 (code page 950). StrConv to simplified characters is
''' not supported under Mono, so the text keeps its Big5 characters.
''' </summary>
Friend Module mChar
    Private big5 As Text.Encoding = Text.Encoding.GetEncoding(950)
    ''' <summary>
    ''' The text in b from index up to the first zero byte, or up to count bytes.
    ''' </summary>
    Public Function Big5ToGB(ByVal b() As Byte, ByVal index As Integer, ByVal count As Integer) As String
        Dim l As Integer = Array.IndexOf(b, CByte(0), index, count)
        If l < 0 Then l = index + count
        Return big5.GetString(b, index, l - index)
    End Function
    ''' <summary>
    ''' Writes the text and its terminator over count bytes of b from index, zero-filled.
    ''' </summary>
    Public Sub GBToBig5(ByVal s As String, ByVal b() As Byte, ByVal index As Integer, ByVal count As Integer)
        Dim t() As Byte = 汉字编码(s, count - 1)
        Array.Clear(b, index, count)
        Array.Copy(t, 0, b, index, t.Length)
    End Sub
    ''' <summary>
    ''' The zero-terminated text at addr in the exe, or in Name.dk4 when src is 1.
    ''' </summary>
    Public Function 汉字(ByVal addr As Integer, Optional ByVal src As Integer = 0) As String
        Dim l As New List(Of Byte)
        Dim b As Byte = mBinary.ReadByte(addr, src)
        Do While b <> 0
            l.Add(b)
            addr += 1
            b = mBinary.ReadByte(addr, src)
        Loop
        Return Big5ToGB(l.ToArray, 0, l.Count)
    End Function
    ''' <summary>
    ''' The Big5 bytes of the text, cut to max bytes when max is above 0, then a zero byte.
    ''' </summary>
    Public Function 汉字编码(ByVal s As String, Optional ByVal max As Integer = 0) As Byte()
        Dim b() As Byte = big5.GetBytes(s)
        If max > 0 AndAlso b.Length > max Then ReDim Preserve b(max - 1)
        ReDim Preserve b(b.Length)
        Return b
    End Function
End Module
