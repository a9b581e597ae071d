<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm船舱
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
        Me.txt = New System.Windows.Forms.TextBox
        Me.chk = New DordaFen.CheckBoxEx
        Me.num = New DordaFen.NumericUpDownEx
        Me.cbo对应技能 = New DordaFen.ComboBoxEx
        Me.cbo对应职务 = New DordaFen.ComboBoxEx
        Me.pic = New DordaFen.PictureBoxEx
        CType(Me.num, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'txt
        Me.txt.Location = New System.Drawing.Point(42, 4)
        Me.txt.MaxLength = 4
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(54, 21)
        Me.txt.TabIndex = 1
        'chk
        Me.chk.AutoSize = True
        Me.chk.Enabled = False
        Me.chk.Location = New System.Drawing.Point(42, 51)
        Me.chk.Name = "chk"
        Me.chk.Size = New System.Drawing.Size(60, 16)
        Me.chk.TabIndex = 3
        Me.chk.Text = "可进驻"
        Me.chk.UseVisualStyleBackColor = True
        'num
        Me.num.Location = New System.Drawing.Point(126, 70)
        Me.num.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.num.Name = "num"
        Me.num.Size = New System.Drawing.Size(40, 21)
        Me.num.TabIndex = 5
        Me.num.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num.ThousandsSeparator = True
        Me.num.Value = New Decimal(New Integer() {0, 0, 0, 0})
        'cbo对应技能
        Me.cbo对应技能.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo对应技能.FormattingEnabled = True
        Me.cbo对应技能.Location = New System.Drawing.Point(42, 70)
        Me.cbo对应技能.NA = True
        Me.cbo对应技能.Name = "cbo对应技能"
        Me.cbo对应技能.Size = New System.Drawing.Size(82, 20)
        Me.cbo对应技能.TabIndex = 4
        Me.cbo对应技能.Value = -1
        'cbo对应职务
        Me.cbo对应职务.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo对应职务.Enabled = False
        Me.cbo对应职务.FormattingEnabled = True
        Me.cbo对应职务.Location = New System.Drawing.Point(42, 26)
        Me.cbo对应职务.NA = True
        Me.cbo对应职务.Name = "cbo对应职务"
        Me.cbo对应职务.Size = New System.Drawing.Size(90, 20)
        Me.cbo对应职务.TabIndex = 2
        Me.cbo对应职务.Value = -1
        'pic
        Me.pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic.Location = New System.Drawing.Point(5, 4)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(36, 36)
        Me.pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic.TabIndex = 0
        Me.pic.TabStop = False
        'frm船舱
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 94)
        Me.ControlBox = False
        Me.Controls.Add(Me.chk)
        Me.Controls.Add(Me.num)
        Me.Controls.Add(Me.cbo对应技能)
        Me.Controls.Add(Me.cbo对应职务)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.pic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm船舱"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.num, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic As PictureBoxEx
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents cbo对应职务 As DordaFen.ComboBoxEx
    Friend WithEvents chk As DordaFen.CheckBoxEx
    Friend WithEvents cbo对应技能 As DordaFen.ComboBoxEx
    Friend WithEvents num As DordaFen.NumericUpDownEx
End Class
