''' <summary>
''' Switches for built-in patches. Each switch writes one of two fixed byte sequences over the same
''' offsets. Its getter judges the state from a single byte, so the other patched bytes are never
''' checked.
''' </summary>
Class c扩展
	Public Property 可造隐藏船体() As Boolean
		Get
			Return mBinary.ReadByte(&HED538) = &H83
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				' Both sequences are 89 bytes long, so switching off overwrites every byte the on
				' state wrote.
				mBinary.WriteByteArray(&HED509, mArray.StrtoArray("74 3F 8B 4C 24 10 B2 01 D2 E2 84 50 3C 74 32 8B 54 24 14 33 C9 66 8B 48 3A 3B CA 7F 24 8B 4C 24 20 83 F9 04 74 09 33 D2 8A 50 0C 3B D1 75 12 83 FF 22 72 03 83 C7 44 8D 47 64 43 89 45 00 83 C5 04 83 C6 40 47 81 FE C0 09 00 00 7C A8 5F 5E 8B C3 5D 5B 83 C4 08 C2 08 00"))
			Else
				mBinary.WriteByteArray(&HED509, mArray.StrtoArray("74 37 8B 4C 24 10 B2 01 D2 E2 84 50 3C 74 2A 8B 54 24 14 33 C9 66 8B 48 3A 3B CA 7F 1C 8B 4C 24 20 83 F9 04 74 09 33 D2 8A 50 0C 3B D1 75 0A 8D 47 64 43 89 45 00 83 C5 04 83 C6 40 47 81 FE C0 09 00 00 7C B0 5F 5E 8B C3 5D 5B 83 C4 08 C2 08 00 90 90 90 90 90 90 CC CC"))
			End If
		End Set
	End Property
	Public Property 电脑会买隐藏船体() As Boolean
		Get
			Return mBinary.ReadByte(&HD9488) = &H81
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				mBinary.WriteByteArray(&HD9488, mArray.StrtoArray("81 FE C2 00 00 00 75 0B 83 C6 08 81 C7 20 03 00 00 EB 04 46 83 C7 64 81 FE CF 00 00 00 7C CE 5F 8B C5 5E 5D 5B C2 08 00"))
			Else
				mBinary.WriteByteArray(&HD9488, mArray.StrtoArray("46 83 C7 64 81 FE C2 00 00 00 7C E1 5F 8B C5 5E 5D 5B C2 08 00 90 90 90 CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC"))
			End If
		End Set
	End Property
	Public Property 显示隐藏船体图标() As Boolean
		Get
			' Also reports on when the next byte is &H90, a value this setter never writes.
			Return (mBinary.ReadByte(&HDEA52) = &H27 OrElse mBinary.ReadByte(&HDEA53) = &H90)
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				mBinary.WriteByteArray(&HDEA52, mArray.StrtoArray("27 0F 8D 93 00 00 00"))
			Else
				mBinary.WriteByteArray(&HDEA52, mArray.StrtoArray("22 0F 8D 93 00 00 00"))
			End If
		End Set
	End Property
	Public Property 自定义内景图() As Boolean
		Get
			Return mBinary.ReadByte(&H3467C) = &H31
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				' The off sequence is 51 bytes, against 12 for the on sequence. It runs past
				' &H34688, where the per-hull image table in c标准船体 begins, and overwrites those
				' entries.
				mBinary.WriteByteArray(&H3467C, mArray.StrtoArray("31 C9 8A 88 88 50 43 00 8B C1 5E C3"))
			Else
				mBinary.WriteByteArray(&H3467C, mArray.StrtoArray("83 C0 EC 83 F8 0D 77 69 FF 24 85 F8 50 43 00 B8 03 00 00 00 5E C3 B8 04 00 00 00 5E C3 B8 05 00 00 00 5E C3 B8 06 00 00 00 5E C3 B8 07 00 00 00 5E C3 B8"))
			End If
		End Set
	End Property
	Public ReadOnly Property 自定义海员姓名() As Boolean
		Get
			Return mBinary.ReadByte(&H109FE7) = &HC1
		End Get
	End Property
	Public Property 巨型船体可改造尾帆() As Boolean
		Get
			Return mBinary.ReadByte(&H3107D) = &H31
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				mBinary.WriteByteArray(&H3107D, mArray.StrtoArray("31 F6 83 F8 02 7D 05 83 C6 06 90 90"))
			Else
				mBinary.WriteByteArray(&H3107D, mArray.StrtoArray("8B F0 83 EE 02 F7 DE 1B F6 83 E6 06"))
			End If
		End Set
	End Property
	Public Property 巨型船体可改造炮台() As Boolean
		Get
			' &H90 also counts as on, though the setter writes only &H7C or &H75.
			Return (mBinary.ReadByte(&H314EE) = &H7C OrElse mBinary.ReadByte(&H314EE) = &H90)
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				mBinary.WriteByte(&H314EE, &H7C)
			Else
				mBinary.WriteByte(&H314EE, &H75)
			End If
		End Set
	End Property
	Public Property 允许无粮舱() As Boolean
		Get
			Return mBinary.ReadByte(&H2FC32) = &HEB
		End Get
		Set(ByVal Value As Boolean)
			' These three sites belong together; the getter checks only the first.
			If Value Then
				mBinary.WriteByte(&H2FC32, &HEB)
				mBinary.WriteByteArray(&H315F0, mArray.StrtoArray("90 90 90 90 90 90"))
				mBinary.WriteByteArray(&H31645, mArray.StrtoArray("90 90"))
			Else
				mBinary.WriteByte(&H2FC32, &H74)
				mBinary.WriteByteArray(&H315F0, mArray.StrtoArray("0F 84 D0 00 00 00"))
				mBinary.WriteByteArray(&H31645, mArray.StrtoArray("74 7F"))
			End If
		End Set
	End Property
	Public Property 水兵室上限() As SByte
		Get
			Return mBinary.ReadSByte(&H314A3)
		End Get
		Set(ByVal Value As SByte)
			mBinary.WriteSByte(&H314A3, Value)
		End Set
	End Property
	Public Property 炮台上限() As SByte
		Get
			Return mBinary.ReadSByte(&H314B0)
		End Get
		Set(ByVal Value As SByte)
			mBinary.WriteSByte(&H314B0, Value)
		End Set
	End Property
	Public Property 货舱上限() As SByte
		Get
			Return mBinary.ReadSByte(&H31503)
		End Get
		Set(ByVal Value As SByte)
			mBinary.WriteSByte(&H31503, Value)
		End Set
	End Property
	Public Property 门数上限() As SByte
		Get
			Return mBinary.ReadSByte(&HDE49F)
		End Get
		Set(ByVal Value As SByte)
			mBinary.WriteSByte(&HDE49F, Value)
			mBinary.WriteInt(&HDE4A1, Value)
		End Set
	End Property
	Public Property 门数下限() As SByte
		Get
			Return mBinary.ReadSByte(&HDE493)
		End Get
		Set(ByVal Value As SByte)
			mBinary.WriteSByte(&HDE493, Value)
			mBinary.WriteInt(&HDE497, Value)
		End Set
	End Property
	Public Property 射程Type() As Integer()
		Get
			Dim a() As Integer
			For i As Integer = &H67BB0 To &H67BEF
				If mBinary.ReadByte(i) = &HB8 Then
					If a Is Nothing Then
						ReDim a(0)
					Else
						ReDim Preserve a(UBound(a) + 1)
					End If
					a(UBound(a)) = i + &H400A00
				End If
			Next
			Return a
		End Get
		Set(ByVal Value() As Integer)
			For i As Integer = 0 To UBound(Value)
				' Each entry becomes &HB8, four zero bytes and one more byte, so 射程 for that entry
				' reads 0 afterwards.
				mBinary.WriteByteArray(Value(i) - &H400A00, mArray.StrtoArray("B8 00 00 00 00 C3"))
			Next
		End Set
	End Property
	Default Public Property 射程(ByVal n As Integer) As Integer
		Get
			' n is a value from 射程Type. The range is the four bytes right after the &HB8 marker.
			Return mBinary.ReadInt(n - &H400A00 + 1)
		End Get
		Set(ByVal Value As Integer)
			mBinary.WriteInt(n - &H400A00 + 1, Value)
		End Set
	End Property
	''' <summary>
	''' Read-only flags only report whether a patch is present; this class cannot switch them.
	''' </summary>
	Public ReadOnly Property 支持杀伤力() As Boolean
		Get
			Return mBinary.ReadByte(&HABC88) = &HE9
		End Get
	End Property
	Public ReadOnly Property 支持燃烧率() As Boolean
		Get
			Return mBinary.ReadByte(&HABCDA) = &HE9
		End Get
	End Property
	Public Property 支持自定义粮舱容量() As Boolean
		Get
			Return mBinary.ReadByte(&H4E321) = &H69
		End Get
		Set(ByVal Value As Boolean)
			' Enabling writes 100 (&H64) into all four sites. Set 自定义粮舱容量 after switching this on,
			' not before.
			If Value Then
				mBinary.WriteByteArray(&H4E321, mArray.StrtoArray("69 C0 64 00 00 00 8D 34 30"))
				mBinary.WriteByteArray(&H4E37D, mArray.StrtoArray("69 F0 64 00 00 00 90 90 90"))
				mBinary.WriteByteArray(&H4E4E9, mArray.StrtoArray("69 D0 64 00 00 00 0F AF C5 6B C0 01 90 90"))
				mBinary.WriteByteArray(&HA8462, mArray.StrtoArray("69 C0 64 00 00 00 90 90 90"))
			Else
				mBinary.WriteByteArray(&H4E321, mArray.StrtoArray("8D 04 80 8D 04 80 8D 34 86"))
				mBinary.WriteByteArray(&H4E37D, mArray.StrtoArray("8D 04 80 8D 34 80 C1 E6 02"))
				mBinary.WriteByteArray(&H4E4E9, mArray.StrtoArray("8D 0C 80 0F AF C5 8D 0C 89 C1 E1 02 8B D1"))
				mBinary.WriteByteArray(&HA8462, mArray.StrtoArray("8D 04 80 8D 04 80 C1 E0 02"))
			End If
		End Set
	End Property
	Public Property 自定义粮舱容量() As Integer
		Get
			' Reads only the first site; the setter keeps all four in step.
			Return mBinary.ReadInt(&H4E323)
		End Get
		Set(ByVal Value As Integer)
			' Each offset is two bytes into a sequence written by 支持自定义粮舱容量, so call this only
			' while that patch is on. Otherwise the value lands inside the bytes of the off
			' sequence.
			mBinary.WriteInt(&H4E323, Value)
			mBinary.WriteInt(&H4E37F, Value)
			mBinary.WriteInt(&H4E4EB, Value)
			' This byte holds the capacity in hundreds, rounded down: 250 gives 2, 100 gives 1.
			mBinary.WriteByte(&H4E4F4, Value \ 100)
			mBinary.WriteInt(&HA8464, Value)
		End Set
	End Property
	Public Property 白刃战杀伤公式调整() As Boolean
		Get
			Return mBinary.ReadByte(&HADAFC) = &HE9
		End Get
		Set(ByVal Value As Boolean)
			' The two jump sites and their two routines go together. Switching off fills both
			' routines back with &HCC.
			If Value Then
				mBinary.WriteByteArray(&HADAFC, mArray.StrtoArray("E9 CF 02 00 00"))
				mBinary.WriteByteArray(&HADDD0, mArray.StrtoArray("E8 4D A1 F5 FF 8B C8 8B 44 24 44 2D D8 28 59 00 33 D2 B2 A0 F6 F2 C1 E8 08 85 C0 75 02 03 C9 8B 44 24 44 66 8B 50 1C 66 03 CA 8B C1 E9 00 FD FF FF"))
				mBinary.WriteByteArray(&HADB64, mArray.StrtoArray("E9 9A 02 00 00"))
				mBinary.WriteByteArray(&HADE03, mArray.StrtoArray("E8 1A A1 F5 FF 8B C8 8B 44 24 54 2D D8 28 59 00 33 D2 B2 A0 F6 F2 C1 E8 08 85 C0 75 02 03 C9 8B 44 24 54 66 8B 50 1C 66 03 CA 8B C1 E9 35 FD FF FF"))
			Else
				mBinary.WriteByteArray(&HADAFC, mArray.StrtoArray("E8 21 A4 F5 FF"))
				mBinary.WriteByteArray(&HADDD0, mArray.StrtoArray("CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC"))
				mBinary.WriteByteArray(&HADB64, mArray.StrtoArray("E8 B9 A3 F5 FF"))
				mBinary.WriteByteArray(&HADE03, mArray.StrtoArray("CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC"))
			End If
		End Set
	End Property
	Public ReadOnly Property 支持最大耐久() As Boolean
		Get
			Return mBinary.ReadByte(&HD8FF9) = &H66
		End Get
	End Property
	Public Property 炮战不减最大耐久() As Boolean
		Get
			Return mBinary.ReadByte(&H76155) = &H90
		End Get
		Set(ByVal Value As Boolean)
			If Value Then
				mBinary.WriteByteArray(&H76155, mArray.StrtoArray("90 90 90 90 90"))
			Else
				mBinary.WriteByteArray(&H76155, mArray.StrtoArray("E8 46 96 0B 00"))
			End If
		End Set
	End Property
End Class
