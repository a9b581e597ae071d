Class c职务名
	Private Const ba As Integer = &H140D68
	Private Const len As Integer = 4
	Dim add As Integer
	Public Sub New(ByVal i As Integer)
		add = ba + len * i
	End Sub
	Public Shared Sub ReadAll()
		For i As Integer = 0 To UBound(m海员.i职务名)
			m海员.i职务名(i) = New c职务名(i)
		Next
	End Sub
	Shared ReadOnly Property addr(ByVal i As Integer) As Integer
		Get
			Return m海员.i职务名(i).add
		End Get
	End Property
	ReadOnly Property 名称() As String
		Get
			' Same pointer rule as the other name tables: 0 means no text, otherwise subtract
			' &H401A00 to reach it.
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
