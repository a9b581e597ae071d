''' <summary>
''' Embeds itself in the right pane of frmLvw.split as the editor for i船体规格 records. GetInfo fills
''' the picture, text and three number boxes from the selected record. Editing a number box writes
''' that field to the record of every selected row and to its list column.
''' </summary>
Friend Class frm船体规格
    Private Sub frm_Load(ByVal sender As Form, ByVal e As System.EventArgs) Handles Me.Load
        TopLevel = False
        Parent = frmLvw.split.Panel2
        Dock = DockStyle.Fill
    End Sub
    Public Sub GetInfo()
        Dim i As Integer = frmLvw.lvw.SelectedItem
        With i船体规格(i)
            pic.Image = cBitmap.规格(i)
            txt.Text = 船体规格(i)
            num每根桅杆需要水手.Value = .每根桅杆需要水手
            num每层装甲提高耐久.Value = .每层装甲提高耐久
            num帆性能减值.Value = .帆性能减值
        End With
    End Sub
    Private Sub num_ValueChanged(ByVal sender As NumericUpDownEx, ByVal e As System.EventArgs) Handles _
        num每根桅杆需要水手.ValueChanged, _
        num每层装甲提高耐久.ValueChanged, _
        num帆性能减值.ValueChanged
        ' Ignores changes not made by the user, so the assignments in GetInfo do not write back.
        If Not sender.Focused Then Exit Sub
        Dim i As Integer
        For Each item As ListViewItem In frmLvw.lvw.SelectedItems
            ' Each row's Name holds its record index, converted implicitly to Integer.
            i = item.Name
            With i船体规格(i)
                If sender Is num每根桅杆需要水手 Then .每根桅杆需要水手 = sender.Value : item.SubItems(2).Text = .每根桅杆需要水手
                If sender Is num每层装甲提高耐久 Then .每层装甲提高耐久 = sender.Value : item.SubItems(3).Text = .每层装甲提高耐久
                If sender Is num帆性能减值 Then .帆性能减值 = sender.Value : item.SubItems(4).Text = .帆性能减值
            End With
        Next
        ' Resizing once after the loop fits the edited column to its new widest text.
        With frmLvw.lvw
            If sender Is num每根桅杆需要水手 Then .AutoResizeColumn(2)
            If sender Is num每层装甲提高耐久 Then .AutoResizeColumn(3)
            If sender Is num帆性能减值 Then .AutoResizeColumn(4)
        End With
    End Sub
End Class
