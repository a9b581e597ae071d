' An embedded editor for the built-in ship records in i内置舰船, shown inside frmLvw's split panel
' beside its list view. InitializeControl fills the pickers with numbered names and cBitmap
' images. GetInfo copies the focused row's ship into the controls. The change handlers then write
' each user edit to the record of every selected row, and SetItem recomputes that row's columns.
' Rows map to records through the ListViewItem Name, used as the array index. Each handler checks
' focus, so values that GetInfo sets from code are not written back.
Partial Friend Class frm内置舰船
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TopLevel must be False before a non-form Parent is assigned, because WinForms refuses to
    ''' parent a top-level form inside a control.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopLevel = False
        Me.Parent = frmLvw.split.Panel2
        Me.Dock = System.Windows.Forms.DockStyle.Fill

        tip = New ToolTip()

    End Sub
    Private Sub frm_SizeChanged(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Forces the tab control to repaint at the new size.
        tab.Invalidate()
    End Sub


    Public Sub InitializeControl()

        Dim i As Integer
        Dim it As ImageComboBox.ImageItem
        With cbo船体
            .Items.Clear()
            ' Items are added in index order, so the second loop can reach hull i by position;
            ' hull 3 reads "3-" followed by its name.
            For i = 0 To UBound(i标准船体)
                .AddItem(Nothing, i & "-" & 标准船体(i))
            Next
            For i = 0 To UBound(i标准船体)
                it = cbo船体.Items(i)
                it.Image = cBitmap.船(i)
            Next
        End With

        With cbo大炮
            .Items.Clear()
            For i = 0 To UBound(i大炮)
                .AddItem(Nothing, i & "-" & 大炮(i))
            Next
            For i = 0 To UBound(i大炮)
                it = cbo大炮(i)
                it.Image = cBitmap.大炮(i)
            Next
        End With

        Dim j As Integer
        Dim cbo帆 As ImageComboBox
        Dim chk上帆 As CheckBoxEx
        Dim chk斜帆 As CheckBoxEx

        ' There are three sail slots, 0 to 2, and each slot's controls are found by name inside
        ' tab0. Item 0 is "N/A", so the combo Value runs 0, 1 or 2, matching how GetInfo encodes
        ' sails.
        For j = 0 To 2
            cbo帆 = Me.tab0.Controls("cbo帆" & j)
            With cbo帆
                .Items.Clear()
                .AddItem(Nothing, "N/A")
                .AddItem(cBitmap.帆(0), "三角帆")
                .AddItem(cBitmap.帆(1), "四角帆")
            End With

            chk上帆 = Me.tab0.Controls("chk上帆" & j)
            ' The upper and oblique sail checkboxes show 28-pixel thumbnails of sail images 2 and
            ' 3.
            chk上帆.Image = New Bitmap(mBitmap.getThumb(cBitmap.帆(2), 28, False))
            chk斜帆 = Me.tab0.Controls("chk斜帆" & j)
            chk斜帆.Image = New Bitmap(mBitmap.getThumb(cBitmap.帆(3), 28, False))

        Next

        Dim chk装备 As CheckBoxEx

        ' Nine equipment checkboxes, chk装备0 to chk装备8, line up with 装备(0) to 装备(8).
        For j = 0 To 8
            chk装备 = Me.tab0.Controls("chk装备" & j)
            chk装备.Image = New Bitmap(mBitmap.getThumb(cBitmap.装备(j), 28, False))
        Next


        With ip
            .Items.Clear()
            Dim ii As ItemPicker.ImageItem
            ' Cabins 0 to 22 take their index as Name, and the "N/A" entry after them takes Name
            ' -1. The image loop stops at 22, so "N/A" gets no picture.
            For j = 0 To 22
                ii = .Items.Add(New ItemPicker.ImageItem(j & "-" & 船舱(j), Nothing))
                ii.Name = j
            Next
            ii = .Items.Add(New ItemPicker.ImageItem("N/A", Nothing))
            ii.Name = -1
            For j = 0 To 22
                ii = ip(j)
                ii.Image = cBitmap.船舱(j)
            Next
        End With


    End Sub

    ''' <summary>
    ''' Shows the focused ship only, while the change handlers below write to every selected ship.
    ''' </summary>
    Public Sub GetInfo()
        ' This is the index of the focused row only; the other selected rows are not read.
        Dim i As Integer = frmLvw.lvw.SelectedItem
        Dim j As Integer
        Dim cbo帆 As ImageComboBox
        Dim chk As CheckBoxEx
        With i内置舰船(i)
            txt.Text = .名称
            cbo船体.Value = .船体
            cbo大炮.Value = .大炮
            For j = 0 To 2
                ' 0 for no sail, 1 for 三角帆 and 2 for 四角帆, as pic_DragDrop sets it.
                cbo帆 = Me.tab0.Controls("cbo帆" & j)
                cbo帆.Value = If(.有帆(j), If(.四角帆(j), 2, 1), 0)
                chk = Me.tab0.Controls("chk上帆" & j)
                chk.Checked = .上帆(j)
                chk = Me.tab0.Controls("chk斜帆" & j)
                chk.Checked = .斜帆(j)
            Next
            For j = 0 To 8
                chk = Me.tab0.Controls("chk装备" & j)
                chk.Checked = .装备(j)
            Next
            ' 内景图号 decides whether the hull's custom interior or the default one is used.
            pic.Image = cBitmap.内景图(内景图号(.船体))
            Dim p As PictureBoxEx
            ' The interior picture holds 31 cabin boxes, pic舱室0 to pic舱室30, one for each entry of
            ' 舱室.
            For j = 0 To 30
                p = Me.pic.Controls("pic舱室" & j)
                p.Image = cBitmap.船舱(.舱室(j))
            Next
        End With
    End Sub

    ''' <summary>
    ''' The hull's interior picture: its own choice when 自定义内景图 is on, else the default.
    ''' </summary>
    Private Function 内景图号(ByVal 船体 As Integer) As Integer
        If i扩展.自定义内景图 Then Return i标准船体(船体).自定义内景图
        Return 默认内景图(船体)
    End Function

    ' The columns that SetItem below refreshes.
    Private ReadOnly 列() As Integer = {2, 4, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20}

    ''' <summary>
    ''' Recomputes the columns of a row that the hull, cannon, sails and equipment move, with the
    ''' functions that frmLvw.SetItem uses.
    ''' </summary>
    Private Sub SetItem(ByVal it As ListViewItem)
        ' The row's Name is converted to the record index.
        Dim ci As c内置舰船 = i内置舰船(it.Name)
        Dim 水兵室 As Integer = 0, 炮台 As Integer = 0, 船舱Ⅻ As Integer = 0
        ' This counts three cabin codes over all 31 slots. For example, two slots holding 8 give
        ' 炮台 = 2, which is passed into both the price and the cannon-crew figures.
        For j As Integer = 0 To 30
            Select Case ci.舱室(j)
                Case 7
                    水兵室 += 1
                Case 8
                    炮台 += 1
                Case 11
                    船舱Ⅻ += 1
            End Select
        Next
        With it
            .SubItems(2).Text = 标准船体(ci.船体)
            .SubItems(4).Text = 总价(ci.船体, ci.帆(0), ci.帆(1), ci.帆(2), ci.装备, ci.大炮, 炮台)
            .SubItems(9).Text = 水手配备(ci.船体, 炮台, ci.首炮, ci.尾炮, 船舱Ⅻ, ci.帆(0), ci.帆(1), ci.帆(2), ci.首帆, ci.尾帆, 水兵室)
            .SubItems(10).Text = 炮台配备(ci.大炮, 炮台, ci.首炮, ci.尾炮)
            ' Columns 11 to 13 hold the three sail slots in order.
            For j As Integer = 0 To 2
                .SubItems(11 + j).Text = 帆(ci.帆(j))
            Next
            .SubItems(14).Text = Bool(ci.首帆)
            .SubItems(15).Text = Bool(ci.首炮)
            .SubItems(16).Text = Bool(ci.撞角)
            .SubItems(17).Text = Bool(ci.尾帆)
            .SubItems(18).Text = Bool(ci.尾炮)
            ' Column 19 merges the two armour flags into one value.
            .SubItems(19).Text = Bool(ci.装甲Ⅰ, ci.装甲Ⅱ, True)
            .SubItems(20).Text = 最大耐久(ci.船体, ci.装甲Ⅰ, ci.装甲Ⅱ)
        End With
    End Sub

    Private Sub txt_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles txt.TextChanged
        ' Only user edits are written back; GetInfo fills the controls while they lack focus.
        If sender.Focused Then
            For Each it As ListViewItem In frmLvw.lvw.SelectedItems
                With i内置舰船(it.Name)
                    .名称 = sender.Text
                    it.SubItems(1).Text = .名称
                End With
            Next
            ' Only column 1 is resized, because only the name changed.
            frmLvw.lvw.AutoResizeColumn(1)
        End If
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As ImageComboBox, ByVal e As System.EventArgs) Handles cbo船体.SelectedIndexChanged,
        cbo大炮.SelectedIndexChanged, cbo帆0.SelectedIndexChanged, cbo帆1.SelectedIndexChanged, cbo帆2.SelectedIndexChanged
        ' Value -1 means nothing is selected, and the edit is ignored.
        If sender.Focused AndAlso sender.Value > -1 Then
            For Each it As ListViewItem In frmLvw.lvw.SelectedItems
                With i内置舰船(it.Name)
                    ' The same control value is written to each selected ship, not only the
                    ' focused one.
                    If sender Is cbo船体 Then
                        .船体 = sender.Value
                        ' A new hull also brings its interior picture.
                        pic.Image = cBitmap.内景图(内景图号(.船体))
                    ElseIf sender Is cbo大炮 Then
                        .大炮 = sender.Value
                    Else
                        ' "cbo帆" is four characters, so cbo帆2 yields slot 2. Value 2 sets both
                        ' flags True, 1 sets only 有帆, and 0 clears both.
                        Dim j As Integer = sender.Name.Substring(4)
                        .有帆(j) = sender.Value > 0
                        .四角帆(j) = sender.Value = 2
                    End If
                End With
                ' The row is refreshed right after its record changes, so every selected row shows
                ' its own recomputed values.
                SetItem(it)
            Next
            ' The columns are resized once, after all rows are updated, not once per row.
            frmLvw.lvw.AutoResizeColumn(列)
        End If
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As CheckBoxEx, ByVal e As System.EventArgs) Handles _
        chk上帆0.CheckedChanged, chk上帆1.CheckedChanged, chk上帆2.CheckedChanged, chk斜帆0.CheckedChanged, chk斜帆1.CheckedChanged, _
        chk斜帆2.CheckedChanged, chk装备0.CheckedChanged, chk装备1.CheckedChanged, chk装备2.CheckedChanged, chk装备3.CheckedChanged, _
        chk装备4.CheckedChanged, chk装备5.CheckedChanged, chk装备6.CheckedChanged, chk装备7.CheckedChanged, chk装备8.CheckedChanged
        If sender.Focused Then
            ' "chk上帆", "chk斜帆" and "chk装备" are five characters, so the rest is the index.
            Dim j As Integer = sender.Name.Substring(5)
            For Each it As ListViewItem In frmLvw.lvw.SelectedItems
                With i内置舰船(it.Name)
                    ' The name prefix picks the array, so chk斜帆1 writes 斜帆(1).
                    If sender.Name.StartsWith("chk上帆") Then
                        .上帆(j) = sender.Checked
                    ElseIf sender.Name.StartsWith("chk斜帆") Then
                        .斜帆(j) = sender.Checked
                    Else
                        .装备(j) = sender.Checked
                    End If
                End With
                SetItem(it)
            Next
            ' This matches cbo_SelectedIndexChanged: a single resize over the 列 columns.
            frmLvw.lvw.AutoResizeColumn(列)
        End If
    End Sub

End Class
