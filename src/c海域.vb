Class c海域
	''' <summary>
	''' 52-byte records; only the name pointer at +0 is read. Zero gives "", otherwise the pointer
	''' minus &amp;H401A00 is the text offset.
	''' </summary>
	Private Const ba As Integer = &H141BE8
	Private Const len As Integer = 52
	Friend add As Integer
	Public Sub New(ByVal i As Integer)
		add = ba + len * i
	End Sub
	Public Shared Sub ReadAll()
		For i As Integer = 0 To UBound(m海域.i海域)
			m海域.i海域(i) = New c海域(i)
		Next
	End Sub
	Shared ReadOnly Property addr(ByVal i As Integer) As Integer
		Get
			Return m海域.i海域(i).add
		End Get
	End Property
	Public ReadOnly Property 名称() As String
		Get
			Dim p As Integer = mBinary.ReadInt(add)
			If p Then
				p = p - &H401A00
				Return mChar.汉字(p)
			Else
				Return ""
			End If
		End Get
	End Property
End Class
