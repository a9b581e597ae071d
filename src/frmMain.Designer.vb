<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.mnu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tool = New DordaFen.myToolStrip
        Me.obj标准船体 = New System.Windows.Forms.ToolStripButton
        Me.obj内置舰船 = New System.Windows.Forms.ToolStripButton
        Me.obj大炮 = New System.Windows.Forms.ToolStripButton
        Me.obj船舱 = New System.Windows.Forms.ToolStripButton
        Me.obj船体规格 = New System.Windows.Forms.ToolStripButton
        Me.obj炮台价格系数 = New System.Windows.Forms.ToolStripButton
        Me.obj扩展 = New System.Windows.Forms.ToolStripButton
        Me.sta = New System.Windows.Forms.StatusStrip
        Me.btnDir = New System.Windows.Forms.ToolStripButton
        Me.sep0 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnSave = New System.Windows.Forms.ToolStripSplitButton
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExp = New System.Windows.Forms.ToolStripButton
        Me.sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.objAddr = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnl = New System.Windows.Forms.Panel
        Me.mnu.SuspendLayout()
        Me.tool.SuspendLayout()
        Me.sta.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnu
        '
        Me.mnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.mnu.Location = New System.Drawing.Point(0, 0)
        Me.mnu.Name = "mnu"
        Me.mnu.Size = New System.Drawing.Size(632, 24)
        Me.mnu.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(57, 20)
        Me.mnuFile.Text = "菜单(&F)"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(114, 22)
        Me.mnuExit.Text = "退出(&X)"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(60, 20)
        Me.mnuHelp.Text = "帮助(&H)"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = Global.DordaFen.My.Resources.Resources.img_关于
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(152, 22)
        Me.mnuAbout.Text = "关于(&A)"
        '
        'tool
        '
        Me.tool.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tool.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.obj标准船体, Me.obj内置舰船, Me.obj大炮, Me.obj船舱, Me.obj船体规格, Me.obj炮台价格系数, Me.obj扩展})
        Me.tool.Location = New System.Drawing.Point(0, 24)
        Me.tool.Name = "tool"
        Me.tool.Size = New System.Drawing.Size(632, 39)
        Me.tool.TabIndex = 1
        '
        'obj标准船体
        '
        Me.obj标准船体.AutoToolTip = False
        Me.obj标准船体.Image = Global.DordaFen.My.Resources.Resources.img_标准船体
        Me.obj标准船体.Name = "obj标准船体"
        Me.obj标准船体.Size = New System.Drawing.Size(91, 36)
        Me.obj标准船体.Text = "标准船体"
        '
        'obj内置舰船
        '
        Me.obj内置舰船.AutoToolTip = False
        Me.obj内置舰船.Image = Global.DordaFen.My.Resources.Resources.img_内置舰船
        Me.obj内置舰船.Name = "obj内置舰船"
        Me.obj内置舰船.Size = New System.Drawing.Size(91, 36)
        Me.obj内置舰船.Text = "内置舰船"
        '
        'obj大炮
        '
        Me.obj大炮.AutoToolTip = False
        Me.obj大炮.Image = Global.DordaFen.My.Resources.Resources.img_大炮
        Me.obj大炮.Name = "obj大炮"
        Me.obj大炮.Size = New System.Drawing.Size(67, 36)
        Me.obj大炮.Text = "大炮"
        '
        'obj船舱
        '
        Me.obj船舱.AutoToolTip = False
        Me.obj船舱.Image = Global.DordaFen.My.Resources.Resources.img_船舱
        Me.obj船舱.Name = "obj船舱"
        Me.obj船舱.Size = New System.Drawing.Size(67, 36)
        Me.obj船舱.Text = "船舱"
        '
        'obj船体规格
        '
        Me.obj船体规格.AutoToolTip = False
        Me.obj船体规格.Image = Global.DordaFen.My.Resources.Resources.img_巨型
        Me.obj船体规格.Name = "obj船体规格"
        Me.obj船体规格.Size = New System.Drawing.Size(91, 36)
        Me.obj船体规格.Text = "船体规格"
        '
        'obj炮台价格系数
        '
        Me.obj炮台价格系数.AutoToolTip = False
        Me.obj炮台价格系数.Image = Global.DordaFen.My.Resources.Resources.img_价格
        Me.obj炮台价格系数.Name = "obj炮台价格系数"
        Me.obj炮台价格系数.Size = New System.Drawing.Size(115, 36)
        Me.obj炮台价格系数.Text = "炮台价格系数"
        '
        'obj扩展
        '
        Me.obj扩展.AutoToolTip = False
        Me.obj扩展.Image = Global.DordaFen.My.Resources.Resources.img_扩展
        Me.obj扩展.Name = "obj扩展"
        Me.obj扩展.Size = New System.Drawing.Size(67, 36)
        Me.obj扩展.Text = "扩展"
        '
        'sta
        '
        Me.sta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDir, Me.sep0, Me.btnRefresh, Me.btnSave, Me.btnExp, Me.sep1, Me.objAddr})
        Me.sta.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.sta.Location = New System.Drawing.Point(0, 430)
        Me.sta.Name = "sta"
        Me.sta.Size = New System.Drawing.Size(632, 23)
        Me.sta.SizingGrip = False
        Me.sta.TabIndex = 2
        '
        'btnDir
        '
        Me.btnDir.AutoToolTip = False
        Me.btnDir.Image = Global.DordaFen.My.Resources.Resources.img_路径
        Me.btnDir.Name = "btnDir"
        Me.btnDir.Size = New System.Drawing.Size(23, 21)
        '
        'sep0
        '
        Me.sep0.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.sep0.Name = "sep0"
        Me.sep0.Size = New System.Drawing.Size(6, 23)
        '
        'btnRefresh
        '
        Me.btnRefresh.AutoToolTip = False
        Me.btnRefresh.Image = Global.DordaFen.My.Resources.Resources.img_刷新
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 21)
        Me.btnRefresh.Visible = False
        '
        'btnSave
        '
        Me.btnSave.AutoToolTip = False
        Me.btnSave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaveAs})
        Me.btnSave.Image = Global.DordaFen.My.Resources.Resources.img_保存
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(32, 21)
        Me.btnSave.Visible = False
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(135, 22)
        Me.mnuSaveAs.Text = "另存为(&A)..."
        '
        'btnExp
        '
        Me.btnExp.AutoToolTip = False
        Me.btnExp.Image = Global.DordaFen.My.Resources.Resources.img_导出
        Me.btnExp.Name = "btnExp"
        Me.btnExp.Size = New System.Drawing.Size(23, 21)
        Me.btnExp.Visible = False
        '
        'sep1
        '
        Me.sep1.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.sep1.Name = "sep1"
        Me.sep1.Size = New System.Drawing.Size(6, 23)
        '
        'objAddr
        '
        Me.objAddr.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.objAddr.Image = Global.DordaFen.My.Resources.Resources.img_地址
        Me.objAddr.Name = "objAddr"
        Me.objAddr.Size = New System.Drawing.Size(16, 18)
        Me.objAddr.Visible = False
        '
        'pnl
        '
        Me.pnl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl.Location = New System.Drawing.Point(0, 63)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(632, 367)
        Me.pnl.TabIndex = 3
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.pnl)
        Me.Controls.Add(Me.sta)
        Me.Controls.Add(Me.tool)
        Me.Controls.Add(Me.mnu)
        Me.Icon = Global.DordaFen.My.Resources.Resources.ico_图标
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "frmMain"
        Me.Text = "大4MOD舰船编辑器"
        Me.mnu.ResumeLayout(False)
        Me.mnu.PerformLayout()
        Me.tool.ResumeLayout(False)
        Me.tool.PerformLayout()
        Me.sta.ResumeLayout(False)
        Me.sta.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tool As DordaFen.myToolStrip
    Friend WithEvents obj标准船体 As System.Windows.Forms.ToolStripButton
    Friend WithEvents obj内置舰船 As System.Windows.Forms.ToolStripButton
    Friend WithEvents obj大炮 As System.Windows.Forms.ToolStripButton
    Friend WithEvents obj船舱 As System.Windows.Forms.ToolStripButton
    Friend WithEvents obj船体规格 As System.Windows.Forms.ToolStripButton
    Friend WithEvents obj炮台价格系数 As System.Windows.Forms.ToolStripButton
    Friend WithEvents obj扩展 As System.Windows.Forms.ToolStripButton
    Friend WithEvents sta As System.Windows.Forms.StatusStrip
    Friend WithEvents btnDir As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExp As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents objAddr As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pnl As System.Windows.Forms.Panel

End Class
