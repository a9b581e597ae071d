' Computes display values and derived numbers for ships and sailors, reading names and ranges
' straight from the shared exe stream and prices from the iCannon table. 汉字 and 射程 each set
' exe.Position themselves before reading, so they leave the stream moved and callers cannot count
' on its previous position. 姓名 builds on 汉字 through the iSailorName table, and 水手配备 joins the
' results of 必要水手 and 最大水手 as "first/second".
Option Explicit On

Module mGame
    Public Function 汉字(add As Integer) As String
        ' Subtracts a fixed offset so that the address passed in becomes a position in the exe
        ' stream.
        exe.Position = add - 4200960
        Dim str(0) As Byte
        Dim M As Integer
        ' Grows the array one byte at a time; the zero terminator stays as the last element and is
        ' part of what Big5ToGB receives.
        Do
            M = exe.ReadByte
            str(str.Length - 1) = M
            If M = 0 Then Exit Do
            ReDim Preserve str(str.Length)
        Loop
        Return Big5ToGB(str, 0, str.Length)
    End Function
    ''' <summary>
    ''' Starts from p, adds a fixed amount for each flag that Bit reports set, and then adds the
    ''' cannon price scaled by 3 to the power nc.
    ''' </summary>
    Public Function 总价(p As Integer, s0 As Integer, s1 As Integer, s2 As Integer, e0 As Integer, e1 As Integer, c As Integer, nc As Integer) As Integer
        Dim sum As Integer = p
        If Bit(s0, 2) Then sum += 200
        If Bit(s0, 3) Then sum += 200
        If Bit(s1, 2) Then sum += 200
        If Bit(s1, 3) Then sum += 200
        If Bit(s2, 2) Then sum += 200
        If Bit(s2, 3) Then sum += 200
        If Bit(e0, 0) Then sum += 1000
        If Bit(e0, 1) Then sum += 800
        If Bit(e0, 2) Then sum += 2000
        If Bit(e0, 3) Then sum += 2000
        If Bit(e0, 4) Then sum += 2000
        If Bit(e0, 5) Then sum += 2000
        If Bit(e0, 6) Then sum += 800
        If Bit(e0, 7) Then sum += 800
        If Bit(e1, 0) Then sum += 800
        ' Counts above 4 fall back to a multiplier of 1. For example, nc = 2 gives price × 9,
        ' while nc = 5 gives price × 1.
        If nc > 4 Then
            nc = 0
        End If
        sum += iCannon(c).价格 * (3 ^ nc)
        Return sum
    End Function
    Public Function 必要水手(s As Integer, a As Boolean, a1 As Boolean, a2 As Boolean, b As Boolean, b1 As Boolean, b2 As Boolean, c As Boolean, c1 As Boolean, c2 As Boolean, e1 As Boolean, e2 As Boolean, e3 As Boolean, e4 As Boolean, n2 As Integer, n3 As Integer) As Integer
        Dim sum As Integer = 1
        If a Then sum += 1
        If b Then sum += 1
        If c Then sum += 1
        ' The coefficient scales only the base of 1 plus the a/b/c flags. For example, a and b set
        ' with a coefficient of 3 gives (1 + 2) × 3 = 9 before the later additions.
        sum *= 水手系数(s)
        ' a1 and a2 count only when a is set, and the b and c groups follow the same rule.
        If a Then
            If a1 Then sum += 2
            If a2 Then sum += 1
        End If
        If b Then
            If b1 Then sum += 2
            If b2 Then sum += 1
        End If
        If c Then
            If c1 Then sum += 2
            If c2 Then sum += 1
        End If
        If e1 Then sum += 1
        If e2 Then sum += 2
        If e3 Then sum += 4
        If e4 Then sum += 2
        sum += n2 * 20
        sum += n3 * 40
        Return sum
    End Function
    Public Function 最大水手(s As Integer, a As Boolean, a1 As Boolean, a2 As Boolean, b As Boolean, b1 As Boolean, b2 As Boolean, c As Boolean, c1 As Boolean, c2 As Boolean, e1 As Boolean, e2 As Boolean, e3 As Boolean, e4 As Boolean, n1 As Integer, n2 As Integer, n3 As Integer) As Integer
        ' Follows the same scheme as 必要水手, but starts from a base of 6 and adds an extra n1 × 60
        ' term.
        Dim sum As Integer = 6
        If a Then sum += 1
        If b Then sum += 1
        If c Then sum += 1
        sum *= 水手系数(s)
        If a Then
            If a1 Then sum += 2
            If a2 Then sum += 1
        End If
        If b Then
            If b1 Then sum += 2
            If b2 Then sum += 1
        End If
        If c Then
            If c1 Then sum += 2
            If c2 Then sum += 1
        End If
        If e1 Then sum += 1
        If e2 Then sum += 2
        If e3 Then sum += 4
        If e4 Then sum += 2
        sum += n1 * 60
        sum += n2 * 20
        sum += n3 * 40
        Return sum
    End Function
    Public Function 水手配备(s As Integer, a As Boolean, a1 As Boolean, a2 As Boolean, b As Boolean, b1 As Boolean, b2 As Boolean, c As Boolean, c1 As Boolean, c2 As Boolean, e1 As Boolean, e2 As Boolean, e3 As Boolean, e4 As Boolean, n1 As Integer, n2 As Integer, n3 As Integer) As String
        Return 必要水手(s, a, a1, a2, b, b1, b2, c, c1, c2, e1, e2, e3, e4, n2, n3) & "/" & 最大水手(s, a, a1, a2, b, b1, b2, c, c1, c2, e1, e2, e3, e4, n1, n2, n3)
    End Function
    Public Function 大炮配备(c As Integer, n As Integer, e1 As Boolean, e2 As Boolean) As String
        Dim s As String = iCannon(c).名称 & "x"
        ' n is clamped to 4, and 0 becomes 2 directly; any other value is multiplied by 24. For
        ' example, n = 3 with e1 set gives 3 × 24 + 6 = 78, shown as name & "x78".
        If n > 4 Then
            n = 4
        End If
        If n = 0 Then
            n = 2
        Else
            n *= 24
        End If
        If e1 Then n += 6
        If e2 Then n += 6
        s &= n
        Return s
    End Function
    Public Function 帆(a As Boolean, b As Boolean, c As Boolean, d As Boolean) As String
        帆 = ""
        If a Then
            If b Then
                帆 = "□"
            Else
                帆 = "△"
            End If
            If c Then
                帆 &= "↑"
            End If
            If d Then
                帆 &= "↗"
            End If
        End If
    End Function
    Public Function 耐久(h As Integer, a As Boolean, b As Boolean, s As Integer) As Integer
        Dim sum As Integer
        If a Then sum += 1
        If b Then sum += 1
        ' Only the count of a and b (0 to 2) is scaled. With both set and s = 2 the result is h +
        ' 2 × 10; with neither set it is just h.
        sum *= (s * 2 + 6)
        sum += h
        Return sum
    End Function
    Public Function 姓名(n As Integer) As String
        ' Indexes outside 0–234 yield "N/A" without touching iSailorName.
        If 0 <= n AndAlso n <= 234 Then
            姓名 = 汉字(iSailorName(n).名)
            ' A zero 姓 means there is no second part, so only 名 is shown.
            If iSailorName(n).姓 <> 0 Then
                姓名 &= "·" & 汉字(iSailorName(n).姓)
            End If
        Else
            姓名 = "N/A"
        End If
    End Function
    Public Function 射程(n As Integer) As Integer
        Dim br As New IO.BinaryReader(exe)
        ' Entries sit 6 bytes apart in two groups: n 0–1 read from the first base and n 2–5 from
        ' the second. Any other n returns -1 without reading.
        Select Case n
            Case 0, 1
                exe.Position = &H67BB1 + n * 6
                Return br.ReadInt32
            Case 2, 3, 4, 5
                exe.Position = &H67BD9 + (n - 2) * 6
                Return br.ReadInt32
        End Select
        Return -1
    End Function
End Module
