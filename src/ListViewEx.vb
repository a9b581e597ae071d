''' <summary>
''' Extends the list view with column auto-sizing, selection tracking and three-state sorting by
''' column header. When the instance is frmLvw.lvw, both resize methods read SelectedObject and
''' frmLvw.tab.SelectedIndex to decide which columns to size to fit and which to hide with width 0.
''' myComparer reads the same globals to choose how each column compares. Each item's Name must hold
''' an integer: selection stores that number in SelectedItem, and the comparer uses it both to look
''' up records and as the unsorted order. Header clicks move a column's Tag through unset, 0 and 1,
''' and DrawSortArrow shows that state in the header.
''' </summary>
Friend Class ListViewEx
    Inherits ListView

    ''' <summary>
    ''' Holds the integer parsed from the selected item's Name, not the item's position in Items. A
    ''' value of -1 means no item is selected, both at construction and after a click on empty
    ''' space.
    ''' </summary>
    Friend SelectedItem As Integer

    Public Sub New()
        DoubleBuffered = True
        SelectedItem = -1
    End Sub

    ''' <summary>
    ''' Sets each column's width from the current object type and tab: -2 sizes the column to fit
    ''' its header and content, and 0 hides it. Only frmLvw.lvw is affected; on any other instance
    ''' the loop changes nothing. BeginUpdate and EndUpdate stop the control from redrawing after
    ''' every column.
    ''' </summary>
    Public Sub AutoResizeColumns()
        BeginUpdate()
        For Each Column As ColumnHeader In Me.Columns
            With Column
                If Me Is frmLvw.lvw Then
                    Select Case SelectedObject
                        Case "标准船体"
                            Select Case frmLvw.tab.SelectedIndex
                                Case 0
                                    Select Case .Index
                                        Case 0 To 5
                                            .Width = -2
                                        Case Else
                                            .Width = 0
                                    End Select
                                Case 1
                                    Select Case .Index
                                        ' Count - 2 leaves the last column out of the visible
                                        ' range. With 12 columns, indexes 0, 1 and 6 to 10 are
                                        ' sized, while 2 to 5 and 11 are hidden.
                                        Case 0, 1, 6 To Me.Columns.Count - 2
                                            .Width = -2
                                        Case Else
                                            .Width = 0
                                    End Select
                            End Select
                        Case "内置舰船"
                            ' Each tab shows its own block of columns: tab 0 shows 0 to 4, and
                            ' tabs 1 to 3 show columns 0 and 1 plus 5 to 10, 11 to 20, or 21
                            ' onward. Switching tabs therefore swaps which block is visible.
                            Select Case frmLvw.tab.SelectedIndex
                                Case 0
                                    Select Case .Index
                                        Case 0 To 4
                                            .Width = -2
                                        Case Else
                                            .Width = 0
                                    End Select
                                Case 1
                                    Select Case .Index
                                        Case 0, 1, 5 To 10
                                            .Width = -2
                                        Case 2, 4
                                            .Width = 0
                                        Case Else
                                            .Width = 0
                                    End Select
                                Case 2
                                    Select Case .Index
                                        Case 0 To 1, 11 To 20
                                            .Width = -2
                                        Case 2, 4 To 10
                                            .Width = 0
                                        Case Else
                                            .Width = 0
                                    End Select
                                Case 3
                                    Select Case .Index
                                        Case 0, 1, 21 To Me.Columns.Count - 2
                                            .Width = -2
                                        Case Else
                                            .Width = 0
                                    End Select
                            End Select
                        Case "大炮"
                            Select Case frmLvw.tab.SelectedIndex
                                Case 0
                                    Select Case .Index
                                        Case 0 To 5
                                            .Width = -2
                                        Case 6
                                            ' Columns 6 and 7 are shown only when exe is not
                                            ' Nothing and the matching i扩展 flag is True; otherwise
                                            ' they stay hidden.
                                            If exe IsNot Nothing AndAlso i扩展.支持杀伤力 Then
                                                .Width = -2
                                            Else
                                                .Width = 0
                                            End If
                                        Case 7
                                            If exe IsNot Nothing AndAlso i扩展.支持燃烧率 Then
                                                .Width = -2
                                            Else
                                                .Width = 0
                                            End If
                                        Case Else
                                            .Width = 0
                                    End Select
                            End Select
                        Case "船舱", "船体规格", "炮台价格系数"
                            ' Only tab 0 is handled for these three types, and there every column
                            ' except the last is shown. On any other tab, widths are left as they
                            ' were.
                            Select Case frmLvw.tab.SelectedIndex
                                Case 0
                                    Select Case .Index
                                        Case 0 To Me.Columns.Count - 2
                                            .Width = -2
                                        Case Else
                                            .Width = 0
                                    End Select
                            End Select
                    End Select
                End If
            End With
        Next
        EndUpdate()
    End Sub

    ''' <summary>
    ''' Resizes only the listed column indexes, using the same tab rules as AutoResizeColumns. The
    ''' difference is that branches with an empty Case Else, or with no Case Else, leave a column's
    ''' width as it was instead of zeroing it. Each index is applied to Me.Columns before the
    ''' instance check, so an out-of-range index throws even on other list views.
    ''' </summary>
    Public Sub AutoResizeColumn(ByVal ParamArray cols() As Integer)
        BeginUpdate()
        Dim col As Integer
        For Each col In cols
            With Me.Columns(col)
                If Me Is frmLvw.lvw Then
                    Select Case SelectedObject
                        Case "标准船体"
                            Select Case frmLvw.tab.SelectedIndex
                                Case 0
                                    Select Case col
                                        Case 0 To 5
                                            .Width = -2
                                        Case Else

                                    End Select
                                Case 1
                                    Select Case col
                                        ' Indexes outside this set keep their current width here,
                                        ' whereas AutoResizeColumns would hide them.
                                        Case 0, 1, 6 To Me.Columns.Count - 2
                                            .Width = -2
                                    End Select
                            End Select
                        Case "内置舰船"
                            Select Case frmLvw.tab.SelectedIndex
                                Case 0
                                    Select Case col
                                        Case 0 To 4
                                            .Width = -2
                                        Case Else

                                    End Select
                                Case 1
                                    Select Case col
                                        Case 0, 1, 5 To 10
                                            .Width = -2
                                        ' On this tab, columns 2 to 4 and any index above 10 fall
                                        ' through without a width change.
                                        Case 2 To 4

                                        Case Else

                                    End Select
                                Case 2
                                    Select Case col
                                        Case 0 To 1, 11 To 20
                                            .Width = -2
                                        Case 2, 4 To 10
                                            .Width = 0
                                        Case Else
                                            .Width = 0
                                    End Select
                                Case 3
                                    Select Case col
                                        Case 0, 1, 21 To Me.Columns.Count - 2
                                            .Width = -2
                                    End Select
                            End Select
                        Case "大炮"
                            Select Case frmLvw.tab.SelectedIndex
                                Case 0
                                    Select Case col
                                        Case 0 To 5
                                            .Width = -2
                                        Case 6
                                            If exe IsNot Nothing AndAlso i扩展.支持杀伤力 Then
                                                .Width = -2
                                            Else
                                                .Width = 0
                                            End If
                                        Case 7
                                            If exe IsNot Nothing AndAlso i扩展.支持燃烧率 Then
                                                .Width = -2
                                            Else
                                                .Width = 0
                                            End If
                                        Case Else
                                            .Width = 0
                                    End Select
                            End Select
                        Case "船舱", "船体规格", "炮台价格系数"
                            Select Case frmLvw.tab.SelectedIndex
                                Case 0
                                    Select Case col
                                        Case 0 To Me.Columns.Count - 2
                                            .Width = -2
                                        Case Else
                                            .Width = 0
                                    End Select
                            End Select
                    End Select
                End If
            End With
        Next
        EndUpdate()
    End Sub

    ''' <summary>
    ''' Keeps keyboard focus in step with the selection, so FocusedItem, which OnColumnClick scrolls
    ''' back into view, follows the last selected item. The base call runs first, so
    ''' ItemSelectionChanged handlers run before ItemSelected is raised.
    ''' </summary>
    Protected Overrides Sub OnItemSelectionChanged(ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs)
        MyBase.OnItemSelectionChanged(e)
        If e.IsSelected Then
            e.Item.Focused = True
            ' CInt throws if the Name is not numeric, so every item must carry its record number
            ' as its Name.
            SelectedItem = CInt(e.Item.Name)
            RaiseEvent ItemSelected(Me, e)
        Else
            e.Item.Focused = False
        End If
    End Sub

    Public Event ItemSelected(ByVal sender As ListViewEx, ByVal e As ListViewItemSelectionChangedEventArgs)

    ''' <summary>
    ''' A mouse-up that hits no item counts as clearing the selection: SelectedItem goes back to -1
    ''' and ItemSelectionCleared is raised. A release over any item does nothing here.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        Dim ht As ListViewHitTestInfo = Me.HitTest(e.Location)
        If ht.Item Is Nothing Then
            SelectedItem = -1
            RaiseEvent ItemSelectionCleared(Me, New EventArgs)
        End If
    End Sub

    Public Event ItemSelectionCleared(ByVal sender As ListViewEx, ByVal e As EventArgs)

    ''' <summary>
    ''' Moves the clicked column through ascending, descending and unsorted, tracked in its Tag. An
    ''' unset Tag gives ascending and sets Tag to 0, Tag 0 gives descending and sets Tag to 1, and
    ''' anything else gives the unsorted order and clears Tag. Every other column has its arrow and
    ''' Tag reset, so only one column holds sort state.
    ''' </summary>
    Protected Overrides Sub OnColumnClick(ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        MyBase.OnColumnClick(e)
        Dim colhead As ColumnHeader
        For Each colhead In Me.Columns
            Select Case colhead.Index
                Case e.Column
                    If Len(Me.Columns(e.Column).Tag) = 0 Then
                        DrawSortArrow(SortOrder.Ascending, colhead.Index)
                        ' Assigning a comparer to ListViewItemSorter makes the list view sort its
                        ' items at once.
                        Me.ListViewItemSorter = New myComparer(Me, colhead.Index, SortOrder.Ascending)
                        colhead.Tag = 0
                    ElseIf Me.Columns(e.Column).Tag = 0 Then
                        DrawSortArrow(SortOrder.Descending, colhead.Index)
                        Me.ListViewItemSorter = New myComparer(Me, colhead.Index, SortOrder.Descending)
                        colhead.Tag = 1
                    Else
                        DrawSortArrow(SortOrder.None, colhead.Index)
                        ' SortOrder.None still sorts, by record number, which restores the order
                        ' in which the items were numbered.
                        Me.ListViewItemSorter = New myComparer(Me, colhead.Index, SortOrder.None)
                        colhead.Tag = Nothing
                    End If
                Case Else
                    DrawSortArrow(SortOrder.None, colhead.Index)
                    colhead.Tag = Nothing
            End Select
        Next
        ' The items keep the order just produced; the sorter is then cleared so it does not stay
        ' attached to the control.
        Me.ListViewItemSorter = Nothing
        If Not FocusedItem Is Nothing Then Me.FocusedItem.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Resets every column to no arrow and an unset Tag, so the next click on any column starts
    ''' again at ascending.
    ''' </summary>
    Public Sub ClearSortArrow()
        Dim colhead As ColumnHeader
        For Each colhead In Me.Columns
            DrawSortArrow(SortOrder.None, colhead.Index)
            colhead.Tag = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Shows or removes the sort arrow in column col's header by sending messages straight to the
    ''' header control. The first message returns the header handle, which is the target of the
    ''' later read and write. Between them, the column's format value is edited.
    ''' </summary>
    Public Sub DrawSortArrow(ByVal sorting As SortOrder, ByVal col As Integer)
        Dim ptrHeader As Integer
        ptrHeader = mWin32.SendMessage(Me.Handle, &H101F, 0, 0)

        Dim hdi As mWin32.HDITEM
        hdi.mask = 4
        mWin32.SendMessage(CType(ptrHeader, IntPtr), &H1203, col, hdi)

        ' The bits &H400 and &H200 exclude each other. None clears both, Ascending sets &H400 and
        ' clears &H200, and Descending does the reverse. All other format bits are kept as read.
        Select Case sorting
            Case SortOrder.None
                hdi.fmt = hdi.fmt And Not (&H400 Or &H200)
            Case SortOrder.Ascending
                hdi.fmt = (hdi.fmt And Not &H200) Or &H400
            Case SortOrder.Descending
                hdi.fmt = (hdi.fmt And Not &H400) Or &H200
        End Select

        mWin32.SendMessage(CType(ptrHeader, IntPtr), &H1204, col, hdi)
    End Sub

    ''' <summary>
    ''' Orders items for ListViewItemSorter. The list view, column and direction are fixed at
    ''' construction, but SelectedObject is read at compare time, so the comparer must be used while
    ''' the same object type is on display.
    ''' </summary>
    Public Class myComparer
        Implements System.Collections.IComparer

        Dim lvw As ListViewEx, sorting As SortOrder, col As Integer

        Public Sub New(ByVal l As ListViewEx, ByVal c As Integer, ByVal s As SortOrder)
            lvw = l
            col = c
            sorting = s
        End Sub

        ''' <summary>
        ''' Both arguments must be ListViewItems whose Name parses as an Integer: the record number
        ''' used to index i标准船体, i内置舰船 and the other lookups below. The method returns 0 for any
        ''' list view other than frmLvw.lvw and for any column the current type has no case for.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim xItem As ListViewItem = TryCast(x, ListViewItem)
            Dim yItem As ListViewItem = TryCast(y, ListViewItem)
            Dim xNum, yNum, n As Integer
            xNum = CType(xItem.Name, Integer)
            yNum = CType(yItem.Name, Integer)
            If lvw Is frmLvw.lvw Then
                ' Unsorted mode compares record numbers, which gives back the original order.
                ' Equal numbers mean the same record and return 0 at once.
                If sorting = SortOrder.None Then
                    n = xNum.CompareTo(yNum)
                ElseIf xNum = yNum Then
                    n = 0
                Else
                    Select Case SelectedObject
                        Case "标准船体"
                            Dim E1, E2 As c标准船体
                            E1 = i标准船体(xNum)
                            E2 = i标准船体(yNum)
                            Select Case col
                                Case 0
                                    n = xNum.CompareTo(yNum)
                                Case 1
                                    n = xItem.SubItems(col).Text.CompareTo(yItem.SubItems(col).Text)
                                Case 2
                                    n = E1.规格.CompareTo(E2.规格)
                                Case 3 To 5
                                    ' CInt throws on text that is not numeric, so these cells must
                                    ' always hold whole numbers.
                                    n = CInt(xItem.SubItems(col).Text).CompareTo(CInt(yItem.SubItems(col).Text))
                                Case 6 To 12
                                    ' In these mark columns, × ranks 0 and any other text ranks 1,
                                    ' so ascending order puts × first.
                                    n = If(xItem.SubItems(col).Text = "×", 0, 1).CompareTo(If(yItem.SubItems(col).Text = "×", 0, 1))
                                Case Else
                            End Select
                        Case "内置舰船"
                            Dim E1, E2 As c内置舰船
                            E1 = i内置舰船(xNum)
                            E2 = i内置舰船(yNum)
                            Select Case col
                                Case 0
                                    n = xNum.CompareTo(yNum)
                                Case 1
                                    n = xItem.SubItems(col).Text.CompareTo(yItem.SubItems(col).Text)
                                Case 2
                                    n = E1.船体.CompareTo(E2.船体)
                                Case 3
                                    n = E1.舰长.CompareTo(E2.舰长)
                                Case 4 To 8, 20
                                    n = CInt(xItem.SubItems(col).Text).CompareTo(CInt(yItem.SubItems(col).Text))
                                Case 9
                                    ' The cell holds two numbers separated by a slash, and the
                                    ' second becomes the high part of the key, so it decides first
                                    ' and the first breaks ties. For example, 5/9 gives 9*65536+5
                                    ' = 589829 and 3/10 gives 10*65536+3 = 655363, so 5/9 sorts
                                    ' before 3/10.
                                    Dim xs() As String = xItem.SubItems(col).Text.Split("/"c)
                                    Dim xint As Integer = CInt(xs(1) * 65536 + xs(0))
                                    Dim ys() As String = yItem.SubItems(col).Text.Split("/"c)
                                    Dim yint As Integer = CInt(ys(1) * 65536 + ys(0))
                                    n = xint.CompareTo(yint)

                                Case 10
                                    ' The cell is split on the letter x, and the number after it
                                    ' breaks ties under E1.大炮, which forms the high part of the
                                    ' key. For example, 大炮 = 2 with text ending x3 gives 2*65536+3
                                    ' = 131075.
                                    Dim xc() As String = xItem.SubItems(col).Text.Split("x"c)
                                    Dim xint As Integer = E1.大炮 * 65536 + CInt(xc(1))
                                    Dim yc() As String = yItem.SubItems(col).Text.Split("x"c)
                                    Dim yint As Integer = E2.大炮 * 65536 + CInt(yc(1))
                                    n = xint.CompareTo(yint)
                                Case 11 To 13
                                    ' Columns 11 to 13 map to index 0 to 2 of the sail arrays. A
                                    ' missing sail scores 0; a present one scores 8, plus 4, 2 and
                                    ' 1 for 四角帆, 上帆 and 斜帆, so any sail outranks none. For
                                    ' example, 四角帆 with 斜帆 scores 8+4+1 = 13. xNum and yNum can be
                                    ' reused because the record numbers have already been
                                    ' compared.
                                    If E1.有帆(col - 11) Then
                                        xNum = 8
                                        If E1.四角帆(col - 11) Then xNum += 4
                                        If E1.上帆(col - 11) Then xNum += 2
                                        If E1.斜帆(col - 11) Then xNum += 1
                                    Else
                                        xNum = 0
                                    End If
                                    If E2.有帆(col - 11) Then
                                        yNum = 8
                                        If E2.四角帆(col - 11) Then yNum += 4
                                        If E2.上帆(col - 11) Then yNum += 2
                                        If E2.斜帆(col - 11) Then yNum += 1
                                    Else
                                        yNum = 0
                                    End If
                                    n = xNum.CompareTo(yNum)
                                Case 14 To 18, 21 To 28
                                    n = If(xItem.SubItems(col).Text = "×", 0, 1).CompareTo(If(yItem.SubItems(col).Text = "×", 0, 1))
                                Case 19
                                    ' The three marks rank in array order. Text not in the list
                                    ' gets an IndexOf of -1 and sorts before ×.
                                    Dim marks() As String = {"×", "○", "◎"}
                                    n = Array.IndexOf(marks, xItem.SubItems(col).Text).CompareTo(Array.IndexOf(marks, yItem.SubItems(col).Text))
                                Case Else

                            End Select
                        Case "大炮"
                            Dim E1, E2 As c大炮
                            E1 = i大炮(xNum)
                            E2 = i大炮(yNum)
                            Select Case col
                                Case 0
                                    n = xNum.CompareTo(yNum)
                                Case 1
                                    n = xItem.SubItems(col).Text.CompareTo(yItem.SubItems(col).Text)
                                ' Columns 2 up to the second-to-last are compared as integers; the
                                ' last column has no case and always compares equal.
                                Case 2 To lvw.Columns.Count - 2
                                    n = CInt(xItem.SubItems(col).Text).CompareTo(CInt(yItem.SubItems(col).Text))
                            End Select
                        Case "船舱"
                            Dim E1, E2 As c船舱
                            E1 = i船舱(xNum)
                            E2 = i船舱(yNum)
                            Select Case col
                                Case 0
                                    n = xNum.CompareTo(yNum)
                                Case 1
                                    n = xItem.SubItems(col).Text.CompareTo(yItem.SubItems(col).Text)
                                Case 2
                                    ' Compares the 对应职务 entries looked up by record number, not
                                    ' the cell text.
                                    n = CInt(对应职务(xNum)).CompareTo(CInt(对应职务(yNum)))
                                Case 3
                                    n = If(xItem.SubItems(col).Text = "×", 0, 1).CompareTo(If(yItem.SubItems(col).Text = "×", 0, 1))
                                Case 4
                                    n = E1.对应技能.CompareTo(E2.对应技能)
                                Case 5
                                    ' An empty cell counts as 0, so blank cells sort as zero
                                    ' instead of making CInt throw.
                                    Dim xText As String = xItem.SubItems(col).Text
                                    Dim xValue As Integer = If(xText.Length = 0, 0, CInt(xText))
                                    Dim yText As String = yItem.SubItems(col).Text
                                    Dim yValue As Integer = If(yText.Length = 0, 0, CInt(yText))
                                    n = xValue.CompareTo(yValue)
                                Case Else

                            End Select
                        Case "船体规格"
                            Dim E1, E2 As c船体规格
                            E1 = i船体规格(xNum)
                            E2 = i船体规格(yNum)
                            Select Case col
                                Case 0
                                    n = xNum.CompareTo(yNum)
                                Case 1
                                    n = xItem.SubItems(col).Text.CompareTo(yItem.SubItems(col).Text)
                                Case 2 To 4
                                    n = CInt(xItem.SubItems(col).Text).CompareTo(CInt(yItem.SubItems(col).Text))
                                Case Else
                            End Select
                        Case "炮台价格系数"
                            Dim E1, E2 As c炮台价格系数
                            E1 = i炮台价格系数(xNum)
                            E2 = i炮台价格系数(yNum)
                            Select Case col
                                Case 0
                                    n = xNum.CompareTo(yNum)
                                Case 1
                                    n = CInt(xItem.SubItems(col).Text).CompareTo(CInt(yItem.SubItems(col).Text))
                                Case Else
                            End Select
                    End Select
                    ' The direction is applied once, after the column comparison, so each case
                    ' above only needs to give the ascending result.
                    If sorting = SortOrder.Descending Then n = -n
                End If
            End If
            Return n

        End Function

    End Class

End Class
