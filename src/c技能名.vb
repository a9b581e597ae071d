Class c技能名
	Private Const ba As Integer = &H173910
	Private Const len As Integer = 4
	Dim add As Integer
	Public Sub New(ByVal i As Integer)
		add = ba + len * i
	End Sub
	Public Shared Sub ReadAll()
		For i As Integer = 0 To UBound(m海员.i技能名)
			m海员.i技能名(i) = New c技能名(i)
		Next
	End Sub
	Shared ReadOnly Property addr(ByVal i As Integer) As Integer
		Get
			Return m海员.i技能名(i).add
		End Get
	End Property
	ReadOnly Property 名称() As String
		Get
			' A nonzero value is a pointer; subtracting &H401A00 gives the file offset of the
			' text. Zero means no name and yields "".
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
