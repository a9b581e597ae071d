' Main editor window: it loads a game executable from a path kept in an INI file, reads the whole
' file into the in-memory stream exe, parses its objects and the resource files next to it, and
' shows the view for the object picked on the toolbar. Load runs InitializeINI before any INI
' read, restores the last view, then calls FindExe, which either loads the file through ExeFound
' or opens a file picker through btnDir and LoadExe. All edits go to exe and reach disk only
' through Save or Save As. GamePath, SelectedObject, exe and mINI are shared by every handler
' here.
Imports System.IO  '输入/输出支持
Imports System.Diagnostics  '系统诊断
Imports System.Text  '文本

Partial Friend Class frmMain

#Region "Load"
    ''' <summary>
    ''' The INI file must exist before its keys are read, so InitializeINI runs first. Restoring the
    ''' view clicks the toolbar button, which runs obj_Click; that handler checks the button, writes
    ''' LASTVIEW back and calls ShowObj before any executable has been read.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()  '加载窗体
        InitializeINI()  '初始化INI
        SelectedObject = mINI.getinistring("CONFIG", "LASTVIEW")  '上次查看的对象
        For Each obj As ToolStripButton In tool.Items
            ' Button names are "obj" plus the object name. An empty or unmatched LASTVIEW clicks
            ' nothing and leaves no view selected.
            If obj.Name = "obj" & SelectedObject Then obj.PerformClick()  '获取上次查看的对象
        Next
        ' The key holds the full path of the executable. It is empty until a file has been picked,
        ' and in that case FindExe falls through to the picker.
        GamePath = mINI.getinistring("PATH", "LORNENEX")  '设置游戏路径
        FindExe()  '查找游戏可执行文件
    End Sub
    Public Sub LoadForm()
        Dim frm标 As New frmLvw
        Dim frm扩 As New frm扩展
    End Sub
    Public Sub InitializeINI()
        ' Keys are written only when the file is new, so an existing INI file is left as it is.
        ' Closing the stream that File.Create returns frees the file before mINI writes to it.
        If File.Exists(ini) = False Then
            File.Create(ini).Close()  '创建INI文件
            mINI.writeinistring("PATH", "LORNENEX", "")  '写入INI
            mINI.writeinistring("CONFIG", "LASTVIEW", "")  '写入INI
        End If
    End Sub
    Public Sub FindExe()
        ' The button shows the parent folder and file name. For example, C:\Games\X\game.exe shows
        ' as "X\game.exe". A missing file clicks btnDir, which starts LoadExe.
        If File.Exists(GamePath) Then  '找到DK4MOD可执行文件
            Dim fi As New System.IO.FileInfo(GamePath)
            btnDir.Text = fi.Directory.Name & "\" & fi.Name
            ExeFound()  '找到游戏可执行文件
        Else
            btnDir.PerformClick()  '指定路径
        End If
    End Sub
    Public Sub ExeFound()
        ' Each call rereads the file from disk, so Refresh drops unsaved changes held in exe. The
        ' steps run in order: parsing fills the data that InitializeControl and ShowObj read.
        ' Save, Save As and Export become visible only here.
        exe = New IO.MemoryStream(File.ReadAllBytes(GamePath))
        ReadExeObj()  '读取可执行文件对象
        ReadResource()  '读取资源
        InitializeControl()  '初始化控件
        ShowObj(True)  '显示对象
        btnRefresh.Visible = True  '刷新按钮
        btnSave.Visible = True  '保存按钮
        btnExp.Visible = True  '导出按钮
    End Sub
    Public Sub ReadExeObj()
        ' i扩展 is built first because its 自定义海员姓名 flag decides which crew-name reader runs. When
        ' the flag is set, Name.dk4 from the executable's folder is loaded into npc before
        ' c海员名_自定义 reads it.
        i扩展 = New c扩展
        c标准船体.ReadAll()
        c内置舰船.ReadAll()
        c大炮.ReadAll()
        c船舱.ReadAll()
        c船体规格.ReadAll()
        c炮台价格系数.ReadAll()
        c海域.ReadAll()
        If i扩展.自定义海员姓名 Then
            npc = New IO.MemoryStream(File.ReadAllBytes(Directory.GetParent(GamePath).FullName & "\" & "Name.dk4"))
            c海员名_自定义.ReadAll()
        Else
            c海员名.ReadAll()
        End If
        c职务名.ReadAll()
        c技能名.ReadAll()
    End Sub
    Public Sub ReadResource()
        ' The four resource files are read from the same folder as the executable.
        StlShip = New cLs(Directory.GetParent(GamePath).FullName & "\" & "StlShip.dk4")
        Gun = New cLs(Directory.GetParent(GamePath).FullName & "\" & "Gun.dk4")
        DeckScrn = New cLs(Directory.GetParent(GamePath).FullName & "\" & "DeckScrn.dk4")
        DeckShip = New cILNK(Directory.GetParent(GamePath).FullName & "\" & "DeckShip.dk4")
    End Sub
    Public Sub InitializeControl()
        frmLvw.InitializeControl()
        frm标准船体.InitializeControl()
        frm内置舰船.InitializeControl()
        frm大炮.InitializeControl()
        frm船舱.InitializeControl()
        frm扩展.InitializeControl()
    End Sub  '初始化控件
    Public Sub ShowObj(Optional ByVal RefreshOnly As Boolean = False)
        ' With RefreshOnly, only the form already on screen is filled again. Otherwise the other
        ' form is hidden and the chosen one is shown and set up. Six objects share frmLvw, while
        ' 扩展 uses frm扩展. Any other value, such as an empty string, only hides objAddr.
        objAddr.Visible = False
        If RefreshOnly Then  '仅刷新
            Select Case SelectedObject
                Case "标准船体", "内置舰船", "大炮", "船舱", "船体规格", "炮台价格系数"
                    frmLvw.SetItem()
                Case "扩展"
                    frm扩展.GetInfo()
            End Select
        Else
            Select Case SelectedObject
                Case "标准船体", "内置舰船", "大炮", "船舱", "船体规格", "炮台价格系数"
                    frm扩展.Hide()
                    With frmLvw
                        ShowForm(frmLvw)
                        .SetEdit()
                    End With
                Case "扩展"
                    frmLvw.Hide()
                    With frm扩展
                        ShowForm(frm扩展)
                        .GetInfo()
                    End With
            End Select
        End If
    End Sub  '显示对象
#End Region

#Region "Menu、ToolBar"
    Private Sub mnu_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles mnuExit.Click, mnuAbout.Click, mnuSaveAs.Click

        If sender Is mnuExit Then
            Me.Close()

        ElseIf sender Is mnuAbout Then
            frmAbout.ShowDialog()

        ElseIf sender Is mnuSaveAs Then
            ' The copy becomes the current GamePath and is reloaded, so later saves go to the
            ' copy. Unlike LoadExe, this path is not written to the INI file.
            Dim sfd As New SaveFileDialog
            With sfd
                .Filter = "exe文件|*.exe"  '过滤器
                .InitialDirectory = GamePath  '初始目录
                If .ShowDialog = DialogResult.OK Then
                    File.WriteAllBytes(.FileName, exe.ToArray)  '保存可执行文件
                    Dim str As String = "保存完毕！" & vbCrLf
                    MsgBox(str, MsgBoxStyle.Information, Me.Text)
                    GamePath = .FileName
                    FindExe()  '对改动的可执行文件进行操作
                End If
            End With
        End If

    End Sub
    Private Sub obj_Click(ByVal sender As System.Windows.Forms.ToolStripButton, ByVal e As System.EventArgs) Handles obj标准船体.Click, obj内置舰船.Click, obj大炮.Click, obj船舱.Click, obj船体规格.Click, obj炮台价格系数.Click, obj扩展.Click

        ' Clicking the button that is already checked only refreshes the view. Any other click
        ' checks the sender and unchecks all other buttons, so the buttons act as a single-choice
        ' group.
        If sender.Checked Then
            ShowObj(True)
        Else
            For Each obj As ToolStripButton In tool.Items
                With obj
                    If obj Is sender Then
                        .Checked = True
                        ' Substring(3) strips the "obj" prefix, so obj大炮 becomes 大炮. That same
                        ' string is the LASTVIEW value and the case key in ShowObj.
                        SelectedObject = .Name.Substring(3) '记录当前查看的对象
                        mINI.writeinistring("CONFIG", "LASTVIEW", SelectedObject)
                    Else
                        .Checked = False
                    End If
                End With
            Next
            ShowObj()  '显示对象
        End If

    End Sub
    Private Sub btn_Click(ByVal sender As System.Windows.Forms.ToolStripButton, ByVal e As System.EventArgs) Handles btnDir.Click, btnRefresh.Click, btnExp.Click

        If sender Is btnDir Then
            ' BeginInvoke posts LoadExe to the message loop. When FindExe triggers it during Load,
            ' the file picker opens only after Load has returned.
            BeginInvoke(New MethodInvoker(AddressOf LoadExe))  '加载可执行文件
        ElseIf sender Is btnRefresh Then
            ExeFound()  '找到游戏可执行文件
        ElseIf sender Is btnExp Then
            ' The export builds one string, table by table: a header row, then one row per entry.
            ' Cells are joined by tabs and each row ends with CRLF. For example, the 13 header
            ' cells give 12 tabs and then a line break.
            Dim str As String = "感谢您使用大4MOD舰船编辑器！" & vbCrLf
            str &= "================================================================" & vbCrLf
            str &= "【标准船体】" & vbCrLf
            ' The first header is blank because each data row starts with its index l.
            Dim strs() As String = {"", "标准船体", "规格", "发展要求", "成本", "耐久", "北海", "地中海", "非洲", "印度洋", "东南亚", "东亚", "新大陆"}
            For l As Integer = 0 To UBound(strs)
                str &= strs(l) & If(l < UBound(strs), vbTab, vbCrLf)
            Next
            For l As Integer = 0 To UBound(i标准船体)
                With i标准船体(l)
                    ' 发展要求 is shown multiplied by 10. The seven sea-area flags are read by
                    ' indexing the entry itself with 0 to 6.
                    Dim objs() As Object = {l, 标准船体(l), 船体规格(.规格), .发展要求 * 10, .成本, .耐久, Bool(i标准船体(l)(0)), Bool(i标准船体(l)(1)), Bool(i标准船体(l)(2)), Bool(i标准船体(l)(3)), Bool(i标准船体(l)(4)), Bool(i标准船体(l)(5)), Bool(i标准船体(l)(6))}
                    For l_ As Integer = 0 To UBound(objs)
                        str &= objs(l_) & If(l_ < UBound(objs), vbTab, vbCrLf)
                    Next
                End With
            Next
            str &= "================================================================" & vbCrLf
            str &= "【内置舰船】" & vbCrLf
            strs = {"", "内置舰船", "类型", "舰长", "总价", "粮舱", "货舱", "水兵室", "炮台", "水手配备", "炮台配备", "前帆", "主帆", "后帆", _
"首帆", "首炮", "撞角", "尾帆", "尾炮", "装甲", "耐久", _
"木材室", "医务室", "厨房", "娱乐室", "饲养室", "礼拜室", "参谋室", "主计室"}
            For l_ As Integer = 0 To UBound(strs)
                str &= strs(l_) & If(l_ < UBound(strs), vbTab, vbCrLf)
            Next
            For l As Integer = 0 To UBound(i内置舰船)
                ' Slots 0 to 30 are counted by cabin code. Codes 7 to 11 and 13 to 20 are counted,
                ' and any other code is skipped. The 炮台 count also feeds 总价, 水手配备 and 炮台配备, and
                ' the 船舱Ⅻ count (code 11) feeds only 水手配备. For the optional rooms from 木材室 onward,
                ' only whether the count is above zero is shown.
                Dim 水兵室 As Integer = 0, 炮台 As Integer = 0, 粮舱 As Integer = 0, 货舱 As Integer = 0, 船舱Ⅻ As Integer = 0, 木材室 As Integer = 0, 医务室 As Integer = 0, 厨房 As Integer = 0, 娱乐室 As Integer = 0, 饲养室 As Integer = 0, 礼拜室 As Integer = 0, 参谋室 As Integer = 0, 主计室 As Integer = 0
                For l_ As Integer = 0 To 30
                    Select Case i内置舰船(l).舱室(l_)
                        Case 7 : 水兵室 += 1
                        Case 8 : 炮台 += 1
                        Case 9 : 粮舱 += 1
                        Case 10 : 货舱 += 1
                        Case 11 : 船舱Ⅻ += 1
                        Case 13 : 木材室 += 1
                        Case 14 : 医务室 += 1
                        Case 15 : 厨房 += 1
                        Case 16 : 娱乐室 += 1
                        Case 17 : 饲养室 += 1
                        Case 18 : 礼拜室 += 1
                        Case 19 : 参谋室 += 1
                        Case 20 : 主计室 += 1
                    End Select
                Next
                With i内置舰船(l)
                    Dim objs() As Object = {l, 内置舰船(l), 标准船体(.船体), 海员(.舰长, 0), 总价(.船体, .帆(0), .帆(1), .帆(2), .装备, .大炮, 炮台), 粮舱, 货舱, 水兵室, 炮台, 水手配备(.船体, 炮台, .首炮, .尾炮, 船舱Ⅻ, .帆(0), .帆(1), .帆(2), .首帆, .尾帆, 水兵室), 炮台配备(.大炮, 炮台, .首炮, .尾炮), 帆(.帆(0)), 帆(.帆(1)), 帆(.帆(2)), Bool(.首帆), Bool(.首炮), Bool(.撞角), Bool(.尾帆), Bool(.尾炮), Bool(.装甲Ⅰ, .装甲Ⅱ, True), 最大耐久(.船体, .装甲Ⅰ, .装甲Ⅱ), Bool(木材室 > 0), Bool(医务室 > 0), Bool(厨房 > 0), Bool(娱乐室 > 0), Bool(饲养室 > 0), Bool(礼拜室 > 0), Bool(参谋室 > 0), Bool(主计室 > 0)}
                    For l_ As Integer = 0 To UBound(objs)
                        str &= objs(l_) & If(l_ < UBound(objs), vbTab, vbCrLf)
                    Next
                End With
            Next
            str &= "================================================================" & vbCrLf
            str &= "【大炮】" & vbCrLf
            strs = {"", "大炮", "武装度要求", "价格", "射程", "威力", "杀伤力", "燃烧率"}
            For l As Integer = 0 To UBound(strs)
                str &= strs(l) & If(l < UBound(strs), vbTab, vbCrLf)
            Next
            For l As Integer = 0 To UBound(i大炮)
                With i大炮(l)
                    ' 价格 is shown multiplied by 20.
                    Dim objs() As Object = {l, 大炮(l), .武装度要求, .价格 * 20, 射程(.射程Type), .威力, .杀伤力, .燃烧率}
                    For l_ As Integer = 0 To UBound(objs)
                        str &= objs(l_) & If(l_ < UBound(objs), vbTab, vbCrLf)
                    Next
                End With
            Next
            str &= "================================================================" & vbCrLf
            str &= "【船舱】" & vbCrLf
            strs = {"", "船舱", "对应职务", "可进驻", "对应技能", "技能值要求"}
            For l As Integer = 0 To UBound(strs)
                str &= strs(l) & If(l < UBound(strs), vbTab, vbCrLf)
            Next
            ' This loop always writes 23 rows, indices 0 to 22, whatever the length of i船舱. 技能值要求
            ' is left blank when 对应技能 is 11.
            For l As Integer = 0 To 22
                With i船舱(l)
                    Dim objs() As Object = {l, 船舱(l), 职务(CInt(对应职务(l))), Bool(可进驻(l)), 技能(.对应技能), If(.对应技能 = 11, "", .技能值要求)}
                    For l_ As Integer = 0 To UBound(objs)
                        str &= objs(l_) & If(l_ < UBound(objs), vbTab, vbCrLf)
                    Next
                End With
            Next
            str &= "================================================================" & vbCrLf
            str &= "【船体规格】" & vbCrLf
            strs = {"", "船体规格", "每根桅杆需要水手", "每层装甲提高耐久", "帆性能减值"}
            For l As Integer = 0 To UBound(strs)
                str &= strs(l) & If(l < UBound(strs), vbTab, vbCrLf)
            Next
            For l As Integer = 0 To UBound(i船体规格)
                With i船体规格(l)
                    Dim objs() As Object = {l, 船体规格(l), .每根桅杆需要水手, .每层装甲提高耐久, .帆性能减值}
                    For l_ As Integer = 0 To UBound(objs)
                        str &= objs(l_) & If(l_ < UBound(objs), vbTab, vbCrLf)
                    Next
                End With
            Next
            str &= "================================================================" & vbCrLf
            str &= "【炮台价格系数】" & vbCrLf
            ' This table has no name column. The index l is the battery count itself.
            strs = {"炮台数量", "价格系数"}
            For l As Integer = 0 To UBound(strs)
                str &= strs(l) & If(l < UBound(strs), vbTab, vbCrLf)
            Next
            For l As Integer = 0 To UBound(i炮台价格系数)
                Dim nums() As Integer = {l, i炮台价格系数(l).价格系数}
                For l_ As Integer = 0 To UBound(nums)
                    str &= nums(l_) & If(l_ < UBound(nums), vbTab, vbCrLf)
                Next
            Next
            str &= "================================================================" & vbCrLf
            str &= "再次感谢您使用大4MOD舰船编辑器！" & vbCrLf
            str &= "作者：示例作者(sample)" & vbCrLf
            Dim sfd As New SaveFileDialog
            With sfd
                .FileName = "大4MOD舰船编辑器导出数据.xls"
                .Filter = "Excel文件|*.xls"  '过滤器
                .InitialDirectory = Microsoft.VisualBasic.FileIO.SpecialDirectories.Desktop  '初始目录
                If .ShowDialog = DialogResult.OK Then
                    ' The text is written in the system's default ANSI code page, so a spreadsheet
                    ' opens the .xls file as tab-separated text.
                    File.WriteAllText(.FileName, str, Encoding.Default)
                    str = "导出完毕！" & vbCrLf
                    MsgBox(str, MsgBoxStyle.Information, Me.Text)
                End If
            End With
        End If

    End Sub
    Private Sub btn_ButtonClick(ByVal sender As System.Windows.Forms.ToolStripSplitButton, ByVal e As System.EventArgs) Handles btnSave.ButtonClick

        If sender Is btnSave Then
            ' Every process whose name matches the exe is checked. One blocks the save only when
            ' its full path is the same file, so a running exe of the same name elsewhere does not.
            Dim ps As Diagnostics.Process() = Process.GetProcessesByName(Path.GetFileNameWithoutExtension(GamePath))
            For Each p As Diagnostics.Process In ps
                If String.Equals(p.MainModule.FileName, GamePath, StringComparison.OrdinalIgnoreCase) Then
                    Dim str As String = GamePath & "正在运行中，" & vbCrLf
                    str &= "保存前请先退出游戏。" & vbCrLf
                    MsgBox(str, MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
            Next
            ' The disk file is rewritten only when ArrayEqual finds a difference from the
            ' in-memory copy. With no edits, the file is left untouched and a notice is shown.
            Dim ori() As Byte = File.ReadAllBytes(GamePath)
            If ArrayEqual(exe.ToArray, ori) Then
                Dim str As String = "未发现任何改动！" & vbCrLf
                MsgBox(str, MsgBoxStyle.Exclamation, Me.Text)
            Else
                File.WriteAllBytes(GamePath, exe.ToArray)  '保存
                Dim str As String = "保存完毕！" & vbCrLf
                MsgBox(str, MsgBoxStyle.Information, Me.Text)
            End If
        End If

    End Sub
    Private Sub LoadExe()
        Dim ofd As New OpenFileDialog
        With ofd
            .Filter = "exe文件|*.exe"  '过滤器
            .InitialDirectory = GamePath  '初始目录
            .Title = "请指定DK4MOD的exe文件..."  '标题
            If .ShowDialog = DialogResult.OK Then
                ' The editor's own executable is refused. Cancelling or picking it leaves
                ' GamePath, the INI file and the loaded data unchanged. Any other pick is stored
                ' under PATH/LORNENEX and loaded through FindExe.
                If Not String.Equals(.FileName, Process.GetCurrentProcess.MainModule.FileName, StringComparison.OrdinalIgnoreCase) Then '排除本程序自身
                    GamePath = .FileName
                    mINI.writeinistring("PATH", "LORNENEX", GamePath)  '写入INI
                    FindExe()  '对改动的可执行文件进行操作
                End If
            End If
        End With

    End Sub
#End Region

End Class
