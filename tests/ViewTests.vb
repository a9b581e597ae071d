''' <summary>
''' The six list views and their edit panels.
''' </summary>
Public Class ViewTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Editor.Quit()
    End Sub

    <Fact>
    Public Sub 标准船体ListsBothTabsAndEditsEverySelectedHull()
        Editor.Start(Editor.NewGame(), "标准船体")
        Assert.Equal(39, Lvw.Items.Count)
        Assert.True(Lvw.Columns(5).Width > 0)
        Assert.Equal(0, Lvw.Columns(6).Width)
        Forms.frmLvw.tab.SelectedIndex = 1
        Pump()
        Assert.Equal(0, Lvw.Columns(5).Width)
        Assert.True(Lvw.Columns(12).Width > 0)
        Assert.Equal("北海", Lvw.Columns(6).Text)
        Pick(2, 3)
        With Forms.frm标准船体
            Edit(.txt, "新船")
            Edit(.cbo, 3)
            Edit(.num发展要求, 1235)
            Edit(.num成本, 4321)
            Edit(.num耐久, 500)
            Edit(.chk2, True)
            Edit(.chk1, False)
        End With
        For Each i As Integer In {2, 3}
            With i标准船体(i)
                Assert.Equal("新船", .名称)
                Assert.Equal(3, .规格)
                Assert.Equal(123, .发展要求)
                Assert.Equal(4321, .成本)
                Assert.Equal(500, .耐久)
                Assert.True(.产地(2))
                Assert.False(.产地(1))
            End With
            Assert.Equal({"新船", "巨型", "1230", "4321", "500", "×", "○"}, {1, 2, 3, 4, 5, 7, 8}.Select(Function(c) Lvw.Items(CStr(i)).SubItems(c).Text))
        Next
        Assert.Equal("輕帆船", i标准船体(1).名称)
    End Sub

    <Fact>
    Public Sub 标准船体HiddenHullsTakeAreasOnlyWith可造隐藏船体()
        Editor.Start(Editor.NewGame(), "标准船体")
        Pick(35)
        Dim before As Boolean = i标准船体(35).产地(0)
        Assert.False(Forms.frm标准船体.chk0.Enabled)
        i扩展.可造隐藏船体 = True
        Pick(34, 35)
        Edit(Forms.frm标准船体.chk0, Not before)
        Assert.Equal(Not before, i标准船体(35).产地(0))
        Assert.Equal(Not before, i标准船体(34).产地(0))
    End Sub
End Class
