Partial Class frm内置舰船
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tab = New DordaFen.TabControlEx()
        Me.tab0 = New System.Windows.Forms.TabPage()
        Me.chk装备8 = New DordaFen.CheckBoxEx()
        Me.chk装备7 = New DordaFen.CheckBoxEx()
        Me.chk装备6 = New DordaFen.CheckBoxEx()
        Me.chk装备5 = New DordaFen.CheckBoxEx()
        Me.chk装备4 = New DordaFen.CheckBoxEx()
        Me.chk装备3 = New DordaFen.CheckBoxEx()
        Me.chk装备2 = New DordaFen.CheckBoxEx()
        Me.chk装备1 = New DordaFen.CheckBoxEx()
        Me.chk装备0 = New DordaFen.CheckBoxEx()
        Me.chk斜帆2 = New DordaFen.CheckBoxEx()
        Me.chk上帆2 = New DordaFen.CheckBoxEx()
        Me.cbo帆2 = New DordaFen.ImageComboBox()
        Me.chk斜帆1 = New DordaFen.CheckBoxEx()
        Me.chk上帆1 = New DordaFen.CheckBoxEx()
        Me.cbo帆1 = New DordaFen.ImageComboBox()
        Me.chk斜帆0 = New DordaFen.CheckBoxEx()
        Me.chk上帆0 = New DordaFen.CheckBoxEx()
        Me.cbo帆0 = New DordaFen.ImageComboBox()
        Me.cbo大炮 = New DordaFen.ImageComboBox()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.cbo船体 = New DordaFen.ImageComboBox()
        Me.tab1 = New System.Windows.Forms.TabPage()
        Me.ip = New DordaFen.ItemPicker()
        Me.pic = New DordaFen.PictureBoxEx()
        Me.pic舱室30 = New DordaFen.PictureBoxEx()
        Me.pic舱室29 = New DordaFen.PictureBoxEx()
        Me.pic舱室28 = New DordaFen.PictureBoxEx()
        Me.pic舱室27 = New DordaFen.PictureBoxEx()
        Me.pic舱室26 = New DordaFen.PictureBoxEx()
        Me.pic舱室25 = New DordaFen.PictureBoxEx()
        Me.pic舱室24 = New DordaFen.PictureBoxEx()
        Me.pic舱室23 = New DordaFen.PictureBoxEx()
        Me.pic舱室22 = New DordaFen.PictureBoxEx()
        Me.pic舱室21 = New DordaFen.PictureBoxEx()
        Me.pic舱室20 = New DordaFen.PictureBoxEx()
        Me.pic舱室19 = New DordaFen.PictureBoxEx()
        Me.pic舱室18 = New DordaFen.PictureBoxEx()
        Me.pic舱室17 = New DordaFen.PictureBoxEx()
        Me.pic舱室16 = New DordaFen.PictureBoxEx()
        Me.pic舱室15 = New DordaFen.PictureBoxEx()
        Me.pic舱室14 = New DordaFen.PictureBoxEx()
        Me.pic舱室13 = New DordaFen.PictureBoxEx()
        Me.pic舱室12 = New DordaFen.PictureBoxEx()
        Me.pic舱室11 = New DordaFen.PictureBoxEx()
        Me.pic舱室10 = New DordaFen.PictureBoxEx()
        Me.pic舱室9 = New DordaFen.PictureBoxEx()
        Me.pic舱室8 = New DordaFen.PictureBoxEx()
        Me.pic舱室7 = New DordaFen.PictureBoxEx()
        Me.pic舱室6 = New DordaFen.PictureBoxEx()
        Me.pic舱室5 = New DordaFen.PictureBoxEx()
        Me.pic舱室4 = New DordaFen.PictureBoxEx()
        Me.pic舱室3 = New DordaFen.PictureBoxEx()
        Me.pic舱室2 = New DordaFen.PictureBoxEx()
        Me.pic舱室1 = New DordaFen.PictureBoxEx()
        Me.pic舱室0 = New DordaFen.PictureBoxEx()
        Me.tab.SuspendLayout()
        Me.tab0.SuspendLayout()
        Me.tab1.SuspendLayout()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pic.SuspendLayout()
        CType(Me.pic舱室30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic舱室0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.tab0.Controls.Add(Me.chk装备8)
        Me.tab0.Controls.Add(Me.chk装备7)
        Me.tab0.Controls.Add(Me.chk装备6)
        Me.tab0.Controls.Add(Me.chk装备5)
        Me.tab0.Controls.Add(Me.chk装备4)
        Me.tab0.Controls.Add(Me.chk装备3)
        Me.tab0.Controls.Add(Me.chk装备2)
        Me.tab0.Controls.Add(Me.chk装备1)
        Me.tab0.Controls.Add(Me.chk装备0)
        Me.tab0.Controls.Add(Me.chk斜帆2)
        Me.tab0.Controls.Add(Me.chk上帆2)
        Me.tab0.Controls.Add(Me.cbo帆2)
        Me.tab0.Controls.Add(Me.chk斜帆1)
        Me.tab0.Controls.Add(Me.chk上帆1)
        Me.tab0.Controls.Add(Me.cbo帆1)
        Me.tab0.Controls.Add(Me.chk斜帆0)
        Me.tab0.Controls.Add(Me.chk上帆0)
        Me.tab0.Controls.Add(Me.cbo帆0)
        Me.tab0.Controls.Add(Me.cbo大炮)
        Me.tab0.Controls.Add(Me.txt)
        Me.tab0.Controls.Add(Me.cbo船体)
        Me.tab0.Location = New System.Drawing.Point(22, 4)
        Me.tab0.Name = "tab0"
        Me.tab0.Size = New System.Drawing.Size(574, 216)
        Me.tab0.TabIndex = 0
        Me.tab0.Text = "概况"
        '
        'chk装备8
        '
        Me.chk装备8.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备8.Location = New System.Drawing.Point(186, 154)
        Me.chk装备8.Name = "chk装备8"
        Me.chk装备8.Size = New System.Drawing.Size(40, 40)
        Me.chk装备8.TabIndex = 20
        Me.chk装备8.UseVisualStyleBackColor = True
        '
        'chk装备7
        '
        Me.chk装备7.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备7.Location = New System.Drawing.Point(228, 112)
        Me.chk装备7.Name = "chk装备7"
        Me.chk装备7.Size = New System.Drawing.Size(40, 40)
        Me.chk装备7.TabIndex = 19
        Me.chk装备7.UseVisualStyleBackColor = True
        '
        'chk装备6
        '
        Me.chk装备6.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备6.Location = New System.Drawing.Point(186, 112)
        Me.chk装备6.Name = "chk装备6"
        Me.chk装备6.Size = New System.Drawing.Size(40, 40)
        Me.chk装备6.TabIndex = 18
        Me.chk装备6.UseVisualStyleBackColor = True
        '
        'chk装备5
        '
        Me.chk装备5.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备5.Location = New System.Drawing.Point(312, 112)
        Me.chk装备5.Name = "chk装备5"
        Me.chk装备5.Size = New System.Drawing.Size(40, 40)
        Me.chk装备5.TabIndex = 17
        Me.chk装备5.UseVisualStyleBackColor = True
        '
        'chk装备4
        '
        Me.chk装备4.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备4.Location = New System.Drawing.Point(312, 70)
        Me.chk装备4.Name = "chk装备4"
        Me.chk装备4.Size = New System.Drawing.Size(40, 40)
        Me.chk装备4.TabIndex = 16
        Me.chk装备4.UseVisualStyleBackColor = True
        '
        'chk装备3
        '
        Me.chk装备3.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备3.Location = New System.Drawing.Point(270, 112)
        Me.chk装备3.Name = "chk装备3"
        Me.chk装备3.Size = New System.Drawing.Size(40, 40)
        Me.chk装备3.TabIndex = 15
        Me.chk装备3.UseVisualStyleBackColor = True
        '
        'chk装备2
        '
        Me.chk装备2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备2.Location = New System.Drawing.Point(270, 70)
        Me.chk装备2.Name = "chk装备2"
        Me.chk装备2.Size = New System.Drawing.Size(40, 40)
        Me.chk装备2.TabIndex = 14
        Me.chk装备2.UseVisualStyleBackColor = True
        '
        'chk装备1
        '
        Me.chk装备1.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备1.Location = New System.Drawing.Point(228, 70)
        Me.chk装备1.Name = "chk装备1"
        Me.chk装备1.Size = New System.Drawing.Size(40, 40)
        Me.chk装备1.TabIndex = 13
        Me.chk装备1.UseVisualStyleBackColor = True
        '
        'chk装备0
        '
        Me.chk装备0.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk装备0.Location = New System.Drawing.Point(186, 70)
        Me.chk装备0.Name = "chk装备0"
        Me.chk装备0.Size = New System.Drawing.Size(40, 40)
        Me.chk装备0.TabIndex = 12
        Me.chk装备0.UseVisualStyleBackColor = True
        '
        'chk斜帆2
        '
        Me.chk斜帆2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk斜帆2.Location = New System.Drawing.Point(124, 154)
        Me.chk斜帆2.Name = "chk斜帆2"
        Me.chk斜帆2.Size = New System.Drawing.Size(40, 40)
        Me.chk斜帆2.TabIndex = 11
        Me.chk斜帆2.UseVisualStyleBackColor = True
        '
        'chk上帆2
        '
        Me.chk上帆2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk上帆2.Location = New System.Drawing.Point(124, 112)
        Me.chk上帆2.Name = "chk上帆2"
        Me.chk上帆2.Size = New System.Drawing.Size(40, 40)
        Me.chk上帆2.TabIndex = 10
        Me.chk上帆2.UseVisualStyleBackColor = True
        '
        'cbo帆2
        '
        Me.cbo帆2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo帆2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo帆2.DropDownWidth = 120
        Me.cbo帆2.FormattingEnabled = True
        Me.cbo帆2.ImageHeight = 32
        Me.cbo帆2.ItemHeight = 34
        Me.cbo帆2.Location = New System.Drawing.Point(124, 70)
        Me.cbo帆2.Name = "cbo帆2"
        Me.cbo帆2.Size = New System.Drawing.Size(57, 40)
        Me.cbo帆2.TabIndex = 9
        Me.cbo帆2.Value = -1
        '
        'chk斜帆1
        '
        Me.chk斜帆1.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk斜帆1.Location = New System.Drawing.Point(64, 154)
        Me.chk斜帆1.Name = "chk斜帆1"
        Me.chk斜帆1.Size = New System.Drawing.Size(40, 40)
        Me.chk斜帆1.TabIndex = 8
        Me.chk斜帆1.UseVisualStyleBackColor = True
        '
        'chk上帆1
        '
        Me.chk上帆1.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk上帆1.Location = New System.Drawing.Point(64, 112)
        Me.chk上帆1.Name = "chk上帆1"
        Me.chk上帆1.Size = New System.Drawing.Size(40, 40)
        Me.chk上帆1.TabIndex = 7
        Me.chk上帆1.UseVisualStyleBackColor = True
        '
        'cbo帆1
        '
        Me.cbo帆1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo帆1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo帆1.DropDownWidth = 120
        Me.cbo帆1.FormattingEnabled = True
        Me.cbo帆1.ImageHeight = 32
        Me.cbo帆1.ItemHeight = 34
        Me.cbo帆1.Location = New System.Drawing.Point(64, 70)
        Me.cbo帆1.Name = "cbo帆1"
        Me.cbo帆1.Size = New System.Drawing.Size(57, 40)
        Me.cbo帆1.TabIndex = 6
        Me.cbo帆1.Value = -1
        '
        'chk斜帆0
        '
        Me.chk斜帆0.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk斜帆0.Location = New System.Drawing.Point(4, 154)
        Me.chk斜帆0.Name = "chk斜帆0"
        Me.chk斜帆0.Size = New System.Drawing.Size(40, 40)
        Me.chk斜帆0.TabIndex = 5
        Me.chk斜帆0.UseVisualStyleBackColor = True
        '
        'chk上帆0
        '
        Me.chk上帆0.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk上帆0.Location = New System.Drawing.Point(4, 112)
        Me.chk上帆0.Name = "chk上帆0"
        Me.chk上帆0.Size = New System.Drawing.Size(40, 40)
        Me.chk上帆0.TabIndex = 4
        Me.chk上帆0.UseVisualStyleBackColor = True
        '
        'cbo帆0
        '
        Me.cbo帆0.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo帆0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo帆0.DropDownWidth = 120
        Me.cbo帆0.FormattingEnabled = True
        Me.cbo帆0.ImageHeight = 32
        Me.cbo帆0.ItemHeight = 34
        Me.cbo帆0.Location = New System.Drawing.Point(4, 70)
        Me.cbo帆0.Name = "cbo帆0"
        Me.cbo帆0.Size = New System.Drawing.Size(57, 40)
        Me.cbo帆0.TabIndex = 3
        Me.cbo帆0.Value = -1
        '
        'cbo大炮
        '
        Me.cbo大炮.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo大炮.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo大炮.DropDownWidth = 120
        Me.cbo大炮.FormattingEnabled = True
        Me.cbo大炮.ImageHeight = 32
        Me.cbo大炮.ItemHeight = 34
        Me.cbo大炮.Location = New System.Drawing.Point(80, 27)
        Me.cbo大炮.Name = "cbo大炮"
        Me.cbo大炮.Size = New System.Drawing.Size(57, 40)
        Me.cbo大炮.TabIndex = 2
        Me.cbo大炮.Value = -1
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(80, 4)
        Me.txt.MaxLength = 9
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(114, 21)
        Me.txt.TabIndex = 1
        '
        'cbo船体
        '
        Me.cbo船体.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo船体.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo船体.DropDownWidth = 200
        Me.cbo船体.FormattingEnabled = True
        Me.cbo船体.ImageHeight = 48
        Me.cbo船体.ItemHeight = 50
        Me.cbo船体.Location = New System.Drawing.Point(4, 4)
        Me.cbo船体.Name = "cbo船体"
        Me.cbo船体.Size = New System.Drawing.Size(73, 56)
        Me.cbo船体.TabIndex = 0
        Me.cbo船体.Value = -1
        '
        'tab1
        '
        Me.tab1.AutoScroll = True
        Me.tab1.BackColor = System.Drawing.SystemColors.Control
        Me.tab1.Controls.Add(Me.ip)
        Me.tab1.Controls.Add(Me.pic)
        Me.tab1.Location = New System.Drawing.Point(22, 4)
        Me.tab1.Name = "tab1"
        Me.tab1.Size = New System.Drawing.Size(574, 216)
        Me.tab1.TabIndex = 1
        Me.tab1.Text = "舱室"
        '
        'ip
        '
        Me.ip.AllowDrop = True
        Me.ip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ip.Enabled = False
        Me.ip.ImageHeight = 32
        Me.ip.Location = New System.Drawing.Point(318, 4)
        Me.ip.MultiSelect = False
        Me.ip.Name = "ip"
        Me.ip.OwnerDraw = True
        Me.ip.Size = New System.Drawing.Size(252, 210)
        Me.ip.TabIndex = 1
        Me.ip.TileSize = New System.Drawing.Size(108, 38)
        Me.ip.UseCompatibleStateImageBehavior = False
        Me.ip.View = System.Windows.Forms.View.Tile
        '
        'pic
        '
        Me.pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic.Controls.Add(Me.pic舱室30)
        Me.pic.Controls.Add(Me.pic舱室29)
        Me.pic.Controls.Add(Me.pic舱室28)
        Me.pic.Controls.Add(Me.pic舱室27)
        Me.pic.Controls.Add(Me.pic舱室26)
        Me.pic.Controls.Add(Me.pic舱室25)
        Me.pic.Controls.Add(Me.pic舱室24)
        Me.pic.Controls.Add(Me.pic舱室23)
        Me.pic.Controls.Add(Me.pic舱室22)
        Me.pic.Controls.Add(Me.pic舱室21)
        Me.pic.Controls.Add(Me.pic舱室20)
        Me.pic.Controls.Add(Me.pic舱室19)
        Me.pic.Controls.Add(Me.pic舱室18)
        Me.pic.Controls.Add(Me.pic舱室17)
        Me.pic.Controls.Add(Me.pic舱室16)
        Me.pic.Controls.Add(Me.pic舱室15)
        Me.pic.Controls.Add(Me.pic舱室14)
        Me.pic.Controls.Add(Me.pic舱室13)
        Me.pic.Controls.Add(Me.pic舱室12)
        Me.pic.Controls.Add(Me.pic舱室11)
        Me.pic.Controls.Add(Me.pic舱室10)
        Me.pic.Controls.Add(Me.pic舱室9)
        Me.pic.Controls.Add(Me.pic舱室8)
        Me.pic.Controls.Add(Me.pic舱室7)
        Me.pic.Controls.Add(Me.pic舱室6)
        Me.pic.Controls.Add(Me.pic舱室5)
        Me.pic.Controls.Add(Me.pic舱室4)
        Me.pic.Controls.Add(Me.pic舱室3)
        Me.pic.Controls.Add(Me.pic舱室2)
        Me.pic.Controls.Add(Me.pic舱室1)
        Me.pic.Controls.Add(Me.pic舱室0)
        Me.pic.Location = New System.Drawing.Point(4, 4)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(310, 210)
        Me.pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic.TabIndex = 0
        Me.pic.TabStop = False
        '
        'pic舱室30
        '
        Me.pic舱室30.AllowDrop = True
        Me.pic舱室30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室30.Location = New System.Drawing.Point(259, 172)
        Me.pic舱室30.Name = "pic舱室30"
        Me.pic舱室30.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室30.TabIndex = 30
        Me.pic舱室30.TabStop = False
        '
        'pic舱室29
        '
        Me.pic舱室29.AllowDrop = True
        Me.pic舱室29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室29.Location = New System.Drawing.Point(213, 172)
        Me.pic舱室29.Name = "pic舱室29"
        Me.pic舱室29.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室29.TabIndex = 29
        Me.pic舱室29.TabStop = False
        '
        'pic舱室28
        '
        Me.pic舱室28.AllowDrop = True
        Me.pic舱室28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室28.Location = New System.Drawing.Point(167, 172)
        Me.pic舱室28.Name = "pic舱室28"
        Me.pic舱室28.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室28.TabIndex = 28
        Me.pic舱室28.TabStop = False
        '
        'pic舱室27
        '
        Me.pic舱室27.AllowDrop = True
        Me.pic舱室27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室27.Location = New System.Drawing.Point(121, 172)
        Me.pic舱室27.Name = "pic舱室27"
        Me.pic舱室27.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室27.TabIndex = 27
        Me.pic舱室27.TabStop = False
        '
        'pic舱室26
        '
        Me.pic舱室26.AllowDrop = True
        Me.pic舱室26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室26.Location = New System.Drawing.Point(76, 172)
        Me.pic舱室26.Name = "pic舱室26"
        Me.pic舱室26.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室26.TabIndex = 26
        Me.pic舱室26.TabStop = False
        '
        'pic舱室25
        '
        Me.pic舱室25.AllowDrop = True
        Me.pic舱室25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室25.Location = New System.Drawing.Point(30, 172)
        Me.pic舱室25.Name = "pic舱室25"
        Me.pic舱室25.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室25.TabIndex = 25
        Me.pic舱室25.TabStop = False
        '
        'pic舱室24
        '
        Me.pic舱室24.AllowDrop = True
        Me.pic舱室24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室24.Location = New System.Drawing.Point(272, 135)
        Me.pic舱室24.Name = "pic舱室24"
        Me.pic舱室24.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室24.TabIndex = 24
        Me.pic舱室24.TabStop = False
        '
        'pic舱室23
        '
        Me.pic舱室23.AllowDrop = True
        Me.pic舱室23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室23.Location = New System.Drawing.Point(227, 135)
        Me.pic舱室23.Name = "pic舱室23"
        Me.pic舱室23.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室23.TabIndex = 23
        Me.pic舱室23.TabStop = False
        '
        'pic舱室22
        '
        Me.pic舱室22.AllowDrop = True
        Me.pic舱室22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室22.Location = New System.Drawing.Point(181, 135)
        Me.pic舱室22.Name = "pic舱室22"
        Me.pic舱室22.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室22.TabIndex = 22
        Me.pic舱室22.TabStop = False
        '
        'pic舱室21
        '
        Me.pic舱室21.AllowDrop = True
        Me.pic舱室21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室21.Location = New System.Drawing.Point(135, 135)
        Me.pic舱室21.Name = "pic舱室21"
        Me.pic舱室21.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室21.TabIndex = 21
        Me.pic舱室21.TabStop = False
        '
        'pic舱室20
        '
        Me.pic舱室20.AllowDrop = True
        Me.pic舱室20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室20.Location = New System.Drawing.Point(89, 135)
        Me.pic舱室20.Name = "pic舱室20"
        Me.pic舱室20.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室20.TabIndex = 20
        Me.pic舱室20.TabStop = False
        '
        'pic舱室19
        '
        Me.pic舱室19.AllowDrop = True
        Me.pic舱室19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室19.Location = New System.Drawing.Point(44, 135)
        Me.pic舱室19.Name = "pic舱室19"
        Me.pic舱室19.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室19.TabIndex = 19
        Me.pic舱室19.TabStop = False
        '
        'pic舱室18
        '
        Me.pic舱室18.AllowDrop = True
        Me.pic舱室18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室18.Location = New System.Drawing.Point(-2, 135)
        Me.pic舱室18.Name = "pic舱室18"
        Me.pic舱室18.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室18.TabIndex = 18
        Me.pic舱室18.TabStop = False
        '
        'pic舱室17
        '
        Me.pic舱室17.AllowDrop = True
        Me.pic舱室17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室17.Location = New System.Drawing.Point(272, 99)
        Me.pic舱室17.Name = "pic舱室17"
        Me.pic舱室17.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室17.TabIndex = 17
        Me.pic舱室17.TabStop = False
        '
        'pic舱室16
        '
        Me.pic舱室16.AllowDrop = True
        Me.pic舱室16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室16.Location = New System.Drawing.Point(227, 99)
        Me.pic舱室16.Name = "pic舱室16"
        Me.pic舱室16.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室16.TabIndex = 16
        Me.pic舱室16.TabStop = False
        '
        'pic舱室15
        '
        Me.pic舱室15.AllowDrop = True
        Me.pic舱室15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室15.Location = New System.Drawing.Point(181, 99)
        Me.pic舱室15.Name = "pic舱室15"
        Me.pic舱室15.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室15.TabIndex = 15
        Me.pic舱室15.TabStop = False
        '
        'pic舱室14
        '
        Me.pic舱室14.AllowDrop = True
        Me.pic舱室14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室14.Location = New System.Drawing.Point(135, 99)
        Me.pic舱室14.Name = "pic舱室14"
        Me.pic舱室14.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室14.TabIndex = 14
        Me.pic舱室14.TabStop = False
        '
        'pic舱室13
        '
        Me.pic舱室13.AllowDrop = True
        Me.pic舱室13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室13.Location = New System.Drawing.Point(89, 99)
        Me.pic舱室13.Name = "pic舱室13"
        Me.pic舱室13.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室13.TabIndex = 13
        Me.pic舱室13.TabStop = False
        '
        'pic舱室12
        '
        Me.pic舱室12.AllowDrop = True
        Me.pic舱室12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室12.Location = New System.Drawing.Point(44, 99)
        Me.pic舱室12.Name = "pic舱室12"
        Me.pic舱室12.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室12.TabIndex = 12
        Me.pic舱室12.TabStop = False
        '
        'pic舱室11
        '
        Me.pic舱室11.AllowDrop = True
        Me.pic舱室11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室11.Location = New System.Drawing.Point(-2, 99)
        Me.pic舱室11.Name = "pic舱室11"
        Me.pic舱室11.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室11.TabIndex = 11
        Me.pic舱室11.TabStop = False
        '
        'pic舱室10
        '
        Me.pic舱室10.AllowDrop = True
        Me.pic舱室10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室10.Location = New System.Drawing.Point(272, 62)
        Me.pic舱室10.Name = "pic舱室10"
        Me.pic舱室10.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室10.TabIndex = 10
        Me.pic舱室10.TabStop = False
        '
        'pic舱室9
        '
        Me.pic舱室9.AllowDrop = True
        Me.pic舱室9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室9.Location = New System.Drawing.Point(227, 62)
        Me.pic舱室9.Name = "pic舱室9"
        Me.pic舱室9.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室9.TabIndex = 9
        Me.pic舱室9.TabStop = False
        '
        'pic舱室8
        '
        Me.pic舱室8.AllowDrop = True
        Me.pic舱室8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室8.Location = New System.Drawing.Point(181, 62)
        Me.pic舱室8.Name = "pic舱室8"
        Me.pic舱室8.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室8.TabIndex = 8
        Me.pic舱室8.TabStop = False
        '
        'pic舱室7
        '
        Me.pic舱室7.AllowDrop = True
        Me.pic舱室7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室7.Location = New System.Drawing.Point(135, 62)
        Me.pic舱室7.Name = "pic舱室7"
        Me.pic舱室7.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室7.TabIndex = 7
        Me.pic舱室7.TabStop = False
        '
        'pic舱室6
        '
        Me.pic舱室6.AllowDrop = True
        Me.pic舱室6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室6.Location = New System.Drawing.Point(89, 62)
        Me.pic舱室6.Name = "pic舱室6"
        Me.pic舱室6.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室6.TabIndex = 6
        Me.pic舱室6.TabStop = False
        '
        'pic舱室5
        '
        Me.pic舱室5.AllowDrop = True
        Me.pic舱室5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室5.Location = New System.Drawing.Point(44, 62)
        Me.pic舱室5.Name = "pic舱室5"
        Me.pic舱室5.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室5.TabIndex = 5
        Me.pic舱室5.TabStop = False
        '
        'pic舱室4
        '
        Me.pic舱室4.AllowDrop = True
        Me.pic舱室4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室4.Location = New System.Drawing.Point(-2, 62)
        Me.pic舱室4.Name = "pic舱室4"
        Me.pic舱室4.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室4.TabIndex = 4
        Me.pic舱室4.TabStop = False
        '
        'pic舱室3
        '
        Me.pic舱室3.AllowDrop = True
        Me.pic舱室3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室3.Location = New System.Drawing.Point(3, -2)
        Me.pic舱室3.Name = "pic舱室3"
        Me.pic舱室3.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室3.TabIndex = 3
        Me.pic舱室3.TabStop = False
        '
        'pic舱室2
        '
        Me.pic舱室2.AllowDrop = True
        Me.pic舱室2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室2.Location = New System.Drawing.Point(217, 25)
        Me.pic舱室2.Name = "pic舱室2"
        Me.pic舱室2.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室2.TabIndex = 2
        Me.pic舱室2.TabStop = False
        '
        'pic舱室1
        '
        Me.pic舱室1.AllowDrop = True
        Me.pic舱室1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室1.Location = New System.Drawing.Point(149, 25)
        Me.pic舱室1.Name = "pic舱室1"
        Me.pic舱室1.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室1.TabIndex = 1
        Me.pic舱室1.TabStop = False
        '
        'pic舱室0
        '
        Me.pic舱室0.AllowDrop = True
        Me.pic舱室0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic舱室0.Location = New System.Drawing.Point(80, 25)
        Me.pic舱室0.Name = "pic舱室0"
        Me.pic舱室0.Size = New System.Drawing.Size(36, 36)
        Me.pic舱室0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic舱室0.TabIndex = 0
        Me.pic舱室0.TabStop = False
        '
        'frm内置舰船
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 224)
        Me.ControlBox = False
        Me.Controls.Add(Me.tab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm内置舰船"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.tab.ResumeLayout(False)
        Me.tab0.ResumeLayout(False)
        Me.tab0.PerformLayout()
        Me.tab1.ResumeLayout(False)
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pic.ResumeLayout(False)
        CType(Me.pic舱室30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic舱室0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
