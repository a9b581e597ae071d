<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm扩展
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
        Me.pnl = New System.Windows.Forms.FlowLayoutPanel
        Me.grp标准船体 = New System.Windows.Forms.GroupBox
        Me.chk电脑会买隐藏船体 = New DordaFen.CheckBoxEx
        Me.chk自定义内景图 = New DordaFen.CheckBoxEx
        Me.chk显示隐藏船体图标 = New DordaFen.CheckBoxEx
        Me.chk可造隐藏船体 = New DordaFen.CheckBoxEx
        Me.grp船体规格 = New System.Windows.Forms.GroupBox
        Me.chk巨型船体可改造炮台 = New DordaFen.CheckBoxEx
        Me.chk巨型船体可改造尾帆 = New DordaFen.CheckBoxEx
        Me.grp舱室改造 = New System.Windows.Forms.GroupBox
        Me.num炮台上限 = New DordaFen.NumericUpDownEx
        Me.lbl炮台上限 = New System.Windows.Forms.Label
        Me.num水兵室上限 = New DordaFen.NumericUpDownEx
        Me.lbl水兵室上限 = New System.Windows.Forms.Label
        Me.chk允许无粮舱 = New DordaFen.CheckBoxEx
        Me.grp大炮射程 = New System.Windows.Forms.GroupBox
        Me.num射程5 = New DordaFen.NumericUpDownEx
        Me.num射程4 = New DordaFen.NumericUpDownEx
        Me.num射程3 = New DordaFen.NumericUpDownEx
        Me.num射程2 = New DordaFen.NumericUpDownEx
        Me.num射程1 = New DordaFen.NumericUpDownEx
        Me.num射程0 = New DordaFen.NumericUpDownEx
        Me.chk扩展射程类型 = New DordaFen.CheckBoxEx
        Me.grp粮舱容量 = New System.Windows.Forms.GroupBox
        Me.num自定义容量 = New DordaFen.NumericUpDownEx
        Me.chk自定义容量 = New DordaFen.CheckBoxEx
        Me.grp海战 = New System.Windows.Forms.GroupBox
        Me.chk白刃战杀伤公式调整 = New DordaFen.CheckBoxEx
        Me.chk炮战不减最大耐久 = New DordaFen.CheckBoxEx
        Me.pnl.SuspendLayout()
        Me.grp标准船体.SuspendLayout()
        Me.grp船体规格.SuspendLayout()
        Me.grp舱室改造.SuspendLayout()
        CType(Me.num炮台上限, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num水兵室上限, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp大炮射程.SuspendLayout()
        CType(Me.num射程5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num射程4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num射程3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num射程2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num射程1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num射程0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp粮舱容量.SuspendLayout()
        CType(Me.num自定义容量, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp海战.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl
        '
        Me.pnl.Controls.Add(Me.grp标准船体)
        Me.pnl.Controls.Add(Me.grp船体规格)
        Me.pnl.Controls.Add(Me.grp舱室改造)
        Me.pnl.Controls.Add(Me.grp大炮射程)
        Me.pnl.Controls.Add(Me.grp粮舱容量)
        Me.pnl.Controls.Add(Me.grp海战)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl.Location = New System.Drawing.Point(0, 0)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(300, 300)
        Me.pnl.TabIndex = 0
        '
        'grp标准船体
        '
        Me.grp标准船体.Controls.Add(Me.chk电脑会买隐藏船体)
        Me.grp标准船体.Controls.Add(Me.chk自定义内景图)
        Me.grp标准船体.Controls.Add(Me.chk显示隐藏船体图标)
        Me.grp标准船体.Controls.Add(Me.chk可造隐藏船体)
        Me.grp标准船体.Location = New System.Drawing.Point(3, 3)
        Me.grp标准船体.Name = "grp标准船体"
        Me.grp标准船体.Size = New System.Drawing.Size(128, 106)
        Me.grp标准船体.TabIndex = 0
        Me.grp标准船体.TabStop = False
        Me.grp标准船体.Text = "标准船体"
        '
        'chk电脑会买隐藏船体
        '
        Me.chk电脑会买隐藏船体.AutoSize = True
        Me.chk电脑会买隐藏船体.Location = New System.Drawing.Point(6, 39)
        Me.chk电脑会买隐藏船体.Name = "chk电脑会买隐藏船体"
        Me.chk电脑会买隐藏船体.Size = New System.Drawing.Size(120, 16)
        Me.chk电脑会买隐藏船体.TabIndex = 1
        Me.chk电脑会买隐藏船体.Text = "电脑会买隐藏船体"
        Me.chk电脑会买隐藏船体.UseVisualStyleBackColor = True
        '
        'chk自定义内景图
        '
        Me.chk自定义内景图.AutoSize = True
        Me.chk自定义内景图.Location = New System.Drawing.Point(6, 83)
        Me.chk自定义内景图.Name = "chk自定义内景图"
        Me.chk自定义内景图.Size = New System.Drawing.Size(96, 16)
        Me.chk自定义内景图.TabIndex = 3
        Me.chk自定义内景图.Text = "自定义内景图"
        Me.chk自定义内景图.UseVisualStyleBackColor = True
        '
        'chk显示隐藏船体图标
        '
        Me.chk显示隐藏船体图标.AutoSize = True
        Me.chk显示隐藏船体图标.Location = New System.Drawing.Point(6, 61)
        Me.chk显示隐藏船体图标.Name = "chk显示隐藏船体图标"
        Me.chk显示隐藏船体图标.Size = New System.Drawing.Size(120, 16)
        Me.chk显示隐藏船体图标.TabIndex = 2
        Me.chk显示隐藏船体图标.Text = "显示隐藏船体图标"
        Me.chk显示隐藏船体图标.UseVisualStyleBackColor = True
        '
        'chk可造隐藏船体
        '
        Me.chk可造隐藏船体.AutoSize = True
        Me.chk可造隐藏船体.Location = New System.Drawing.Point(6, 17)
        Me.chk可造隐藏船体.Name = "chk可造隐藏船体"
        Me.chk可造隐藏船体.Size = New System.Drawing.Size(96, 16)
        Me.chk可造隐藏船体.TabIndex = 0
        Me.chk可造隐藏船体.Text = "可造隐藏船体"
        Me.chk可造隐藏船体.UseVisualStyleBackColor = True
        '
        'grp船体规格
        '
        Me.grp船体规格.Controls.Add(Me.chk巨型船体可改造炮台)
        Me.grp船体规格.Controls.Add(Me.chk巨型船体可改造尾帆)
        Me.grp船体规格.Location = New System.Drawing.Point(137, 3)
        Me.grp船体规格.Name = "grp船体规格"
        Me.grp船体规格.Size = New System.Drawing.Size(140, 62)
        Me.grp船体规格.TabIndex = 1
        Me.grp船体规格.TabStop = False
        Me.grp船体规格.Text = "船体规格"
        '
        'chk巨型船体可改造炮台
        '
        Me.chk巨型船体可改造炮台.AutoSize = True
        Me.chk巨型船体可改造炮台.Location = New System.Drawing.Point(6, 39)
        Me.chk巨型船体可改造炮台.Name = "chk巨型船体可改造炮台"
        Me.chk巨型船体可改造炮台.Size = New System.Drawing.Size(132, 16)
        Me.chk巨型船体可改造炮台.TabIndex = 1
        Me.chk巨型船体可改造炮台.Text = "巨型船体可改造炮台"
        Me.chk巨型船体可改造炮台.UseVisualStyleBackColor = True
        '
        'chk巨型船体可改造尾帆
        '
        Me.chk巨型船体可改造尾帆.AutoSize = True
        Me.chk巨型船体可改造尾帆.Location = New System.Drawing.Point(6, 17)
        Me.chk巨型船体可改造尾帆.Name = "chk巨型船体可改造尾帆"
        Me.chk巨型船体可改造尾帆.Size = New System.Drawing.Size(132, 16)
        Me.chk巨型船体可改造尾帆.TabIndex = 0
        Me.chk巨型船体可改造尾帆.Text = "巨型船体可改造尾帆"
        Me.chk巨型船体可改造尾帆.UseVisualStyleBackColor = True
        '
        'grp舱室改造
        '
        Me.grp舱室改造.Controls.Add(Me.num炮台上限)
        Me.grp舱室改造.Controls.Add(Me.lbl炮台上限)
        Me.grp舱室改造.Controls.Add(Me.num水兵室上限)
        Me.grp舱室改造.Controls.Add(Me.lbl水兵室上限)
        Me.grp舱室改造.Controls.Add(Me.chk允许无粮舱)
        Me.grp舱室改造.Location = New System.Drawing.Point(3, 115)
        Me.grp舱室改造.Name = "grp舱室改造"
        Me.grp舱室改造.Size = New System.Drawing.Size(112, 84)
        Me.grp舱室改造.TabIndex = 2
        Me.grp舱室改造.TabStop = False
        Me.grp舱室改造.Text = "舱室改造"
        '
        'num炮台上限
        '
        Me.num炮台上限.Location = New System.Drawing.Point(72, 58)
        Me.num炮台上限.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.num炮台上限.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.num炮台上限.Name = "num炮台上限"
        Me.num炮台上限.Size = New System.Drawing.Size(34, 21)
        Me.num炮台上限.TabIndex = 4
        Me.num炮台上限.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num炮台上限.ThousandsSeparator = True
        Me.num炮台上限.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lbl炮台上限
        '
        Me.lbl炮台上限.AutoSize = True
        Me.lbl炮台上限.Location = New System.Drawing.Point(18, 62)
        Me.lbl炮台上限.Name = "lbl炮台上限"
        Me.lbl炮台上限.Size = New System.Drawing.Size(53, 12)
        Me.lbl炮台上限.TabIndex = 3
        Me.lbl炮台上限.Text = "炮台上限"
        '
        'num水兵室上限
        '
        Me.num水兵室上限.Location = New System.Drawing.Point(72, 36)
        Me.num水兵室上限.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.num水兵室上限.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.num水兵室上限.Name = "num水兵室上限"
        Me.num水兵室上限.Size = New System.Drawing.Size(34, 21)
        Me.num水兵室上限.TabIndex = 2
        Me.num水兵室上限.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num水兵室上限.ThousandsSeparator = True
        Me.num水兵室上限.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lbl水兵室上限
        '
        Me.lbl水兵室上限.AutoSize = True
        Me.lbl水兵室上限.Location = New System.Drawing.Point(6, 40)
        Me.lbl水兵室上限.Name = "lbl水兵室上限"
        Me.lbl水兵室上限.Size = New System.Drawing.Size(65, 12)
        Me.lbl水兵室上限.TabIndex = 1
        Me.lbl水兵室上限.Text = "水兵室上限"
        '
        'chk允许无粮舱
        '
        Me.chk允许无粮舱.AutoSize = True
        Me.chk允许无粮舱.Location = New System.Drawing.Point(6, 17)
        Me.chk允许无粮舱.Name = "chk允许无粮舱"
        Me.chk允许无粮舱.Size = New System.Drawing.Size(84, 16)
        Me.chk允许无粮舱.TabIndex = 0
        Me.chk允许无粮舱.Text = "允许无粮舱"
        Me.chk允许无粮舱.UseVisualStyleBackColor = True
        '
        'grp大炮射程
        '
        Me.grp大炮射程.Controls.Add(Me.num射程5)
        Me.grp大炮射程.Controls.Add(Me.num射程4)
        Me.grp大炮射程.Controls.Add(Me.num射程3)
        Me.grp大炮射程.Controls.Add(Me.num射程2)
        Me.grp大炮射程.Controls.Add(Me.num射程1)
        Me.grp大炮射程.Controls.Add(Me.num射程0)
        Me.grp大炮射程.Controls.Add(Me.chk扩展射程类型)
        Me.grp大炮射程.Location = New System.Drawing.Point(121, 115)
        Me.grp大炮射程.Name = "grp大炮射程"
        Me.grp大炮射程.Size = New System.Drawing.Size(104, 106)
        Me.grp大炮射程.TabIndex = 3
        Me.grp大炮射程.TabStop = False
        Me.grp大炮射程.Text = "大炮射程"
        '
        'num射程5
        '
        Me.num射程5.Enabled = False
        Me.num射程5.Location = New System.Drawing.Point(50, 80)
        Me.num射程5.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num射程5.Name = "num射程5"
        Me.num射程5.Size = New System.Drawing.Size(40, 21)
        Me.num射程5.TabIndex = 6
        Me.num射程5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num射程5.ThousandsSeparator = True
        Me.num射程5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'num射程4
        '
        Me.num射程4.Enabled = False
        Me.num射程4.Location = New System.Drawing.Point(6, 80)
        Me.num射程4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num射程4.Name = "num射程4"
        Me.num射程4.Size = New System.Drawing.Size(40, 21)
        Me.num射程4.TabIndex = 5
        Me.num射程4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num射程4.ThousandsSeparator = True
        Me.num射程4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'num射程3
        '
        Me.num射程3.Enabled = False
        Me.num射程3.Location = New System.Drawing.Point(50, 58)
        Me.num射程3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num射程3.Name = "num射程3"
        Me.num射程3.Size = New System.Drawing.Size(40, 21)
        Me.num射程3.TabIndex = 4
        Me.num射程3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num射程3.ThousandsSeparator = True
        Me.num射程3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'num射程2
        '
        Me.num射程2.Enabled = False
        Me.num射程2.Location = New System.Drawing.Point(6, 58)
        Me.num射程2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num射程2.Name = "num射程2"
        Me.num射程2.Size = New System.Drawing.Size(40, 21)
        Me.num射程2.TabIndex = 3
        Me.num射程2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num射程2.ThousandsSeparator = True
        Me.num射程2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'num射程1
        '
        Me.num射程1.Location = New System.Drawing.Point(50, 36)
        Me.num射程1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num射程1.Name = "num射程1"
        Me.num射程1.Size = New System.Drawing.Size(40, 21)
        Me.num射程1.TabIndex = 2
        Me.num射程1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num射程1.ThousandsSeparator = True
        Me.num射程1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'num射程0
        '
        Me.num射程0.Location = New System.Drawing.Point(6, 36)
        Me.num射程0.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num射程0.Name = "num射程0"
        Me.num射程0.Size = New System.Drawing.Size(40, 21)
        Me.num射程0.TabIndex = 1
        Me.num射程0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num射程0.ThousandsSeparator = True
        Me.num射程0.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'chk扩展射程类型
        '
        Me.chk扩展射程类型.AutoSize = True
        Me.chk扩展射程类型.Location = New System.Drawing.Point(6, 17)
        Me.chk扩展射程类型.Name = "chk扩展射程类型"
        Me.chk扩展射程类型.Size = New System.Drawing.Size(96, 16)
        Me.chk扩展射程类型.TabIndex = 0
        Me.chk扩展射程类型.Text = "扩展射程类型"
        Me.chk扩展射程类型.UseVisualStyleBackColor = True
        '
        'grp粮舱容量
        '
        Me.grp粮舱容量.Controls.Add(Me.num自定义容量)
        Me.grp粮舱容量.Controls.Add(Me.chk自定义容量)
        Me.grp粮舱容量.Location = New System.Drawing.Point(3, 227)
        Me.grp粮舱容量.Name = "grp粮舱容量"
        Me.grp粮舱容量.Size = New System.Drawing.Size(134, 40)
        Me.grp粮舱容量.TabIndex = 4
        Me.grp粮舱容量.TabStop = False
        Me.grp粮舱容量.Text = "粮舱容量"
        '
        'num自定义容量
        '
        Me.num自定义容量.Enabled = False
        Me.num自定义容量.Location = New System.Drawing.Point(88, 14)
        Me.num自定义容量.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.num自定义容量.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.num自定义容量.Name = "num自定义容量"
        Me.num自定义容量.Size = New System.Drawing.Size(40, 21)
        Me.num自定义容量.TabIndex = 1
        Me.num自定义容量.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num自定义容量.ThousandsSeparator = True
        Me.num自定义容量.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chk自定义容量
        '
        Me.chk自定义容量.AutoSize = True
        Me.chk自定义容量.Location = New System.Drawing.Point(6, 17)
        Me.chk自定义容量.Name = "chk自定义容量"
        Me.chk自定义容量.Size = New System.Drawing.Size(84, 16)
        Me.chk自定义容量.TabIndex = 0
        Me.chk自定义容量.Text = "自定义容量"
        Me.chk自定义容量.UseVisualStyleBackColor = True
        '
        'grp海战
        '
        Me.grp海战.Controls.Add(Me.chk炮战不减最大耐久)
        Me.grp海战.Controls.Add(Me.chk白刃战杀伤公式调整)
        Me.grp海战.Location = New System.Drawing.Point(143, 227)
        Me.grp海战.Name = "grp海战"
        Me.grp海战.Size = New System.Drawing.Size(140, 62)
        Me.grp海战.TabIndex = 5
        Me.grp海战.TabStop = False
        Me.grp海战.Text = "海战"
        '
        'chk白刃战杀伤公式调整
        '
        Me.chk白刃战杀伤公式调整.AutoSize = True
        Me.chk白刃战杀伤公式调整.Location = New System.Drawing.Point(6, 17)
        Me.chk白刃战杀伤公式调整.Name = "chk白刃战杀伤公式调整"
        Me.chk白刃战杀伤公式调整.Size = New System.Drawing.Size(132, 16)
        Me.chk白刃战杀伤公式调整.TabIndex = 0
        Me.chk白刃战杀伤公式调整.Text = "白刃战杀伤公式调整"
        Me.chk白刃战杀伤公式调整.UseVisualStyleBackColor = True
        '
        'chk炮战不减最大耐久
        '
        Me.chk炮战不减最大耐久.AutoSize = True
        Me.chk炮战不减最大耐久.Enabled = False
        Me.chk炮战不减最大耐久.Location = New System.Drawing.Point(6, 39)
        Me.chk炮战不减最大耐久.Name = "chk炮战不减最大耐久"
        Me.chk炮战不减最大耐久.Size = New System.Drawing.Size(120, 16)
        Me.chk炮战不减最大耐久.TabIndex = 1
        Me.chk炮战不减最大耐久.Text = "炮战不减最大耐久"
        Me.chk炮战不减最大耐久.UseVisualStyleBackColor = True
        '
        'frm扩展
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm扩展"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.pnl.ResumeLayout(False)
        Me.grp标准船体.ResumeLayout(False)
        Me.grp标准船体.PerformLayout()
        Me.grp船体规格.ResumeLayout(False)
        Me.grp船体规格.PerformLayout()
        Me.grp舱室改造.ResumeLayout(False)
        Me.grp舱室改造.PerformLayout()
        CType(Me.num炮台上限, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num水兵室上限, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp大炮射程.ResumeLayout(False)
        Me.grp大炮射程.PerformLayout()
        CType(Me.num射程5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num射程4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num射程3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num射程2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num射程1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num射程0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp粮舱容量.ResumeLayout(False)
        Me.grp粮舱容量.PerformLayout()
        CType(Me.num自定义容量, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp海战.ResumeLayout(False)
        Me.grp海战.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents grp标准船体 As System.Windows.Forms.GroupBox
    Friend WithEvents grp舱室改造 As System.Windows.Forms.GroupBox
    Friend WithEvents grp大炮射程 As System.Windows.Forms.GroupBox
    Friend WithEvents chk可造隐藏船体 As CheckBoxEx
    Friend WithEvents chk允许无粮舱 As CheckBoxEx
    Friend WithEvents num水兵室上限 As NumericUpDownEx
    Friend WithEvents lbl水兵室上限 As System.Windows.Forms.Label
    Friend WithEvents num炮台上限 As NumericUpDownEx
    Friend WithEvents lbl炮台上限 As System.Windows.Forms.Label
    Friend WithEvents num射程5 As NumericUpDownEx
    Friend WithEvents num射程4 As NumericUpDownEx
    Friend WithEvents num射程3 As NumericUpDownEx
    Friend WithEvents num射程2 As NumericUpDownEx
    Friend WithEvents num射程1 As NumericUpDownEx
    Friend WithEvents num射程0 As NumericUpDownEx
    Friend WithEvents chk扩展射程类型 As CheckBoxEx
    Friend WithEvents grp粮舱容量 As System.Windows.Forms.GroupBox
    Friend WithEvents chk自定义容量 As CheckBoxEx
    Friend WithEvents num自定义容量 As NumericUpDownEx
    Friend WithEvents grp海战 As System.Windows.Forms.GroupBox
    Friend WithEvents chk白刃战杀伤公式调整 As CheckBoxEx
    Friend WithEvents grp船体规格 As System.Windows.Forms.GroupBox
    Friend WithEvents chk巨型船体可改造尾帆 As CheckBoxEx
    Friend WithEvents chk巨型船体可改造炮台 As CheckBoxEx
    Friend WithEvents chk电脑会买隐藏船体 As CheckBoxEx
    Friend WithEvents chk自定义内景图 As CheckBoxEx
    Friend WithEvents chk显示隐藏船体图标 As CheckBoxEx
    Friend WithEvents chk炮战不减最大耐久 As CheckBoxEx
End Class
