''' <summary>
''' Embeds itself in the right pane of frmLvw.split, shows the selected record's 价格系数 through
''' GetInfo, and writes user edits back to i炮台价格系数 and column 1 of every selected row.
''' </summary>
Friend Class frm炮台价格系数
    Private Sub frm_Load(ByVal sender As Form, ByVal e As System.EventArgs) Handles Me.Load
        TopLevel = False
        Parent = frmLvw.split.Panel2
        Dock = DockStyle.Fill
    End Sub
    Public Sub GetInfo()
        Dim i As Integer = frmLvw.lvw.SelectedItem
        With i炮台价格系数(i)
            num.Value = .价格系数
        End With
    End Sub
    Private Sub num_ValueChanged(ByVal sender As NumericUpDownEx, ByVal e As System.EventArgs) Handles num.ValueChanged
        ' Changes made in code, such as GetInfo setting num.Value, leave the box unfocused and are
        ' ignored.
        If Not sender.Focused Then Exit Sub
        Dim i As Integer
        For Each item As ListViewItem In frmLvw.lvw.SelectedItems
            i = item.Name
            With i炮台价格系数(i)
                If sender Is num Then .价格系数 = sender.Value : item.SubItems(1).Text = .价格系数
            End With
        Next
        With frmLvw.lvw
            If sender Is num Then .AutoResizeColumn(1)
        End With
    End Sub
End Class
