''' <summary>
''' Holds one 56-byte ship type record copied from exe at 1346808 + 56 × id and edits it in place.
''' Setters change v first and then call Write with an offset and byte count, which raises Output so
''' that ExeOutput writes those bytes of v to the same place in exe. Multi-byte fields use
''' BitConverter in platform byte order, flags go through Bit and BitSet, and ReadAll fills
''' iShipType in index order.
''' </summary>
Friend Class cShipType
    Friend v() As Byte
    Friend id As Integer
    Const add = 1346808 '在EXE中的地址
    Const off = 56

    '声明事件
    Public Event Output(n As Integer, l As Integer)

    '关联EXE数据输出
    Sub New(ByVal i As Integer)
        id = i
        exe.Position = add + off * id
        ReDim v(off - 1)
        exe.Read(v, 0, off)
    End Sub

    '写入到EXE
    Sub ExeOutput(n As Integer, l As Integer) Handles Me.Output
        exe.Position = add + off * id + n
        exe.Write(v, n, l)
    End Sub

    Sub Write(n As Integer, Optional l As Integer = 1)
        RaiseEvent Output(n, l)
    End Sub

    '全部读取
    Shared Sub ReadAll()
        For i = 0 To iShipType.Length - 1
            iShipType(i) = New cShipType(i)
        Next
    End Sub

    '名称
    ReadOnly Property 名称() As Integer
        Get
            Return BitConverter.ToInt32(v, 0)
        End Get
    End Property

    '规格
    Property 规格() As Byte
        Get
            Return v(&H4)
        End Get
        Set(ByVal value As Byte)
            v(&H4) = value
            Write(&H4)
        End Set
    End Property

    '船体耐久性
    Property 船体耐久() As UShort
        Get
            ' Two-byte field at offsets 6 and 7, so its setter passes length 2 to Write.
            Return BitConverter.ToUInt16(v, &H6)
        End Get
        Set(ByVal value As UShort)
            With BitConverter.GetBytes(value)
                .CopyTo(v, &H6)
                Write(&H6, 2)
            End With
        End Set
    End Property

    '成本
    Property 成本() As Integer
        Get
            ' Four bytes at offsets 8–11, copied into v and written back together.
            Return BitConverter.ToInt32(v, &H8)
        End Get
        Set(ByVal value As Integer)
            With BitConverter.GetBytes(value)
                .CopyTo(v, &H8)
                Write(&H8, 4)
            End With
        End Set
    End Property

    '帆
    Property 有帆(ByVal n As Integer) As Boolean
        Get
            ' Sail slot n is byte &HC + n with flags in bits 0–3; slots 0–3 end before the
            ' equipment bits at &H10.
            Return Bit(v(&HC + n), 0)
        End Get
        Set(ByVal b As Boolean)
            v(&HC + n) = BitSet(v(&HC + n), 0, b)
            Write(&HC + n)
        End Set
    End Property

    '四角帆
    Property 四角帆(ByVal n As Integer) As Boolean
        Get
            Return Bit(v(&HC + n), 1)
        End Get
        Set(ByVal b As Boolean)
            v(&HC + n) = BitSet(v(&HC + n), 1, b)
            Write(&HC + n)
        End Set
    End Property

    '上帆
    Property 上帆(ByVal n As Integer) As Boolean
        Get
            Return Bit(v(&HC + n), 2)
        End Get
        Set(ByVal b As Boolean)
            v(&HC + n) = BitSet(v(&HC + n), 2, b)
            Write(&HC + n)
        End Set
    End Property

    '斜帆
    Property 斜帆(ByVal n As Integer) As Boolean
        Get
            Return Bit(v(&HC + n), 3)
        End Get
        Set(ByVal b As Boolean)
            v(&HC + n) = BitSet(v(&HC + n), 3, b)
            Write(&HC + n)
        End Set
    End Property

    '装备
    Property 装备(ByVal n As Integer) As Boolean
        Get
            ' Item n is byte &H10 + n \ 8, bit n Mod 8: n = 9 is byte &H11, bit 1, and n up to 15
            ' stays before the cabins at &H12.
            Return Bit(v(&H10 + n \ 8), n Mod 8)
        End Get
        Set(ByVal b As Boolean)
            v(&H10 + n \ 8) = BitSet(v(&H10 + n \ 8), n Mod 8, b)
            Write(&H10 + n \ 8)
        End Set
    End Property

    '船舱
    Property 船舱(ByVal n As Integer) As Byte
        Get
            Return v(&H12 + n)
        End Get
        Set(ByVal b As Byte)
            v(&H12 + n) = b
            Write(&H12 + n)
        End Set
    End Property

    '大炮
    Property 大炮() As Byte
        Get
            Return v(&H31)
        End Get
        Set(ByVal value As Byte)
            v(&H31) = value
            Write(&H31)
        End Set
    End Property

    '发展要求
    Property 发展要求() As Integer
        Get
            ' Stored as a 16-bit value divided by 10: setting 1234 stores 123 and reads back 1230,
            ' and the quotient must fit an unsigned 16-bit value.
            Return BitConverter.ToUInt16(v, &H32) * 10
        End Get
        Set(ByVal value As Integer)
            With BitConverter.GetBytes(CUShort(value \ 10))
                .CopyTo(v, &H32)
                Write(&H32, 2)
            End With
        End Set
    End Property

    '产地
    Property 产地(ByVal n As Integer) As Boolean
        Get
            ' All places share the single byte &H34 with one bit each, so n runs 0–7.
            Return Bit(v(&H34), n)
        End Get
        Set(ByVal value As Boolean)
            v(&H34) = BitSet(v(&H34), n, value)
            Write(&H34)
        End Set
    End Property

End Class
