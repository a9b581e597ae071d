' Draws the image in grayscale when the check box has button appearance, is unchecked, the mouse
' is outside it and an image is set; other states use the standard paint.
Imports System.Drawing
Imports System.Windows.Forms

Class CheckBoxEx
    Inherits CheckBox

    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        Dim r As Rectangle
        If Appearance = Windows.Forms.Appearance.Button AndAlso Not Checked Then
            If Not ClientRectangle.Contains(PointToClient(MousePosition)) AndAlso Not (Image Is Nothing) Then
                r = New Rectangle((Width - Image.Width) \ 2, (Height - Image.Height) \ 2, Image.Width, Image.Height)
                ' Base paint runs with the centred image area clipped out, then only that area is
                ' redrawn through GrayScale.
                pe.Graphics.SetClip(r, Drawing2D.CombineMode.Exclude)
                MyBase.OnPaint(pe)
                pe.Graphics.SetClip(r, Drawing2D.CombineMode.Replace)
                pe.Graphics.DrawImage(Image, r, 0, 0, Image.Width, Image.Height, GraphicsUnit.Pixel, GrayScale)
            Else
                MyBase.OnPaint(pe)
            End If
        Else
            MyBase.OnPaint(pe)
        End If
    End Sub

End Class
