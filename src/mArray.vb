''' <summary>
''' Compares byte arrays and converts them to and from text of two-digit uppercase hex values joined
''' by single spaces, so StrtoArray reads back what ArraytoStr writes.
''' </summary>
Module mArray
    Public Function ArrayEqual(ByVal a As Byte(), ByVal b As Byte()) As Boolean
        ArrayEqual = True
        ' Arrays of different lengths are unequal, and the loop stops at the first byte that
        ' differs.
        If a.Length = b.Length Then
            Dim l As Integer = a.Length
            Dim i As Integer
            For i = 0 To l - 1
                If Not a(i) = b(i) Then ArrayEqual = False : Exit For
            Next
        Else
            ArrayEqual = False
        End If
    End Function

    Public Function ArraytoStr(ByVal b As Byte()) As String
        Dim l As Integer
        l = b.Length
        Dim t(l - 1) As String
        Dim I As Integer
        For I = 0 To l - 1
            t(I) = String.Format("{0:X2}", b(I))
        Next
        ArraytoStr = Join(t, " ")
    End Function

    Public Function StrtoArray(ByVal str As String) As Byte()
        Dim s() As String
        ' Values must be separated by exactly one space; an extra space produces an empty part,
        ' which Convert.ToByte rejects.
        s = Split(str, " ")
        Dim l As Integer = s.Length
        Dim result(l - 1) As Byte
        Dim I As Integer
        For I = 0 To l - 1
            result(I) = Convert.ToByte(s(I), 16)
        Next
        StrtoArray = result
    End Function

End Module
