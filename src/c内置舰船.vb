''' <summary>
''' Gives property access to fixed 44-byte records of built-in ships, each reading or writing
''' through mBinary at a position computed from the record index. ReadAll must run before the shared
''' addr lookup, since it fills m内置舰船.i内置舰船 with one instance per slot. Flag properties read one
''' byte, change one bit through BitSet and write the byte back. The name lives elsewhere, reached
''' through a pointer in the record's first four bytes.
''' </summary>
Class c内置舰船
  Private Const ba As Integer = &H149580
  Private Const len As Integer = 44
  Private add As Integer

  'Constructor
  Public Sub New(ByVal i As Integer)
    ' Record i starts at the base plus 44 * i; i = 2 gives &H149580 + 88 = &H1495D8.
    add = ba + len * i
  End Sub

  'shared functions
  Shared Sub ReadAll()
    For i = 0 To UBound(m内置舰船.i内置舰船)
      m内置舰船.i内置舰船(i) = New c内置舰船(i)
    Next
  End Sub
  'property of each ship
  Public Shared ReadOnly Property addr(ByVal i As Integer) As Integer
    Get
      Return m内置舰船.i内置舰船(i).add
    End Get
  End Property
  Public Property 名称() As String
    Get
      ' A pointer of zero means the ship has no name. Otherwise subtracting &H401A00 gives the
      ' position passed to mChar and mBinary.
      Dim n As Integer = mBinary.ReadInt(add)
      If n = 0 Then
        Return ""
      Else : n -= &H401A00
        Return mChar.汉字(n, 0)
      End If
    End Get
    Set(ByVal value As String)
      Dim n As Integer = mBinary.ReadInt(add)
      ' A ship with no name pointer gets no name here, because the write is skipped.
      If n <> 0 Then
        n -= &H401A00
        Dim b() As Byte = mChar.汉字编码(value, 0)
        mBinary.WriteByteArray(n, b)
      End If
    End Set
  End Property
  Public Property 舰长() As Integer
    Get
      Return mBinary.ReadByte(add + 4, 0)
    End Get
    Set(ByVal value As Integer)
      Dim b As Byte
      ' -1 is stored as &HEC, and the getter returns the raw byte, so it then reads back as 236.
      If value = -1 Then b = &HEC Else b = CByte(value)
      mBinary.WriteByte(add + 4, b)
    End Set
  End Property
  Public Property 船体() As Byte
    Get
      Return mBinary.ReadByte(add + 5, 0)
    End Get
    Set(ByVal value As Byte)
      mBinary.WriteByte(add + 5, value)
    End Set
  End Property
  Public Property 装备() As UShort
    Get
      ' The two bytes at +6 and +7 hold all the single-bit flags below.
      Return mBinary.ReadUShort(add + 6)
    End Get
    Set(ByVal value As UShort)
      mBinary.WriteUShort(add + 6, value)
    End Set
  End Property
  Public Property 装备(ByVal n As Integer) As Boolean
    Get
      ' Bit n lives in byte +6 + n \ 8 at position n Mod 8. So n = 8 is byte +7 bit 0, the same
      ' bit as 撞角, and n = 6 is the same bit as 首炮.
      Dim b As Byte = mBinary.ReadByte(add + 6 + n \ 8, 0)
      Return Bit(b, n Mod 8)
    End Get
    Set(ByVal f As Boolean)
      Dim b As Byte = mBinary.ReadByte(add + 6 + n \ 8, 0)
      b = BitSet(b, n Mod 8, f)
      mBinary.WriteByte(add + 6 + n \ 8, b)
    End Set
  End Property
  ''' <summary>
  ''' 首帆 through 尾炮 are bits 0 to 7 of byte +6, in that order.
  ''' </summary>
  Public Property 首帆() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 6, 0), 0)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 6, 0)
      n = BitSet(n, 0, f)
      mBinary.WriteByte(add + 6, n)
    End Set
  End Property
  Public Property 尾帆() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 6, 0), 1)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 6, 0)
      n = BitSet(n, 1, f)
      mBinary.WriteByte(add + 6, n)
    End Set
  End Property
  Public Property 装甲Ⅰ() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 6, 0), 2)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 6, 0)
      n = BitSet(n, 2, f)
      mBinary.WriteByte(add + 6, n)
    End Set
  End Property
  Public Property 装甲Ⅱ() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 6, 0), 3)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 6, 0)
      n = BitSet(n, 3, f)
      mBinary.WriteByte(add + 6, n)
    End Set
  End Property
  Public Property 追加Ⅰ() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 6, 0), 4)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 6, 0)
      n = BitSet(n, 4, f)
      mBinary.WriteByte(add + 6, n)
    End Set
  End Property
  Public Property 追加Ⅱ() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 6, 0), 5)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 6, 0)
      n = BitSet(n, 5, f)
      mBinary.WriteByte(add + 6, n)
    End Set
  End Property
  Public Property 首炮() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 6, 0), 6)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 6, 0)
      n = BitSet(n, 6, f)
      mBinary.WriteByte(add + 6, n)
    End Set
  End Property
  Public Property 尾炮() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 6, 0), 7)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 6, 0)
      n = BitSet(n, 7, f)
      mBinary.WriteByte(add + 6, n)
    End Set
  End Property
  ''' <summary>
  ''' Bit 0 of byte +7, the second byte of 装备.
  ''' </summary>
  Public Property 撞角() As Boolean
    Get
      Return Bit(mBinary.ReadByte(add + 7, 0), 0)
    End Get
    Set(ByVal f As Boolean)
      Dim n As Byte = mBinary.ReadByte(add + 7, 0)
      n = BitSet(n, 0, f)
      mBinary.WriteByte(add + 7, n)
    End Set
  End Property
  ''' <summary>
  ''' One byte per index from +8. n is not range-checked, and n = 3 would reach the first 舱室 byte at
  ''' +11.
  ''' </summary>
  Public Property 帆(ByVal n As Integer) As Byte
    Get
      Return mBinary.ReadByte(add + 8 + n, 0)
    End Get
    Set(ByVal b As Byte)
      mBinary.WriteByte(add + 8 + n, b)
    End Set
  End Property
  ''' <summary>
  ''' 有帆, 四角帆, 上帆 and 斜帆 are bits 0 to 3 of the same byte that 帆(n) returns.
  ''' </summary>
  Public Property 有帆(ByVal n As Integer) As Boolean
    Get
      Dim b As Byte = mBinary.ReadByte(add + 8 + n, 0)
      Return Bit(b, 0)
    End Get
    Set(ByVal f As Boolean)
      Dim b As Byte = mBinary.ReadByte(add + 8 + n, 0)
      b = BitSet(b, 0, f)
      mBinary.WriteByte(add + 8 + n, b)
    End Set
  End Property
  Public Property 四角帆(ByVal n As Integer) As Boolean
    Get
      Dim b As Byte = mBinary.ReadByte(add + 8 + n, 0)
      Return Bit(b, 1)
    End Get
    Set(ByVal f As Boolean)
      Dim b As Byte = mBinary.ReadByte(add + 8 + n, 0)
      b = BitSet(b, 1, f)
      mBinary.WriteByte(add + 8 + n, b)
    End Set
  End Property
  Public Property 上帆(ByVal n As Integer) As Boolean
    Get
      Dim b As Byte = mBinary.ReadByte(add + 8 + n, 0)
      Return Bit(b, 2)
    End Get
    Set(ByVal f As Boolean)
      Dim b As Byte = mBinary.ReadByte(add + 8 + n, 0)
      b = BitSet(b, 2, f)
      mBinary.WriteByte(add + 8 + n, b)
    End Set
  End Property
  Public Property 斜帆(ByVal n As Integer) As Boolean
    Get
      Dim b As Byte = mBinary.ReadByte(add + 8 + n, 0)
      Return Bit(b, 3)
    End Get
    Set(ByVal f As Boolean)
      Dim b As Byte = mBinary.ReadByte(add + 8 + n, 0)
      b = BitSet(b, 3, f)
      mBinary.WriteByte(add + 8 + n, b)
    End Set
  End Property
  ''' <summary>
  ''' One byte per index from +11, before 大炮 at +42. Writing -1 stores &amp;H17, which the getter
  ''' returns as 23.
  ''' </summary>
  Public Property 舱室(ByVal n As Integer) As Integer
    Get
      Return mBinary.ReadByte(add + 11 + n, 0)
    End Get
    Set(ByVal i As Integer)
      Dim b As Byte
      If i = -1 Then b = &H17 Else b = CByte(i)

      mBinary.WriteByte(add + 11 + n, b)
    End Set
  End Property
  ''' <summary>
  ''' Byte +42, the last one any property here touches in the 44-byte record.
  ''' </summary>
  Public Property 大炮() As Byte
    Get
      Return mBinary.ReadByte(add + 42, 0)
    End Get
    Set(ByVal b As Byte)
      mBinary.WriteByte(add + 42, b)
    End Set
  End Property

End Class
