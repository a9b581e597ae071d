<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Start, the INI and the archives beside the exe.
''' </summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Each test in this class starts the editor itself, so quitting here ensures the next test's
    ''' Start begins without a running editor.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Editor.Quit()
    End Sub

    <Fact>
    Public Sub FirstStartMakesTheIniAndTheNextStartChoosesTheLastView()
        Dim exePath As String = Editor.NewGame()
        Editor.Answers.Enqueue("")
        Dim f As frmMain = Editor.Start()
        ' After the first start the INI holds just the PATH and CONFIG sections, with LORNENEX and
        ' LASTVIEW both empty, in this order.
        Assert.Equal({"[PATH]", "LORNENEX=", "[CONFIG]", "LASTVIEW="}, File.ReadAllLines(myModule.ini))
        Assert.Equal(1, Editor.Seen.Count)
        Editor.Quit()
        ' With the game path written, the next start can load it; clicking 大炮 before quitting is
        ' expected to be saved as LASTVIEW, so the third start reopens that view.
        mINI.writeinistring("PATH", "LORNENEX", exePath)
        f = Editor.Start()
        f.obj大炮.PerformClick()
        Editor.Quit()
        f = Editor.Start()
        Assert.True(f.obj大炮.Checked)
        Assert.Equal("大炮", myModule.SelectedObject)
        Assert.Equal(6, Global.DordaFen.My.MyProject.Forms.frmLvw.lvw.Items.Count)
    End Sub
End Class
