''' <summary>
''' Turns numeric indices from the game data into display text and derived ship figures. Each module
''' holds fixed-size record tables for built-in ships, cannons, hulls, sailors, sea areas and
''' cabins, and its lookup functions check an index against the table's upper bound. The ship
''' functions combine a hull type, three sail bytes, an equipment bit mask and cannon choices into
''' price, crew, cannon-count and durability figures. In those functions the hull record's 规格 picks
''' the 船体规格 record that supplies per-mast crew and per-layer armour values. Several functions read
''' values straight from the loaded binary through mBinary at fixed positions.
''' </summary>
Friend Module m内置舰船
    Friend i内置舰船(106) As c内置舰船
    Friend i炮台价格系数(5) As c炮台价格系数
#Region "Sub"
    Public Function 内置舰船(ByVal i As Integer) As String
        Select Case i
            ' Any index outside 0 to 106, negatives included, falls to Case Else and yields an
            ' empty string; the other name lookups in this file use the same guard against their
            ' own table bounds.
            Case 0 To UBound(i内置舰船)
                内置舰船 = i内置舰船(i).名称
            Case Else
                内置舰船 = ""
        End Select
    End Function
#End Region
#Region "Func"
    ''' <summary>
    ''' Nine names at indices 0 to 8, the same range that the equipment loop in 总价 walks.
    ''' </summary>
    Friend s装备() As String = New String() {"首帆", "尾帆", "装甲Ⅰ", "装甲Ⅱ", "追加Ⅰ", "追加Ⅱ", "首炮", "尾炮", "撞角"}
    Public Function 装备(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(s装备)
                装备 = s装备(i)
            Case Else
                装备 = ""
        End Select
    End Function
    ''' <summary>
    ''' Worked example: hull cost 1000 halves to 500, two upper-sail flags add 200, no equipment
    ''' bits add nothing, and a cannon price of 30 with coefficient 2 adds 30×2×10 = 600, giving
    ''' 1300, which doubles to 2600.
    ''' </summary>
    Public Function 总价(ByVal type As Integer, ByVal s0 As Byte, ByVal s1 As Byte, ByVal s2 As Byte, ByVal e As UInt16, ByVal cannon As Integer, ByVal c8 As Integer) As Integer
        ' A type outside the hull table matches no case, so the function returns the Integer
        ' default of 0.
        Select Case type
            Case 0 To UBound(i标准船体)
                Dim i As Integer
                Dim 大炮价格 As Integer
                Dim sum As Integer
                Dim 上斜帆 As Integer
                sum = i标准船体(type).成本
                ' CInt rounds halves to even, so an odd cost of 1501 halves to 750 while 1503
                ' halves to 752.
                sum = CInt(sum / 2)
                上斜帆 = 0
                ' Bit positions 2 and 3 of each of the three sail bytes are counted, so at most
                ' six flags add 600.
                If Bit(s0, 2) Then 上斜帆 += 1
                If Bit(s0, 3) Then 上斜帆 += 1
                If Bit(s1, 2) Then 上斜帆 += 1
                If Bit(s1, 3) Then 上斜帆 += 1
                If Bit(s2, 2) Then 上斜帆 += 1
                If Bit(s2, 3) Then 上斜帆 += 1
                sum += 上斜帆 * 100
                ' Each of bits 0 to 8 of e that Bit reports set adds the price 装备价格 returns for
                ' that slot.
                For i = 0 To 8
                    If Bit(e, i) Then
                        sum += 装备价格(i)
                    End If
                Next i
                大炮价格 = i大炮(cannon).价格
                大炮价格 *= i炮台价格系数(c8).价格系数
                大炮价格 *= 10
                sum = sum + 大炮价格
                ' Doubling happens last, so halving the hull cost and then doubling returns the
                ' hull cost to about its table value, while sails, equipment and cannons end up
                ' counted twice.
                sum *= 2
                总价 = sum
        End Select
    End Function
    ''' <summary>
    ''' Reads the integer in slot i of a four-byte table, subtracts the fixed constant, adds 2, and
    ''' reads the price at that position.
    ''' </summary>
    Public Function 装备价格(ByVal i As Integer) As Integer
        Return mBinary.ReadInt(mBinary.ReadInt(i * 4 + 887724) - 4196864 + 2)
    End Function
    ''' <summary>
    ''' Returns minimum and maximum crew as text, for example "44/154"; the minimum is computed
    ''' first because 最大水手 adds on top of it.
    ''' </summary>
    Public Function 水手配备(ByVal type As Integer, ByVal c8 As Integer, ByVal e6 As Boolean, ByVal e7 As Boolean, ByVal c11 As Integer, ByVal s0 As Byte, ByVal s1 As Byte, ByVal s2 As Byte, ByVal e0 As Boolean, ByVal e1 As Boolean, ByVal c7 As Integer) As String
        Dim min As Integer = 必要水手(type, c8, e6, e7, c11, s0, s1, s2, e0, e1)
        Dim max As Integer = 最大水手(type, min, c7)
        Return CStr(min) & "/" & CStr(max)
    End Function
    ''' <summary>
    ''' Worked example: with m = 10, c8 = 1, e6 set and only s0 having Bits 0 and 2, the total is 10
    ''' + 20 + 2 + 10 + 2 = 44.
    ''' </summary>
    Public Function 必要水手(ByVal type As Integer, ByVal c8 As Integer, ByVal e6 As Boolean, ByVal e7 As Boolean, ByVal c11 As Integer, ByVal s0 As Byte, ByVal s1 As Byte, ByVal s2 As Byte, ByVal e0 As Boolean, ByVal e1 As Boolean) As Integer
        Dim size As Integer = i标准船体(type).规格
        Dim m As Integer = i船体规格(size).每根桅杆需要水手
        Dim i As Integer = m
        i += c8 * 20
        If e6 Then i += 2
        If e7 Then i += 2
        i += c11 * 40
        ' A sail byte adds another m only when Bit 0 is set; Bits 3 and 2 add 1 and 2 only inside
        ' that branch, so they count for nothing on a byte whose Bit 0 is clear.
        If Bit(s0, 0) Then
            i += m
            If Bit(s0, 3) Then i += 1
            If Bit(s0, 2) Then i += 2
        End If
        If Bit(s1, 0) Then
            i += m
            If Bit(s1, 3) Then i += 1
            If Bit(s1, 2) Then i += 2
        End If
        If Bit(s2, 0) Then
            i += m
            If Bit(s2, 3) Then i += 1
            If Bit(s2, 2) Then i += 2
        End If
        If e0 Then i += 1
        If e1 Then i += 4
        Return i
    End Function
    ''' <summary>
    ''' Continuing the example, m = 10, min = 44 and c7 = 1 give 50 + 44 + 60 = 154.
    ''' </summary>
    Public Function 最大水手(ByVal type As Integer, ByVal min As Integer, ByVal c7 As Integer) As Integer
        Dim size As Integer = i标准船体(type).规格
        Dim m As Integer = i船体规格(size).每根桅杆需要水手
        Dim i As Integer = m * 5
        i += min
        i += c7 * 60
        Return i
    End Function
    ''' <summary>
    ''' Worked example: n = 2 becomes 48; with bounds of 8 and 40 it is clamped to 40, and the two
    ''' equipment flags can then add counts above the upper bound.
    ''' </summary>
    Public Function 炮台配备(ByVal cannon As Integer, ByVal n As Integer, ByVal e6 As Boolean, ByVal e7 As Boolean) As String
        Select Case cannon
            Case 0 To UBound(i大炮)
                n *= 24
                If n <= i扩展.门数下限 Then n = i扩展.门数下限
                If n >= i扩展.门数上限 Then n = i扩展.门数上限
                ' The extra counts are bytes read from the binary, added after clamping.
                If e7 Then n += ReadByte(910520, 0)
                If e6 Then n += ReadByte(910536, 0)
                炮台配备 = 大炮(cannon) & "x" & CStr(n)
            Case Else
                炮台配备 = ""
        End Select
    End Function
    ''' <summary>
    ''' Unpacks Bits 0 to 3 of a sail byte into the four flags of the overload below.
    ''' </summary>
    Public Function 帆(ByVal s As Byte) As String
        Return 帆(Bit(s, 0), Bit(s, 1), Bit(s, 2), Bit(s, 3))
    End Function
    ''' <summary>
    ''' Empty when a is false; otherwise □ or △ chosen by b, then ↑ for c and ↗ for d. Bits 0, 1 and
    ''' 3 set give "□↗".
    ''' </summary>
    Public Function 帆(ByVal a As Boolean, ByVal b As Boolean, ByVal c As Boolean, ByVal d As Boolean) As String
        帆 = ""
        If a Then
            帆 = If(b, "□", "△")
            If c Then 帆 &= "↑"
            If d Then 帆 &= "↗"
        End If
    End Function
    ''' <summary>
    ''' Each of the two armour flags adds one layer; with 50 per layer and a base durability of 300,
    ''' both flags give "400".
    ''' </summary>
    Public Function 最大耐久(ByVal type As Integer, ByVal e2 As Boolean, ByVal e3 As Boolean) As String
        Dim size As Integer = i标准船体(type).规格
        Dim n As Integer = i船体规格(size).每层装甲提高耐久
        Dim i As Integer = 0
        If e2 Then i = i + 1
        If e3 Then i = i + 1
        i = i * n
        i = i + i标准船体(type).耐久
        Return CStr(i)
    End Function
#End Region
End Module
Friend Module m大炮
    Friend i大炮(5) As c大炮
#Region "Sub"
    Public Function 大炮(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i大炮)
                大炮 = i大炮(i).名称
            Case Else
                大炮 = ""
        End Select
    End Function
#End Region
#Region "Func"
    Public Function 射程(ByVal i As Integer) As Integer
        Return i扩展(i)
    End Function
#End Region
End Module
Friend Module m标准船体
    Friend i标准船体(38) As c标准船体
    Friend i船体规格(3) As c船体规格
    Friend s船体规格() As String = New String() {"小型", "中型", "大型", "巨型"}
#Region "Sub"
    Public Function 标准船体(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i标准船体)
                标准船体 = i标准船体(i).名称
            Case Else
                标准船体 = ""
        End Select
    End Function
    Public Function 船体规格(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(s船体规格)
                船体规格 = s船体规格(i)
            Case Else
                船体规格 = ""
        End Select
    End Function
#End Region
#Region "Func"
    ''' <summary>
    ''' Only i from 20 to 33 reads from the binary table, at slot i − 20; any other i uses the hull
    ''' 规格 indexed by i itself, not by i − 20.
    ''' </summary>
    Public Function 默认内景图(ByVal i As Integer) As Integer
        Dim type As Integer = i - 20
        Dim o As Integer
        Select Case type
            Case 0 To 13
                o = ReadInt(ReadInt(type * 4 + 214776) - 4196864 + 1)
            Case Else
                o = i标准船体(i).规格
        End Select
        Return o
    End Function
#End Region
End Module
Friend Module m海员
    Friend i海员名(234) As c海员名
    Friend i海员名_自定义(234) As c海员名_自定义
    Friend i技能名(9) As c技能名
    Friend i职务名(15) As c职务名
#Region "Sub"
    Public Function 海员名字(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i海员名)
                ' The 自定义海员姓名 switch picks the custom name table over the built-in one; the
                ' surname and baptismal-name lookups below switch the same way.
                If i扩展.自定义海员姓名 Then
                    海员名字 = i海员名_自定义(i).名字
                Else
                    海员名字 = i海员名(i).名字
                End If
            Case Else
                海员名字 = ""
        End Select
    End Function
    Public Function 海员姓氏(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i海员名)
                If i扩展.自定义海员姓名 Then
                    海员姓氏 = i海员名_自定义(i).姓氏
                Else
                    海员姓氏 = i海员名(i).姓氏
                End If
            Case Else
                海员姓氏 = ""
        End Select
    End Function
    Public Function 海员教名(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i海员名)
                If i扩展.自定义海员姓名 Then
                    海员教名 = i海员名_自定义(i).教名
                Else
                    海员教名 = i海员名(i).教名
                End If
            Case Else
                海员教名 = ""
        End Select
    End Function
    ''' <summary>
    ''' Out-of-range indices skip the Select and reach the final Return "".
    ''' </summary>
    Public Function 海员名(ByVal i As Integer, Optional ByVal type As Integer = 0) As String
        Select Case i
            Case 0 To UBound(i海员名)
                Dim s As String
                If i扩展.自定义海员姓名 Then
                    With i海员名_自定义(i)
                        s = 姓名(.名字, .姓氏, .教名, type)
                    End With
                Else
                    With i海员名(i)
                        s = 姓名(.名字, .姓氏, .教名, type)
                    End With
                End If
                Return s
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' type 0 gives the first name only, 1 adds the surname, 2 puts the middle name between them,
    ''' and empty parts drop their separator: "A", "", "B" with type 2 give "A·B".
    ''' </summary>
    Public Function 姓名(ByVal fn As String, ByVal ln As String, ByVal mn As String, Optional ByVal type As Integer = 0) As String
        Select Case type
            Case 0
                姓名 = fn
            Case 1
                姓名 = fn & If(Len(ln) = 0, "", "·" & ln)
            Case 2
                姓名 = fn & If(Len(mn) = 0, "", "·" & mn) & If(Len(ln) = 0, "", "·" & ln)
            Case Else
                姓名 = ""
        End Select
    End Function
    ''' <summary>
    ''' Two indices past the name table are reserved: 235 returns "主角" and 236 returns "属下".
    ''' </summary>
    Public Function 海员(ByVal i As Integer, Optional ByVal type As Integer = 0) As String
        Select Case i
            Case 0 To UBound(i海员名)
                海员 = 海员名(i, type)
            Case UBound(i海员名) + 1
                海员 = "主角"
            Case UBound(i海员名) + 2
                海员 = "属下"
            Case Else
                海员 = ""
        End Select
    End Function
    Public Function 技能(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i技能名)
                技能 = i技能名(i).名称
            Case Else
                技能 = ""
        End Select
    End Function
    Public Function 职务(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i职务名)
                职务 = i职务名(i).名称
            Case Else
                职务 = ""
        End Select
    End Function
#End Region
End Module
Friend Module m海域
    Friend i海域(7) As c海域
#Region "Sub"
    Public Function 海域(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i海域)
                海域 = i海域(i).名称
            Case Else
                海域 = ""
        End Select
    End Function
#End Region
End Module
Friend Module m船舱
    Friend i船舱(23) As c船舱
#Region "Sub"
    Public Function 船舱(ByVal i As Integer) As String
        Select Case i
            Case 0 To UBound(i船舱)
                船舱 = i船舱(i).名称
            Case Else
                船舱 = ""
        End Select
    End Function
    ''' <summary>
    ''' True only when the byte at the chosen position equals &amp;HB8.
    ''' </summary>
    Public Function 可进驻(ByVal i As Integer) As Boolean
        Dim t As Integer
        Select Case i
            Case 9 To 24
                ' For i from 9 to 24, a byte table at offset i − 9 picks the slot in a four-byte
                ' table; the integer there, minus the fixed constant, is the position tested.
                t = mBinary.ReadInt(mBinary.ReadByte(i - 9 + 92468, 0) * 4 + 92452) - 4196864
            Case Else
                ' Every other i uses a single position: the fixed base plus the byte read just
                ' before it.
                t = 92428 + mBinary.ReadByte(92427, 0)
        End Select
        If mBinary.ReadByte(t, 0) = &HB8 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Finds its position the way 可进驻 does; returns the integer right after an &amp;HB8 byte there,
    ''' otherwise 0.
    ''' </summary>
    Public Function 对应职务(ByVal i As Integer)
        Dim t As Integer
        Select Case i
            Case 0 To 20
                t = mBinary.ReadInt(i * 4 + 90852) - 4196864
            Case Else
                t = 90745 + mBinary.ReadByte(90744, 0)
        End Select
        If mBinary.ReadByte(t, 0) = &HB8 Then Return mBinary.ReadInt(t + 1)
        Return 0
    End Function
#End Region
End Module
