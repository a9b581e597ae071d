''' <summary>
''' Edits one standard hull record at a time and is embedded as a docked child panel inside frmLvw.
''' InitializeControl fills the combo boxes and check box captions, GetInfo copies the record
''' selected in frmLvw.lvw into the controls, and SetEnablity decides which region boxes may be
''' edited. Each change handler reacts only while its control has focus, writes the new value into
''' every selected record in i标准船体, and updates the matching list view column. Programmatic updates
''' from GetInfo therefore never write back.
''' </summary>
Friend Class frm标准船体

    Private tip As ToolTip

    Private Sub frm_Load(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing TopLevel is required before the form can be given a parent control and shown
        ' inside Panel2.
        Me.TopLevel = False
        Me.Parent = frmLvw.split.Panel2
        Me.Dock = DockStyle.Fill
        ' The tooltip is created here, so the MouseEnter handler depends on Load having already
        ' run.
        tip = New ToolTip
    End Sub

    Public Sub InitializeControl()
        With cbo
            .Items.Clear()
            Dim i As Integer
            ' Items are added in index order, so each combo item i matches entry i of 船体规格 and
            ' spec value i.
            For i = 0 To UBound(i船体规格)
                .AddItem(Nothing, 船体规格(i))
            Next i
            Dim ii As ImageComboBox.ImageItem
            ' This second pass reads the items just added by position and attaches image i to item
            ' i, so both loops must cover the same range.
            For i = 0 To UBound(i船体规格)
                ii = cbo(i)
                ii.Image = cBitmap.规格(i)
            Next i
        End With
        ' Check boxes chk0 to chk6 are found by name on tab0 and captioned from 海域(0) to 海域(6).
        ' Their numeric suffix is the region index used throughout.
        For i As Integer = 0 To 6
            Dim chk As CheckBox = Me.tab0.Controls("chk" & CStr(i))
            chk.Text = 海域(i)
        Next i
        With cbo内景图
            .Items.Clear()
            ' Entries are labelled "#0" up to "#itemcount-1", so an entry's position equals the
            ' picture index stored in 自定义内景图.
            For i As Integer = 0 To DeckShip.itemcount - 1
                .Items.Add("#" & CStr(i))
            Next i
        End With
        Set内景图Visible()
    End Sub

    Public Sub Set内景图Visible()
        cbo内景图.Visible = i扩展.自定义内景图
    End Sub

    Public Sub GetInfo()
        ' Enablement is set first, so the check boxes reflect the rules for the newly selected
        ' hull before their values are loaded.
        SetEnablity()
        Dim i As Integer = frmLvw.lvw.SelectedItem
        Dim t As c标准船体 = i标准船体(i)
        pic.Image = cBitmap.船(i)
        txt.Text = t.名称
        cbo.Value = t.规格
        ' The record stores 发展要求 in units of ten, and the control shows ten times that. For
        ' example, a stored 5 appears as 50.
        num发展要求.Value = t.发展要求 * 10
        num成本.Value = t.成本
        num耐久.Value = t.耐久
        For j As Integer = 0 To 6
            Dim chk As CheckBox = Me.tab0.Controls("chk" & CStr(j))
            chk.Checked = t.产地(j)
        Next j
        ' With the custom option on, the picture comes from the record's own index. Otherwise it
        ' comes from the fixed table 默认内景图 for this hull.
        If i扩展.自定义内景图 Then
            cbo内景图.Value = t.自定义内景图
            pic内景图.Image = cBitmap.内景图(cbo内景图.Value)
        Else
            pic内景图.Image = cBitmap.内景图(默认内景图(i))
        End If
    End Sub

    Public Sub SetEnablity()
        Dim i As Integer = frmLvw.lvw.SelectedItem
        ' Hulls 0 to 33 always allow region editing. Hulls 34 to 38 allow it only when i扩展.可造隐藏船体
        ' is set. All other indices keep the boxes disabled.
        Select Case i
            Case 0 To 33
                For j As Integer = 0 To 6
                    Dim chk As CheckBox = Me.tab0.Controls("chk" & CStr(j))
                    chk.Enabled = True
                Next j
            Case 34 To 38
                If i扩展.可造隐藏船体 Then
                    For j As Integer = 0 To 6
                        Dim chk As CheckBox = Me.tab0.Controls("chk" & CStr(j))
                        chk.Enabled = True
                    Next j
                Else
                    For j As Integer = 0 To 6
                        Dim chk As CheckBox = Me.tab0.Controls("chk" & CStr(j))
                        chk.Enabled = False
                    Next j
                End If
            Case Else
                For j As Integer = 0 To 6
                    Dim chk As CheckBox = Me.tab0.Controls("chk" & CStr(j))
                    chk.Enabled = False
                Next j
        End Select
    End Sub

    Private Sub txt_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles txt.TextChanged
        ' The Focused check limits writes to user edits, so values set by GetInfo do not feed back
        ' into the records.
        If sender.Focused Then
            Dim i As Integer
            For Each it As ListViewItem In frmLvw.lvw.SelectedItems
                ' Each list item's Name holds its record index as text and is converted implicitly
                ' to an Integer.
                i = it.Name
                With i标准船体(i)
                    If sender Is Me.txt Then
                        .名称 = sender.Text
                        it.SubItems(1).Text = .名称
                    End If
                End With
            Next it
            With frmLvw.lvw
                If sender Is Me.txt Then .AutoResizeColumn(1)
            End With
        End If
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As ComboBoxEx, ByVal e As System.EventArgs) Handles cbo.SelectedIndexChanged,
        cbo内景图.SelectedIndexChanged
        If sender.Focused Then
            Dim i As Integer
            For Each it As ListViewItem In frmLvw.lvw.SelectedItems
                i = it.Name
                With i标准船体(i)
                    If sender Is Me.cbo Then
                        .规格 = sender.Value
                        it.SubItems(2).Text = 船体规格(.规格)
                    ElseIf sender Is cbo内景图 Then
                        .自定义内景图 = cbo内景图.Value
                        Me.pic内景图.Image = cBitmap.内景图(.自定义内景图)
                    End If
                End With
            Next it
            With frmLvw.lvw
                If sender Is Me.cbo Then .AutoResizeColumn(2)
            End With
        End If
    End Sub

    Private Sub num_ValueChanged(ByVal sender As NumericUpDownEx, ByVal e As System.EventArgs) Handles num发展要求.ValueChanged,
        num成本.ValueChanged,
        num耐久.ValueChanged
        If sender.Focused Then
            Dim i As Integer
            For Each it As ListViewItem In frmLvw.lvw.SelectedItems
                i = it.Name
                With i标准船体(i)
                    If sender Is Me.num发展要求 Then
                        ' Integer division drops the last digit. Entering 57 stores 5, and the
                        ' column then shows 50.
                        .发展要求 = Convert.ToInt64(sender.Value) \ 10
                        it.SubItems(3).Text = .发展要求 * 10
                    ElseIf sender Is Me.num成本 Then
                        .成本 = Convert.ToInt32(sender.Value)
                        it.SubItems(4).Text = .成本
                    ElseIf sender Is Me.num耐久 Then
                        ' Convert.ToUInt16 throws an OverflowException for values outside 0 to
                        ' 65535.
                        .耐久 = Convert.ToUInt16(sender.Value)
                        it.SubItems(5).Text = .耐久
                    End If
                End With
            Next it
            With frmLvw.lvw
                If sender Is Me.num发展要求 Then
                    .AutoResizeColumn(3)
                ElseIf sender Is Me.num成本 Then
                    .AutoResizeColumn(4)
                ElseIf sender Is Me.num耐久 Then
                    .AutoResizeColumn(5)
                End If
            End With
        End If
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As CheckBoxEx, ByVal e As System.EventArgs) Handles chk0.CheckedChanged,
        chk1.CheckedChanged,
        chk2.CheckedChanged,
        chk3.CheckedChanged,
        chk4.CheckedChanged,
        chk5.CheckedChanged,
        chk6.CheckedChanged
        If sender.Focused Then
            Dim i As Integer
            For Each it As ListViewItem In frmLvw.lvw.SelectedItems
                i = it.Name
                ' Records below index 34 are always updated. Higher indices are updated only when
                ' i扩展.可造隐藏船体 is set.
                If i < 34 OrElse i扩展.可造隐藏船体 Then
                    With i标准船体(i)
                        ' The region index comes from the text after the "chk" prefix. chk4 gives
                        ' 4, which writes 产地(4) and column 10.
                        Dim j As Integer = sender.Name.Substring(3)
                        .产地(j) = sender.Checked
                        it.SubItems(6 + j).Text = Bool(.产地(j))
                    End With
                End If
            Next it
            With frmLvw.lvw
                Dim j As Integer = sender.Name.Substring(3)
                .AutoResizeColumn(6 + j)
            End With
        End If
    End Sub

    Private Sub ctrl_MouseEnter(ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs) Handles lbl发展要求.MouseEnter,
        lbl成本.MouseEnter
        Dim s As String = ""
        If sender Is lbl发展要求 Then
            s = "发展度x2+武装度+年数x300≥发展要求，才能造出这种船体。"
        ElseIf sender Is lbl成本 Then
            s = "智力较高的电脑买的是所在海域成本最高（且>0）的船体。" & vbCrLf
            s &= "如果想让智力较高的电脑买到隐藏船体, 得把隐藏船体的成本设置得高一点哦^o^"
        End If
        ' The tip is anchored at the label's bottom-left corner, so it appears just below the
        ' label.
        tip.Show(s, sender, New Point(0, sender.Height))
    End Sub

    Private Sub ctrl_MouseLeave(ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs) Handles lbl发展要求.MouseLeave,
        lbl成本.MouseLeave
        tip.Hide(sender)
    End Sub

End Class
