''' <summary>
''' Extends ListView with click-to-sort columns and with column visibility that follows the current
''' page, for three tables chosen by frmMain.tool. Rows of table 0 map to cShipType through
''' iShipType, table 1 to cShip through iShip, and table 2 to cCannon through iCannon, each row's
''' Name holding that integer key. Clicking a header cycles its column through ascending, descending
''' and unsorted. The click draws the matching header arrow through Win32 messages and sorts once
''' with a new myComparer. The comparer builds a numeric key per column from the cell text or the
''' record's fields. AutoResizeColumns shows only the columns of the current frmMain.tab page.
''' </summary>
Class myListView
    Inherits ListView

    Public Sub New()
        ' Double buffering cuts flicker when rows are reordered and column widths change.
        Me.DoubleBuffered = True
    End Sub
    ''' <summary>
    ''' Orders two ListViewItems for one column and one direction, both fixed when the header click
    ''' constructs it.
    ''' </summary>
    Public Class myComparer
        Implements IComparer
        Private lvw As myListView
        ''' <summary>
        ''' Direction set by the header click; None switches ordering to the integer in each row's
        ''' Name and skips the sign flip at the end.
        ''' </summary>
        Private sort As SortOrder
        Private col As Integer
        Public Sub New(l As myListView, c As Integer, s As SortOrder)
            Me.lvw = l
            Me.col = c
            Me.sort = s
        End Sub
        Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' Stays 0 for any column that no case below handles, so such rows compare as equal.
            Dim result As Integer
            Dim item1 As ListViewItem = CType(x, ListViewItem)
            Dim item2 As ListViewItem = CType(y, ListViewItem)
            Dim i1, i2 As Integer
            Dim s1, s2 As String
            ' Name is converted to Integer, so every row's Name must be numeric or the conversion
            ' throws; the same integer indexes the record tables below.
            i1 = item1.Name : i2 = item2.Name

            If sort = SortOrder.None Then
                result = i1.CompareTo(i2)
            Else
                ' The table is read from the main form's tool selector at compare time, so sorting
                ' must happen while that selection matches the rows being shown.
                Select Case frmMain.tool.SelectedIndex
                    Case 0
                        ' Both records are fetched up front for the cases that sort by a record
                        ' field rather than by the displayed text.
                        Dim c1 As cShipType = iShipType(i1), c2 As cShipType = iShipType(i2)
                        Select Case col
                            Case 0
                                i1 = c1.id : i2 = c2.id
                                result = i1.CompareTo(i2)
                            Case 1
                                s1 = item1.SubItems.Item(col).Text
                                s2 = item2.SubItems.Item(col).Text
                                ' The name column compares text with String.CompareTo, which
                                ' follows the current culture's rules.
                                result = s1.CompareTo(s2)
                            Case 2
                                i1 = c1.规格 : i2 = c2.规格
                                result = i1.CompareTo(i2)
                            ' These cells show plain integers; assigning the text to the Integer
                            ' variables converts it, so a non-numeric cell throws here.
                            Case 3, 4, 5, 6, 7, 8, 9, 22
                                i1 = item1.SubItems.Item(col).Text : i2 = item2.SubItems.Item(col).Text
                                result = i1.CompareTo(i2)
                            Case 10
                                Dim r1() As String = item1.SubItems.Item(col).Text.Split("/")
                                ' Text "a/b" becomes the key b*65536 + a, so the second part
                                ' orders first and the first part only breaks ties. For example,
                                ' "3/5" gives 5*65536+3 = 327683, which sorts above "9/4" at
                                ' 4*65536+9 = 262153.
                                i1 = r1(1) * 2 ^ 16 + r1(0)
                                Dim r2() As String = item2.SubItems.Item(col).Text.Split("/")
                                i2 = r2(1) * 2 ^ 16 + r2(0)
                                result = i1.CompareTo(i2)
                            Case 11
                                Dim r1() As String = item1.SubItems.Item(col).Text.Split("x")
                                ' The key is the record's 大炮 field times 256 plus the number after
                                ' the "x" in the cell, so 大炮 decides first; e.g. 大炮 3 with "10x4"
                                ' gives 3*256+4 = 772. The cell number only separates equal 大炮
                                ' values while it stays under 256.
                                i1 = c1.大炮 * 2 ^ 8 + r1(1)
                                Dim r2() As String = item2.SubItems.Item(col).Text.Split("x")
                                i2 = c2.大炮 * 2 ^ 8 + r2(1)
                                result = i1.CompareTo(i2)
                            Case 12, 13, 14
                                ' Each of these three columns reads sail slot col-12. A slot
                                ' without 有帆 scores 0; otherwise it scores 8, plus 4 for 四角帆, 2
                                ' for 上帆 and 1 for 斜帆. So any sail outranks none, and 四角帆 with 斜帆
                                ' scores 8+4+1 = 13.
                                If c1.有帆(col - 12) Then
                                    i1 = 8
                                    If c1.四角帆(col - 12) Then
                                        i1 = i1 + 4
                                    End If
                                    If c1.上帆(col - 12) Then
                                        i1 = i1 + 2
                                    End If
                                    If c1.斜帆(col - 12) Then
                                        i1 = i1 + 1
                                    End If
                                Else
                                    i1 = 0
                                End If
                                If c2.有帆(col - 12) Then
                                    i2 = 8
                                    If c2.四角帆(col - 12) Then
                                        i2 = i2 + 4
                                    End If
                                    If c2.上帆(col - 12) Then
                                        i2 = i2 + 2
                                    End If
                                    If c2.斜帆(col - 12) Then
                                        i2 = i2 + 1
                                    End If
                                Else
                                    i2 = 0
                                End If
                                result = i1.CompareTo(i2)
                            Case 15, 16, 17, 18, 19, 20, 21, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36
                                ' Cells hold strings from sBool2 and sort by their position in
                                ' that array; text not found there gives -1 and sorts before every
                                ' listed value.
                                i1 = Array.IndexOf(sBool2, item1.SubItems.Item(col).Text)
                                i2 = Array.IndexOf(sBool2, item2.SubItems.Item(col).Text)
                                result = i1.CompareTo(i2)
                        End Select
                    Case 1
                        ' Mirrors the first table with these differences: columns 2 and 3 sort by
                        ' the 类型 and 船长 fields, the "/" column is 9, the "x" column is 10, and
                        ' sail columns 11-13 read slot col-11.
                        Dim c1 As cShip = iShip(i1), c2 As cShip = iShip(i2)
                        Select Case col
                            Case 0
                                i1 = c1.id : i2 = c2.id
                                result = i1.CompareTo(i2)
                            Case 1
                                s1 = item1.SubItems.Item(col).Text
                                s2 = item2.SubItems.Item(col).Text
                                result = s1.CompareTo(s2)
                            Case 2
                                i1 = c1.类型 : i2 = c2.类型
                                result = i1.CompareTo(i2)
                            Case 3
                                i1 = c1.船长 : i2 = c2.船长
                                result = i1.CompareTo(i2)
                            Case 4, 5, 6, 7, 8, 21
                                i1 = item1.SubItems.Item(col).Text : i2 = item2.SubItems.Item(col).Text
                                result = i1.CompareTo(i2)
                            Case 9
                                Dim r1() As String = item1.SubItems.Item(col).Text.Split("/")
                                i1 = r1(1) * 2 ^ 16 + r1(0)
                                Dim r2() As String = item2.SubItems.Item(col).Text.Split("/")
                                i2 = r2(1) * 2 ^ 16 + r2(0)
                                result = i1.CompareTo(i2)
                            Case 10
                                Dim r1() As String = item1.SubItems.Item(col).Text.Split("x")
                                i1 = c1.大炮 * 2 ^ 8 + r1(1)
                                Dim r2() As String = item2.SubItems.Item(col).Text.Split("x")
                                i2 = c2.大炮 * 2 ^ 8 + r2(1)
                                result = i1.CompareTo(i2)
                            Case 11, 12, 13
                                If c1.有帆(col - 11) Then
                                    i1 = 8
                                    If c1.四角帆(col - 11) Then
                                        i1 = i1 + 4
                                    End If
                                    If c1.上帆(col - 11) Then
                                        i1 = i1 + 2
                                    End If
                                    If c1.斜帆(col - 11) Then
                                        i1 = i1 + 1
                                    End If
                                Else
                                    i1 = 0
                                End If
                                If c2.有帆(col - 11) Then
                                    i2 = 8
                                    If c2.四角帆(col - 11) Then
                                        i2 = i2 + 4
                                    End If
                                    If c2.上帆(col - 11) Then
                                        i2 = i2 + 2
                                    End If
                                    If c2.斜帆(col - 11) Then
                                        i2 = i2 + 1
                                    End If
                                Else
                                    i2 = 0
                                End If
                                result = i1.CompareTo(i2)
                            Case 14, 15, 16, 17, 18, 19, 20, 22, 23, 24, 25, 26, 27, 28
                                i1 = Array.IndexOf(sBool2, item1.SubItems.Item(col).Text)
                                i2 = Array.IndexOf(sBool2, item2.SubItems.Item(col).Text)
                                result = i1.CompareTo(i2)
                        End Select
                    Case 2
                        ' The third table sorts only columns 0-4: id, name text, and three integer
                        ' columns.
                        Dim c1 As cCannon = iCannon(i1), c2 As cCannon = iCannon(i2)
                        Select Case col
                            Case 0
                                i1 = c1.id : i2 = c2.id
                                result = i1.CompareTo(i2)
                            Case 1
                                s1 = item1.SubItems.Item(col).Text
                                s2 = item2.SubItems.Item(col).Text
                                result = s1.CompareTo(s2)
                            Case 2, 3, 4
                                i1 = item1.SubItems.Item(col).Text : i2 = item2.SubItems.Item(col).Text
                                result = i1.CompareTo(i2)
                        End Select
                End Select

                ' Negating after the switch lets every case above compute ascending order only.
                If sort = SortOrder.Descending Then
                    result = -result
                End If
            End If

            Return (result)
        End Function
    End Class

    ''' <summary>
    ''' Keeps focus tied to the selection: a newly selected row takes focus and is scrolled into
    ''' view.
    ''' </summary>
    Protected Overrides Sub OnItemSelectionChanged(e As ListViewItemSelectionChangedEventArgs)
        MyBase.OnItemSelectionChanged(e)
        If e.IsSelected Then
            e.Item.Focused = True
            e.Item.EnsureVisible()
        Else
            ' On deselection the focused row, which need not be the row just deselected, loses
            ' focus.
            If Me.FocusedItem IsNot Nothing Then
                Me.FocusedItem.Focused = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each header's Tag stores its sort state: Nothing means unsorted, 0 ascending and 1
    ''' descending. A click moves the clicked column from Nothing to 0 to 1 and back to Nothing, and
    ''' resets every other column to Nothing, so at most one arrow shows.
    ''' </summary>
    Protected Overrides Sub OnColumnClick(e As ColumnClickEventArgs)
        MyBase.OnColumnClick(e)
        For Each lvcol As ColumnHeader In Me.Columns
            If lvcol.Index = e.Column Then
                ' Len is 0 here only while Tag is Nothing; an Integer Tag of 0 or 1 has nonzero
                ' length, so the inner test tells those two states apart.
                If Len(Columns.Item(e.Column).Tag) = 0 Then
                    Me.DrawSortArrow(SortOrder.Ascending, lvcol.Index)
                    ' Assigning ListViewItemSorter sorts the items at once with the new comparer.
                    Me.ListViewItemSorter = New myComparer(Me, lvcol.Index, SortOrder.Ascending)
                    lvcol.Tag = 0
                Else
                    If Columns.Item(e.Column).Tag = 0 Then
                        Me.DrawSortArrow(SortOrder.Descending, lvcol.Index)
                        Me.ListViewItemSorter = New myComparer(Me, lvcol.Index, SortOrder.Descending)
                        lvcol.Tag = 1
                    Else
                        Me.DrawSortArrow(SortOrder.None, lvcol.Index)
                        ' The third click orders rows by the integer in their Name.
                        Me.ListViewItemSorter = New myComparer(Me, lvcol.Index, SortOrder.None)
                        lvcol.Tag = Nothing
                    End If
                End If
            Else
                ' Every other column loses its arrow and state, so a later click on it starts
                ' again at ascending.
                Me.DrawSortArrow(SortOrder.None, lvcol.Index)
                lvcol.Tag = Nothing
            End If
        Next
        ' Clearing the sorter keeps the order just produced but stops rows added or changed later
        ' from being sorted by this column's comparer; the focused row is then scrolled back into
        ' view after the reorder.
        Me.ListViewItemSorter = Nothing
        If Me.FocusedItem IsNot Nothing Then
            Me.FocusedItem.EnsureVisible()
        End If
    End Sub
    ''' <summary>
    ''' Removes every arrow and sort state, so the next click on any column starts at ascending.
    ''' </summary>
    Public Sub ClearSortArrow()
        For Each lvcol As ColumnHeader In Me.Columns
            Me.DrawSortArrow(SortOrder.None, lvcol.Index)
            lvcol.Tag = Nothing
        Next
    End Sub
    ''' <summary>
    ''' Read-modify-write of one column's header format: it asks the list view for its header
    ''' control handle and reads that column's item into an HDITEM. Then it adjusts two format bits
    ''' and writes the item back, so the column's other format bits keep their values.
    ''' </summary>
    Public Sub DrawSortArrow(ByVal sorting As SortOrder, ByVal col As Integer)
        ' The header handle comes back as an Integer and is converted to IntPtr for the two item
        ' messages below.
        Dim header_handle As Integer = mWin32.SendMessage(Me.Handle, &H101F, 0, 0)
        Dim item As mWin32.HDITEM = New mWin32.HDITEM()
        item.mask = 4
        mWin32.SendMessage(CType(header_handle, IntPtr), &H1203, col, item)
        Select Case sorting
            Case System.Windows.Forms.SortOrder.None
                ' None clears both &H400 and &H200; Ascending sets &H400 and clears &H200;
                ' Descending does the reverse. This method therefore never leaves both bits set.
                item.fmt = item.fmt And Not &H400 And Not &H200
            Case System.Windows.Forms.SortOrder.Ascending
                item.fmt = (item.fmt And Not &H200) Or &H400
            Case System.Windows.Forms.SortOrder.Descending
                item.fmt = (item.fmt And Not &H400) Or &H200
        End Select
        mWin32.SendMessage(CType(header_handle, IntPtr), &H1204, col, item)
    End Sub
    ''' <summary>
    ''' Shows only the columns of the current page: frmMain.tool picks the table and frmMain.tab the
    ''' page. Each column is either auto-sized with width -2, which fits the header text, or hidden
    ''' with width 0. Columns 0 and 1 appear on every listed page.
    ''' </summary>
    Public Sub AutoResizeColumns()
        ' BeginUpdate and EndUpdate batch all the width changes into one repaint.
        Me.BeginUpdate()
        Select Case frmMain.tool.SelectedIndex
            Case 0
                For Each col As ColumnHeader In Me.Columns
                    With col
                        ' In the first table, page 0 shows columns 2-4, page 1 shows 5-11, page 2
                        ' shows 12-22, page 3 shows 23-29 and page 4 shows 30-46, each beside
                        ' columns 0 and 1.
                        Select Case frmMain.tab.SelectedIndex
                            Case 0
                                Select Case .Index
                                    Case 0, 1, 2, 3, 4
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                            Case 1
                                Select Case .Index
                                    Case 0, 1, 5, 6, 7, 8, 9, 10, 11
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                            Case 2
                                Select Case .Index
                                    Case 0, 1, 12 To 22
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                            Case 3
                                Select Case .Index
                                    Case 0, 1, 23 To 29
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                            Case 4
                                Select Case .Index
                                    Case 0, 1, 30 To 46
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                        End Select
                    End With
                Next
            Case 1
                For Each col As ColumnHeader In Me.Columns
                    With col
                        ' In the second table, page 0 adds columns 2-3, page 1 adds 4-10, page 2
                        ' adds 11-21 and page 3 adds 22-28 to columns 0 and 1.
                        Select Case frmMain.tab.SelectedIndex
                            Case 0
                                Select Case .Index
                                    Case 0, 1, 2, 3
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                            Case 1
                                Select Case .Index
                                    Case 0, 1, 4, 5, 6, 7, 8, 9, 10
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                            Case 2
                                Select Case .Index
                                    Case 0, 1, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                            Case 3
                                Select Case .Index
                                    Case 0, 1, 22 To 28
                                        .Width = -2
                                    Case Else
                                        .Width = 0
                                End Select
                        End Select
                    End With
                Next
            Case 2
                For Each col As ColumnHeader In Me.Columns
                    With col
                        ' The third table has one page; on any other tab index its widths are left
                        ' as they were.
                        If frmMain.tab.SelectedIndex = 0 Then
                            Select Case .Index
                                Case 0, 1, 2, 3, 4
                                    .Width = -2
                                Case Else
                                    .Width = 0
                            End Select
                        End If
                    End With
                Next
        End Select
        Me.EndUpdate()
    End Sub
End Class
