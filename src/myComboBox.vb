''' <summary>
''' Wraps a combo box whose item texts are numbers, with an optional trailing "N/A" item, so callers
''' can read and write the selection as an Integer. The Value setter picks the first item whose Val
''' equals the value. If no item matches, it selects "N/A" when that item is present and clears the
''' selection otherwise. The getter returns -1 for an empty list or for "N/A". Max, Min and Rnd pick
''' the last, first or a random numeric item. Any selection change, including ones made through
''' these members, sets Tag, so isEdited then reports true.
''' </summary>
Class myComboBox
    Inherits ComboBox

    Public Sub New()

    End Sub
    Private Sub cbo_SelectedIndexChanged(sender As myComboBox, e As EventArgs) Handles Me.SelectedIndexChanged
        Me.Tag = 1
    End Sub
    Public Function isEdited() As Boolean
        Return (Me.Tag IsNot Nothing)
    End Function
    Public Property Value As Integer
        Set(value As Integer)
            If Items.Count = 0 Then Me.SelectedIndex = -1 : Exit Property
            If Items.Item(Items.Count - 1) = "N/A" Then
                Dim found As Boolean
                For i = 0 To Items.Count - 2
                    If Val(Items.Item(i)) = value Then found = True : Me.SelectedIndex = i : Exit For
                Next
                If found = False Then Me.SelectedIndex = Items.Count - 1
            Else
                Dim found As Boolean
                For i = 0 To Items.Count - 1
                    If Val(Items.Item(i)) = value Then found = True : Me.SelectedIndex = i : Exit For
                Next
                If found = False Then Me.SelectedIndex = -1
            End If
        End Set
        Get
            If Items.Count = 0 Then Return (-1)
            If SelectedItem = "N/A" Then Return (-1)
            Return (Val(SelectedItem))
        End Get
    End Property
    Public Sub Max()
        If Items.Item(Items.Count - 1) = "N/A" Then
            Me.SelectedIndex = Items.Count - 2
        Else
            Me.SelectedIndex = Items.Count - 1
        End If
    End Sub
    Public Sub Min()
        Me.SelectedIndex = 0
    End Sub
    Public Sub Rnd()
        Randomize()
        If Items.Item(Items.Count - 1) = "N/A" Then
            Me.SelectedIndex = Int((Items.Count - 1) * VBMath.Rnd())
        Else
            Me.SelectedIndex = Int((Items.Count) * VBMath.Rnd())
        End If
    End Sub
End Class
