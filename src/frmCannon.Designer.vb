<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCannon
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
        Me.sta = New System.Windows.Forms.StatusStrip()
        Me.FnOK = New System.Windows.Forms.ToolStripButton()
        Me.FnUndo = New System.Windows.Forms.ToolStripButton()
        Me.FnRnd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.FnMin = New System.Windows.Forms.ToolStripDropDownButton()
        Me.FnMax = New System.Windows.Forms.ToolStripDropDownButton()
        Me.grp0 = New System.Windows.Forms.GroupBox()
        Me.cbo0 = New DordaFen.myComboBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.num1 = New DordaFen.myNumericUpDown()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.num0 = New DordaFen.myNumericUpDown()
        Me.lbl0 = New System.Windows.Forms.Label()
        Me.txt0 = New DordaFen.myTextBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.pic = New System.Windows.Forms.PictureBox()
        Me.sta.SuspendLayout
        Me.grp0.SuspendLayout
        CType(Me.num1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.num0,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.pic,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'sta
        '
        Me.sta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FnOK, Me.FnUndo, Me.FnRnd, Me.FnMin, Me.FnMax})
        Me.sta.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.sta.Location = New System.Drawing.Point(0, 112)
        Me.sta.Name = "sta"
        Me.sta.Size = New System.Drawing.Size(148, 22)
        Me.sta.SizingGrip = false
        Me.sta.TabIndex = 0
        '
        'FnOK
        '
        Me.FnOK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FnOK.AutoToolTip = false
        Me.FnOK.Enabled = false
        Me.FnOK.Image = My.Resources.Resources.Fn_OK
        Me.FnOK.Name = "FnOK"
        Me.FnOK.Size = New System.Drawing.Size(23, 20)
        '
        'FnUndo
        '
        Me.FnUndo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FnUndo.AutoToolTip = false
        Me.FnUndo.Enabled = false
        Me.FnUndo.Image = My.Resources.Resources.Fn_Undo
        Me.FnUndo.Name = "FnUndo"
        Me.FnUndo.Size = New System.Drawing.Size(23, 20)
        '
        'FnRnd
        '
        Me.FnRnd.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FnRnd.AutoToolTip = false
        Me.FnRnd.Enabled = false
        Me.FnRnd.Image = My.Resources.Resources.Fn_Rnd
        Me.FnRnd.Name = "FnRnd"
        Me.FnRnd.Size = New System.Drawing.Size(29, 20)
        '
        'FnMin
        '
        Me.FnMin.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FnMin.AutoToolTip = false
        Me.FnMin.Enabled = false
        Me.FnMin.Image = My.Resources.Resources.Fn_Min
        Me.FnMin.Name = "FnMin"
        Me.FnMin.Size = New System.Drawing.Size(29, 20)
        '
        'FnMax
        '
        Me.FnMax.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FnMax.AutoToolTip = false
        Me.FnMax.Enabled = false
        Me.FnMax.Image = My.Resources.Resources.Fn_Max
        Me.FnMax.Name = "FnMax"
        Me.FnMax.Size = New System.Drawing.Size(29, 20)
        '
        'grp0
        '
        Me.grp0.Controls.Add(Me.cbo0)
        Me.grp0.Controls.Add(Me.lbl3)
        Me.grp0.Controls.Add(Me.num1)
        Me.grp0.Controls.Add(Me.lbl2)
        Me.grp0.Controls.Add(Me.num0)
        Me.grp0.Controls.Add(Me.lbl0)
        Me.grp0.Controls.Add(Me.txt0)
        Me.grp0.Controls.Add(Me.lbl1)
        Me.grp0.Controls.Add(Me.pic)
        Me.grp0.Location = New System.Drawing.Point(3, 3)
        Me.grp0.Name = "grp0"
        Me.grp0.Size = New System.Drawing.Size(134, 106)
        Me.grp0.TabIndex = 1
        Me.grp0.TabStop = false
        Me.grp0.Text = "概况"
        '
        'cbo0
        '
        Me.cbo0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo0.FormattingEnabled = true
        Me.cbo0.Location = New System.Drawing.Point(75, 80)
        Me.cbo0.Name = "cbo0"
        Me.cbo0.Size = New System.Drawing.Size(54, 20)
        Me.cbo0.TabIndex = 8
        Me.cbo0.Value = -1
        '
        'lbl3
        '
        Me.lbl3.AutoSize = true
        Me.lbl3.Enabled = false
        Me.lbl3.Location = New System.Drawing.Point(45, 84)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(29, 12)
        Me.lbl3.TabIndex = 7
        Me.lbl3.Text = "射程"
        '
        'num1
        '
        Me.num1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.num1.Increment = New Decimal(New Integer() {200, 0, 0, 0})
        Me.num1.Location = New System.Drawing.Point(75, 58)
        Me.num1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.num1.Name = "num1"
        Me.num1.Size = New System.Drawing.Size(54, 21)
        Me.num1.TabIndex = 6
        Me.num1.Tag = ""
        Me.num1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num1.ThousandsSeparator = true
        Me.num1.Value = 0
        '
        'lbl2
        '
        Me.lbl2.AutoSize = true
        Me.lbl2.Enabled = false
        Me.lbl2.Location = New System.Drawing.Point(45, 62)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(29, 12)
        Me.lbl2.TabIndex = 5
        Me.lbl2.Text = "价格"
        '
        'num0
        '
        Me.num0.Location = New System.Drawing.Point(75, 36)
        Me.num0.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num0.Name = "num0"
        Me.num0.Size = New System.Drawing.Size(54, 21)
        Me.num0.TabIndex = 4
        Me.num0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num0.ThousandsSeparator = true
        Me.num0.Value = 0
        '
        'lbl0
        '
        Me.lbl0.AutoSize = true
        Me.lbl0.Enabled = false
        Me.lbl0.Location = New System.Drawing.Point(45, 18)
        Me.lbl0.Name = "lbl0"
        Me.lbl0.Size = New System.Drawing.Size(29, 12)
        Me.lbl0.TabIndex = 1
        Me.lbl0.Text = "名称"
        '
        'txt0
        '
        Me.txt0.Location = New System.Drawing.Point(75, 14)
        Me.txt0.MaxLength = 4
        Me.txt0.Name = "txt0"
        Me.txt0.Size = New System.Drawing.Size(54, 21)
        Me.txt0.TabIndex = 2
        '
        'lbl1
        '
        Me.lbl1.AutoSize = true
        Me.lbl1.Enabled = false
        Me.lbl1.Location = New System.Drawing.Point(45, 40)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(29, 12)
        Me.lbl1.TabIndex = 3
        Me.lbl1.Text = "威力"
        '
        'pic
        '
        Me.pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic.Location = New System.Drawing.Point(5, 14)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(36, 36)
        Me.pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic.TabIndex = 0
        Me.pic.TabStop = false
        '
        'frmCannon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(148, 134)
        Me.Controls.Add(Me.grp0)
        Me.Controls.Add(Me.sta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.Icon
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmCannon"
        Me.ShowInTaskbar = false
        Me.Text = "大炮设定"
        Me.sta.ResumeLayout(false)
        Me.sta.PerformLayout
        Me.grp0.ResumeLayout(false)
        Me.grp0.PerformLayout
        CType(Me.num1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.num0,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pic,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents sta As System.Windows.Forms.StatusStrip
    Friend WithEvents FnOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents FnUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents FnRnd As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FnMin As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FnMax As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents grp0 As System.Windows.Forms.GroupBox
    Friend WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents lbl0 As System.Windows.Forms.Label
    Friend WithEvents txt0 As DordaFen.myTextBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents num0 As DordaFen.myNumericUpDown
    Friend WithEvents num1 As DordaFen.myNumericUpDown
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents cbo0 As DordaFen.myComboBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
End Class
