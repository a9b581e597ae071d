''' <summary>
''' The 内置舰船 view: its list, its edits and its cabin slots.
''' </summary>
Public Class ShipTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Editor.Quit()
    End Sub

    Private Function Row(ByVal i As Integer, ByVal ParamArray cols() As Integer) As String()
        Return cols.Select(Function(c) Lvw.Items(CStr(i)).SubItems(c).Text).ToArray
    End Function

    <Fact>
    Public Sub ListsFourTabsWithComputedColumnsAndEditsEverySelectedShip()
        Editor.Start(Editor.NewGame(), "内置舰船")
        Assert.Equal(107, Lvw.Items.Count)
        Assert.Equal(4, Forms.frmLvw.tab.TabCount)
        ' Ship 3: hull 3 (cost 1519), sails 3, 8 and 13, equipment bits 5 to 7, cannon 3, and 3 gun
        ' decks, 3 food holds, 3 cargo holds and 1 crew room among its cabins.
        Assert.Equal({"克拉克", "亨利33", "7180", "3", "3", "1", "3", "79/159", "重砲x77", "□", "", "△↑↗", "×", "○", "×", "×", "○", "×", "171"},
                     Row(3, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20))
        Assert.True(Lvw.Columns(4).Width > 0 AndAlso Lvw.Columns(5).Width = 0)
        Forms.frmLvw.tab.SelectedIndex = 2
        Pump()
        Assert.True(Lvw.Columns(15).Width > 0 AndAlso Lvw.Columns(4).Width = 0)
        Pick(3, 4)
        With Forms.frm内置舰船
            Assert.Equal(4, .cbo船体.Value)
            Assert.NotNull(.pic.Image)
            Assert.NotNull(CType(.pic.Controls("pic舱室9"), PictureBox).Image)
            Edit(.txt, "新艦")
            Edit(.cbo船体, 25)
            Edit(.cbo大炮, 5)
            Edit(.cbo帆1, 2)
            Edit(.chk上帆0, False)
            Edit(.chk装备2, True)
        End With
        For Each i As Integer In {3, 4}
            With i内置舰船(i)
                Assert.Equal("新艦", .名称)
                Assert.Equal(25, .船体)
                Assert.Equal(5, .大炮)
                Assert.True(.有帆(1) AndAlso .四角帆(1))
                Assert.False(.上帆(0))
                Assert.True(.装甲Ⅰ)
            End With
        Next
        Assert.Equal({"新艦", "雙桅船2", "□↗", "○", "200"}, Row(3, 1, 2, 12, 19, 20))
        Assert.Equal("巨砲x77", Row(3, 10)(0))
        Assert.NotEqual("7180", Row(3, 4)(0))
        Assert.Equal(New String() {"新艦"}, Row(4, 1))
    End Sub

    <Fact>
    Public Sub CabinDropsKeepTheLimits()
        Editor.Start(Editor.NewGame(), "内置舰船")
        Pick(3)
        Dim ci As c内置舰船 = i内置舰船(3)
        ' 货舱 up to 6: three empty slots take it, a fourth drop is refused.
        For Each slot As Integer In {23, 25, 27, 11}
            Drop(slot, 10)
        Next
        Assert.Equal({10, 10, 10, 7}, {23, 25, 27, 11}.Select(Function(k) ci.舱室(k)))
        Assert.Equal("6", Lvw.Items("3").SubItems(6).Text)
        ' 炮台 up to 4: it has 3.
        Drop(24, 8)
        Drop(26, 8)
        Assert.Equal({8, 10}, {24, 26}.Select(Function(k) ci.舱室(k)))
        Assert.Equal("4", Lvw.Items("3").SubItems(8).Text)
        Assert.Equal("重砲x101", Lvw.Items("3").SubItems(10).Text)
        ' 水兵室 up to 4: it has 1.
        For Each slot As Integer In {30, 26, 23, 27}
            Drop(slot, 7)
        Next
        Assert.Equal({7, 7, 7, 10}, {30, 26, 23, 27}.Select(Function(k) ci.舱室(k)))
        ' Each special shell once: it has 16, 18, 20 and 14.
        Drop(13, 16)
        Assert.Equal(23, ci.舱室(13))
        Drop(13, 13)
        Assert.Equal(13, ci.舱室(13))
        Assert.Equal("○", Lvw.Items("3").SubItems(21).Text)
        ' A sail slot marks the sail present.
        Drop(1, 5)
        Assert.Equal(5, ci.舱室(1))
        Assert.Equal("△↗", Lvw.Items("3").SubItems(12).Text)
        Assert.Equal(1, Forms.frm内置舰船.cbo帆1.Value)
        ' Ship 1 has one food hold, at slot 9: it stays unless 允许无粮舱.
        Pick(1)
        Drop(9, 10)
        Assert.Equal(9, i内置舰船(1).舱室(9))
        i扩展.允许无粮舱 = True
        Drop(9, 10)
        Assert.Equal(10, i内置舰船(1).舱室(9))
        Assert.Equal("0", Lvw.Items("1").SubItems(5).Text)
    End Sub
End Class
