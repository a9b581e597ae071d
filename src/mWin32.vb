''' <summary>
''' Win32 calls of ListViewEx.DrawSortArrow, which sets the sort arrow of a header item.
''' </summary>
Friend Module mWin32
    <Runtime.InteropServices.DllImport("user32.dll")> _
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    ''' <summary>
    ''' Passing HDITEM ByRef sends the structure's address as lParam, so the control can fill it on
    ''' a get and read it on a set.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32.dll")> _
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As HDITEM) As Integer
    End Function
    ''' <summary>
    ''' Sequential layout keeps the fields in declared order, so the order must match the native
    ''' HDITEM.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure HDITEM
        ''' <summary>
        ''' mask selects which of the following fields the call reads or writes.
        ''' </summary>
        Public mask As Integer
        Public cxy As Integer
        Public pszText As IntPtr
        Public hbm As IntPtr
        Public cchTextMax As Integer
        Public fmt As Integer
        Public lParam As IntPtr
        Public iImage As Integer
        Public iOrder As Integer
        Public type As Integer
        Public pvFilter As IntPtr
    End Structure
End Module
