''' <summary>
''' Button-style toggle that shows grey text when unchecked and normal control text when checked.
''' Any change of Checked, including through Check, UnCheck or Rnd, sets Tag, so isEdited stays true
''' from the first change on.
''' </summary>
Friend Class myCheckBox
    Inherits CheckBox
    Public Sub New()
        MyBase.New()
        Appearance = Windows.Forms.Appearance.Button
        ForeColor = Color.Gray
    End Sub
    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
        MyBase.OnCheckedChanged(e)
        ForeColor = If(Checked, SystemColors.ControlText, Color.Gray)
    End Sub

    Private Sub chk_CheckedChanged(sender As myCheckBox, e As EventArgs) Handles Me.CheckedChanged
        Tag = 1
    End Sub
    Public Function isEdited() As Boolean
        Return Tag IsNot Nothing
    End Function
    Public Sub Check()
        Checked = True
    End Sub
    Public Sub UnCheck()
        Checked = False
    End Sub
    Public Sub Rnd()
        Randomize()
        Checked = 0.5 <= VBMath.Rnd()
    End Sub
End Class
