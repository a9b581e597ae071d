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
        ' Pump lets the tab-change handling run before the widths are checked; the second tab
        ' hides column 5 and shows columns 6 and 12.
        Forms.frmLvw.tab.SelectedIndex = 1
        Pump()
        Assert.Equal(0, Lvw.Columns(5).Width)
        Assert.True(Lvw.Columns(12).Width > 0)
        Assert.Equal("北海", Lvw.Columns(6).Text)
        ' Two hulls are picked, so every edit below is expected to land on both rows 2 and 3.
        Pick(2, 3)
        With Forms.frm标准船体
            Edit(.txt, "新船")
            Edit(.cbo, 3)
            ' 1235 is stored as 123 and listed as 1230: the value is kept in tens, with the last
            ' digit dropped.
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
        ' Hull 1 was not picked and keeps its name.
        Assert.Equal("輕帆船", i标准船体(1).名称)
        ' A typed number keeps its first digits, though they are not yet a multiple of 10.
        Type(Forms.frm标准船体.num发展要求, "250")
        ' Both hulls still picked, 2 and 3, get the same partial value.
        Assert.Equal({25, 25}, {CInt(i标准船体(2).发展要求), CInt(i标准船体(3).发展要求)})
    End Sub

    <Fact>
    Public Sub 标准船体HiddenHullsTakeAreasOnlyWith可造隐藏船体()
        Editor.Start(Editor.NewGame(), "标准船体")
        Pick(35)
        Dim before As Boolean = i标准船体(35).产地(0)
        ' With 可造隐藏船体 off, the area 0 box is disabled for hidden hull 35.
        Assert.False(Forms.frm标准船体.chk0.Enabled)
        i扩展.可造隐藏船体 = True
        Pick(34, 35)
        ' Setting the box to the opposite of hull 35's value writes that value to both picked
        ' hulls, whatever hull 34 held before.
        Edit(Forms.frm标准船体.chk0, Not before)
        Assert.Equal(Not before, i标准船体(35).产地(0))
        Assert.Equal(Not before, i标准船体(34).产地(0))
    End Sub
End Class

''' <summary>
''' The 大炮, 船舱, 船体规格, 炮台价格系数 and 扩展 views.
''' </summary>
Public Class MoreViewTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Editor.Quit()
    End Sub

    <Fact>
    Public Sub 标准船体InteriorPictureIsChosenWith自定义内景图()
        Dim f As frmMain = Editor.Start(Editor.NewGame(), "扩展")
        Edit(Forms.frm扩展.chk自定义内景图, True)
        Assert.True(i扩展.自定义内景图)
        ' Turning the switch on is expected to give hulls a picture index at once, as these four
        ' hulls show.
        Assert.Equal({3, 4, 0, 3}, {20, 21, 5, 38}.Select(Function(i) CInt(i标准船体(i).自定义内景图)))
        f.obj标准船体.PerformClick()
        Pump()
        Pick(20)
        With Forms.frm标准船体
            ' The interior picture chooser sits on the second tab; Pump lets the tab switch finish
            ' before its visibility is checked.
            .tab.SelectedIndex = 1
            Pump()
            Assert.True(.cbo内景图.Visible)
            Assert.Equal(3, .cbo内景图.Value)
            Edit(.cbo内景图, 7)
            Assert.Equal(7, i标准船体(20).自定义内景图)
            ' The chosen picture is drawn at 536 by 360.
            Assert.Equal(New Drawing.Size(536, 360), .pic内景图.Image.Size)
        End With
    End Sub

    <Fact>
    Public Sub 大炮EditsKeepRequirementsAscending()
        Editor.Start(Editor.NewGame(), "大炮")
        Pick(3)
        With Forms.frm大炮
            Edit(.txt, "一二三四五六七八九十")
            ' Raising cannon 3 to 700 also lifts cannon 4 to 700; lowering it to 50 pulls cannon 2
            ' down from 100 to 50, so the list never descends.
            Edit(.num武装度要求, 700)
            Assert.Equal({0, 0, 100, 700, 700, 1000}, i大炮.Select(Function(c) c.武装度要求))
            Edit(.num武装度要求, 50)
            Assert.Equal({0, 0, 50, 50, 700, 1000}, i大炮.Select(Function(c) c.武装度要求))
            Edit(.num价格, 1010)
            ' Range choice 0 corresponds to the 射程Type value &H4685B0 asserted below.
            Edit(.cbo, 0)
            Edit(.num威力, 9)
            Edit(.num杀伤力, 30)
            Edit(.num燃烧率, 40)
        End With
        With i大炮(3)
            ' The name keeps the 15 bytes before the stats: 7 characters and its terminator.
            Assert.Equal("一二三四五六七", .名称)
            Assert.Equal(50, .价格)
            Assert.Equal(&H4685B0, .射程Type)
            Assert.Equal({9, 30, 40}, {.威力, .杀伤力, .燃烧率}.Select(Function(b) CInt(b)))
        End With
        Assert.Equal({"一二三四五六七", "50", "1000", "3", "9", "30", "40"}, Enumerable.Range(1, 7).Select(Function(c) Lvw.Items("3").SubItems(c).Text))
        Assert.Equal("50", Lvw.Items("2").SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub 船舱EditsSkillsButPost17KeepsItsOwn()
        Editor.Start(Editor.NewGame(), "船舱")
        Pick(1)
        Edit(Forms.frm船舱.txt, "新艙")
        Assert.Equal("新艙", i船舱(1).名称)
        ' The new name also shows in the 内置舰船 panel's cabin label, as index, dash, name.
        Assert.Equal("1-新艙", Forms.frm内置舰船.ip(1).Text)
        ' With cabins 4 and 1 picked, the skill edits reach cabin 1 only; cabin 4 keeps skill 11
        ' and requirement 32, and its skill column stays empty.
        Pick(4, 1)
        Edit(Forms.frm船舱.cbo对应技能, 7)
        Edit(Forms.frm船舱.num, 90)
        Assert.Equal({7, 90}, {i船舱(1).对应技能, i船舱(1).技能值要求})
        Assert.Equal({11, 32}, {i船舱(4).对应技能, i船舱(4).技能值要求})
        ' Skill 7 is listed as 交涉.
        Assert.Equal({"交涉", "90"}, {Lvw.Items("1").SubItems(4).Text, Lvw.Items("1").SubItems(5).Text})
        Assert.Equal("", Lvw.Items("4").SubItems(4).Text)
    End Sub

    <Fact>
    Public Sub 船体规格And炮台价格系数EditTheirValues()
        Dim f As frmMain = Editor.Start(Editor.NewGame(), "船体规格")
        Pick(2)
        With Forms.frm船体规格
            Edit(.num每根桅杆需要水手, 12)
            Edit(.num每层装甲提高耐久, 18)
            Edit(.num帆性能减值, 7)
        End With
        Assert.Equal({12, 18, 7}, {i船体规格(2).每根桅杆需要水手, i船体规格(2).每层装甲提高耐久, i船体规格(2).帆性能减值})
        Assert.Equal({"12", "18", "7"}, {2, 3, 4}.Select(Function(c) Lvw.Items("2").SubItems(c).Text))
        ' Pump lets the view switch finish before row 4 is picked.
        f.obj炮台价格系数.PerformClick()
        Pump()
        Pick(4)
        Edit(Forms.frm炮台价格系数.num, 321)
        ' The stored coefficient is read through CInt and listed as text in column 1.
        Assert.Equal(321, CInt(i炮台价格系数(4).价格系数))
        Assert.Equal("321", Lvw.Items("4").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub 扩展SwitchesAndLimitsAreWrittenAndReadBack()
        Dim f As frmMain = Editor.Start(Editor.NewGame(), "扩展")
        Dim x As frm扩展 = Forms.frm扩展
        Dim boxes() As CheckBox = {x.chk可造隐藏船体, x.chk电脑会买隐藏船体, x.chk显示隐藏船体图标, x.chk巨型船体可改造尾帆,
                                   x.chk巨型船体可改造炮台, x.chk允许无粮舱, x.chk白刃战杀伤公式调整, x.chk炮战不减最大耐久}
        ' The switches are read in the same order as the boxes array, so both pair up index by
        ' index.
        Dim read As Func(Of Boolean()) = Function() {i扩展.可造隐藏船体, i扩展.电脑会买隐藏船体, i扩展.显示隐藏船体图标, i扩展.巨型船体可改造尾帆,
                                                     i扩展.巨型船体可改造炮台, i扩展.允许无粮舱, i扩展.白刃战杀伤公式调整, i扩展.炮战不减最大耐久}
        Assert.All(read(), Sub(b) Assert.False(b))
        For Each b As CheckBox In boxes
            Edit(b, True)
        Next
        Edit(x.num水兵室上限, 6)
        Edit(x.num炮台上限, 5)
        Assert.All(read(), Sub(b) Assert.True(b))
        ' 门数上限 reads 120, although this test never edits it.
        Assert.Equal({6, 5, 120}, {CInt(i扩展.水兵室上限), CInt(i扩展.炮台上限), CInt(i扩展.门数上限)})
        For Each b As CheckBox In boxes
            ' Unchecking without Edit changes only the boxes; reopening the view reloads the
            ' stored true values and checks all eight again.
            b.Checked = False
        Next
        f.obj扩展.PerformClick()
        Pump()
        Assert.All(boxes, Sub(b) Assert.True(b.Checked))
        For Each b As CheckBox In boxes
            Edit(b, False)
        Next
        Assert.All(read(), Sub(b) Assert.False(b))
        ' The extended range types: off leaves two, and cannons on them fall back to the first.
        Edit(x.num射程0, 9)
        ' The value is stored under the first range type, used as the key into i扩展.
        Assert.Equal(9, i扩展(i扩展.射程Type(0)))
        Edit(x.chk扩展射程类型, False)
        Assert.Equal(2, i扩展.射程Type.Length)
        ' Cannons whose range type is no longer listed fall back to &H4685B0.
        Assert.Equal({&H4685B6, &H4685B0, &H4685B0, &H4685B0, &H4685B0, &H4685B0}, i大炮.Select(Function(c) c.射程Type))
        Assert.False(x.num射程3.Enabled)
        ' Turning it back on restores six types, and the 大炮 chooser gets one item per type.
        Edit(x.chk扩展射程类型, True)
        Assert.Equal(6, i扩展.射程Type.Length)
        Assert.Equal(6, Forms.frm大炮.cbo.Items.Count)
        ' The custom food-hold capacity.
        Edit(x.chk自定义容量, True)
        Edit(x.num自定义容量, 250)
        Assert.True(i扩展.支持自定义粮舱容量)
        ' The capacity is also written as an int at &HA8464, and the byte at &H4E4F4 reads 2.
        Assert.Equal({250, 250, 2}, {i扩展.自定义粮舱容量, mBinary.ReadInt(&HA8464), CInt(mBinary.ReadByte(&H4E4F4))})
        ' Typed, its first digit is below the minimum of 100.
        Type(x.num自定义容量, "320")
        ' The whole typed 320 is stored once the typing ends.
        Assert.Equal(320, i扩展.自定义粮舱容量)
        Edit(x.chk自定义容量, False)
        Assert.False(i扩展.支持自定义粮舱容量)
    End Sub
End Class
