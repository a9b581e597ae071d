''' <summary>
''' Maps each cannon index to positions in three separate tables and reads or writes their fields
''' through mBinary and mChar. The tables are a 19-byte record holding the name and four byte stats,
''' an 8-byte record holding an integer requirement that only indexes 2 to 5 have, and a 4-byte
''' range type. ReadAll fills m大炮.i大炮, which the shared addr lookups read.
''' </summary>
Class c大炮
  Private Const ba0 As Integer = &H16EFF0
  Private Const len0 As Integer = 19
  Private Const ba1 As Integer = &H2E49C
  Private Const len1 As Integer = 8
  Private Const ba2 As Integer = &H67BC0
  Private Const len2 As Integer = 4
  Friend add0, add1, add2 As Integer

  'Constructor
  Public Sub New(ByVal i As Integer)
    add0 = ba0 + len0 * i
    ' add1 stays 0 for any index without a requirement record, including those above 5. i = 3
    ' gives &H2E49C + 24 = &H2E4B4.
    Select Case i
      Case 0, 1 : add1 = 0
      Case 2 To 5 : add1 = ba1 + len1 * i
    End Select
    add2 = ba2 + len2 * i
  End Sub

  'shared functions
  Shared Sub ReadAll()
    For i = 0 To UBound(m大炮.i大炮)
      m大炮.i大炮(i) = New c大炮(i)
    Next
  End Sub
  'property of each cannon
  Public Shared ReadOnly Property addr0(ByVal i As Integer) As Integer
    Get
      Return m大炮.i大炮(i).add0
    End Get
  End Property
  Public Shared ReadOnly Property addr1(ByVal i As Integer) As Integer
    Get
      Return m大炮.i大炮(i).add1
    End Get
  End Property
  Public Shared ReadOnly Property addr2(ByVal i As Integer) As Integer
    Get
      Return m大炮.i大炮(i).add2
    End Get
  End Property
  Public Property 名称() As String
    Get
      Return mChar.汉字(add0, 0)
    End Get
    Set(ByVal value As String)
      ' The encoded name is written from add0, ahead of the stats that start at +15.
      Dim b() As Byte = mChar.汉字编码(value, 14)
      mBinary.WriteByteArray(add0, b)
    End Set
  End Property
  Public Property 燃烧率() As Byte
    Get
      Return mBinary.ReadByte(add0 + 15, 0)
    End Get
    Set(ByVal value As Byte)
      mBinary.WriteByte(add0 + 15, value)
    End Set
  End Property
  Public Property 杀伤力() As Byte
    Get
      Return mBinary.ReadByte(add0 + 16, 0)
    End Get
    Set(ByVal value As Byte)
      mBinary.WriteByte(add0 + 16, value)
    End Set
  End Property
  Public Property 威力() As Byte
    Get
      Return mBinary.ReadByte(add0 + 17, 0)
    End Get
    Set(ByVal value As Byte)
      mBinary.WriteByte(add0 + 17, value)
    End Set
  End Property
  Public Property 价格() As Byte
    Get
      Return mBinary.ReadByte(add0 + 18, 0)
    End Get
    Set(ByVal value As Byte)
      mBinary.WriteByte(add0 + 18, value)
    End Set
  End Property
  Public Property 武装度要求() As Integer
    Get
      ' add1 = 0 marks no record: reading gives 0 and writing does nothing.
      Select Case add1
        Case 0 : Return 0 'N/A
        Case Else : Return mBinary.ReadInt(add1 + 4)
      End Select
    End Get
    Set(ByVal value As Integer)
      Select Case add1
        Case 0 'N/A
        Case Else : mBinary.WriteInt(add1 + 4, value)
      End Select
    End Set
  End Property
  Public Property 射程Type() As Integer
    Get
      ' A four-byte integer in the index's 4-byte slot.
      Return mBinary.ReadInt(add2)
    End Get
    Set(ByVal value As Integer)
      mBinary.WriteInt(add2, value)
    End Set
  End Property
End Class
