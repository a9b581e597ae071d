<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm大炮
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
        Me.pic = New DordaFen.PictureBoxEx
        Me.txt = New System.Windows.Forms.TextBox
        Me.lbl武装度要求 = New System.Windows.Forms.Label
        Me.num武装度要求 = New DordaFen.NumericUpDownEx
        Me.lbl价格 = New System.Windows.Forms.Label
        Me.num价格 = New DordaFen.NumericUpDownEx
        Me.lbl射程 = New System.Windows.Forms.Label
        Me.cbo = New DordaFen.ComboBoxEx
        Me.lbl威力 = New System.Windows.Forms.Label
        Me.num威力 = New DordaFen.NumericUpDownEx
        Me.lbl杀伤力 = New System.Windows.Forms.Label
        Me.num杀伤力 = New DordaFen.NumericUpDownEx
        Me.lbl燃烧率 = New System.Windows.Forms.Label
        Me.num燃烧率 = New DordaFen.NumericUpDownEx
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num武装度要求, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num价格, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num威力, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num杀伤力, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num燃烧率, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic
        '
        Me.pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic.Location = New System.Drawing.Point(4, 4)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(36, 36)
        Me.pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic.TabIndex = 0
        Me.pic.TabStop = False
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(42, 4)
        Me.txt.MaxLength = 7
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(90, 21)
        Me.txt.TabIndex = 1
        '
        'lbl武装度要求
        '
        Me.lbl武装度要求.AutoSize = True
        Me.lbl武装度要求.Location = New System.Drawing.Point(42, 30)
        Me.lbl武装度要求.Name = "lbl武装度要求"
        Me.lbl武装度要求.Size = New System.Drawing.Size(65, 12)
        Me.lbl武装度要求.TabIndex = 2
        Me.lbl武装度要求.Text = "武装度要求"
        '
        'num武装度要求
        '
        Me.num武装度要求.Location = New System.Drawing.Point(108, 26)
        Me.num武装度要求.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.num武装度要求.Name = "num武装度要求"
        Me.num武装度要求.Size = New System.Drawing.Size(58, 21)
        Me.num武装度要求.TabIndex = 3
        Me.num武装度要求.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num武装度要求.ThousandsSeparator = True
        Me.num武装度要求.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl价格
        '
        Me.lbl价格.AutoSize = True
        Me.lbl价格.Location = New System.Drawing.Point(42, 52)
        Me.lbl价格.Name = "lbl价格"
        Me.lbl价格.Size = New System.Drawing.Size(29, 12)
        Me.lbl价格.TabIndex = 4
        Me.lbl价格.Text = "价格"
        '
        'num价格
        '
        Me.num价格.Divisor = 20
        Me.num价格.Location = New System.Drawing.Point(72, 48)
        Me.num价格.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.num价格.Name = "num价格"
        Me.num价格.Size = New System.Drawing.Size(52, 21)
        Me.num价格.TabIndex = 5
        Me.num价格.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num价格.ThousandsSeparator = True
        Me.num价格.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl射程
        '
        Me.lbl射程.AutoSize = True
        Me.lbl射程.Location = New System.Drawing.Point(42, 73)
        Me.lbl射程.Name = "lbl射程"
        Me.lbl射程.Size = New System.Drawing.Size(29, 12)
        Me.lbl射程.TabIndex = 6
        Me.lbl射程.Text = "射程"
        '
        'cbo
        '
        Me.cbo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo.FormattingEnabled = True
        Me.cbo.Location = New System.Drawing.Point(72, 70)
        Me.cbo.Name = "cbo"
        Me.cbo.Size = New System.Drawing.Size(54, 20)
        Me.cbo.TabIndex = 7
        Me.cbo.Value = -1
        '
        'lbl威力
        '
        Me.lbl威力.AutoSize = True
        Me.lbl威力.Location = New System.Drawing.Point(180, 30)
        Me.lbl威力.Name = "lbl威力"
        Me.lbl威力.Size = New System.Drawing.Size(29, 12)
        Me.lbl威力.TabIndex = 8
        Me.lbl威力.Text = "威力"
        '
        'num威力
        '
        Me.num威力.Location = New System.Drawing.Point(210, 26)
        Me.num威力.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num威力.Name = "num威力"
        Me.num威力.Size = New System.Drawing.Size(34, 21)
        Me.num威力.TabIndex = 9
        Me.num威力.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num威力.ThousandsSeparator = True
        Me.num威力.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl杀伤力
        '
        Me.lbl杀伤力.AutoSize = True
        Me.lbl杀伤力.Location = New System.Drawing.Point(168, 52)
        Me.lbl杀伤力.Name = "lbl杀伤力"
        Me.lbl杀伤力.Size = New System.Drawing.Size(41, 12)
        Me.lbl杀伤力.TabIndex = 10
        Me.lbl杀伤力.Text = "杀伤力"
        '
        'num杀伤力
        '
        Me.num杀伤力.Enabled = False
        Me.num杀伤力.Location = New System.Drawing.Point(210, 48)
        Me.num杀伤力.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.num杀伤力.Name = "num杀伤力"
        Me.num杀伤力.Size = New System.Drawing.Size(34, 21)
        Me.num杀伤力.TabIndex = 11
        Me.num杀伤力.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num杀伤力.ThousandsSeparator = True
        Me.num杀伤力.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl燃烧率
        '
        Me.lbl燃烧率.AutoSize = True
        Me.lbl燃烧率.Location = New System.Drawing.Point(168, 74)
        Me.lbl燃烧率.Name = "lbl燃烧率"
        Me.lbl燃烧率.Size = New System.Drawing.Size(41, 12)
        Me.lbl燃烧率.TabIndex = 12
        Me.lbl燃烧率.Text = "燃烧率"
        '
        'num燃烧率
        '
        Me.num燃烧率.Enabled = False
        Me.num燃烧率.Location = New System.Drawing.Point(210, 70)
        Me.num燃烧率.Name = "num燃烧率"
        Me.num燃烧率.Size = New System.Drawing.Size(40, 21)
        Me.num燃烧率.TabIndex = 13
        Me.num燃烧率.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num燃烧率.ThousandsSeparator = True
        Me.num燃烧率.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'frm大炮
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(300, 94)
        Me.ControlBox = False
        Me.Controls.Add(Me.num燃烧率)
        Me.Controls.Add(Me.lbl燃烧率)
        Me.Controls.Add(Me.num杀伤力)
        Me.Controls.Add(Me.lbl杀伤力)
        Me.Controls.Add(Me.cbo)
        Me.Controls.Add(Me.lbl射程)
        Me.Controls.Add(Me.num威力)
        Me.Controls.Add(Me.lbl威力)
        Me.Controls.Add(Me.num价格)
        Me.Controls.Add(Me.lbl价格)
        Me.Controls.Add(Me.num武装度要求)
        Me.Controls.Add(Me.lbl武装度要求)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.pic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm大炮"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num武装度要求, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num价格, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num威力, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num杀伤力, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num燃烧率, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic As PictureBoxEx
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents lbl武装度要求 As System.Windows.Forms.Label
    Friend WithEvents num武装度要求 As NumericUpDownEx
    Friend WithEvents lbl价格 As System.Windows.Forms.Label
    Friend WithEvents num价格 As NumericUpDownEx
    Friend WithEvents lbl射程 As System.Windows.Forms.Label
    Friend WithEvents cbo As ComboBoxEx
    Friend WithEvents lbl威力 As System.Windows.Forms.Label
    Friend WithEvents num威力 As NumericUpDownEx
    Friend WithEvents lbl杀伤力 As System.Windows.Forms.Label
    Friend WithEvents num杀伤力 As NumericUpDownEx
    Friend WithEvents lbl燃烧率 As System.Windows.Forms.Label
    Friend WithEvents num燃烧率 As NumericUpDownEx
End Class
