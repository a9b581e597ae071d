''' <summary>
''' One 2-byte price factor per gun entry, stored back to back from ba. Entry i is at ba + 2 * i, so
''' entry 3 is at &amp;H1439EE.
''' </summary>
Class c炮台价格系数
	Private Const ba As Integer = &H1439E8
	Private Const len As Integer = 2
	Dim add As Integer
	Public Sub New(ByVal i As Integer)
		add = ba + len * i
	End Sub
	Public Shared Sub ReadAll()
		' Fills every slot of m内置舰船.i炮台价格系数. addr and the instance properties index that array, so
		' this must run first.
		For i As Integer = 0 To UBound(m内置舰船.i炮台价格系数)
			m内置舰船.i炮台价格系数(i) = New c炮台价格系数(i)
		Next
	End Sub
	Shared ReadOnly Property addr(ByVal i As Integer) As Integer
		Get
			Return m内置舰船.i炮台价格系数(i).add
		End Get
	End Property
	Public Property 价格系数() As UShort
		Get
			Return mBinary.ReadUShort(add)
		End Get
		Set(ByVal Value As UShort)
			mBinary.WriteUShort(add, Value)
		End Set
	End Property
End Class
