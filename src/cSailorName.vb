''' <summary>
''' Reads one 12-byte record per id from exe at 1343384 + 12 × id into v when constructed, and
''' exposes it read-only as three 32-bit integers at offsets 0, 4 and 8; ReadAll builds every entry
''' of iSailorName in index order.
''' </summary>
Friend Class cSailorName
    Friend v() As Byte
    Friend id As Integer
    Const add = 1343384 '在EXE中的地址
    Const off = 12

    Sub New(ByVal i As Integer)
        id = i
        exe.Position = add + off * id
        ReDim v(off - 1)
        exe.Read(v, 0, off)
    End Sub

    '全部读取
    Shared Sub ReadAll()
        For i = 0 To iSailorName.Length - 1
            iSailorName(i) = New cSailorName(i)
        Next
    End Sub

    '名
    ReadOnly Property 名() As Integer
        Get
            Return BitConverter.ToInt32(v, 0)
        End Get
    End Property

    '姓
    ReadOnly Property 姓() As Integer
        Get
            Return BitConverter.ToInt32(v, 4)
        End Get
    End Property

    '教名
    ReadOnly Property 教名() As Integer
        Get
            Return BitConverter.ToInt32(v, 8)
        End Get
    End Property

End Class
