' Handles mouse and drag-and-drop events for the 31 pic舱室 slot pictures (0 to 30) and the chk上帆,
' chk斜帆 and chk装备 checkboxes. A drop onto a slot first previews the new picture, checked against
' the ship behind the focused frmLvw.lvw item. It then writes the ip.SelectedItem value into the
' 舱室 array of every selected ship that passes its own checks, and refreshes the list columns those
' values feed. The checks are caps from i扩展 and an at-most-once rule for codes 13 to 20. Hover
' handlers show a tooltip just below the control and the leave handlers hide it; DragEnter must
' set the Copy effect, or no drop arrives.
Partial Friend Class frm内置舰船
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the value to place from ip.SelectedItem rather than from e.Data, so the drag payload
    ''' only matters to pic_DragEnter. The work runs in three passes: an image preview for the
    ''' focused ship, a data update for every selected ship, then one column resize at the end.
    ''' </summary>
    Private Sub pic_DragDrop(ByVal sender As PictureBoxEx, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
        pic舱室0.DragDrop, pic舱室1.DragDrop, pic舱室2.DragDrop, pic舱室3.DragDrop, pic舱室4.DragDrop, pic舱室5.DragDrop, pic舱室6.DragDrop, pic舱室7.DragDrop, _
        pic舱室8.DragDrop, pic舱室9.DragDrop, pic舱室10.DragDrop, pic舱室11.DragDrop, pic舱室12.DragDrop, pic舱室13.DragDrop, pic舱室14.DragDrop, pic舱室15.DragDrop, _
        pic舱室16.DragDrop, pic舱室17.DragDrop, pic舱室18.DragDrop, pic舱室19.DragDrop, pic舱室20.DragDrop, pic舱室21.DragDrop, pic舱室22.DragDrop, pic舱室23.DragDrop, _
        pic舱室24.DragDrop, pic舱室25.DragDrop, pic舱室26.DragDrop, pic舱室27.DragDrop, pic舱室28.DragDrop, pic舱室29.DragDrop, pic舱室30.DragDrop

        '舱室

        Dim i As Integer = CInt(sender.Name.Substring(5))
        ' The prefix pic舱室 is five characters, so Substring(5) leaves the slot number (0 to 30) in
        ' i. z is the focused list item, and the preview below is judged against that one ship
        ' only.
        Dim z As Integer = frmLvw.lvw.SelectedItem
        Dim ci As c内置舰船 = i内置舰船(z)

        ' This first pass only changes sender.Image (and, for slots 0 to 2, a combo box); no ship
        ' data is written here.
        If sender.Name.StartsWith("pic舱室") Then
            ' These counters tally each code across all 31 slots before the drop. The checks below
            ' compare these pre-drop counts, so the code already in slot i still counts toward its
            ' own cap.
            Dim iCnt水兵室 As Integer = 0
            Dim iCnt炮台 As Integer = 0
            Dim iCnt无粮舱 As Integer = 0
            Dim iCnt货舱 As Integer = 0
            Dim iCnt客舱 As Integer = 0
            Dim iCnt实心弹角 As Integer = 0
            Dim iCnt散弹 As Integer = 0
            Dim iCntBrander As Integer = 0
            Dim iCnt霰弹 As Integer = 0
            Dim iCnt臼炮 As Integer = 0
            Dim iCnt迫击炮 As Integer = 0
            Dim iCnt双连炮 As Integer = 0
            Dim iCnt链球 As Integer = 0
            For y As Integer = 0 To 30
                Select Case ci.舱室(y)
                    Case 7
                        iCnt水兵室 += 1
                    Case 8
                        iCnt炮台 += 1
                    Case 9
                        iCnt无粮舱 += 1
                    Case 10
                        iCnt货舱 += 1
                    Case 11
                        iCnt客舱 += 1
                    Case 13
                        iCnt实心弹角 += 1
                    Case 14
                        iCnt散弹 += 1
                    Case 15
                        iCntBrander += 1
                    Case 16
                        iCnt霰弹 += 1
                    Case 17
                        iCnt臼炮 += 1
                    Case 18
                        iCnt迫击炮 += 1
                    Case 19
                        iCnt双连炮 += 1
                    Case 20
                        iCnt链球 += 1
                End Select
            Next

            ' The Case ranges split 0 to 30 so that each slot index lands in exactly one group,
            ' which decides which checks, if any, guard the drop.
            Select Case i
                Case 0 To 2 '帆
                    sender.Image = cBitmap.船舱(ip.SelectedItem)
                    ' Looks the combo up by the name cbo帆 plus the slot number on tab0. Its Value
                    ' becomes 0 when ip.SelectedItem is -1, otherwise 2 or 1 depending on
                    ' ci.四角帆(i).
                    Dim c As ImageComboBox = TryCast(tab0.Controls("cbo帆" & i), ImageComboBox)
                    If ip.SelectedItem = -1 Then
                        c.Value = 0
                    Else
                        If ci.四角帆(i) Then
                            c.Value = 2
                        Else
                            c.Value = 1
                        End If
                    End If

                Case 3 To 8, 14, 15 '基本舱室

                    ' No check applies to this group, so the picture is always replaced.
                    sender.Image = cBitmap.船舱(ip.SelectedItem)

                Case 9 To 11, 16 To 18, 22 To 27, 30

                    Dim b无粮 As Boolean = True
                    ' Example: the ship has exactly one 9, i扩展.允许无粮舱 is False, and slot i holds
                    ' that 9. Then any drop here is refused, so the last 9 cannot be overwritten.
                    If iCnt无粮舱 = 1 AndAlso Not i扩展.允许无粮舱 AndAlso ci.舱室(i) = 9 Then
                        b无粮 = False
                    End If
                    ' Example: i扩展.炮台上限 is 3 and three 8s are already fitted. Dropping an 8 is
                    ' refused even onto a slot that already holds one of them, because the count
                    ' was taken before the drop. Values other than 7, 8 and 10 pass this step.
                    Select Case ip.SelectedItem
                        Case 7
                            If iCnt水兵室 >= i扩展.水兵室上限 Then
                                b无粮 = False
                            End If
                        Case 8
                            If iCnt炮台 >= i扩展.炮台上限 Then
                                b无粮 = False
                            End If
                        Case 10
                            If iCnt货舱 >= i扩展.货舱上限 Then
                                b无粮 = False
                            End If
                    End Select

                    ' On refusal the old picture stays, so the slot keeps matching the focused
                    ' ship's unchanged data.
                    If b无粮 Then
                        sender.Image = cBitmap.船舱(ip.SelectedItem)
                    End If

                Case 12, 13, 19 To 21, 28, 29 '特殊炮弹
                    Dim b特殊炮弹 As Boolean = True
                    ' Each code from 13 to 20 may appear at most once per ship, so a second copy
                    ' is refused. Any other value passes.
                    Select Case ip.SelectedItem
                        Case 13
                            If iCnt实心弹角 >= 1 Then
                                b特殊炮弹 = False
                            End If
                        Case 14
                            If iCnt散弹 >= 1 Then
                                b特殊炮弹 = False
                            End If
                        Case 15
                            If iCntBrander >= 1 Then
                                b特殊炮弹 = False
                            End If
                        Case 16
                            If iCnt霰弹 >= 1 Then
                                b特殊炮弹 = False
                            End If
                        Case 17
                            If iCnt臼炮 >= 1 Then
                                b特殊炮弹 = False
                            End If
                        Case 18
                            If iCnt迫击炮 >= 1 Then
                                b特殊炮弹 = False
                            End If
                        Case 19
                            If iCnt双连炮 >= 1 Then
                                b特殊炮弹 = False
                            End If
                        Case 20
                            If iCnt链球 >= 1 Then
                                b特殊炮弹 = False
                            End If
                    End Select
                    If b特殊炮弹 Then
                        sender.Image = cBitmap.船舱(ip.SelectedItem)
                    End If


            End Select
        End If


        ' Repeats the checks for every selected item with that ship's own counts, so one ship may
        ' accept the drop while another refuses it. z is taken from the item's Name.
        For Each it As ListViewItem In frmLvw.lvw.SelectedItems
            z = it.Name
            ci = i内置舰船(z)
            If sender.Name.StartsWith("pic舱室") Then
                Dim iCnt水兵室 As Integer = 0
                Dim iCnt炮台 As Integer = 0
                Dim iCnt无粮舱 As Integer = 0
                Dim iCnt货舱 As Integer = 0
                Dim iCnt客舱 As Integer = 0
                Dim iCnt实心弹角 As Integer = 0
                Dim iCnt散弹 As Integer = 0
                Dim iCntBrander As Integer = 0
                Dim iCnt霰弹 As Integer = 0
                Dim iCnt臼炮 As Integer = 0
                Dim iCnt迫击炮 As Integer = 0
                Dim iCnt双连炮 As Integer = 0
                Dim iCnt链球 As Integer = 0
                For y As Integer = 0 To 30
                    Select Case ci.舱室(y)
                        Case 7
                            iCnt水兵室 += 1
                        Case 8
                            iCnt炮台 += 1
                        Case 9
                            iCnt无粮舱 += 1
                        Case 10
                            iCnt货舱 += 1
                        Case 11
                            iCnt客舱 += 1
                        Case 13
                            iCnt实心弹角 += 1
                        Case 14
                            iCnt散弹 += 1
                        Case 15
                            iCntBrander += 1
                        Case 16
                            iCnt霰弹 += 1
                        Case 17
                            iCnt臼炮 += 1
                        Case 18
                            iCnt迫击炮 += 1
                        Case 19
                            iCnt双连炮 += 1
                        Case 20
                            iCnt链球 += 1
                    End Select
                Next
                ' Same slot groups and checks as the preview, but here ci.舱室(i) is written and the
                ' list row refreshed.
                Select Case i
                    Case 0 To 2 '帆
                        ci.舱室(i) = ip.SelectedItem
                        ' A 23 dropped on a sail slot is stored as 0; any other value sets 有帆(i)
                        ' True. This handler never sets 有帆 back to False.
                        If ci.舱室(i) = 23 Then
                            ci.舱室(i) = 0
                        Else
                            ci.有帆(i) = True
                        End If

                        ' Column 9 is recomputed because the sail values feed 水手配备; the cabin
                        ' counts passed in are the pre-drop ones.
                        it.SubItems(9).Text = 水手配备(ci.船体, iCnt炮台, ci.首炮, ci.尾炮, iCnt客舱, ci.帆(0), ci.帆(1), ci.帆(2), ci.首帆, ci.尾帆, iCnt水兵室)

                        ' The sail columns start at 11, so slot 0 shows in column 11 and slot 2 in
                        ' column 13.
                        it.SubItems(11 + i).Text = 帆(ci.帆(i))

                    Case 3 To 8, 14, 15 '基本舱室
                        ' Stored without any check, and no list column is refreshed for this
                        ' group.
                        ci.舱室(i) = ip.SelectedItem


                    Case 9 To 11, 16 To 18, 22 To 27, 30
                        Dim b无粮 As Boolean = True
                        If iCnt无粮舱 = 1 AndAlso Not i扩展.允许无粮舱 AndAlso ci.舱室(i) = 9 Then
                            b无粮 = False
                        End If
                        Select Case ip.SelectedItem
                            Case 7
                                If iCnt水兵室 >= i扩展.水兵室上限 Then
                                    b无粮 = False
                                End If
                            Case 8
                                If iCnt炮台 >= i扩展.炮台上限 Then
                                    b无粮 = False
                                End If
                            Case 10
                                If iCnt货舱 >= i扩展.货舱上限 Then
                                    b无粮 = False
                                End If
                        End Select
                        If b无粮 Then
                            ' Only an accepted drop is written; on refusal the ship and its row
                            ' stay untouched.
                            ci.舱室(i) = ip.SelectedItem

                            ' Recounts after the write so the columns show the new fitting. Only
                            ' these five counters are reset because only they feed columns 4 to
                            ' 10.
                            iCnt水兵室 = 0
                            iCnt炮台 = 0
                            iCnt无粮舱 = 0
                            iCnt货舱 = 0
                            iCnt客舱 = 0
                            For y As Integer = 0 To 30
                                Select Case ci.舱室(y)
                                    Case 7
                                        iCnt水兵室 += 1
                                    Case 8
                                        iCnt炮台 += 1
                                    Case 9
                                        iCnt无粮舱 += 1
                                    Case 10
                                        iCnt货舱 += 1
                                    Case 11
                                        iCnt客舱 += 1
                                End Select
                            Next

                            ' Columns 4 to 10 are refreshed in turn: 4 from 总价, 5 to 8 the counts
                            ' of codes 9, 10, 7 and 8, then 9 and 10 from 水手配备 and 炮台配备. The
                            ' integer counts reach Text through implicit conversion.
                            it.SubItems(4).Text = 总价(ci.船体, ci.帆(0), ci.帆(1), ci.帆(2), ci.装备, ci.大炮, iCnt炮台)

                            it.SubItems(5).Text = iCnt无粮舱

                            it.SubItems(6).Text = iCnt货舱

                            it.SubItems(7).Text = iCnt水兵室

                            it.SubItems(8).Text = iCnt炮台

                            it.SubItems(9).Text = 水手配备(ci.船体, iCnt炮台, ci.首炮, ci.尾炮, iCnt客舱, ci.帆(0), ci.帆(1), ci.帆(2), ci.首帆, ci.尾帆, iCnt水兵室)
                            it.SubItems(10).Text = 炮台配备(ci.大炮, iCnt炮台, ci.首炮, ci.尾炮)

                        End If


                    Case 12, 13, 19 To 21, 28, 29 '特殊炮弹
                        Dim b特殊炮弹 As Boolean = True
                        Select Case ip.SelectedItem
                            Case 13
                                If iCnt实心弹角 >= 1 Then
                                    b特殊炮弹 = False
                                End If
                            Case 14
                                If iCnt散弹 >= 1 Then
                                    b特殊炮弹 = False
                                End If
                            Case 15
                                If iCntBrander >= 1 Then
                                    b特殊炮弹 = False
                                End If
                            Case 16
                                If iCnt霰弹 >= 1 Then
                                    b特殊炮弹 = False
                                End If
                            Case 17
                                If iCnt臼炮 >= 1 Then
                                    b特殊炮弹 = False
                                End If
                            Case 18
                                If iCnt迫击炮 >= 1 Then
                                    b特殊炮弹 = False
                                End If
                            Case 19
                                If iCnt双连炮 >= 1 Then
                                    b特殊炮弹 = False
                                End If
                            Case 20
                                If iCnt链球 >= 1 Then
                                    b特殊炮弹 = False
                                End If
                        End Select
                        If b特殊炮弹 Then
                            ' Written only when no duplicate was found; the eight ammo counters
                            ' are then rebuilt from the updated array.
                            ci.舱室(i) = ip.SelectedItem

                            iCnt实心弹角 = 0
                            iCnt散弹 = 0
                            iCntBrander = 0
                            iCnt霰弹 = 0
                            iCnt臼炮 = 0
                            iCnt迫击炮 = 0
                            iCnt双连炮 = 0
                            iCnt链球 = 0
                            For y As Integer = 0 To 30
                                Select Case ci.舱室(y)
                                    Case 13
                                        iCnt实心弹角 += 1
                                    Case 14
                                        iCnt散弹 += 1
                                    Case 15
                                        iCntBrander += 1
                                    Case 16
                                        iCnt霰弹 += 1
                                    Case 17
                                        iCnt臼炮 += 1
                                    Case 18
                                        iCnt迫击炮 += 1
                                    Case 19
                                        iCnt双连炮 += 1
                                    Case 20
                                        iCnt链球 += 1
                                End Select
                            Next

                            ' Columns 21 to 28 map to codes 13 to 20 in order, each showing Bool
                            ' of whether that code is now fitted.
                            it.SubItems(21).Text = Bool(iCnt实心弹角 > 0)

                            it.SubItems(22).Text = Bool(iCnt散弹 > 0)

                            it.SubItems(23).Text = Bool(iCntBrander > 0)

                            it.SubItems(24).Text = Bool(iCnt霰弹 > 0)

                            it.SubItems(25).Text = Bool(iCnt臼炮 > 0)

                            it.SubItems(26).Text = Bool(iCnt迫击炮 > 0)

                            it.SubItems(27).Text = Bool(iCnt双连炮 > 0)

                            it.SubItems(28).Text = Bool(iCnt链球 > 0)

                        End If

                End Select
            End If
        Next


        ' Runs once after the loop and resizes only the columns the slot's group can rewrite.
        ' Slots 3 to 8, 14 and 15 change no column, so nothing is resized for them.
        With frmLvw.lvw
            '自动调整大小

            If sender.Name.StartsWith("pic舱室") Then
                Select Case i
                    Case 0 To 2 '帆

                        ' A sail drop rewrites column 9 and its own column 11 + i, for example 9
                        ' and 12 for slot 1.
                        .AutoResizeColumn(9, 11 + i)

                    Case 9 To 11, 16 To 18, 22 To 27, 30

                        ' Matches the seven columns, 4 to 10, refreshed after an accepted drop in
                        ' this group.
                        .AutoResizeColumn(4, 5, 6, 7, 8, 9, 10)

                    Case 12, 13, 19 To 21, 28, 29 '特殊炮弹

                        .AutoResizeColumn(21, 22, 23, 24, 25, 26, 27, 28)
                End Select

            End If
        End With


    End Sub

    Private Sub chk_MouseEnter(ByVal sender As CheckBoxEx, ByVal e As System.EventArgs) Handles _
        chk上帆0.MouseEnter, chk上帆1.MouseEnter, chk上帆2.MouseEnter, chk斜帆0.MouseEnter, chk斜帆1.MouseEnter, _
        chk斜帆2.MouseEnter, chk装备0.MouseEnter, chk装备1.MouseEnter, chk装备2.MouseEnter, chk装备3.MouseEnter, _
        chk装备4.MouseEnter, chk装备5.MouseEnter, chk装备6.MouseEnter, chk装备7.MouseEnter, chk装备8.MouseEnter
        ' Shows no tooltip while exe is Nothing.
        If exe Is Nothing Then Exit Sub
        Dim i As Integer
        If sender.Name.StartsWith("chk上帆") Then
            ' The offset (0, sender.Height) places the tooltip directly below the checkbox.
            tip.Show("上帆", sender, New System.Drawing.Point(0, sender.Height))
        ElseIf sender.Name.StartsWith("chk斜帆") Then
            tip.Show("斜帆", sender, New System.Drawing.Point(0, sender.Height))
        ElseIf sender.Name.StartsWith("chk装备") Then
            ' chk装备 is also five characters, so i is the trailing digit, 0 to 8, used to index 装备.
            i = CInt(sender.Name.Substring(5))
            tip.Show(装备(i), sender, New System.Drawing.Point(0, sender.Height))
        End If
    End Sub
    Private Sub chk_MouseLeave(ByVal sender As CheckBoxEx, ByVal e As System.EventArgs) Handles _
      chk上帆0.MouseLeave, chk上帆1.MouseLeave, chk上帆2.MouseLeave, chk斜帆0.MouseLeave, chk斜帆1.MouseLeave, _
      chk斜帆2.MouseLeave, chk装备0.MouseLeave, chk装备1.MouseLeave, chk装备2.MouseLeave, chk装备3.MouseLeave, _
      chk装备4.MouseLeave, chk装备5.MouseLeave, chk装备6.MouseLeave, chk装备7.MouseLeave, chk装备8.MouseLeave
        ' Hides the tooltip shown on entry for this same control.
        tip.Hide(sender)
    End Sub


    Private Sub pic_MouseEnter(ByVal sender As PictureBoxEx, ByVal e As System.EventArgs) Handles _
        pic舱室0.MouseEnter, pic舱室1.MouseEnter, pic舱室2.MouseEnter, pic舱室3.MouseEnter, pic舱室4.MouseEnter, pic舱室5.MouseEnter, pic舱室6.MouseEnter, pic舱室7.MouseEnter, _
        pic舱室8.MouseEnter, pic舱室9.MouseEnter, pic舱室10.MouseEnter, pic舱室11.MouseEnter, pic舱室12.MouseEnter, pic舱室13.MouseEnter, pic舱室14.MouseEnter, pic舱室15.MouseEnter, _
        pic舱室16.MouseEnter, pic舱室17.MouseEnter, pic舱室18.MouseEnter, pic舱室19.MouseEnter, pic舱室20.MouseEnter, pic舱室21.MouseEnter, pic舱室22.MouseEnter, pic舱室23.MouseEnter, _
        pic舱室24.MouseEnter, pic舱室25.MouseEnter, pic舱室26.MouseEnter, pic舱室27.MouseEnter, pic舱室28.MouseEnter, pic舱室29.MouseEnter, pic舱室30.MouseEnter
        If exe Is Nothing Then Exit Sub
        If sender.Name.StartsWith("pic舱室") Then
            Dim i As Integer = CInt(sender.Name.Substring(5))
            Dim z As Integer = frmLvw.lvw.SelectedItem
            ' A value of -1 means no focused ship, so no tooltip is shown.
            If z = -1 Then Exit Sub
            Dim s As String
            Dim ci As c内置舰船 = i内置舰船(z)
            ' A slot holding 23 is shown as N/A instead of being looked up in 船舱.
            If ci.舱室(i) = 23 Then
                s = "N/A"
            Else
                s = 船舱(ci.舱室(i))
            End If
            tip.Show(s, sender, New System.Drawing.Point(0, sender.Height))
        End If
    End Sub
    Private Sub pic_MouseLeave(ByVal sender As PictureBoxEx, ByVal e As System.EventArgs) Handles _
        pic舱室0.MouseLeave, pic舱室1.MouseLeave, pic舱室2.MouseLeave, pic舱室3.MouseLeave, pic舱室4.MouseLeave, pic舱室5.MouseLeave, pic舱室6.MouseLeave, pic舱室7.MouseLeave, _
        pic舱室8.MouseLeave, pic舱室9.MouseLeave, pic舱室10.MouseLeave, pic舱室11.MouseLeave, pic舱室12.MouseLeave, pic舱室13.MouseLeave, pic舱室14.MouseLeave, pic舱室15.MouseLeave, _
        pic舱室16.MouseLeave, pic舱室17.MouseLeave, pic舱室18.MouseLeave, pic舱室19.MouseLeave, pic舱室20.MouseLeave, pic舱室21.MouseLeave, pic舱室22.MouseLeave, pic舱室23.MouseLeave, _
        pic舱室24.MouseLeave, pic舱室25.MouseLeave, pic舱室26.MouseLeave, pic舱室27.MouseLeave, pic舱室28.MouseLeave, pic舱室29.MouseLeave, pic舱室30.MouseLeave
        ' Hides the tooltip that pic_MouseEnter showed for this slot.
        tip.Hide(sender)
    End Sub
    ''' <summary>
    ''' Allows a cabin dragged from ip onto a slot; pic_DragDrop then judges it.
    ''' </summary>
    Private Sub pic_DragEnter(ByVal sender As PictureBoxEx, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
        pic舱室0.DragEnter, pic舱室1.DragEnter, pic舱室2.DragEnter, pic舱室3.DragEnter, pic舱室4.DragEnter, pic舱室5.DragEnter, pic舱室6.DragEnter, pic舱室7.DragEnter, _
        pic舱室8.DragEnter, pic舱室9.DragEnter, pic舱室10.DragEnter, pic舱室11.DragEnter, pic舱室12.DragEnter, pic舱室13.DragEnter, pic舱室14.DragEnter, pic舱室15.DragEnter, _
        pic舱室16.DragEnter, pic舱室17.DragEnter, pic舱室18.DragEnter, pic舱室19.DragEnter, pic舱室20.DragEnter, pic舱室21.DragEnter, pic舱室22.DragEnter, pic舱室23.DragEnter, _
        pic舱室24.DragEnter, pic舱室25.DragEnter, pic舱室26.DragEnter, pic舱室27.DragEnter, pic舱室28.DragEnter, pic舱室29.DragEnter, pic舱室30.DragEnter
        ' Only an Integer payload gets Copy. Anything else leaves Effect at None, and WinForms
        ' then raises no DragDrop on the slot.
        If e.Data.GetDataPresent(GetType(Integer)) Then e.Effect = DragDropEffects.Copy
    End Sub

End Class
