''' <summary>
''' Shows a button-styled radio button with gray text unless checked, flagging via Tag any
''' checked-state change, including those from Check, UnCheck and Rnd.
''' </summary>
Friend Class myRadioButton
    Inherits System.Windows.Forms.RadioButton
    Public Sub New()
        Me.Appearance = Windows.Forms.Appearance.Button
        ForeColor = Drawing.Color.Gray
    End Sub
    Protected Overrides Sub OnCheckedChanged(ByVal e As System.EventArgs)
        MyBase.OnCheckedChanged(e)
        Me.ForeColor = If(Checked, SystemColors.ControlText, Drawing.Color.Gray)
    End Sub
    Private Sub chk_CheckedChanged(ByVal sender As myRadioButton, ByVal e As EventArgs) Handles Me.CheckedChanged
        Me.Tag = 1
    End Sub
    Public Function isEdited() As Boolean
        Return Me.Tag IsNot Nothing
    End Function
    Public Sub Check()
        Me.Checked = True
    End Sub
    Public Sub UnCheck()
        Me.Checked = False
    End Sub
    Public Sub Rnd()
        Randomize()
        ' VBMath.Rnd returns a value in [0, 1), so checked and unchecked are about equally likely.
        Me.Checked = VBMath.Rnd() >= 0.5
    End Sub
End Class
