Partial Friend Class frm内置舰船
    Inherits System.Windows.Forms.Form

    Private Sub frm_Load(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs)
        ' TopLevel must be cleared before Parent is set, because WinForms will not add a top-level
        ' form to another control.
        Me.TopLevel = False
        Me.Parent = frmLvw.split.Panel2
        Me.Dock = System.Windows.Forms.DockStyle.Fill

        tip = New ToolTip()

    End Sub
    Private Sub frm_SizeChanged(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs)
        ' The whole TabControlEx is repainted after a resize.
        tab.Invalidate()
    End Sub


    Public Sub InitializeControl()

        Dim i As Integer
        Dim it As ImageComboBox.ImageItem
        With cbo船体
            .Items.Clear()
            For i = 0 To UBound(i标准船体)
                .AddItem(Nothing, i & "-" & 标准船体(i))
            Next
            ' Images go on in a second pass. Item i's picture is 船(i), so both arrays must cover
            ' every index here.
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

        For j = 0 To 2
            ' The lookup by name searches only the direct children of tab0. If a control is
            ' missing, the result is Nothing and the next line throws.
            cbo帆 = Me.tab0.Controls("cbo帆" & j)
            With cbo帆
                .Items.Clear()
                ' "N/A" takes index 0, so sail choice 1 shows 帆(0) and choice 2 shows 帆(1).
                .AddItem(Nothing, "N/A")
                .AddItem(cBitmap.帆(0), "三角帆")
                .AddItem(cBitmap.帆(1), "四角帆")
            End With

            chk上帆 = Me.tab0.Controls("chk上帆" & j)
            chk上帆.Image = New Bitmap(mBitmap.getThumb(cBitmap.帆(2), 28, False))
            chk斜帆 = Me.tab0.Controls("chk斜帆" & j)
            chk斜帆.Image = New Bitmap(mBitmap.getThumb(cBitmap.帆(3), 28, False))

        Next

        Dim chk装备 As CheckBoxEx

        For j = 0 To 8
            chk装备 = Me.tab0.Controls("chk装备" & j)
            chk装备.Image = New Bitmap(mBitmap.getThumb(cBitmap.装备(j), 28, False))
        Next


        With ip
            .Items.Clear()
            Dim ii As ItemPicker.ImageItem
            For j = 0 To 22
                ii = .Items.Add(New ItemPicker.ImageItem(j & "-" & 船舱(j), Nothing))
                ii.Name = j
            Next
            ' The "N/A" entry goes last, at position 23, with Name -1. Name, not list position,
            ' tells this choice apart from cabin types 0–22.
            ii = .Items.Add(New ItemPicker.ImageItem("N/A", Nothing))
            ii.Name = -1
            ' This loop stops at 22, so the "N/A" entry keeps no image.
            For j = 0 To 22
                ii = ip(j)
                ii.Image = cBitmap.船舱(j)
            Next
        End With


    End Sub

End Class
