''' <summary>
''' Each 12-byte record holds three text pointers: 名字 at +0, 姓氏 at +4, 教名 at +8. Record 2 starts at
''' &amp;H147FB0.
''' </summary>
Class c海员名
	Private Const ba As Integer = &H147F98
	Private Const len As Integer = 4 * 3
	Dim add As Integer
	Public Sub New(ByVal i As Integer)
		add = ba + len * i
	End Sub
	Public Shared Sub ReadAll()
		For i As Integer = 0 To UBound(m海员.i海员名)
			m海员.i海员名(i) = New c海员名(i)
		Next
	End Sub
	Shared ReadOnly Property addr(ByVal i As Integer) As Integer
		Get
			Return m海员.i海员名(i).add
		End Get
	End Property
	Public ReadOnly Property 名字() As String
		Get
			Dim p As Integer = mBinary.ReadInt(add)
			' A zero pointer yields "". Any other value minus &H401A00 is the text's file offset.
			If p Then
				p = p - &H401A00
				Return mChar.汉字(p)
			Else
				Return ""
			End If
		End Get
	End Property
	Public ReadOnly Property 姓氏() As String
		Get
			Dim p As Integer = mBinary.ReadInt(add + 4)
			If p Then
				p = p - &H401A00
				Return mChar.汉字(p)
			Else
				Return ""
			End If
		End Get
	End Property
	Public ReadOnly Property 教名() As String
		Get
			Dim p As Integer = mBinary.ReadInt(add + 8)
			If p Then
				p = p - &H401A00
				Return mChar.汉字(p)
			Else
				Return ""
			End If
		End Get
	End Property
End Class
