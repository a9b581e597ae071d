''' <summary>
''' One 56-byte record per hull: name pointer at +0, 规格 at +4, 耐久 at +6, 成本 at +8, 发展要求 at +50 and
''' the 产地 bit field at +52. A second table keeps one byte per hull at &amp;H34688 + i.
''' </summary>
Class c标准船体
	Private Const ba0 As Integer = &H148CF8
	Private Const len0 As Integer = 56
	''' <summary>
	''' This table starts right after the 12 bytes that c扩展.自定义内景图 writes when switched on.
	''' Switching it off writes 51 bytes from &amp;H3467C and overwrites these entries.
	''' </summary>
	Private Const ba1 As Integer = &H34688
	Private Const len1 As Integer = 1
	Dim add0 As Integer
	Dim add1 As Integer
	Public Sub New(ByVal i As Integer)
		add0 = ba0 + len0 * i
		add1 = ba1 + len1 * i
	End Sub
	Public Shared Sub ReadAll()
		For i As Integer = 0 To UBound(m标准船体.i标准船体)
			m标准船体.i标准船体(i) = New c标准船体(i)
		Next
	End Sub
	Shared ReadOnly Property addr0(ByVal i As Integer) As Integer
		Get
			Return m标准船体.i标准船体(i).add0
		End Get
	End Property
	Shared ReadOnly Property addr1(ByVal i As Integer) As Integer
		Get
			Return m标准船体.i标准船体(i).add1
		End Get
	End Property
	Public Property 名称() As String
		Get
			Dim p As Integer = mBinary.ReadInt(add0)
			If p Then
				p = p - &H401A00
				Return mChar.汉字(p)
			Else
				Return ""
			End If
		End Get
		Set(ByVal Value As String)
			Dim p As Integer = mBinary.ReadInt(add0)
			If p Then
				p = p - &H401A00
				Dim b() As Byte = mChar.汉字编码(Value)
				mBinary.WriteByteArray(p, b)
			End If
		End Set
	End Property
	Public Property 规格() As Byte
		Get
			Return mBinary.ReadByte(add0 + 4)
		End Get
		Set(ByVal Value As Byte)
			mBinary.WriteByte(add0 + 4, Value)
		End Set
	End Property
	Public Property 耐久() As UShort
		Get
			Return mBinary.ReadUShort(add0 + 6)
		End Get
		Set(ByVal Value As UShort)
			mBinary.WriteUShort(add0 + 6, Value)
		End Set
	End Property
	Public Property 成本() As Integer
		Get
			Return mBinary.ReadInt(add0 + 8)
		End Get
		Set(ByVal Value As Integer)
			mBinary.WriteInt(add0 + 8, Value)
		End Set
	End Property
	Public Property 发展要求() As UShort
		Get
			Return mBinary.ReadUShort(add0 + 50)
		End Get
		Set(ByVal Value As UShort)
			mBinary.WriteUShort(add0 + 50, Value)
		End Set
	End Property
	Default Public Property 产地(ByVal n As Integer) As Boolean
		Get
			Dim b As Byte = mBinary.ReadByte(add0 + 52)
			Return Bit(b, n)
		End Get
		Set(ByVal Value As Boolean)
			' The byte is read first so the write changes only the bit BitSet changes. n indexes
			' bits within this one byte.
			Dim b As Byte = mBinary.ReadByte(add0 + 52)
			b = BitSet(b, n, Value)
			mBinary.WriteByte(add0 + 52, b)
		End Set
	End Property
	Public Property 自定义内景图() As Byte
		Get
			Return mBinary.ReadByte(add1)
		End Get
		Set(ByVal Value As Byte)
			mBinary.WriteByte(add1, Value)
		End Set
	End Property
End Class
