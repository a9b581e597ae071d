''' <summary>
''' The About box that mnuAbout opens: the program's title and version, and an OK button.
''' </summary>
Friend Class frmAbout
    Inherits System.Windows.Forms.Form
    Friend WithEvents lbl As New Label
    Friend WithEvents btnOK As New Button

    Public Sub New()
        Me.Text = "关于"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(280, 100)
        With lbl
            ' Title and version are read from the assembly's info at construction, and vbCrLf puts
            ' the version on a second line.
            .Text = My.Application.Info.Title & vbCrLf & "版本 " & My.Application.Info.Version.ToString
            .SetBounds(12, 12, 256, 40)
        End With
        With btnOK
            .Text = "确定"
            ' Setting DialogResult lets a click close the dialog without a Click handler.
            .DialogResult = DialogResult.OK
            .SetBounds(193, 64, 75, 25)
        End With
        Me.Controls.AddRange({lbl, btnOK})
        ' Pressing Enter also clicks OK.
        Me.AcceptButton = btnOK
    End Sub
End Class
