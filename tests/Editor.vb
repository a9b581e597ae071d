''' <summary>
''' Starts the editor as a user would, on a stand-in game folder written into a temporary
''' directory, and answers its dialogs: file dialogs take the next path of Answers ("" cancels),
''' and every other dialog is closed after its text is kept in Seen.
''' </summary>
Friend Module Editor
    Friend Answers As New Queue(Of String)
    Friend Seen As New List(Of String)
    Private WithEvents tmr As Timer

    ''' <summary>
    ''' Writes a stand-in game folder and an INI path in a new temporary directory; returns the exe.
    ''' </summary>
    Function NewGame() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "dordafen-" & Guid.NewGuid.ToString("N"))
        myModule.ini = Path.Combine(d, "DordaFen.ini")
        Return GameFolder.GameFolder.Write(Path.Combine(d, "DK4MOD"))
    End Function

    ''' <summary>
    ''' Starts the editor with the INI pointing at the exe and naming the last view.
    ''' </summary>
    Function Start(Optional ByVal exePath As String = Nothing, Optional ByVal view As String = "") As frmMain
        If exePath IsNot Nothing Then
            File.WriteAllLines(myModule.ini, {"[PATH]", "LORNENEX=" & exePath, "[CONFIG]", "LASTVIEW=" & view})
        End If
        If tmr Is Nothing Then tmr = New Timer With {.Interval = 50}
        tmr.Start()
        Dim f As frmMain = Global.DordaFen.My.MyProject.Forms.frmMain
        f.Show()
        Pump()
        Return f
    End Function

    Function Forms() As Global.DordaFen.My.MyProject.MyForms
        Return Global.DordaFen.My.MyProject.Forms
    End Function
    Function Lvw() As ListViewEx
        Return Forms.frmLvw.lvw
    End Function

    ''' <summary>
    ''' Selects these rows of the list, by record index.
    ''' </summary>
    Sub Pick(ByVal ParamArray rows() As Integer)
        Lvw.SelectedItems.Clear()
        For Each i As Integer In rows
            Lvw.Items(CStr(i)).Selected = True
        Next
        Pump()
    End Sub

    ''' <summary>
    ''' Changes a control as a user does: it takes the focus, then its value changes.
    ''' </summary>
    Sub Edit(ByVal c As Control, ByVal value As Object)
        c.Focus()
        Pump()
        If TypeOf c Is CheckBox Then
            CType(c, CheckBox).Checked = value
        ElseIf TypeOf c Is NumericUpDown Then
            CType(c, NumericUpDown).Value = value
        ElseIf TypeOf c Is ComboBoxEx Then
            CType(c, ComboBoxEx).Value = value
        Else
            c.Text = value
        End If
        Pump()
    End Sub

    ''' <summary>
    ''' Types into a number box as a user does: the first key replaces what it shows, and each next
    ''' key is added at the end.
    ''' </summary>
    Sub Type(ByVal c As NumericUpDown, ByVal keys As String)
        c.Focus()
        Pump()
        Dim tb As TextBox = c.Controls.OfType(Of TextBox).First
        For i As Integer = 0 To keys.Length - 1
            tb.Text = If(i = 0, "", tb.Text) & keys(i)
            Pump()
        Next
    End Sub

    ''' <summary>
    ''' Drags the cabin code from the picker onto a slot of the 内置舰船 view (-1 for N/A).
    ''' </summary>
    Sub Drop(ByVal slot As Integer, ByVal code As Integer)
        With Forms.frm内置舰船
            .ip.SelectedItem = code
            Dim pic As Control = .pic.Controls("pic舱室" & slot)
            Dim e As New DragEventArgs(New DataObject(code), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            Raise(pic, "OnDragEnter", e)
            If e.Effect <> DragDropEffects.None Then Raise(pic, "OnDragDrop", e)
        End With
        Pump()
    End Sub

    ''' <summary>
    ''' Clicks a header of the list.
    ''' </summary>
    Sub Header(ByVal col As Integer)
        Raise(Lvw, "OnColumnClick", New ColumnClickEventArgs(col))
        Pump()
    End Sub

    Private Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Next
    End Sub

    ''' <summary>
    ''' Closes the editor and drops its forms and data, as a new start would find them.
    ''' </summary>
    Sub Quit()
        With Global.DordaFen.My.MyProject.Forms
            .frmMain = Nothing : .frmLvw = Nothing : .frm扩展 = Nothing : .frm标准船体 = Nothing : .frm内置舰船 = Nothing
            .frm大炮 = Nothing : .frm船舱 = Nothing : .frm船体规格 = Nothing : .frm炮台价格系数 = Nothing : .frmAbout = Nothing
        End With
        myModule.exe = Nothing : myModule.npc = Nothing : myModule.GamePath = "" : myModule.SelectedObject = ""
        Answers.Clear() : Seen.Clear()
        Pump()
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Not f.Modal Then Continue For
            Dim combo = All(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            If combo IsNot Nothing AndAlso All(f).OfType(Of Button).Any(Function(b) b.Text.Contains("Open") OrElse b.Text.Contains("Save")) Then
                Dim a As String = If(Answers.Count > 0, Answers.Dequeue, "")
                Seen.Add(f.Text)
                If a = "" Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    combo.Text = a
                    All(f).OfType(Of Button).First(Function(b) b.Text.Contains("Open") OrElse b.Text.Contains("Save")).PerformClick()
                End If
            Else
                Seen.Add(f.Text & "|" & String.Join("|", All(f).Select(Function(c) c.Text)) & "|" & Message(f))
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Private Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>
    ''' The text of a message box, which Mono's message box form draws rather than holds in a
    ''' control.
    ''' </summary>
    Private Function Message(ByVal f As Form) As String
        Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi Is Nothing, "", CStr(fi.GetValue(f)))
    End Function
End Module
