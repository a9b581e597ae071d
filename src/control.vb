' Three WinForms controls with preset looks and behaviour. One is a numeric box that clamps
' assigned values and snaps them down to a multiple of Divisor. Another is a picture box that,
' while disabled, draws its image through mBitmap.GrayScale. The third is a tab control with its
' tabs on the left, drawn by the control itself and filling the selected tab.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.ComponentModel
Friend Class NumericUpDownEx
    Inherits NumericUpDown
    Friend _divisor As Integer = 1

    Sub New()
        MyBase.New()
        MyBase.TextAlign = HorizontalAlignment.Right
        MyBase.ThousandsSeparator = True
        ' While a spin button is held, the step grows in two-second stages from 100 by factors of
        ' ten up to 100,000,000.
        MyBase.Accelerations.Add(New NumericUpDownAcceleration(2, 100))
        MyBase.Accelerations.Add(New NumericUpDownAcceleration(2, 1000))
        MyBase.Accelerations.Add(New NumericUpDownAcceleration(2, 10000))
        MyBase.Accelerations.Add(New NumericUpDownAcceleration(2, 100000))
        MyBase.Accelerations.Add(New NumericUpDownAcceleration(2, 1000000))
        MyBase.Accelerations.Add(New NumericUpDownAcceleration(2, 10000000))
        MyBase.Accelerations.Add(New NumericUpDownAcceleration(2, 100000000))
    End Sub

    Protected Overloads Overrides Sub OnTextBoxTextChanged(ByVal source As Object, ByVal e As EventArgs)
        MyBase.OnTextBoxTextChanged(source, e)
        ' An emptied box is refilled with Minimum when that is positive, otherwise with 0, so the
        ' text never stays blank.
        If MyBase.Text.Length = 0 Then
            If MyBase.Minimum > 0 Then
                MyBase.Text = MyBase.Minimum
            Else
                MyBase.Text = 0
            End If
        End If
        ' Typed text is committed only once it reaches Minimum and is a multiple of Divisor, so the
        ' first digits of a longer number are not clamped or rounded away while it is typed. The
        ' divisor is still 0 when the base constructor sets the first text.
        If IsNumeric(MyBase.Text) AndAlso CDec(MyBase.Text) >= MyBase.Minimum AndAlso Me._divisor > 0 AndAlso CDec(MyBase.Text) Mod Me._divisor = 0 Then MyBase.ValidateEditText()
    End Sub

    ''' <summary>
    ''' Setting the divisor does not re-round the current value; snapping happens only on the next
    ''' ValueChanged.
    ''' </summary>
    <DefaultValue(1)> Public Property Divisor() As Integer
        Get
            Return (Me._divisor)
        End Get
        Set(ByVal Value As Integer)
            Me._divisor = Value
        End Set
    End Property

    ''' <summary>
    ''' Clamps to Minimum and Maximum instead of letting the base setter throw; because it shadows
    ''' rather than overrides, code holding a plain NumericUpDown reference bypasses the clamp.
    ''' </summary>
    <DefaultValue(0.0F)> Public Overloads Property Value() As Decimal
        Get
            Return (MyBase.Value)
        End Get
        Set(ByVal n As Decimal)
            If n > MyBase.Maximum Then
                MyBase.Value = MyBase.Maximum
            ElseIf n < MyBase.Minimum Then
                MyBase.Value = MyBase.Minimum
            Else
                MyBase.Value = n
            End If
        End Set
    End Property

    Protected Overloads Overrides Sub OnValueChanged(ByVal e As EventArgs)
        MyBase.OnValueChanged(e)
        ' Divisor must be nonzero here, since Decimal Mod by zero throws. The \ operator
        ' truncates, so 1234 with divisor 100 becomes 1200. The assignment raises ValueChanged
        ' again, and that second pass stops because 1200 is already a multiple.
        If Value Mod Me._divisor <> 0 Then
            Value = (Value \ Me._divisor) * Me._divisor
        End If
    End Sub

End Class
Friend Class PictureBoxEx
    Inherits PictureBox
    Sub New()
        MyBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        MyBase.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub
    ''' <summary>
    ''' PictureBox hides these two properties from the designer; re-declaring them with
    ''' Browsable(True) shows them in the property grid again.
    ''' </summary>
    <Browsable(True)> Public Overrides Property AllowDrop() As Boolean
        Get
            Return MyBase.AllowDrop
        End Get
        Set(ByVal Value As Boolean)
            MyBase.AllowDrop = Value
        End Set
    End Property
    <Browsable(True)> Public Overloads Property TabIndex() As Integer
        Get
            Return MyBase.TabIndex
        End Get
        Set(ByVal Value As Integer)
            MyBase.TabIndex = Value
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        If MyBase.Enabled Then
            MyBase.OnPaint(pe)
        Else
            If MyBase.Image IsNot Nothing Then
                pe.Graphics.DrawImage(MyBase.Image, MyBase.ClientRectangle, 0, 0, MyBase.Image.Width, MyBase.Image.Height, GraphicsUnit.Pixel, mBitmap.GrayScale)
            End If
        End If
    End Sub
End Class
<ToolboxBitmap(GetType(TabControl))> Friend Class TabControlEx
    Inherits TabControl
    Sub New()
        ' OwnerDrawFixed makes the control raise DrawItem for every tab, so OnDrawItem below does
        ' all tab text drawing.
        MyBase.DrawMode = TabDrawMode.OwnerDrawFixed
        MyBase.Alignment = TabAlignment.Left
    End Sub
    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        Dim r As Rectangle = MyBase.GetTabRect(e.Index)
        Dim StringF As New StringFormat
        StringF.LineAlignment = StringAlignment.Center
        StringF.Alignment = StringAlignment.Center
        ' Only the selected tab gets the dark fill and white text; other tabs keep the default
        ' background with black text, centred the same way.
        If e.State And DrawItemState.Selected Then
            Dim Brush As New SolidBrush(Color.FromArgb(41, 57, 85))
            e.Graphics.FillRectangle(Brush, r)
            ' The brush and StringFormat are created on every draw, so both are disposed here to
            ' free their GDI+ resources.
            Brush.Dispose()
            e.Graphics.DrawString(MyBase.TabPages(e.Index).Text, Me.Font, Brushes.White, r, StringF)
        Else
            e.Graphics.DrawString(MyBase.TabPages(e.Index).Text, Me.Font, Brushes.Black, r, StringF)
        End If
        StringF.Dispose()
    End Sub
End Class
