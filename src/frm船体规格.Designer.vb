<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm船体规格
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pic = New DordaFen.PictureBoxEx
        Me.txt = New System.Windows.Forms.TextBox
        Me.lbl每根桅杆需要水手 = New System.Windows.Forms.Label
        Me.num每根桅杆需要水手 = New DordaFen.NumericUpDownEx
        Me.lbl每层装甲提高耐久 = New System.Windows.Forms.Label
        Me.num每层装甲提高耐久 = New DordaFen.NumericUpDownEx
        Me.lbl帆性能减值 = New System.Windows.Forms.Label
        Me.num帆性能减值 = New DordaFen.NumericUpDownEx
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num每根桅杆需要水手, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num每层装甲提高耐久, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num帆性能减值, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.txt.Name = "txt"
        Me.txt.ReadOnly = True
        Me.txt.Size = New System.Drawing.Size(30, 21)
        Me.txt.TabIndex = 1
        '
        'lbl每根桅杆需要水手
        '
        Me.lbl每根桅杆需要水手.AutoSize = True
        Me.lbl每根桅杆需要水手.Location = New System.Drawing.Point(42, 30)
        Me.lbl每根桅杆需要水手.Name = "lbl每根桅杆需要水手"
        Me.lbl每根桅杆需要水手.Size = New System.Drawing.Size(101, 12)
        Me.lbl每根桅杆需要水手.TabIndex = 2
        Me.lbl每根桅杆需要水手.Text = "每根桅杆需要水手"
        '
        'num每根桅杆需要水手
        '
        Me.num每根桅杆需要水手.Location = New System.Drawing.Point(144, 26)
        Me.num每根桅杆需要水手.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.num每根桅杆需要水手.Name = "num每根桅杆需要水手"
        Me.num每根桅杆需要水手.Size = New System.Drawing.Size(34, 21)
        Me.num每根桅杆需要水手.TabIndex = 3
        Me.num每根桅杆需要水手.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num每根桅杆需要水手.ThousandsSeparator = True
        Me.num每根桅杆需要水手.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl每层装甲提高耐久
        '
        Me.lbl每层装甲提高耐久.AutoSize = True
        Me.lbl每层装甲提高耐久.Location = New System.Drawing.Point(42, 52)
        Me.lbl每层装甲提高耐久.Name = "lbl每层装甲提高耐久"
        Me.lbl每层装甲提高耐久.Size = New System.Drawing.Size(101, 12)
        Me.lbl每层装甲提高耐久.TabIndex = 4
        Me.lbl每层装甲提高耐久.Text = "每层装甲提高耐久"
        '
        'num每层装甲提高耐久
        '
        Me.num每层装甲提高耐久.Location = New System.Drawing.Point(144, 48)
        Me.num每层装甲提高耐久.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.num每层装甲提高耐久.Name = "num每层装甲提高耐久"
        Me.num每层装甲提高耐久.Size = New System.Drawing.Size(34, 21)
        Me.num每层装甲提高耐久.TabIndex = 5
        Me.num每层装甲提高耐久.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num每层装甲提高耐久.ThousandsSeparator = True
        Me.num每层装甲提高耐久.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl帆性能减值
        '
        Me.lbl帆性能减值.AutoSize = True
        Me.lbl帆性能减值.Location = New System.Drawing.Point(78, 74)
        Me.lbl帆性能减值.Name = "lbl帆性能减值"
        Me.lbl帆性能减值.Size = New System.Drawing.Size(65, 12)
        Me.lbl帆性能减值.TabIndex = 6
        Me.lbl帆性能减值.Text = "帆性能减值"
        '
        'num帆性能减值
        '
        Me.num帆性能减值.Location = New System.Drawing.Point(144, 70)
        Me.num帆性能减值.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.num帆性能减值.Name = "num帆性能减值"
        Me.num帆性能减值.Size = New System.Drawing.Size(34, 21)
        Me.num帆性能减值.TabIndex = 7
        Me.num帆性能减值.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num帆性能减值.ThousandsSeparator = True
        Me.num帆性能减值.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'frm船体规格
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(300, 94)
        Me.ControlBox = False
        Me.Controls.Add(Me.num帆性能减值)
        Me.Controls.Add(Me.lbl帆性能减值)
        Me.Controls.Add(Me.num每层装甲提高耐久)
        Me.Controls.Add(Me.lbl每层装甲提高耐久)
        Me.Controls.Add(Me.num每根桅杆需要水手)
        Me.Controls.Add(Me.lbl每根桅杆需要水手)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.pic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm船体规格"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num每根桅杆需要水手, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num每层装甲提高耐久, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num帆性能减值, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic As DordaFen.PictureBoxEx
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents lbl每根桅杆需要水手 As System.Windows.Forms.Label
    Friend WithEvents num每根桅杆需要水手 As DordaFen.NumericUpDownEx
    Friend WithEvents lbl每层装甲提高耐久 As System.Windows.Forms.Label
    Friend WithEvents num每层装甲提高耐久 As DordaFen.NumericUpDownEx
    Friend WithEvents lbl帆性能减值 As System.Windows.Forms.Label
    Friend WithEvents num帆性能减值 As DordaFen.NumericUpDownEx
End Class
