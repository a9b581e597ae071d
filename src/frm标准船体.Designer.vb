<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm标准船体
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
        Me.pic = New DordaFen.PictureBoxEx()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.cbo = New DordaFen.ImageComboBox()
        Me.lbl发展要求 = New System.Windows.Forms.Label()
        Me.num发展要求 = New DordaFen.NumericUpDownEx()
        Me.lbl成本 = New System.Windows.Forms.Label()
        Me.num成本 = New DordaFen.NumericUpDownEx()
        Me.lbl耐久 = New System.Windows.Forms.Label()
        Me.num耐久 = New DordaFen.NumericUpDownEx()
        Me.chk0 = New DordaFen.CheckBoxEx()
        Me.chk1 = New DordaFen.CheckBoxEx()
        Me.chk2 = New DordaFen.CheckBoxEx()
        Me.chk3 = New DordaFen.CheckBoxEx()
        Me.chk4 = New DordaFen.CheckBoxEx()
        Me.chk5 = New DordaFen.CheckBoxEx()
        Me.chk6 = New DordaFen.CheckBoxEx()
        Me.tab = New DordaFen.TabControlEx()
        Me.tab0 = New System.Windows.Forms.TabPage()
        Me.tab1 = New System.Windows.Forms.TabPage()
        Me.pic内景图 = New DordaFen.PictureBoxEx()
        Me.cbo内景图 = New DordaFen.ComboBoxEx()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num发展要求, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num成本, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num耐久, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab.SuspendLayout()
        Me.tab0.SuspendLayout()
        Me.tab1.SuspendLayout()
        CType(Me.pic内景图, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pic内景图.SuspendLayout()
        Me.SuspendLayout()
        '
        'pic
        '
        Me.pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic.Location = New System.Drawing.Point(4, 4)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(52, 52)
        Me.pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic.TabIndex = 0
        Me.pic.TabStop = False
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(58, 4)
        Me.txt.MaxLength = 9
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(114, 21)
        Me.txt.TabIndex = 1
        '
        'cbo
        '
        Me.cbo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo.DropDownWidth = 120
        Me.cbo.FormattingEnabled = True
        Me.cbo.ImageHeight = 32
        Me.cbo.ItemHeight = 34
        Me.cbo.Location = New System.Drawing.Point(174, 4)
        Me.cbo.Name = "cbo"
        Me.cbo.Size = New System.Drawing.Size(57, 40)
        Me.cbo.TabIndex = 2
        Me.cbo.Value = -1
        '
        'lbl发展要求
        '
        Me.lbl发展要求.AutoSize = True
        Me.lbl发展要求.Location = New System.Drawing.Point(58, 30)
        Me.lbl发展要求.Name = "lbl发展要求"
        Me.lbl发展要求.Size = New System.Drawing.Size(53, 12)
        Me.lbl发展要求.TabIndex = 3
        Me.lbl发展要求.Text = "发展要求"
        '
        'num发展要求
        '
        Me.num发展要求.Divisor = 10
        Me.num发展要求.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num发展要求.Location = New System.Drawing.Point(112, 26)
        Me.num发展要求.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.num发展要求.Name = "num发展要求"
        Me.num发展要求.Size = New System.Drawing.Size(58, 21)
        Me.num发展要求.TabIndex = 4
        Me.num发展要求.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num发展要求.ThousandsSeparator = True
        Me.num发展要求.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl成本
        '
        Me.lbl成本.AutoSize = True
        Me.lbl成本.Location = New System.Drawing.Point(64, 52)
        Me.lbl成本.Name = "lbl成本"
        Me.lbl成本.Size = New System.Drawing.Size(29, 12)
        Me.lbl成本.TabIndex = 5
        Me.lbl成本.Text = "成本"
        '
        'num成本
        '
        Me.num成本.Location = New System.Drawing.Point(94, 48)
        Me.num成本.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.num成本.Name = "num成本"
        Me.num成本.Size = New System.Drawing.Size(76, 21)
        Me.num成本.TabIndex = 6
        Me.num成本.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num成本.ThousandsSeparator = True
        Me.num成本.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl耐久
        '
        Me.lbl耐久.AutoSize = True
        Me.lbl耐久.Location = New System.Drawing.Point(88, 74)
        Me.lbl耐久.Name = "lbl耐久"
        Me.lbl耐久.Size = New System.Drawing.Size(29, 12)
        Me.lbl耐久.TabIndex = 7
        Me.lbl耐久.Text = "耐久"
        '
        'num耐久
        '
        Me.num耐久.Location = New System.Drawing.Point(118, 70)
        Me.num耐久.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num耐久.Name = "num耐久"
        Me.num耐久.Size = New System.Drawing.Size(52, 21)
        Me.num耐久.TabIndex = 8
        Me.num耐久.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num耐久.ThousandsSeparator = True
        Me.num耐久.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'chk0
        '
        Me.chk0.AutoSize = True
        Me.chk0.Location = New System.Drawing.Point(236, 7)
        Me.chk0.Name = "chk0"
        Me.chk0.Size = New System.Drawing.Size(60, 16)
        Me.chk0.TabIndex = 9
        Me.chk0.Text = "海域Ⅰ"
        Me.chk0.UseVisualStyleBackColor = True
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.Location = New System.Drawing.Point(236, 29)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(60, 16)
        Me.chk1.TabIndex = 10
        Me.chk1.Text = "海域Ⅱ"
        Me.chk1.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Location = New System.Drawing.Point(236, 51)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(60, 16)
        Me.chk2.TabIndex = 11
        Me.chk2.Text = "海域Ⅲ"
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Location = New System.Drawing.Point(236, 73)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(60, 16)
        Me.chk3.TabIndex = 12
        Me.chk3.Text = "海域Ⅳ"
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.Location = New System.Drawing.Point(294, 7)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(60, 16)
        Me.chk4.TabIndex = 13
        Me.chk4.Text = "海域Ⅴ"
        Me.chk4.UseVisualStyleBackColor = True
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.Location = New System.Drawing.Point(294, 29)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(60, 16)
        Me.chk5.TabIndex = 14
        Me.chk5.Text = "海域Ⅵ"
        Me.chk5.UseVisualStyleBackColor = True
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.Location = New System.Drawing.Point(294, 51)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(60, 16)
        Me.chk6.TabIndex = 15
        Me.chk6.Text = "海域Ⅶ"
        Me.chk6.UseVisualStyleBackColor = True
        '
        'tab
        '
        Me.tab.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tab.Controls.Add(Me.tab0)
        Me.tab.Controls.Add(Me.tab1)
        Me.tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tab.Location = New System.Drawing.Point(0, 0)
        Me.tab.Multiline = True
        Me.tab.Name = "tab"
        Me.tab.SelectedIndex = 0
        Me.tab.Size = New System.Drawing.Size(600, 224)
        Me.tab.TabIndex = 0
        '
        'tab0
        '
        Me.tab0.AutoScroll = True
        Me.tab0.BackColor = System.Drawing.SystemColors.Control
        Me.tab0.Controls.Add(Me.txt)
        Me.tab0.Controls.Add(Me.chk6)
        Me.tab0.Controls.Add(Me.pic)
        Me.tab0.Controls.Add(Me.chk5)
        Me.tab0.Controls.Add(Me.cbo)
        Me.tab0.Controls.Add(Me.chk4)
        Me.tab0.Controls.Add(Me.lbl发展要求)
        Me.tab0.Controls.Add(Me.chk3)
        Me.tab0.Controls.Add(Me.num发展要求)
        Me.tab0.Controls.Add(Me.chk2)
        Me.tab0.Controls.Add(Me.lbl成本)
        Me.tab0.Controls.Add(Me.chk1)
        Me.tab0.Controls.Add(Me.num成本)
        Me.tab0.Controls.Add(Me.chk0)
        Me.tab0.Controls.Add(Me.lbl耐久)
        Me.tab0.Controls.Add(Me.num耐久)
        Me.tab0.Location = New System.Drawing.Point(22, 4)
        Me.tab0.Name = "tab0"
        Me.tab0.Size = New System.Drawing.Size(574, 216)
        Me.tab0.TabIndex = 0
        Me.tab0.Text = "概况"
        '
        'tab1
        '
        Me.tab1.AutoScroll = True
        Me.tab1.BackColor = System.Drawing.SystemColors.Control
        Me.tab1.Controls.Add(Me.pic内景图)
        Me.tab1.Location = New System.Drawing.Point(22, 4)
        Me.tab1.Name = "tab1"
        Me.tab1.Size = New System.Drawing.Size(574, 216)
        Me.tab1.TabIndex = 1
        Me.tab1.Text = "内景图"
        '
        'pic内景图
        '
        Me.pic内景图.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic内景图.Controls.Add(Me.cbo内景图)
        Me.pic内景图.Location = New System.Drawing.Point(4, 4)
        Me.pic内景图.Name = "pic内景图"
        Me.pic内景图.Size = New System.Drawing.Size(310, 210)
        Me.pic内景图.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic内景图.TabIndex = 0
        Me.pic内景图.TabStop = False
        '
        'cbo内景图
        '
        Me.cbo内景图.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo内景图.FormattingEnabled = True
        Me.cbo内景图.Location = New System.Drawing.Point(4, 4)
        Me.cbo内景图.Name = "cbo内景图"
        Me.cbo内景图.Size = New System.Drawing.Size(42, 20)
        Me.cbo内景图.TabIndex = 0
        Me.cbo内景图.Value = -1
        '
        'frm标准船体
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 224)
        Me.ControlBox = False
        Me.Controls.Add(Me.tab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm标准船体"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num发展要求, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num成本, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num耐久, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab.ResumeLayout(False)
        Me.tab0.ResumeLayout(False)
        Me.tab0.PerformLayout()
        Me.tab1.ResumeLayout(False)
        CType(Me.pic内景图, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pic内景图.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pic As PictureBoxEx
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents cbo As ImageComboBox
    Friend WithEvents lbl发展要求 As System.Windows.Forms.Label
    Friend WithEvents num发展要求 As NumericUpDownEx
    Friend WithEvents lbl成本 As System.Windows.Forms.Label
    Friend WithEvents num成本 As NumericUpDownEx
    Friend WithEvents lbl耐久 As System.Windows.Forms.Label
    Friend WithEvents num耐久 As NumericUpDownEx
    Friend WithEvents chk0 As CheckBoxEx
    Friend WithEvents chk1 As CheckBoxEx
    Friend WithEvents chk2 As CheckBoxEx
    Friend WithEvents chk3 As CheckBoxEx
    Friend WithEvents chk4 As CheckBoxEx
    Friend WithEvents chk5 As CheckBoxEx
    Friend WithEvents chk6 As CheckBoxEx
    Friend WithEvents tab As TabControlEx
    Friend WithEvents tab0 As System.Windows.Forms.TabPage
    Friend WithEvents tab1 As System.Windows.Forms.TabPage
    Friend WithEvents pic内景图 As PictureBoxEx
    Friend WithEvents cbo内景图 As ComboBoxEx
End Class
