''' <summary>
''' What the editor shares between its forms: the exe copied into memory, the archives beside it,
''' the chosen view, and the small helpers that the other files call unqualified.
''' </summary>
Friend Module myModule
    Friend exe As IO.MemoryStream  '可执行文件（内存中的副本）
    Friend npc As IO.MemoryStream  'Name.dk4
    Friend GamePath As String = ""  '游戏可执行文件路径
    Friend ini As String = IO.Path.Combine(Application.StartupPath, "DordaFen.ini")  '配置文件
    Friend SelectedObject As String = ""  '当前查看的对象
    Friend StlShip, Gun, DeckScrn As cLs
    Friend DeckShip As cILNK
    Friend i扩展 As c扩展
    ' Arrays of the earlier classes, with the bounds of their twins i大炮, i内置舰船, i标准船体 and
    ' i海员名.
    Friend iCannon(5) As cCannon
    Friend iShip(106) As cShip
    Friend iShipType(38) As cShipType
    Friend iSailorName(234) As cSailorName
    Friend slvi As Integer  'frmCannon 的当前大炮
    Friend rangefix As Boolean  '扩展射程类型

    ''' <summary>
    ''' Shows a form that its Load handler places inside another control. Under Mono such a form
    ''' is left without a window after Show, so its handle is made here.
    ''' </summary>
    Public Sub ShowForm(ByVal frm As Form)
        frm.Show()
        If Not frm.IsHandleCreated Then frm.Handle.ToInt32()
    End Sub
    Public Function Bit(ByVal value As Integer, ByVal n As Integer) As Boolean
        Return ((value >> n) And 1) = 1
    End Function
    Public Function BitSet(ByVal b As Byte, ByVal n As Integer, ByVal flag As Boolean) As Byte
        If flag Then Return b Or (1 << n)
        Return b And Not (1 << n)
    End Function
    ''' <summary>
    ''' "○" for a and "×" for not a. With both True the marks count a and b: "×", "○" or "◎" for
    ''' none, one or both armour layers.
    ''' </summary>
    Public Function Bool(ByVal a As Boolean, Optional ByVal b As Boolean = False, Optional ByVal both As Boolean = False) As String
        If both Then Return {"×", "○", "◎"}(-CInt(a) - CInt(b))
        Return If(a, "○", "×")
    End Function
    ''' <summary>
    ''' The leading number of an item "i-名称", and -1 for "N/A".
    ''' </summary>
    Public Function GetInt(ByVal item As Object) As Integer
        If CStr(item) = "N/A" Then Return -1
        Return CInt(Val(item))
    End Function
End Module
