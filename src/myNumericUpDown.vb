Class myNumericUpDown
    Inherits NumericUpDown

    Public Sub New()
        MyBase.New()
        Me.TextAlign = HorizontalAlignment.Right
        Me.Accelerations.Add(New NumericUpDownAcceleration(2, 100))
        Me.Accelerations.Add(New NumericUpDownAcceleration(2, 1000))
        Me.Accelerations.Add(New NumericUpDownAcceleration(2, 10000))
    End Sub

    Protected Overrides Sub OnTextBoxTextChanged(source As Object, e As EventArgs)
        MyBase.OnTextBoxTextChanged(source, e)
        ' Commits typed text on each keystroke that gives a number at or above Minimum, so that
        ' ValueChanged, the red colour and the edited mark follow typing, while a lone "-" or the
        ' first digits of a longer number are left to be finished.
        If IsNumeric(Me.Text) AndAlso CDec(Me.Text) >= Minimum Then Me.ValidateEditText()
    End Sub

    Protected Overrides Sub OnValueChanged(e As EventArgs)
        MyBase.OnValueChanged(e)
        Me.ForeColor = If(Value >= 0, SystemColors.WindowText, Color.Red)
    End Sub
    Private Sub num_ValueChanged(sender As myNumericUpDown, e As EventArgs) Handles Me.ValueChanged
        Me.Tag = 1
    End Sub
    Public Function isEdited() As Boolean
        Return (Me.Tag IsNot Nothing)
    End Function
    ''' <summary>
    ''' Out-of-range values clamp to Maximum or Minimum instead of throwing. The Decimal value is
    ''' rounded to Integer when read.
    ''' </summary>
    Public Shadows Property Value As Integer
        Set(value As Integer)
            Select Case value
                Case Is > Maximum
                    Max()
                Case Is < Minimum
                    Min()
                Case Else
                    MyBase.Value = value
            End Select
        End Set
        Get
            Return (MyBase.Value)
        End Get
    End Property
    Public Sub Max()
        Value = Maximum
    End Sub
    Public Sub Min()
        Value = Minimum
    End Sub
    Public Sub Rnd(Optional max As Integer = 0, Optional min As Integer = 0)
        Randomize()
        If max = 0 Then max = Maximum
        If min = 0 Then min = Minimum
        ' The range is inclusive: max 10 and min 1 give Int(10*r + 1), which is 1 to 10. A bound
        ' of 0 means the control's own limit, so 0 itself can't be requested.
        Value = Int((max - min + 1) * VBMath.Rnd() + min)
    End Sub
End Class
