<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLvw
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.split = New System.Windows.Forms.SplitContainer()
        Me.lvw = New DordaFen.ListViewEx()
        Me.tab = New System.Windows.Forms.TabControl()
        Me.tab0 = New System.Windows.Forms.TabPage()
        Me.split.Panel1.SuspendLayout()
        Me.split.SuspendLayout()
        Me.tab.SuspendLayout()
        Me.SuspendLayout()
        '
        'split
        '
        Me.split.Dock = System.Windows.Forms.DockStyle.Fill
        Me.split.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.split.Location = New System.Drawing.Point(0, 0)
        Me.split.Name = "split"
        Me.split.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'split.Panel1
        '
        Me.split.Panel1.Controls.Add(Me.lvw)
        Me.split.Panel1.Controls.Add(Me.tab)
        Me.split.Size = New System.Drawing.Size(300, 300)
        Me.split.SplitterDistance = 203
        Me.split.SplitterWidth = 1
        Me.split.TabIndex = 0
        '
        'lvw
        '
        Me.lvw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvw.FullRowSelect = True
        Me.lvw.GridLines = True
        Me.lvw.HideSelection = False
        Me.lvw.Location = New System.Drawing.Point(0, 19)
        Me.lvw.Name = "lvw"
        Me.lvw.Size = New System.Drawing.Size(300, 184)
        Me.lvw.TabIndex = 1
        Me.lvw.UseCompatibleStateImageBehavior = False
        Me.lvw.View = System.Windows.Forms.View.Details
        '
        'tab
        '
        Me.tab.Controls.Add(Me.tab0)
        Me.tab.Dock = System.Windows.Forms.DockStyle.Top
        Me.tab.Location = New System.Drawing.Point(0, 0)
        Me.tab.Name = "tab"
        Me.tab.SelectedIndex = 0
        Me.tab.Size = New System.Drawing.Size(300, 19)
        Me.tab.TabIndex = 0
        '
        'tab0
        '
        Me.tab0.Location = New System.Drawing.Point(4, 21)
        Me.tab0.Name = "tab0"
        Me.tab0.Size = New System.Drawing.Size(292, 0)
        Me.tab0.TabIndex = 0
        Me.tab0.UseVisualStyleBackColor = True
        '
        'frmLvw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.split)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLvw"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.split.Panel1.ResumeLayout(False)
        Me.split.ResumeLayout(False)
        Me.tab.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.Visible = False

    End Sub
    Friend WithEvents split As System.Windows.Forms.SplitContainer
    Friend WithEvents lvw As ListViewEx
    Friend WithEvents tab As System.Windows.Forms.TabControl
    Friend WithEvents tab0 As System.Windows.Forms.TabPage
End Class
