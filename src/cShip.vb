''' <summary>
''' Holds one 44-byte ship record copied from exe at 1348992 + 44 × id and edits it in place. Each
''' setter first changes v, then calls Write, whose Output event is handled by ExeOutput to copy the
''' changed bytes back to the same offset inside the record in exe. Flags are single bits read and
''' set through Bit and BitSet, and ReadAll fills iShip in index order.
''' </summary>
Friend Class cShip
    Friend v() As Byte
    Friend id As Integer
    Const add = 1348992 '在EXE中的地址
    Const off = &H2C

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
        For i = 0 To iShip.Length - 1
            iShip(i) = New cShip(i)
        Next
    End Sub

    '名称
    ReadOnly Property 名称() As Integer
        Get
            Return BitConverter.ToInt32(v, 0)
        End Get
    End Property

    '船长
    Property 船长() As Integer
        Get
            Return v(&H4)
        End Get
        Set(ByVal value As Integer)
            ' -1 is stored as &HEC, so it reads back as 236 rather than -1; other values must fit
            ' a byte.
            v(&H4) = If(value = -1, &HEC, value)
            Write(&H4)
        End Set
    End Property

    '船只类型
    Property 类型() As Byte
        Get
            Return v(&H5)
        End Get
        Set(ByVal value As Byte)
            v(&H5) = value
            Write(&H5)
        End Set
    End Property

    '装备
    Property 装备(ByVal n As Integer) As Boolean
        Get
            ' Bit array starting at byte 6: item n uses byte 6 + n \ 8, bit n Mod 8, so n = 11 is
            ' byte 7, bit 3; n up to 15 stays before the sail bytes at 8.
            Return Bit(v(&H6 + n \ 8), n Mod 8)
        End Get
        Set(ByVal value As Boolean)
            v(&H6 + n \ 8) = BitSet(v(&H6 + n \ 8), n Mod 8, value)
            Write(&H6 + n \ 8)
        End Set
    End Property

    '帆
    Property 有帆(ByVal n As Integer) As Boolean
        Get
            ' Each sail slot n has one byte at 8 + n whose bits 0–3 are the four sail flags; slots
            ' 0–2 fit before the cabin bytes at &HB.
            Return Bit(v(&H8 + n), 0)
        End Get
        Set(ByVal b As Boolean)
            v(&H8 + n) = BitSet(v(&H8 + n), 0, b)
            Write(&H8 + n)
        End Set
    End Property

    '四角帆
    Property 四角帆(ByVal n As Integer) As Boolean
        Get
            Return Bit(v(&H8 + n), 1)
        End Get
        Set(ByVal b As Boolean)
            v(&H8 + n) = BitSet(v(&H8 + n), 1, b)
            Write(&H8 + n)
        End Set
    End Property

    '上帆
    Property 上帆(ByVal n As Integer) As Boolean
        Get
            Return Bit(v(&H8 + n), 2)
        End Get
        Set(ByVal b As Boolean)
            v(&H8 + n) = BitSet(v(&H8 + n), 2, b)
            Write(&H8 + n)
        End Set
    End Property

    '斜帆
    Property 斜帆(ByVal n As Integer) As Boolean
        Get
            Return Bit(v(&H8 + n), 3)
        End Get
        Set(ByVal b As Boolean)
            v(&H8 + n) = BitSet(v(&H8 + n), 3, b)
            Write(&H8 + n)
        End Set
    End Property

    '船舱
    Property 船舱(ByVal n As Integer) As Integer
        Get
            ' Cabin n is the single byte &HB + n, written back alone with the default length of 1.
            Return v(&HB + n)
        End Get
        Set(ByVal b As Integer)
            v(&HB + n) = b
            Write(&HB + n)
        End Set
    End Property

    '大炮
    Property 大炮() As Byte
        Get
            Return v(&H2A)
        End Get
        Set(ByVal value As Byte)
            v(&H2A) = value
            Write(&H2A)
        End Set
    End Property

End Class
