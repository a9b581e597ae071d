' Shows the records of whichever object kind `SelectedObject` names in a list view. Each kind gets
' its own tabs and its own columns, and the matching editor form sits in the lower pane of a
' splitter. `SetEdit` starts a fixed chain: `SetEdit` calls `SetTab`, `SetTab` calls `SetHeader`,
' and `SetHeader` calls `SetItem`. Each step clears what it rebuilds, so calling a later step
' alone keeps the earlier layout. Selecting a row runs `GetInfo`, which puts the record's hex
' address in `frmMain.objAddr` and then asks the matching editor to load it. Clearing the
' selection hides that address box again. Every step reads the shared `SelectedObject` and `exe`
' values and the record arrays.
Partial Friend Class frmLvw
    ''' <summary>
    ''' `TopLevel` must be False before `Parent` is assigned, because WinForms will not add a
    ''' top-level form to another control.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopLevel = False '如果要监听鼠标掣帖到form，要将TopLevel设为True，但如果TopLevel是True，就会有toolbox标题栏
        Me.Parent = frmMain.pnl     '将form的Parent指向一个panel，这样可以避免TopLevel变成True后，form无样式和置顶
        Me.Dock = DockStyle.Fill    '如果TopLevel设为false，form不能还原到设计时的状态，所以直接设为Fill
        ' The editor forms are built only after this form is docked inside `frmMain.pnl`.
        LoadForm()
    End Sub

    ''' <summary>
    ''' Constructs one of each of the six editor forms into locals. The rest of this class reaches
    ''' the editors through their class names, as VB default instances.
    ''' </summary>
    Sub LoadForm()
        Dim newfrm0 As frm标准船体, newfrm1 As frm内置舰船, newfrm2 As frm大炮, newfrm3 As frm船舱
        Dim newfrm4 As frm船体规格, newfrm5 As frm炮台价格系数
        newfrm0 = New frm标准船体
        newfrm1 = New frm内置舰船
        newfrm2 = New frm大炮
        newfrm3 = New frm船舱
        newfrm4 = New frm船体规格
        newfrm5 = New frm炮台价格系数
    End Sub

    ''' <summary>
    ''' Renames existing columns for the current kind: columns 6–12 take `海域(0..6)`, and columns
    ''' 21–28 take `船舱(13..20)`. These are the same offsets `SetHeader` uses. The columns must
    ''' already exist for that kind, so `SetHeader` has to run first.
    ''' </summary>
    Sub InitializeControl()
        Select Case SelectedObject
            Case "标准船体"
                For i = 0 To 6
                    lvw.Columns(6 + i).Text = 海域(i)
                Next
            Case "内置舰船"
                For i = 0 To 7
                    lvw.Columns(21 + i).Text = 船舱(13 + i)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Every case sets `SplitterDistance` to Height − SplitterWidth − h, so the lower pane ends up
    ''' h pixels tall. Example: Height 600 and SplitterWidth 4 with h = 224 give a distance of 372,
    ''' which leaves 224 pixels for the editor.
    ''' </summary>
    Sub SetEdit() '通过object类型判断应展示哪个子form
        Dim h As Integer
        Select Case SelectedObject
            Case "标准船体"
                ShowForm(frm标准船体)
                ' The first two kinds use a fixed 224-pixel pane, while the other kinds size it to
                ' their editor's `PreferredSize` height.
                h = 224
                With split
                    .SplitterDistance = .Height - .SplitterWidth - h
                End With
                frm内置舰船.Hide() : frm大炮.Hide() : frm船舱.Hide() : frm船体规格.Hide() : frm炮台价格系数.Hide()
            Case "内置舰船"
                frm标准船体.Hide()
                ShowForm(frm内置舰船)
                h = 224
                With split
                    .SplitterDistance = .Height - .SplitterWidth - h
                End With
                frm大炮.Hide() : frm船舱.Hide() : frm船体规格.Hide() : frm炮台价格系数.Hide()
            Case "大炮"
                frm标准船体.Hide() : frm内置舰船.Hide()
                ShowForm(frm大炮)
                h = frm大炮.PreferredSize.Height
                With split
                    .SplitterDistance = .Height - .SplitterWidth - h
                End With
                frm船舱.Hide() : frm船体规格.Hide() : frm炮台价格系数.Hide()
            Case "船舱"
                frm标准船体.Hide() : frm内置舰船.Hide() : frm大炮.Hide()
                ShowForm(frm船舱)
                h = frm船舱.PreferredSize.Height
                With split
                    .SplitterDistance = .Height - .SplitterWidth - h
                End With
                frm船体规格.Hide() : frm炮台价格系数.Hide()
            Case "船体规格"
                frm标准船体.Hide() : frm内置舰船.Hide() : frm大炮.Hide() : frm船舱.Hide()
                ShowForm(frm船体规格)
                h = frm船体规格.PreferredSize.Height
                With split
                    .SplitterDistance = .Height - .SplitterWidth - h
                End With
                frm炮台价格系数.Hide()
            Case "炮台价格系数"
                frm标准船体.Hide() : frm内置舰船.Hide() : frm大炮.Hide() : frm船舱.Hide() : frm船体规格.Hide()
                ShowForm(frm炮台价格系数)
                h = frm炮台价格系数.PreferredSize.Height
                With split
                    .SplitterDistance = .Height - .SplitterWidth - h
                End With
        End Select
        ' Tabs, headers and rows are rebuilt after the editor switch, so the first row's selection
        ' reaches an editor that is already shown.
        SetTab()
    End Sub

    ''' <summary>
    ''' `SelectedObject` must be one of the six names. With any other value `items` stays Nothing
    ''' and `UBound` raises an error.
    ''' </summary>
    Sub SetTab()
        Dim items() As String
        ' The list is cleared here as well as in `SetHeader`, so no old rows remain while the tabs
        ' change.
        lvw.Clear()
        With tab
            .TabPages.Clear()      '清理tab
            Select Case SelectedObject
                Case "标准船体"
                    items = {"概况", "产地"}
                Case "内置舰船"
                    items = {"概况", "内装", "外装", "担当室"}
                Case "大炮", "船舱", "船体规格", "炮台价格系数"
                    items = {"概况"}
            End Select
            ' A VB array bound is the last index, so four labels give `UBound` 3 and four TabPages
            ' at 0–3.
            Dim tabPages(UBound(items)) As TabPage '声明一个TabPage类型的数组
            For i As Integer = 0 To UBound(items) '在这个循环中会将tabPages中的指针实并实化为一个TabPage
                tabPages(i) = New TabPage(items(i))    'items(i)可以作为一个属性对一个TabPage对像进由赋值
            Next
            .TabPages.AddRange(tabPages) '将tabPages数组中的所有TabPage都添加到TabPages属性中去
        End With
        SetHeader()
    End Sub

    ''' <summary>
    ''' Each kind's labels begin with a blank column that holds the row index written by `SetItem`
    ''' and end with a blank column. The exception is `炮台价格系数`, whose first column, `炮台数量`, holds
    ''' that index instead. When `exe` is set, the generic sea headers are replaced by the names in
    ''' `海域`, and the cabin headers by `船舱(13..20)`.
    ''' </summary>
    Sub SetHeader()
        Dim items() As String
        Dim columnHeaders() As ColumnHeader
        With lvw
            .Clear() '先清除所有标题头与明细
            Select Case SelectedObject
                Case "标准船体"
                    items = {"", "标准船体", "规格", "发展要求", "成本", "耐久", "海域Ⅰ", "海域Ⅱ", "海域Ⅲ", "海域Ⅳ", "海域Ⅴ", "海域Ⅵ", "海域Ⅶ", ""}
                    If exe IsNot Nothing Then
                        For i = 0 To 6
                            items(6 + i) = 海域(i)
                        Next
                    End If
                Case "内置舰船"
                    items = {"", "内置舰船", "类型", "舰长", _
                             "总价", "粮舱", "货舱", "水兵室", "炮台", _
                             "水手配备", "炮台配备", "前帆", "主帆", "后帆", "首帆", "首炮", "撞角", "尾帆", "尾炮", "装甲", "耐久", _
                             "船舱ⅩⅣ", "船舱ⅩⅤ", "船舱ⅩⅥ", "船舱ⅩⅦ", "船舱ⅩⅧ", "船舱ⅩⅨ", "船舱ⅩⅩ", "船舱ⅩⅪ", ""}
                    If exe IsNot Nothing Then
                        For i = 0 To 7
                            items(21 + i) = 船舱(13 + i)
                        Next
                    End If
                Case "大炮"
                    items = {"", "大炮", "武装度要求", "价格", "射程", "威力", "杀伤力", "燃烧率", ""}
                Case "船舱"
                    items = {"", "船舱", "对应职务", "可进驻", "对应技能", "技能值要求", ""}
                Case "船体规格"
                    items = {"", "船体规格", "每根桅杆需要水手", "每层装甲提高耐久", "帆性能减值", ""}
                Case "炮台价格系数"
                    items = {"炮台数量", "价格系数", ""}
            End Select
            ' One header is made per label, so `columnHeaders.Length` equals the label count.
            ReDim columnHeaders(UBound(items)) '声明一个列标题数量的数组
            For i As Integer = 0 To UBound(items) '循环将数组中的所有指针都实化为具体的ColumnHeader
                columnHeaders(i) = New ColumnHeader '初始化指针指向的内存空间
                With columnHeaders(i) '使用with简化对象使代码更易顿，并且少了一个需要声明的数组
                    .Text = items(i) '设定标题头的内容
                    ' The columns start at zero width and only become visible when `SetItem`
                    ' resizes them to their content.
                    .Width = 0 '将标题头设为不可见
                    Select Case SelectedObject
                        Case "标准船体"
                            Select Case i
                                ' Columns 6–12 hold the seven yes/no sea flags and are centred;
                                ' columns 3–5 are numbers and are right-aligned.
                                Case 6 To 12
                                    .TextAlign = HorizontalAlignment.Center
                                Case 3 To 5
                                    .TextAlign = HorizontalAlignment.Right
                            End Select
                        Case "内置舰船"
                            Select Case i
                                ' Indexes 4–9 run from `总价` to `水手配备` and 20 is `耐久`, all numeric.
                                ' Indexes 14–19 are the `首帆`–`装甲` flags and 21–28 are the eight
                                ' cabin flags. Column 10, `炮台配备`, keeps left alignment.
                                Case 4 To 9, 20
                                    .TextAlign = HorizontalAlignment.Right
                                Case 14 To 19, 21 To 28
                                    .TextAlign = HorizontalAlignment.Center
                            End Select
                        Case "大炮"
                            Select Case i
                                ' With nine labels `Length` is 9, so columns 2–7 are right-aligned
                                ' and the trailing blank column 8 is not.
                                Case 2 To columnHeaders.Length - 2
                                    .TextAlign = HorizontalAlignment.Right
                            End Select
                        Case "船舱"
                            Select Case i
                                Case 5
                                    .TextAlign = HorizontalAlignment.Right
                                Case 3
                                    .TextAlign = HorizontalAlignment.Center
                            End Select
                        Case "船体规格"
                            Select Case i
                                Case 2 To 4
                                    .TextAlign = HorizontalAlignment.Right
                            End Select
                        Case "炮台价格系数"
                            Select Case i
                                Case 1
                                    .TextAlign = HorizontalAlignment.Right
                            End Select
                    End Select
                End With
            Next
            ' `Columns` was emptied by `.Clear()` above, so the new headers replace the old ones
            ' rather than being added to them.
            .Columns.AddRange(columnHeaders) '将columnHeaders数组中的所有columnHeader都添加到Columns属性中去
        End With
        SetItem()
    End Sub

    ''' <summary>
    ''' Builds one row per record for the current kind. The first cell and `Name` are both the
    ''' record index, which `GetAddr` later reads back as `lvw.SelectedItem`. When `exe` is Nothing
    ''' no rows are made, and the list stays empty with headers only.
    ''' </summary>
    Sub SetItem()
        Dim display() As ListViewItem
        With lvw
            .ClearSortArrow()
            .Items.Clear()
            If exe IsNot Nothing Then
                Select Case SelectedObject
                    Case "标准船体"
                        ReDim display(UBound(i标准船体))
                        For i = 0 To UBound(display)
                            Dim current As c标准船体 = i标准船体(i)
                            display(i) = New ListViewItem( _
                                                         {i, 标准船体(i), 船体规格(current.规格), _
                                                          current.发展要求 * 10, current.成本, current.耐久, _
                                                         Bool(current.产地(0)), Bool(current.产地(1)), Bool(current.产地(2)), _
                                                         Bool(current.产地(3)), Bool(current.产地(4)), Bool(current.产地(5)), _
                                                         Bool(current.产地(6))})
                            display(i).Name = i
                        Next
                    Case "内置舰船"
                        ReDim display(UBound(i内置舰船))
                        For i = 0 To UBound(display)
                            Dim current As c内置舰船 = i内置舰船(i)
                            ' Tallies the cabin codes in slots 0–30 of `舱室`. Codes 7–11 become
                            ' counts, and codes 13–20 become one flag each for `船舱ⅩⅣ`–`船舱ⅩⅪ`. Any
                            ' other code, 12 included, is ignored. Example: three slots of 8 and
                            ' one of 15 give `炮台` = 3 and set the `船舱ⅩⅥ` flag.
                            Dim 水兵室 As Integer = 0, 炮台 As Integer = 0, 粮舱 As Integer = 0, 货舱 As Integer = 0, 船舱Ⅻ As Integer = 0
                            Dim 船舱ⅩⅣ As Integer = 0, 船舱ⅩⅤ As Integer = 0, 船舱ⅩⅥ As Integer = 0, 船舱ⅩⅦ As Integer = 0
                            Dim 船舱ⅩⅧ As Integer = 0, 船舱ⅩⅨ As Integer = 0, 船舱ⅩⅩ As Integer = 0, 船舱ⅩⅪ As Integer = 0
                            For j = 0 To 30
                                Select Case current.舱室(j)
                                    Case 7
                                        水兵室 += 1
                                    Case 8
                                        炮台 += 1
                                    Case 9
                                        粮舱 += 1
                                    Case 10
                                        货舱 += 1
                                    Case 11
                                        船舱Ⅻ += 1
                                    Case 13
                                        船舱ⅩⅣ += 1
                                    Case 14
                                        船舱ⅩⅤ += 1
                                    Case 15
                                        船舱ⅩⅥ += 1
                                    Case 16
                                        船舱ⅩⅦ += 1
                                    Case 17
                                        船舱ⅩⅧ += 1
                                    Case 18
                                        船舱ⅩⅨ += 1
                                    Case 19
                                        船舱ⅩⅩ += 1
                                    Case 20
                                        船舱ⅩⅪ += 1
                                End Select
                            Next
                            ' The counted `炮台` feeds `总价`, `水手配备` and `炮台配备`, so the price and
                            ' crew columns depend on the cabin tally above. `船舱Ⅻ` is used only for
                            ' `水手配备`.
                            display(i) = New ListViewItem( _
                                         {i, 内置舰船(i), 标准船体(current.船体), 海员(current.舰长, 0), _
                                          总价(current.船体, current.帆(0), current.帆(1), current.帆(2), current.装备, current.大炮, 炮台), 粮舱, 货舱, 水兵室, 炮台, _
                                          水手配备(current.船体, 炮台, current.首炮, current.尾炮, 船舱Ⅻ, current.帆(0), current.帆(1), current.帆(2), current.首帆, current.尾帆, 水兵室), 炮台配备(current.大炮, 炮台, current.首炮, current.尾炮), 帆(current.帆(0)), 帆(current.帆(1)), 帆(current.帆(2)), _
                                         Bool(current.首帆), Bool(current.首炮), Bool(current.撞角), Bool(current.尾帆), Bool(current.尾炮), Bool(current.装甲Ⅰ, current.装甲Ⅱ, True), 最大耐久(current.船体, current.装甲Ⅰ, current.装甲Ⅱ), _
                                         Bool(船舱ⅩⅣ > 0), Bool(船舱ⅩⅤ > 0), Bool(船舱ⅩⅥ > 0), Bool(船舱ⅩⅦ > 0), _
                                         Bool(船舱ⅩⅧ > 0), Bool(船舱ⅩⅨ > 0), Bool(船舱ⅩⅩ > 0), Bool(船舱ⅩⅪ > 0)})
                            display(i).Name = i
                        Next
                    Case "大炮"
                        ReDim display(UBound(i大炮))
                        For i = 0 To UBound(display)
                            Dim current As c大炮 = i大炮(i)
                            display(i) = New ListViewItem( _
                                                         {i, 大炮(i), current.武装度要求, current.价格 * 20, 射程(current.射程Type), _
                                                          current.威力, current.杀伤力, current.燃烧率})
                            display(i).Name = i
                        Next
                    Case "船舱"
                        ' Always shows exactly 23 cabin rows (0–22) rather than following the
                        ' bound of `i船舱`, so `i船舱`, `对应职务` and `可进驻` need at least 23 entries.
                        ReDim display(22)
                        For i = 0 To UBound(display)
                            Dim current As c船舱 = i船舱(i)
                            display(i) = New ListViewItem( _
                                                         {i, 船舱(i), 职务(对应职务(i)), Bool(可进驻(i)), _
                                                          技能(current.对应技能), If(current.对应技能 = 11, "", current.技能值要求)})
                            display(i).Name = i
                        Next
                    Case "船体规格"
                        ReDim display(UBound(i船体规格))
                        For i = 0 To UBound(display)
                            Dim current As c船体规格 = i船体规格(i)
                            display(i) = New ListViewItem( _
                                                         {i, 船体规格(i), current.每根桅杆需要水手, current.每层装甲提高耐久, _
                                                          current.帆性能减值})
                            display(i).Name = i
                        Next
                    Case "炮台价格系数"
                        ReDim display(UBound(i炮台价格系数))
                        For i = 0 To UBound(display)
                            Dim current As c炮台价格系数 = i炮台价格系数(i)
                            display(i) = New ListViewItem( _
                                                         {i, current.价格系数})
                            display(i).Name = i
                        Next
                End Select
            End If
            ' `display` is Nothing when `exe` is Nothing. `Items(0)` assumes at least one row, and
            ' selecting it gives the editor a current record straight away.
            If display IsNot Nothing Then
                .Items.AddRange(display)
                .Items(0).Selected = True
            End If
        End With
        With lvw
            ' The columns are sized only now, because `SetHeader` left them at zero width.
            .AutoResizeColumns()
            .Focus()
        End With
    End Sub
    ''' <summary>
    ''' Changing tabs does not rebuild the list; it only resizes the columns and returns focus to
    ''' the list.
    ''' </summary>
    Private Sub tab_SelectedIndexChanged(ByVal sender As TabControl, ByVal e As System.EventArgs) Handles tab.SelectedIndexChanged
        With lvw
            .AutoResizeColumns()
            .Focus()
        End With
    End Sub

    Private Sub lvw_ItemSelected(ByVal sender As ListViewEx, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvw.ItemSelected
        GetInfo()
    End Sub
    ''' <summary>
    ''' `GetAddr` runs first, so the address box matches the row before the editor reads it.
    ''' </summary>
    Sub GetInfo()
        GetAddr()
        Select Case SelectedObject
            Case "标准船体"
                frm标准船体.GetInfo()
            Case "内置舰船"
                With frm内置舰船
                    ' `ip` is enabled on every selection and disabled again in
                    ' `lvw_ItemSelectionCleared`, so it is usable only while a row is selected.
                    .ip.Enabled = True
                    .GetInfo()
                End With
            Case "大炮"
                frm大炮.GetInfo()
            Case "船舱"
                frm船舱.GetInfo()
            Case "船体规格"
                frm船体规格.GetInfo()
            Case "炮台价格系数"
                frm炮台价格系数.GetInfo()
        End Select
    End Sub
    ''' <summary>
    ''' Shows the selected record's address in hex, for example 4096 as "1000". The address tables
    ''' are reached through the class names, so they are shared by all records of a kind. `船体规格`
    ''' joins three addresses with commas. Nothing changes when `exe` is Nothing.
    ''' </summary>
    Sub GetAddr()
        If exe IsNot Nothing Then
            Dim selectedItem As Integer = lvw.SelectedItem
            With frmMain.objAddr
                .Visible = True
                Select Case SelectedObject
                    Case "标准船体"
                        .Text = c标准船体.addr0(selectedItem).ToString("X")
                    Case "内置舰船"
                        .Text = c内置舰船.addr(selectedItem).ToString("X")
                    Case "大炮"
                        .Text = c大炮.addr0(selectedItem).ToString("X")
                    Case "船舱"
                        .Text = c船舱.addr(selectedItem).ToString("X")
                    Case "船体规格"
                        .Text = c船体规格.addr0(selectedItem).ToString("X") & "," & c船体规格.addr1(selectedItem).ToString("X") & "," & c船体规格.addr2(selectedItem).ToString("X")
                    Case "炮台价格系数"
                        .Text = c炮台价格系数.addr(selectedItem).ToString("X")
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Undoes what `GetInfo` and `GetAddr` turn on: the address box is hidden and, for `内置舰船`, `ip`
    ''' is disabled.
    ''' </summary>
    Private Sub lvw_ItemSelectionCleared(ByVal sender As ListViewEx, ByVal e As System.EventArgs) Handles lvw.ItemSelectionCleared
        frmMain.objAddr.Visible = False
        Select Case SelectedObject
            Case "内置舰船"
                frm内置舰船.ip.Enabled = False

        End Select
    End Sub

End Class
