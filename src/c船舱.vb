Class c船舱
	Private Const ba As Integer = &H16490
	Private Const len0 As Integer = 19
	Private Const len1 As Integer = 22
	Dim id As Integer
	Dim add As Integer
	Public Sub New(ByVal i As Integer)
		id = i
		' Records are contiguous but come in two sizes: 19 bytes, or 22 for ids 13, 14, 17 and 18.
		' Each base is chosen so a record starts where the previous one ends. Id 12 at &H16574
		' runs to &H16587, where id 13 begins. An id outside 0 to 23 leaves add at 0.
		Select Case i
			Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
				add = ba + len0 * i
			Case 13, 14
				add = &H16469 + len1 * i
			Case 15, 16
				add = &H16496 + len0 * i
			Case 17, 18
				add = &H16463 + len1 * i
			Case 19, 20, 21, 22, 23
				add = &H1649C + len0 * i
		End Select
	End Sub
	Public Shared Sub ReadAll()
		For i As Integer = 0 To UBound(m船舱.i船舱)
			m船舱.i船舱(i) = New c船舱(i)
		Next
	End Sub
	Shared ReadOnly Property addr(ByVal i As Integer) As Integer
		Get
			Return m船舱.i船舱(i).add
		End Get
	End Property
	Public Property 技能值要求() As Integer
		Get
			Select Case id
				Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15, 16, 19, 20, 21, 22, 23
					' Short records keep the requirement as one signed byte at +1, long ones as a
					' 4-byte integer at +1. The skill byte and name pointer move from +3 and +5 to
					' +6 and +8.
					Return mBinary.ReadSByte(add + 1)
				Case 13, 14, 17, 18
					Return mBinary.ReadInt(add + 1)
			End Select
		End Get
		Set(ByVal Value As Integer)
			Select Case id
				Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15, 16, 19, 20, 21, 22, 23
					' Values above &H7F are cut to &H7F; the lower end is not limited here.
					If Value > &H7F Then Value = &H7F
					mBinary.WriteSByte(add + 1, Value)
				Case 13, 14, 17, 18
					mBinary.WriteInt(add + 1, Value)
			End Select
		End Set
	End Property
	Public Property 对应技能() As Integer
		Get
			Select Case id
				Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15, 16, 19, 20, 21, 22, 23
					Return mBinary.ReadByte(add + 3)
				Case 13, 14, 17, 18
					Return mBinary.ReadByte(add + 6)
			End Select
		End Get
		Set(ByVal Value As Integer)
			Dim b As Byte
			' -1 is stored as &HB, so a later read returns 11, not -1.
			If Value = -1 Then
				b = &HB
			Else
				b = CByte(Value)
			End If
			Select Case id
				Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15, 16, 19, 20, 21, 22, 23
					mBinary.WriteByte(add + 3, b)
				Case 13, 14, 17, 18
					mBinary.WriteByte(add + 6, b)
			End Select
		End Set
	End Property
	Public Property 名称() As String
		Get
			Dim p As Integer
			Select Case id
				Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15, 16, 19, 20, 21, 22, 23
					p = mBinary.ReadInt(add + 5)
				Case 13, 14, 17, 18
					p = mBinary.ReadInt(add + 8)
			End Select
			If p Then
				p = p - &H401A00
				Return mChar.汉字(p)
			Else
				Return ""
			End If
		End Get
		Set(ByVal Value As String)
			Dim p As Integer
			Select Case id
				Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15, 16, 19, 20, 21, 22, 23
					p = mBinary.ReadInt(add + 5)
				Case 13, 14, 17, 18
					p = mBinary.ReadInt(add + 8)
			End Select
			' The new text is written in place at the existing pointer, which stays unchanged.
			' With a zero pointer nothing is written.
			If p Then
				p = p - &H401A00
				Dim b() As Byte = mChar.汉字编码(Value)
				mBinary.WriteByteArray(p, b)
			End If
		End Set
	End Property
End Class
