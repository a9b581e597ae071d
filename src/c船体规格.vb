''' <summary>
''' Three parallel tables of 4-byte integers, indexed by the same hull class. For i = 1 the
''' addresses are &amp;H143A0C, &amp;H17564C and &amp;H1439FC. ba2 lies 16 bytes below ba0, so only
''' four ba2 entries fit before the add0 table starts.
''' </summary>
Class c船体规格
	Private Const ba0 As Integer = &H143A08
	Private Const ba1 As Integer = &H175648
	Private Const ba2 As Integer = &H1439F8
	Private Const len As Integer = 4
	Dim add0 As Integer
	Dim add1 As Integer
	Dim add2 As Integer
	Public Sub New(ByVal i As Integer)
		add0 = ba0 + len * i
		add1 = ba1 + len * i
		add2 = ba2 + len * i
	End Sub
	Public Shared Sub ReadAll()
		For i As Integer = 0 To UBound(m标准船体.i船体规格)
			m标准船体.i船体规格(i) = New c船体规格(i)
		Next
	End Sub
	Shared ReadOnly Property addr0(ByVal i As Integer) As Integer
		Get
			Return m标准船体.i船体规格(i).add0
		End Get
	End Property
	Shared ReadOnly Property addr1(ByVal i As Integer) As Integer
		Get
			Return m标准船体.i船体规格(i).add1
		End Get
	End Property
	Shared ReadOnly Property addr2(ByVal i As Integer) As Integer
		Get
			Return m标准船体.i船体规格(i).add2
		End Get
	End Property
	''' <summary>
	''' 每根桅杆需要水手
	''' </summary>
	Public Property 每根桅杆需要水手() As Integer
		Get
			Return mBinary.ReadInt(add0)
		End Get
		Set(ByVal Value As Integer)
			mBinary.WriteInt(add0, Value)
		End Set
	End Property
	''' <summary>
	''' 每层装甲提高耐久
	''' </summary>
	Public Property 每层装甲提高耐久() As Integer
		Get
			Return mBinary.ReadInt(add1)
		End Get
		Set(ByVal Value As Integer)
			mBinary.WriteInt(add1, Value)
		End Set
	End Property
	''' <summary>
	''' 帆性能减值
	''' </summary>
	Public Property 帆性能减值() As Integer
		Get
			Return mBinary.ReadInt(add2)
		End Get
		Set(ByVal Value As Integer)
			mBinary.WriteInt(add2, Value)
		End Set
	End Property
End Class
