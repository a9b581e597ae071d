''' <summary>
''' Rules that the jobs rest on: the LS archives, the INI and the armour marks.
''' </summary>
Public Class RuleTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Editor.Quit()
    End Sub

    <Fact>
    Public Sub AnArchiveGivesItsCompressedAndItsStoredEntries()
        ' Both are packed DIBs. LS compresses even entry 0 and stores odd entry 1 as it is, which
        ' is what the length checks below depend on.
        Dim a() As Byte = GameFolder.GameFolder.Pb(20, 10, 1)
        Dim b() As Byte = GameFolder.GameFolder.Pb(8, 8, 2)
        Dim p As String = Path.GetTempFileName()
        File.WriteAllBytes(p, GameFolder.GameFolder.LS(New List(Of Byte()) From {a, b}))
        Dim ls As New cLs(p)
        Assert.Equal(2, ls.itemcount)
        Assert.True(ls.srclen(0) < ls.dstlen(0))
        Assert.Equal(ls.srclen(1), ls.dstlen(1))
        Assert.Equal(a, ls.item(0))
        Assert.Equal(b, ls.item(1))
        ' An index past the last entry gives Nothing.
        Assert.Null(ls.item(2))
        ' The DIB becomes a whole BMP that the image loader opens at 20 × 10.
        Assert.Equal(New Drawing.Size(20, 10), Drawing.Image.FromStream(New MemoryStream(mBitmap.PbToBmp(ls, 0))).Size)
    End Sub

    <Fact>
    Public Sub TheIniReplacesAKeyInItsSectionAndAddsWhatIsMissing()
        myModule.ini = Path.GetTempFileName()
        File.WriteAllLines(myModule.ini, {"[PATH]", "LORNENEX = a.exe", "[CONFIG]", "LASTVIEW=大炮"})
        mINI.writeinistring("PATH", "LORNENEX", "b.exe")
        mINI.writeinistring("PATH", "OTHER", "1")
        mINI.writeinistring("NEW", "KEY", "2")
        ' The key is found even though it was written with spaces around "=", and it is rewritten
        ' without them. A new key goes to the end of its section, and a new section goes to the
        ' end of the file.
        Assert.Equal({"[PATH]", "LORNENEX=b.exe", "OTHER=1", "[CONFIG]", "LASTVIEW=大炮", "[NEW]", "KEY=2"}, File.ReadAllLines(myModule.ini))
        ' Sections and keys match whatever their case, and a missing key gives an empty string.
        Assert.Equal("大炮", mINI.getinistring("config", "lastview"))
        Assert.Equal("", mINI.getinistring("CONFIG", "OTHER"))
    End Sub

    <Fact>
    Public Sub ArmourMarksCountTheLayersAndSortInThatOrder()
        Editor.Start(Editor.NewGame(), "内置舰船")
        Pick(6)
        Edit(Forms.frm内置舰船.chk装备2, True)
        Edit(Forms.frm内置舰船.chk装备3, True)
        Pick(9)
        Edit(Forms.frm内置舰船.chk装备2, True)
        ' Two checked layers show ◎ and one shows ○, while ship 3, left as GameFolder wrote it,
        ' shows ×.
        Assert.Equal({"◎", "○", "×"}, {6, 9, 3}.Select(Function(i) Lvw.Items(CStr(i)).SubItems(19).Text))
        Forms.frmLvw.tab.SelectedIndex = 2
        Header(19)
        ' The second click sorts descending, so ◎ comes first and × falls on the last of the 107
        ' rows.
        Header(19)
        Assert.Equal("◎", Lvw.Items(0).SubItems(19).Text)
        Assert.Equal("×", Lvw.Items(106).SubItems(19).Text)
    End Sub
End Class
