''' <summary>
''' Edits one cannon entry, iCannon(slvi), and mirrors it into the focused row of frmLvw's list. On
''' load, the form docks near the lower right of frmMain and fills the range list from the exe
''' stream. ReadItem copies the entry into the controls, and OK writes back only the controls that
''' report edits. Both OK and Undo then call UpdateItem, which refreshes the list row and reloads
''' the controls, so Undo simply discards pending edits.
''' </summary>
Friend Class frmCannon
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim c As System.Windows.Forms.CreateParams = MyBase.CreateParams
            c.ClassStyle = c.ClassStyle Or &H200
            Return c
        End Get
    End Property

    Private Sub frm_MouseEnter(ByVal sender As Control, ByVal e As System.EventArgs) Handles grp0.MouseEnter
        ' Hovering over grp0 focuses the form only when no child already holds focus, so an active
        ' control keeps its caret.
        If Not ContainsFocus() Then Focus()
    End Sub
    Private Sub frm_Load(ByVal sender As Form, ByVal e As System.EventArgs) Handles MyBase.Load
        Owner = frmMain
        ' Right and bottom edges sit 5 and 20 pixels inside frmMain's edges.
        Location = frmMain.Location + New Size(frmMain.Width - Width - 5, frmMain.Height - Height - 20)

        Initial()
    End Sub
#Region "物件"
    Sub Initial()
        With cbo0.Items
            .Clear()
            ' Each entry is "index-value", with the Int32 read at a fixed offset; the Position is
            ' set before every read because ReadInt32 advances the stream by 4 bytes.
            Dim r As New IO.BinaryReader(exe)
            exe.Position = 424881
            .Add("0-" & r.ReadInt32)
            exe.Position = 424887
            .Add("1-" & r.ReadInt32)
            ' Without rangefix, only entries 0 and 1 exist.
            If rangefix Then
                exe.Position = 424921
                .Add("2-" & r.ReadInt32)
                exe.Position = 424927
                .Add("3-" & r.ReadInt32)
                exe.Position = 424933
                .Add("4-" & r.ReadInt32)
                exe.Position = 424939
                .Add("5-" & r.ReadInt32)
            End If
        End With
    End Sub
    Sub ReadItem() '資料傳遞
        With iCannon(slvi)
            pic.Image = cBitmap.大炮(.id)
            txt0.Text = .名称
            num0.Value = .威力
            num1.Value = .价格
            cbo0.Value = .射程
        End With

        Reset()
    End Sub
    Sub Reset()
        ' Only direct children of GroupBoxes on the form have their Tag cleared; deeper nesting is
        ' not visited.
        For Each obj As Control In Controls
            If TypeOf obj Is GroupBox Then
                For Each g As Control In obj.Controls
                    g.Tag = Nothing
                Next
            End If
        Next
    End Sub
    Private Sub Fn_DropDownItemClicked(ByVal sender As ToolStripDropDownButton, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles _
     FnMax.DropDownItemClicked, FnMin.DropDownItemClicked, FnRnd.DropDownItemClicked
        With sender.DropDownItems
            If sender Is FnMax Then
                ' Item index 0 targets num0 (威力) and index 1 targets num1 (价格).
                Select Case .IndexOf(e.ClickedItem)
                    Case 0 : num0.Max()
                    Case 1 : num1.Max()
                End Select
            ElseIf sender Is FnMin Then
                Select Case .IndexOf(e.ClickedItem)
                    Case 0 : num0.Min()
                    Case 1 : num1.Min()
                End Select
            ElseIf sender Is FnRnd Then
                Select Case .IndexOf(e.ClickedItem)
                    Case 0 : num0.Rnd(0, 0)
                    Case 1 : num1.Rnd(0, 0)
                End Select
            End If
        End With
    End Sub
    Private Sub Fn_Click(ByVal sender As ToolStripButton, ByVal e As System.EventArgs) Handles _
    FnOK.Click, FnUndo.Click

        If sender Is FnOK Then
            With iCannon(slvi)
                If txt0.isEdited Then .名称 = txt0.Text
                If num0.isEdited Then .威力 = num0.Value
                If num1.isEdited Then .价格 = num1.Value
                If cbo0.isEdited Then .射程 = cbo0.Value
            End With
        End If

        UpdateItem()
    End Sub
    Sub UpdateItem() '更新manual與Listview資料
        Dim t As String()
        With iCannon(slvi)
            ' The order matches list columns 1 to 4; column 0 is left unchanged.
            t = {.名称, .威力, .价格, 射程(.射程)}
        End With
        With frmLvw.lvw.FocusedItem
            For v As Integer = 0 To t.Length - 1
                .SubItems(v + 1).Text = t(v)
            Next
        End With

        ReadItem()
    End Sub
#End Region
End Class
