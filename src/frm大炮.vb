' Docks itself inside frmLvw.split.Panel2 and edits the m大炮.i大炮 entries that are selected in
' frmLvw.lvw. InitializeControl fills the combo from i扩展.射程Type, so it must run before GetInfo can
' select a position in it. GetInfo copies the entry at frmLvw.lvw.SelectedItem into the controls.
' Each change handler writes the new value to every selected entry, refreshes that row's list-view
' column, then auto-sizes the column. Handlers act only while their control has focus, so values
' loaded by GetInfo are not written back.
Partial Friend Class frm大炮
    Dim tip As ToolTip

    Private Sub frm_Load(ByVal sender As Form, ByVal e As System.EventArgs) Handles Me.Load
        ' A form still marked top-level cannot be given a parent control, so TopLevel is cleared
        ' before Parent is assigned.
        Me.TopLevel = False
        Me.Parent = frmLvw.split.Panel2
        Me.Dock = DockStyle.Fill
        tip = New ToolTip
    End Sub

    Public Sub InitializeControl()
        With Me.cbo
            .Items.Clear()

            Dim i As Integer, 射程Type() As Integer = i扩展.射程Type
            For i = 0 To UBound(射程Type)
                ' Item position i stands for 射程Type(i). The later handlers rely on this to map a
                ' combo position back to a type value.
                .Items.Add(i & "-" & i扩展.射程(射程Type(i)))
            Next

            ' -1 leaves the combo with no selection until GetInfo picks a position.
            .Value = -1
        End With

        Me.num杀伤力.Enabled = i扩展.支持杀伤力
        Me.num燃烧率.Enabled = i扩展.支持燃烧率
    End Sub

    Public Sub GetInfo()
        Dim index As Integer = frmLvw.lvw.SelectedItem
        With m大炮.i大炮(index)
            Me.pic.Image = cBitmap.大炮(index)
            Me.txt.Text = .名称
            Me.num武装度要求.Value = .武装度要求
            ' Price is stored in units of 20. For example, a stored 15 displays as 300.
            Me.num价格.Value = .价格 * 20
            Dim 射程Type() As Integer = i扩展.射程Type
            ' If the stored type is not in 射程Type, IndexOf returns -1 and the combo shows nothing.
            Me.cbo.Value = Array.IndexOf(射程Type, .射程Type)
            Me.num威力.Value = .威力
            Me.num杀伤力.Value = .杀伤力
            Me.num燃烧率.Value = .燃烧率
        End With
    End Sub


#Region "选择项属性改变事件"
    Private Sub txt_TextChanged(ByVal sender As TextBox, ByVal e As System.EventArgs) Handles txt.TextChanged
        ' Skips changes made in code, such as those from GetInfo, and reacts only to user edits.
        If Not sender.Focused Then Exit Sub

        For Each item As ListViewItem In frmLvw.lvw.SelectedItems
            ' Each list item's Name holds its array index as text.
            Dim i As Integer = CType(item.Name, Integer)
            With m大炮.i大炮(i)
                If sender Is txt Then
                    .名称 = sender.Text
                    item.SubItems(1).Text = .名称
                End If
            End With
        Next

        With frmLvw.lvw
            If sender Is txt Then
                .AutoResizeColumn(1)
            End If
        End With
    End Sub

    Private Sub num_ValueChanged(ByVal sender As NumericUpDownEx, ByVal e As System.EventArgs) Handles num武装度要求.ValueChanged, num价格.ValueChanged, num威力.ValueChanged, num杀伤力.ValueChanged, num燃烧率.ValueChanged
        If Not sender.Focused Then Exit Sub

        For Each item As ListViewItem In frmLvw.lvw.SelectedItems
            Dim i As Integer = CType(item.Name, Integer), j As Integer
            With m大炮.i大炮(i)

                If sender Is num武装度要求 Then
                    .武装度要求 = Convert.ToInt32(sender.Value)
                    item.SubItems(2).Text = .武装度要求

                    ' Together, these two loops keep 武装度要求 non-decreasing by index. Earlier
                    ' entries above the new value are lowered, and later entries below it are
                    ' raised. For example, 0,0,10,20,30 with index 2 set to 25 becomes
                    ' 0,0,25,25,30.
                    For j = 0 To i - 1
                        If m大炮.i大炮(j).武装度要求 > .武装度要求 Then
                            m大炮.i大炮(j).武装度要求 = .武装度要求
                            frmLvw.lvw.Items(CStr(j)).SubItems(2).Text = m大炮.i大炮(j).武装度要求
                        End If
                    Next

                    For j = i + 1 To UBound(m大炮.i大炮)
                        If m大炮.i大炮(j).武装度要求 < .武装度要求 Then
                            m大炮.i大炮(j).武装度要求 = .武装度要求
                            frmLvw.lvw.Items(CStr(j)).SubItems(2).Text = m大炮.i大炮(j).武装度要求
                        End If
                    Next

                ElseIf sender Is num价格 Then
                    ' Integer division drops the remainder. An input of 310 is stored as 15 and
                    ' displayed as 300.
                    .价格 = sender.Value \ 20
                    item.SubItems(3).Text = .价格 * 20
                ElseIf sender Is num威力 Then
                    .威力 = sender.Value
                    item.SubItems(5).Text = .威力
                ElseIf sender Is num杀伤力 Then
                    .杀伤力 = sender.Value
                    item.SubItems(6).Text = .杀伤力
                ElseIf sender Is num燃烧率 Then
                    .燃烧率 = sender.Value
                    item.SubItems(7).Text = .燃烧率
                End If

            End With
        Next

        With frmLvw.lvw
            If sender Is num武装度要求 Then
                .AutoResizeColumn(2)
            ElseIf sender Is num价格 Then
                .AutoResizeColumn(3)
            ElseIf sender Is num威力 Then
                .AutoResizeColumn(5)
            ElseIf sender Is num杀伤力 Then
                .AutoResizeColumn(6)
            ElseIf sender Is num燃烧率 Then
                .AutoResizeColumn(7)
            End If
        End With
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As ComboBoxEx, ByVal e As System.EventArgs) Handles cbo.SelectedIndexChanged
        If Not sender.Focused Then Exit Sub

        For Each item As ListViewItem In frmLvw.lvw.SelectedItems
            Dim i As Integer = CType(item.Name, Integer)
            With m大炮.i大炮(i)

                If sender Is cbo Then
                    Dim 射程Type() As Integer = i扩展.射程Type
                    ' Converts the combo position back to the stored type value through the same
                    ' array that InitializeControl used.
                    .射程Type = 射程Type(cbo.Value)
                    item.SubItems(4).Text = m大炮.射程(.射程Type)
                End If

            End With
        Next

        With frmLvw.lvw
            If sender Is cbo Then
                .AutoResizeColumn(4)
            End If
        End With
    End Sub
#End Region

#Region "tip"
    Private Sub ctrl_MouseEnter(ByVal sender As Control, ByVal e As System.EventArgs) Handles lbl武装度要求.MouseEnter, lbl杀伤力.MouseEnter, lbl燃烧率.MouseEnter
        Dim s As String = ""

        If sender Is lbl武装度要求 Then
            s = "前2种大炮的武装度要求=0。后4种大炮的武装度要求依次提高。"
        ElseIf sender Is lbl杀伤力 Then
            s = "杀伤水手的能力。仅支持大4MOD。"
        ElseIf sender Is lbl燃烧率 Then
            s = "仅支持大4MOD。"
        End If

        ' Shows the tip just below the label, offset by the label's height.
        tip.Show(s, sender, New Point(0, sender.Height))
    End Sub

    Private Sub ctrl_MouseLeave(ByVal sender As Control, ByVal e As System.EventArgs) Handles lbl武装度要求.MouseLeave, lbl杀伤力.MouseLeave, lbl燃烧率.MouseLeave
        ' Hides the tip when the pointer leaves the label it was shown on.
        tip.Hide(sender)
    End Sub
#End Region

End Class
