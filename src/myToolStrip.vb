''' <summary>
''' Tool strip whose SelectedIndex treats its checked ToolStripButton items as a single-choice
''' group, indexed by position among all items.
''' </summary>
Public Class myToolStrip
    Inherits System.Windows.Forms.ToolStrip
    Public Sub New()
        MyBase.New()
    End Sub
    Public Property SelectedIndex As Integer
        Get
            ' Index counts every item, not only buttons: with a label then two buttons and the
            ' second button checked, this returns 2; -1 means none checked.
            Dim idx As Integer = -1
            For Each itm As ToolStripItem In Me.Items
                If TypeOf itm Is ToolStripButton Then
                    Dim btn As ToolStripButton = TryCast(itm, ToolStripButton)
                    If btn.Checked Then
                        idx = Me.Items.IndexOf(btn)
                        Exit For
                    End If
                End If
            Next
            Return idx
        End Get
        Set(ByVal value As Integer)
            For Each itm As ToolStripItem In Me.Items
                If TypeOf itm Is ToolStripButton Then
                    Dim btn As ToolStripButton = TryCast(itm, ToolStripButton)
                    btn.Checked = Me.Items.IndexOf(btn) = value
                End If
            Next
        End Set
    End Property
End Class
