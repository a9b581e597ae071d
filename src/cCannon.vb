Imports System.IO

''' <summary>
''' Each instance holds one cannon record; the 射程 property alone reads and writes exe directly
''' instead of going through v.
''' </summary>
Friend Class cCannon
    Friend v() As Byte '大炮的数据
    Friend id As Integer '第几大炮
    Const add = 1503216 '在EXE中的地址
    Const off = &H13 '每个大炮的数据长度

    '声明事件
    Public Event Output(n As Integer, l As Integer)

    '关联EXE数据输出
    Sub New(ByVal i As Integer)
        id = i
        ' Record i starts at add + off × i, so cannon 2 is read from byte 1503216 + 38 = 1503254.
        exe.Position = add + off * id
        ReDim v(off - 1)
        ' v is a snapshot taken here; getters other than 射程 read only v, so later changes to exe
        ' are not seen until the object is rebuilt.
        exe.Read(v, 0, off)
    End Sub

    '写入到EXE
    Sub ExeOutput(n As Integer, l As Integer) Handles Me.Output
        exe.Position = add + off * id + n
        exe.Write(v, n, l)
    End Sub

    Sub Write(n As Integer, Optional l As Integer = 1)
        RaiseEvent Output(n, l)
    End Sub

    '全部读取
    Shared Sub ReadAll()
        For i = 0 To iCannon.Length - 1
            iCannon(i) = New cCannon(i)
        Next
    End Sub

    '名称
    Property 名称() As String
        Get
            Return Big5ToGB(v, 0, 14)
        End Get
        Set(ByVal str As String)
            GBToBig5(str, v, 0, 14)
            Write(0, 14)
        End Set
    End Property

    '威力
    Property 威力() As Integer
        Get
            Return v(&H11)
        End Get
        Set(ByVal i As Integer)
            v(&H11) = i
            Write(&H11)
        End Set
    End Property

    '价格
    Property 价格() As Integer
        Get
            ' Stored in one byte as price divided by 20: setting 1234 stores 61 and reads back as
            ' 1220, and the quotient must fit a byte.
            Return v(&H12) * 20
        End Get
        Set(ByVal i As Integer)
            v(&H12) = i \ 20
            Write(&H12)
        End Set
    End Property

    '射程
    Property 射程() As Integer
        Get
            ' Range lives outside the record, in a 4-byte table at &H67BC0 indexed by id; any
            ' value other than the six listed reads as -1.
            exe.Position = &H67BC0 + id * 4
            Dim r As Integer = New BinaryReader(exe).ReadInt32()
            Select Case r
                Case &H4685B0
                    Return 0
                Case &H4685B6
                    Return 1
                Case &H4685D8
                    Return 2
                Case &H4685DE
                    Return 3
                Case &H4685E4
                    Return 4
                Case &H4685EA
                    Return 5
                Case Else
                    Return -1
            End Select
        End Get
        Set(ByVal value As Integer)
            exe.Position = &H67BC0 + id * 4
            With New BinaryWriter(exe)
                ' The codes form two runs spaced 6 apart, e.g. 3 writes &H4685D8 + 6 = &H4685DE,
                ' which the getter maps back to 3; values outside 0–5 write nothing.
                Select Case value
                    Case 0, 1
                        .Write(&H4685B0 + value * &H6)
                    Case 2, 3, 4, 5
                        .Write(&H4685D8 + (value - 2) * &H6)
                End Select
            End With
        End Set
    End Property
End Class
