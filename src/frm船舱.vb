''' <summary>
''' Edits cabin records held in the i船舱 array through a form that embeds itself in
''' frmLvw.split.Panel2, alongside two owner-drawn controls that show an image beside text.
''' InitializeControl fills the two combo boxes, and GetInfo copies the record whose index is
''' frmLvw.lvw.SelectedItem into the controls. When the user edits a control, its handler writes the
''' new value back to the record behind every selected list row and updates that row's sub-item
''' text. ImageComboBox and ItemPicker draw each row as a square image of ImageHeight pixels
''' followed by vertically centred text. An item without an image gets an outlined square, and a
''' disabled control draws its images in grey. ItemPicker also records which item was pressed and
''' starts a drag carrying that item's number.
''' </summary>
Friend Class frm船舱
    Private Sub frm_Load(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TopLevel must be False before a Parent is assigned, because WinForms refuses to place a
        ' top-level form inside another control.
        TopLevel = False
        MyBase.Parent = frmLvw.split.Panel2
        MyBase.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' Each list entry is the index, a dash and the name, such as "3-" followed by name 3. "N/A" is
    ''' appended after the highest index.
    ''' </summary>
    Public Sub InitializeControl()
        With cbo对应职务
            .Items.Clear()
            Dim i As Integer
            For i = 0 To UBound(i职务名)
                .Items.Add(i & "-" & 职务(i))
            Next
            .Items.Add("N/A")
        End With
        With cbo对应技能
            .Items.Clear()
            Dim i As Integer
            For i = 0 To UBound(i技能名)
                .Items.Add(i & "-" & 技能(i))
            Next
            .Items.Add("N/A")
        End With
    End Sub
    ''' <summary>
    ''' The record index comes from frmLvw.lvw.SelectedItem. It is converted from the clicked item's
    ''' Name, so it indexes i船舱, 对应职务 and 可进驻 directly.
    ''' </summary>
    Public Sub GetInfo()
        Dim n As Integer = frmLvw.lvw.SelectedItem
        With i船舱(n)
            pic.Image = cBitmap.船舱(n)
            txt.Text = .名称
            cbo对应职务.Value = 对应职务(n)
            chk.Checked = 可进驻(n)
            ' When 对应职务(n) is -1, the stored skill and requirement are ignored and the controls
            ' show -1 and 0.
            If cbo对应职务.Value = -1 Then
                cbo对应技能.Value = -1
                num.Value = 0
            Else
                cbo对应技能.Value = .对应技能
                num.Value = .技能值要求
            End If
        End With
    End Sub
    Private Sub txt_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles txt.TextChanged
        ' Only typing by the user is written back, because the check needs the control to have
        ' focus. Values that code sets while the control lacks focus, as GetInfo does, leave the
        ' records unchanged.
        If sender.Focused Then
            Dim n As Integer
            For Each lvi As ListViewItem In frmLvw.lvw.SelectedItems
                ' The Name string is converted implicitly to Integer, so every row's Name must be
                ' a numeric string.
                n = lvi.Name
                With i船舱(n)
                    If sender Is txt Then
                        .名称 = sender.Text
                        lvi.SubItems(1).Text = .名称
                        ' The picker item's text follows the same "index-name" form. For n=5 named
                        ' "X" it becomes "5-X".
                        Dim ii As ItemPicker.ImageItem = frm内置舰船.ip(n)
                        ii.Text = n & "-" & .名称
                    End If
                End With
            Next
            With frmLvw.lvw
                If sender Is txt Then .AutoResizeColumn(1)
            End With
        End If
    End Sub
    Private Sub cbo_SelectedIndexChanged(ByVal sender As ComboBoxEx, ByVal e As System.EventArgs) Handles cbo对应技能.SelectedIndexChanged
        If sender.Focused Then
            Dim n As Integer
            For Each lvi As ListViewItem In frmLvw.lvw.SelectedItems
                n = lvi.Name
                With i船舱(n)
                    ' Rows whose 对应职务 is 17 keep their skill unchanged. The other rows store the
                    ' combo value and show that skill's name in column 4.
                    If sender Is cbo对应技能 AndAlso 对应职务(n) <> 17 Then .对应技能 = sender.Value : lvi.SubItems(4).Text = 技能(.对应技能)
                End With
            Next
            With frmLvw.lvw
                If sender Is cbo对应技能 Then .AutoResizeColumn(4)
            End With
        End If
    End Sub
    Private Sub num_ValueChanged(ByVal sender As NumericUpDownEx, ByVal e As System.EventArgs) Handles num.ValueChanged
        If sender.Focused Then
            Dim n As Integer
            For Each lvi As ListViewItem In frmLvw.lvw.SelectedItems
                n = lvi.Name
                With i船舱(n)
                    ' Column 5 is left blank when the skill index is 11 and otherwise shows the
                    ' requirement. The value is still stored in both cases.
                    If sender Is num AndAlso 对应职务(n) <> 17 Then .技能值要求 = sender.Value : lvi.SubItems(5).Text = If(.对应技能 = 11, "", .技能值要求)
                End With
            Next
            With frmLvw.lvw
                If sender Is num Then .AutoResizeColumn(5)
            End With
        End If
    End Sub
End Class
''' <summary>
''' Shows ImageItem entries as a fixed-height, drop-down-only list, which it draws itself.
''' </summary>
Friend Class ImageComboBox
    Inherits ComboBoxEx
    Sub New()
        MyBase.New()
        MyBase.DrawMode = DrawMode.OwnerDrawFixed
        MyBase.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub
    Private _ImageHeight As Integer
    Property ImageHeight() As Integer
        Get
            Return _ImageHeight
        End Get
        Set(ByVal value As Integer)
            _ImageHeight = value
            ' The extra 2 pixels give the image a 1-pixel margin above and below, because it is
            ' drawn at Y+1. For example, ImageHeight 16 gives ItemHeight 18.
            MyBase.ItemHeight = value + 2
        End Set
    End Property
    ''' <summary>
    ''' Reading an index outside the list, or an entry that is not an ImageItem, returns Nothing.
    ''' Writing an index outside the list is ignored without error.
    ''' </summary>
    Default Property ImageItems(ByVal n As Integer) As ImageItem
        Get
            Select Case n
                Case 0 To MyBase.Items.Count - 1
                    Return TryCast(MyBase.Items(n), ImageItem)
            End Select
            Return Nothing
        End Get
        Set(ByVal value As ImageItem)
            Select Case n
                Case 0 To MyBase.Items.Count - 1
                    MyBase.Items(n) = value : Exit Property
            End Select
        End Set
    End Property
    Function AddItem(Optional ByVal img As Image = Nothing, Optional ByVal txt As String = "") As ImageItem
        Dim imgItem As New ImageItem(img, txt)
        MyBase.Items.Add(imgItem)
        Return imgItem
    End Function
    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' An index of -1, which occurs when no item is selected, falls outside the range, so
        ' nothing is drawn.
        Select Case e.Index
            Case 0 To MyBase.Items.Count - 1
                ' The selected row gets a yellow-to-red diagonal gradient and a focus rectangle.
                ' Any other row gets the normal background.
                If e.State And DrawItemState.Selected Then  'draw selected
                    Dim lBrush As New Drawing2D.LinearGradientBrush(e.Bounds, Color.Yellow, Color.Red, Drawing2D.LinearGradientMode.BackwardDiagonal)
                    e.Graphics.FillRectangle(lBrush, e.Bounds)
                    lBrush.Dispose()
                    e.DrawFocusRectangle()
                Else
                    e.DrawBackground()
                End If
                Dim imgItem As ImageItem = ImageItems(e.Index)
                Dim img As Image = imgItem.Image
                Dim imgRect As New Rectangle(e.Bounds.X + 1, e.Bounds.Y + 1, _ImageHeight, _ImageHeight)
                ' With no image, an outline marks the image slot. Its size is one pixel less
                ' because DrawRectangle covers width+1 pixels.
                If img Is Nothing Then
                    Dim gpen As Pen
                    If MyBase.Enabled Then
                        gpen = New Pen(SystemColors.Highlight)
                    Else
                        gpen = New Pen(SystemColors.Control)
                    End If
                    e.Graphics.DrawRectangle(gpen, e.Bounds.X + 1, e.Bounds.Y + 1, _ImageHeight - 1, _ImageHeight - 1)
                    gpen.Dispose()
                Else
                    If MyBase.Enabled Then
                        e.Graphics.DrawImage(img, imgRect)
                    Else
                        ' This overload draws the whole source image through the GrayScale
                        ' attributes while the control is disabled.
                        e.Graphics.DrawImage(img, imgRect, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, GrayScale)
                    End If
                End If
                ' The text starts 2 pixels to the right of the image slot. With bounds X=0 and
                ' ImageHeight 16, it starts at X=18.
                Dim newRect As New Rectangle(e.Bounds.X + _ImageHeight + 2, e.Bounds.Y + 1, e.Bounds.Width - _ImageHeight + 2, _ImageHeight)
                Using stringFormat As New StringFormat(), brush As New SolidBrush(e.ForeColor)
                    stringFormat.LineAlignment = StringAlignment.Center
                    e.Graphics.DrawString(imgItem.Text, e.Font, brush, newRect, stringFormat)
                End Using
        End Select
    End Sub
    Class ImageItem
        Friend Image As Image
        Friend Text As String
        Sub New(Optional ByVal img As Image = Nothing, Optional ByVal txt As String = "")
            Image = img
            Text = txt
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Class
''' <summary>
''' A single-select tile list that draws its own items and acts as a drag source.
''' </summary>
Friend Class ItemPicker
    Inherits ListView
    Sub New()
        MyBase.New()
        MyBase.DoubleBuffered = True
        MyBase.MultiSelect = False
        MyBase.OwnerDraw = True
        MyBase.View = Windows.Forms.View.Tile
        MyBase.AllowDrop = True
    End Sub
    ''' <summary>
    ''' Holds the number of the item last pressed with the mouse. OnMouseUp puts it back to -1.
    ''' </summary>
    Friend SelectedItem As Integer = -1
    Private _ImageHeight As Integer
    Property ImageHeight() As Integer
        Get
            Return _ImageHeight
        End Get
        Set(ByVal value As Integer)
            _ImageHeight = value
            ' The tile width is fixed at 108, and the height is the image plus 6 pixels. For
            ' example, ImageHeight 32 gives 108×38.
            MyBase.TileSize = New System.Drawing.Size(108, _ImageHeight + 6)
        End Set
    End Property
    Default Property ImageItems(ByVal n As Integer) As ImageItem
        Get
            Select Case n
                Case 0 To MyBase.Items.Count - 1
                    Return TryCast(MyBase.Items(n), ImageItem)
            End Select
            Return Nothing
        End Get
        Set(ByVal value As ImageItem)
            Select Case n
                Case 0 To MyBase.Items.Count - 1
                    MyBase.Items(n) = value : Exit Property
            End Select
        End Set
    End Property
    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawListViewItemEventArgs)
        ' Only tile view is drawn. Other views draw nothing here.
        Select Case MyBase.View
            Case View.Tile
                ' The gradient appears only while the left button is held over the focused item.
                ' Otherwise the focused item shows just its focus rectangle.
                If e.State And ListViewItemStates.Focused Then
                    If e.Item.Bounds.Contains(PointToClient(MousePosition)) AndAlso MouseButtons = Windows.Forms.MouseButtons.Left Then
                        Dim lBrush As New Drawing2D.LinearGradientBrush(e.Bounds, Color.Yellow, Color.Red, Drawing2D.LinearGradientMode.BackwardDiagonal)
                        e.Graphics.FillRectangle(lBrush, e.Bounds)
                        lBrush.Dispose()
                    End If
                    e.DrawFocusRectangle()
                End If
                ' The item is read back as an ImageItem, so every item added to this list must be
                ' an ItemPicker.ImageItem, or imgItem is Nothing.
                Dim imgItem As ImageItem = ImageItems(e.ItemIndex)
                Dim img As Image = imgItem.Image
                Dim imgRect As New Rectangle(e.Bounds.X + 1, e.Bounds.Y + 1, _ImageHeight, _ImageHeight)
                If img Is Nothing Then
                    Dim gpen As Pen
                    If MyBase.Enabled Then
                        gpen = New Pen(SystemColors.Highlight)
                    Else
                        gpen = New Pen(SystemColors.Control)
                    End If
                    e.Graphics.DrawRectangle(gpen, e.Bounds.X + 1, e.Bounds.Y + 1, _ImageHeight - 1, _ImageHeight - 1)
                    gpen.Dispose()
                Else
                    If MyBase.Enabled Then
                        e.Graphics.DrawImage(img, imgRect)
                    Else
                        e.Graphics.DrawImage(img, imgRect, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, GrayScale)
                    End If
                End If
                Dim newRect As New Rectangle(e.Bounds.X + _ImageHeight + 2, e.Bounds.Y + 1, e.Bounds.Width - _ImageHeight + 2, _ImageHeight)
                Using stringFormat As New StringFormat(), brush As New SolidBrush(MyBase.ForeColor)
                    stringFormat.LineAlignment = StringAlignment.Center
                    e.Graphics.DrawString(imgItem.Text, MyBase.Font, brush, newRect, stringFormat)
                End Using
        End Select
    End Sub
    ''' <summary>
    ''' Focus follows selection, so the Focused check in OnDrawItem also tracks which item is
    ''' selected.
    ''' </summary>
    Protected Overrides Sub OnItemSelectionChanged(ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs)
        MyBase.OnItemSelectionChanged(e)
        If e.IsSelected Then
            e.Item.Focused = True
        Else
            e.Item.Focused = False
        End If
    End Sub
    ''' <summary>
    ''' The pressed item is focused and repainted at once, so the gradient shows before DoDragDrop
    ''' runs. DoDragDrop does not return until the drag ends.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim lvhti As ListViewHitTestInfo = MyBase.HitTest(e.Location)
        If lvhti.Item IsNot Nothing Then
            lvhti.Item.Focused = True
            MyBase.Refresh()
            SelectedItem = lvhti.Item.Name
            ' The drag data is the item's Name converted to Integer, so a drop target receives a
            ' record index.
            If e.Button = Windows.Forms.MouseButtons.Left Then MyBase.DoDragDrop(CInt(lvhti.Item.Name), DragDropEffects.All)
        End If
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        SelectedItem = -1
    End Sub
    Class ImageItem
        Inherits ListViewItem
        Friend Image As Image
        ''' <summary>
        ''' The parameter order is text then image, the reverse of ImageComboBox.ImageItem.
        ''' </summary>
        Sub New(Optional ByVal txt As String = "", Optional ByVal img As Image = Nothing)
            MyBase.New(txt)
            Image = img
        End Sub
    End Class
End Class
