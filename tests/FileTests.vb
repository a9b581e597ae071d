''' <summary>
''' Choosing the exe, sorting, saving, saving as, refreshing, exporting and the About box.
''' </summary>
Public Class FileTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit disposes each test's instance once the test ends, so Quit here resets the shared
    ''' forms, data and dialog queues before the next test starts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Editor.Quit()
    End Sub

    <Fact>
    Public Sub ChoosingTheExeReadsItWithItsArchivesAndStoresItInTheIni()
        Dim exePath As String = Editor.NewGame()
        ' Start is called without a path, so the INI is never written, and the file dialog the
        ' editor opens takes this queued path.
        Editor.Answers.Enqueue(exePath)
        Editor.Start()
        Assert.Equal(exePath, mINI.getinistring("PATH", "LORNENEX"))
        ' The name of ship 3 is 舰名(3 Mod 11) followed by 3 + 1, as GameFolder writes it.
        Assert.Equal("飛龍4", i内置舰船(3).名称)
        ' GameFolder writes 39, 6, 33 and 9 pictures into the four archives.
        Assert.Equal({39, 6, 33, 9}, {StlShip.itemcount, Gun.itemcount, DeckScrn.itemcount, DeckShip.itemcount})
        ' Sailor 0 gets 名(0) & "0" and 姓(0); 教名(0) is empty, so only two parts are joined.
        Assert.Equal("約翰0·德雷克", 海员名(0, 2))
    End Sub

    <Fact>
    Public Sub NamesComeFromNameDk4WhenTheCustomNameFlagIsOn()
        Dim exePath As String = Editor.NewGame()
        Dim b() As Byte = File.ReadAllBytes(exePath)
        b(&H109FE7) = &HC1
        File.WriteAllBytes(exePath, b)
        Editor.Start(exePath, "内置舰船")
        ' Name.dk4 gives sailor 0 the names 水手0, 教名 (because 0 Mod 3 = 0) and 自定0, joined with the
        ' given name first.
        Assert.Equal("水手0·教名·自定0", 海员名(0, 2))
        ' The captain byte of ship 3 is 3 × 11 Mod 237 = 33, so column 3 of row 3 shows the given
        ' name of sailor 33 from Name.dk4.
        Assert.Equal("水手33·自定33", Lvw.Items("3").SubItems(3).Text & "·" & 海员姓氏(33))
    End Sub

    <Fact>
    Public Sub AHeaderSortsAscendingThenDescendingThenBack()
        Editor.Start(Editor.NewGame(), "大炮")
        Dim order As Func(Of String) = Function() String.Join("", Lvw.Items.Cast(Of ListViewItem).Select(Function(it) it.Name))
        ' Column 4 holds each cannon's mov stub value, 3 + 2 × ((c + 1) Mod 6). That gives 5, 7,
        ' 9, 11, 13 and 3, so cannon 5 sorts first.
        Header(4)
        Assert.Equal("501234", order())
        Header(4)
        Assert.Equal("432105", order())
        ' A third click goes back to record order.
        Header(4)
        Assert.Equal("012345", order())
    End Sub

    <Fact>
    Public Sub SaveWritesOnlyWhenSomethingChanged()
        Dim exePath As String = Editor.NewGame()
        Dim f As frmMain = Editor.Start(exePath, "大炮")
        Dim before() As Byte = File.ReadAllBytes(exePath)
        f.btnSave.PerformButtonClick()
        Pump()
        ' With nothing edited, saving only reports this and leaves the exe byte for byte as it
        ' was.
        Assert.Contains("未发现任何改动！", Editor.Seen.Last)
        Assert.Equal(before, File.ReadAllBytes(exePath))
        Pick(2)
        Edit(Forms.frm大炮.num威力, 8)
        f.btnSave.PerformButtonClick()
        Pump()
        Assert.Contains("保存完毕！", Editor.Seen.Last)
        Dim after() As Byte = File.ReadAllBytes(exePath)
        ' 威力 of cannon 2 sits 17 bytes into its 19-byte record, and only that one byte of the file
        ' changes.
        Assert.Equal(8, after(&H16EFF0 + 19 * 2 + 17))
        Assert.Equal(1, Enumerable.Range(0, after.Length).Count(Function(i) after(i) <> before(i)))
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheNewFileThatLaterSavesAndRefreshesUse()
        Dim exePath As String = Editor.NewGame()
        Dim copy As String = Path.Combine(Path.GetDirectoryName(exePath), "copy.exe")
        Dim f As frmMain = Editor.Start(exePath, "大炮")
        Pick(1)
        Edit(Forms.frm大炮.txt, "新砲")
        Editor.Answers.Enqueue(copy)
        f.mnuSaveAs.PerformClick()
        Pump()
        ' After Save As the editor works on the copy and keeps the in-memory edit, while the first
        ' exe stays unchanged.
        Assert.Equal(copy, GamePath)
        Assert.Equal("新砲", i大炮(1).名称)
        Assert.Equal("加農砲", New c大炮Reader(exePath).Name(1))
        Pick(1)
        Edit(Forms.frm大炮.txt, "後砲")
        ' This save goes to the copy, not to the exe that was first loaded.
        f.btnSave.PerformButtonClick()
        Pump()
        Assert.Equal("後砲", New c大炮Reader(copy).Name(1))
        Assert.Equal("加農砲", New c大炮Reader(exePath).Name(1))
    End Sub

    <Fact>
    Public Sub RefreshDropsUnsavedEdits()
        Dim f As frmMain = Editor.Start(Editor.NewGame(), "大炮")
        Pick(1)
        Edit(Forms.frm大炮.txt, "新砲")
        Assert.Equal("新砲", Lvw.Items("1").SubItems(1).Text)
        ' Refresh reads the exe again, so both the record and its list row go back to the name in
        ' the file.
        f.btnRefresh.PerformClick()
        Pump()
        Assert.Equal("加農砲", i大炮(1).名称)
        Assert.Equal("加農砲", Lvw.Items("1").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub ExportWritesAllSixTables()
        Dim exePath As String = Editor.NewGame()
        Dim text As String = Path.Combine(Path.GetDirectoryName(exePath), "export.xls")
        Dim f As frmMain = Editor.Start(exePath, "大炮")
        Editor.Answers.Enqueue(text)
        f.btnExp.PerformClick()
        Pump()
        Assert.Contains("导出完毕！", Editor.Seen.Last)
        Dim lines() As String = File.ReadAllLines(text, System.Text.Encoding.Default)
        For Each table As String In {"【标准船体】", "【内置舰船】", "【大炮】", "【船舱】", "【船体规格】", "【炮台价格系数】"}
            Assert.Contains(table, lines)
        Next
        ' Hull 3 traced through GameFolder: size 3 \ 10 = 0, then 发展要求 (21 Mod 90) × 10 = 210,
        ' cost 1000 + 519 and durability 60 + 111. The origin byte is 138 Mod 128 = 10 = binary
        ' 1010, which reads low bit first as ×○×○×××.
        Assert.Contains("3" & vbTab & "克拉克" & vbTab & "小型" & vbTab & "210" & vbTab & "1519" & vbTab & "171" & vbTab & "×" & vbTab & "○" & vbTab & "×" & vbTab & "○" & vbTab & "×" & vbTab & "×" & vbTab & "×", lines)
        ' In the row for ship 3, the hull is 3 Mod 39 = 3, captain 33 is named 名(33 Mod 13) &
        ' "33", and the cannon is 3 Mod 6 = 3.
        Assert.Contains(lines, Function(l) l.StartsWith(String.Join(vbTab, {"3", "飛龍4", "克拉克", "亨利33", "7180", "3", "3", "1", "3", "79/159", "重砲x77", "□", "", "△↑↗", "×", "○", "×", "×", "○", "×", "171"})))
        ' Cannon 3 has price (4 + 15) × 20 = 380 and range 11, then 威力 5, 杀伤力 14 and 燃烧率 31.
        Assert.Contains(String.Join(vbTab, {"3", "重砲", "300", "380", "11", "5", "14", "31"}), lines)
        Assert.Contains(String.Join(vbTab, {"4", "船艙", "", "○", "", ""}), lines)
        ' Row 2 of 船体规格 takes element 2 of the 水手, 耐久 and 减值 tables.
        Assert.Contains(String.Join(vbTab, {"2", "大型", "8", "15", "10"}), lines)
        ' Price factor 5 is the UShort 1 + 5 × 2.
        Assert.Contains(String.Join(vbTab, {"5", "11"}), lines)
    End Sub

    <Fact>
    Public Sub AboutShowsTitleAndVersion()
        Dim f As frmMain = Editor.Start(Editor.NewGame(), "大炮")
        f.mnuAbout.PerformClick()
        Pump()
        Assert.Contains("大4MOD舰船编辑器" & vbCrLf & "版本 ", Editor.Seen.Last)
    End Sub

    ''' <summary>
    ''' Reads the cannon names of an exe file on disk.
    ''' </summary>
    Private Class c大炮Reader
        Private b() As Byte
        Sub New(ByVal p As String)
            ' The file is read once here, so each check made after a save builds a new reader.
            b = File.ReadAllBytes(p)
        End Sub
        Function Name(ByVal i As Integer) As String
            ' Names are the first 15 bytes of the 19-byte records that start at &H16EFF0.
            Return mChar.Big5ToGB(b, &H16EFF0 + 19 * i, 15)
        End Function
    End Class
End Class
