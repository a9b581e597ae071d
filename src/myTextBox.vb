''' <summary>
''' Text box that flags itself as edited via Tag after any text change, including programmatic ones.
''' </summary>
Friend Class myTextBox
    Inherits System.Windows.Forms.TextBox

    Public Sub New()
    End Sub
    Private Sub txt_TextChanged(ByVal sender As myTextBox, ByVal e As EventArgs) Handles Me.TextChanged
        Me.Tag = 1
    End Sub
    Public Function isEdited() As Boolean
        Return Me.Tag IsNot Nothing
    End Function
End Class
