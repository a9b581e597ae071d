''' <summary>
''' 48-byte records of three 16-byte text fields, in a different order from c海员名: 姓氏 at +0, 教名 at
''' +16, 名字 at +32. ba is 0, so record i starts at 48 * i.
''' </summary>
Class c海员名_自定义
	Private Const ba As Integer = 0
	Private Const len As Integer = 16 * 3
	Dim add As Integer
	Public Sub New(ByVal i As Integer)
		add = ba + len * i
	End Sub
	Public Shared Sub ReadAll()
		For i As Integer = 0 To UBound(m海员.i海员名_自定义)
			m海员.i海员名_自定义(i) = New c海员名_自定义(i)
		Next
	End Sub
	Shared ReadOnly Property addr(ByVal i As Integer) As Integer
		Get
			Return m海员.i海员名_自定义(i).add
		End Get
	End Property
	Public ReadOnly Property 姓氏() As String
		Get
			Return mChar.汉字(add, 1)
		End Get
	End Property
	Public ReadOnly Property 教名() As String
		Get
			Return mChar.汉字(add + 16 * 1, 1)
		End Get
	End Property
	Public ReadOnly Property 名字() As String
		Get
			Return mChar.汉字(add + 16 * 2, 1)
		End Get
	End Property
End Class
