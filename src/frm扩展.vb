Friend Class frm扩展

    Private tip As System.Windows.Forms.ToolTip
    Private Sub frm_Load(ByVal sender As System.Windows.Forms.Form, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is embedded as a child filling the main form's panel.
        Me.TopLevel = False
        Me.Parent = My.Forms.frmMain.pnl
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tip = New System.Windows.Forms.ToolTip
    End Sub

    Public Sub InitializeControl()
        ' The option can only be used when the loaded data supports it.
        Me.chk炮战不减最大耐久.Enabled = myModule.i扩展.支持最大耐久
    End Sub

    Public Sub GetInfo()
        If myModule.exe Is Nothing Then
            Return
        End If
        With myModule.i扩展
            Me.chk可造隐藏船体.Checked = .可造隐藏船体
            Me.chk电脑会买隐藏船体.Checked = .电脑会买隐藏船体
            Me.chk显示隐藏船体图标.Checked = .显示隐藏船体图标
            Me.chk自定义内景图.Checked = .自定义内景图
            Me.chk巨型船体可改造尾帆.Checked = .巨型船体可改造尾帆
            Me.chk巨型船体可改造炮台.Checked = .巨型船体可改造炮台
            Me.chk允许无粮舱.Checked = .允许无粮舱
            Me.num水兵室上限.Value = .水兵室上限
            Me.num炮台上限.Value = .炮台上限
            Dim 射程Type() As Integer = myModule.i扩展.射程Type
            ' The extended set has six range types. Any other length leaves the box unchecked.
            Me.chk扩展射程类型.Checked = 射程Type.Length = 6
            Dim num As NumericUpDownEx
            For i As Integer = 0 To 5
                ' The control is found by name, so the six controls must stay named num射程0 to
                ' num射程5.
                num = TryCast(Me.grp大炮射程.Controls("num射程" & i), NumericUpDownEx)
                If i < 射程Type.Length Then
                    num.Enabled = True
                    num.Value = m大炮.射程(射程Type(i))
                Else
                    num.Enabled = False
                    num.Value = 0
                End If
            Next
            ' When unsupported, the box shows the control's minimum of 100.
            If .支持自定义粮舱容量 Then
                Me.chk自定义容量.Checked = True
                Me.num自定义容量.Enabled = True
                Me.num自定义容量.Value = .自定义粮舱容量
            Else
                Me.chk自定义容量.Checked = False
                Me.num自定义容量.Enabled = False
                Me.num自定义容量.Value = 100
            End If
            Me.chk白刃战杀伤公式调整.Checked = .白刃战杀伤公式调整
            ' Where the game data lacks support, the box always shows unchecked.
            If .支持最大耐久 Then
                Me.chk炮战不减最大耐久.Checked = .炮战不减最大耐久
            Else
                Me.chk炮战不减最大耐久.Checked = False
            End If
        End With
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As CheckBoxEx, ByVal e As System.EventArgs) Handles chk可造隐藏船体.CheckedChanged, chk电脑会买隐藏船体.CheckedChanged, chk显示隐藏船体图标.CheckedChanged, chk自定义内景图.CheckedChanged, chk巨型船体可改造尾帆.CheckedChanged, chk巨型船体可改造炮台.CheckedChanged, chk允许无粮舱.CheckedChanged, chk扩展射程类型.CheckedChanged, chk自定义容量.CheckedChanged, chk白刃战杀伤公式调整.CheckedChanged, chk炮战不减最大耐久.CheckedChanged
        ' Setting Checked from GetInfo also raises this event. Only a change made while the box
        ' has focus, meaning a user click, is written back, and nothing is written before game
        ' data is loaded.
        If myModule.exe Is Nothing OrElse Not sender.Focused Then
            Return
        End If
        With myModule.i扩展
            If sender Is Me.chk可造隐藏船体 Then
                .可造隐藏船体 = sender.Checked
            ElseIf sender Is Me.chk电脑会买隐藏船体 Then
                .电脑会买隐藏船体 = sender.Checked
            ElseIf sender Is Me.chk显示隐藏船体图标 Then
                .显示隐藏船体图标 = sender.Checked
            ElseIf sender Is Me.chk自定义内景图 Then
                .自定义内景图 = sender.Checked
                If sender.Checked Then
                    ' This holds 39 entries, indexes 0 to 38, so the loops assume at most 39
                    ' standard hulls. CByte throws on values outside 0 to 255.
                    Dim 默认内景图(38) As Byte
                    For i As Integer = 0 To UBound(m标准船体.i标准船体)
                        默认内景图(i) = CByte(m标准船体.默认内景图(i))
                    Next
                    For i As Integer = 0 To UBound(m标准船体.i标准船体)
                        m标准船体.i标准船体(i).自定义内景图 = 默认内景图(i)
                    Next
                End If
                ' The hull form is refreshed whether the box was checked or cleared.
                My.Forms.frm标准船体.Set内景图Visible()
            ElseIf sender Is Me.chk巨型船体可改造尾帆 Then
                .巨型船体可改造尾帆 = sender.Checked
            ElseIf sender Is Me.chk巨型船体可改造炮台 Then
                .巨型船体可改造炮台 = sender.Checked
            ElseIf sender Is Me.chk允许无粮舱 Then
                .允许无粮舱 = sender.Checked
            ElseIf sender Is Me.chk扩展射程类型 Then
                Dim 射程Type() As Integer = myModule.i扩展.射程Type
                Dim i As Integer
                ' This records each cannon's position in the current type list before the list is
                ' replaced, so cannons can be moved to the same position in the new list.
                Dim p(5) As Integer
                For i = 0 To UBound(m大炮.i大炮)
                    p(i) = Array.IndexOf(射程Type, m大炮.i大炮(i).射程Type)
                Next
                If sender.Checked Then
                    .射程Type = New Integer() {4621784, 4621790, 4621796, 4621802}
                    Dim num As NumericUpDownEx
                    For i = 2 To 5
                        num = TryCast(Me.grp大炮射程.Controls("num射程" & CStr(i)), NumericUpDownEx)
                        num.Enabled = True
                        .射程(.射程Type(i)) = CInt(num.Value)
                    Next
                    射程Type = .射程Type
                    For i = 0 To UBound(m大炮.i大炮)
                        m大炮.i大炮(i).射程Type = 射程Type(p(i))
                    Next
                    My.Forms.frm大炮.InitializeControl()
                Else
                    mBinary.WriteByteArray(424920, mArray.StrtoArray("90 90 90 90 90 90 90 90 CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC"))
                    Dim num As NumericUpDownEx
                    For i = 2 To 5
                        num = TryCast(Me.grp大炮射程.Controls("num射程" & CStr(i)), NumericUpDownEx)
                        num.Enabled = False
                        num.Value = 0
                    Next
                    射程Type = .射程Type
                    For i = 0 To UBound(m大炮.i大炮)
                        ' Once shrunk, only slots 0 and 1 remain. Cannons that used slot 2 or
                        ' higher fall back to slot 0.
                        If p(i) > 1 Then
                            m大炮.i大炮(i).射程Type = 射程Type(0)
                        End If
                    Next
                    My.Forms.frm大炮.InitializeControl()
                End If
            ElseIf sender Is Me.chk自定义容量 Then
                If sender.Checked Then
                    .支持自定义粮舱容量 = True
                    Me.num自定义容量.Enabled = True
                    .自定义粮舱容量 = CInt(Me.num自定义容量.Value)
                Else
                    .支持自定义粮舱容量 = False
                    Me.num自定义容量.Enabled = False
                    Me.num自定义容量.Value = 100
                End If
            ElseIf sender Is Me.chk白刃战杀伤公式调整 Then
                .白刃战杀伤公式调整 = sender.Checked
            ElseIf sender Is Me.chk炮战不减最大耐久 Then
                .炮战不减最大耐久 = sender.Checked
            End If
        End With
    End Sub

    Private Sub num_ValueChanged(ByVal sender As NumericUpDownEx, ByVal e As System.EventArgs) Handles num水兵室上限.ValueChanged, num炮台上限.ValueChanged, num射程5.ValueChanged, num射程4.ValueChanged, num射程3.ValueChanged, num射程2.ValueChanged, num射程1.ValueChanged, num射程0.ValueChanged, num自定义容量.ValueChanged
        ' Same guard as the check boxes. Values assigned from code, such as the resets to 100 or
        ' 0, are never written back because the checkbox holds focus then.
        If myModule.exe Is Nothing OrElse Not sender.Focused Then
            Return
        End If
        With myModule.i扩展
            If sender Is Me.num水兵室上限 Then
                .水兵室上限 = CSByte(sender.Value)
            ElseIf sender Is Me.num炮台上限 Then
                .炮台上限 = CSByte(sender.Value)
                ' The gun count cap is 24 per turret slot, so 5 gives 120. The control's maximum
                ' of 5 keeps this within CSByte's 127 limit.
                .门数上限 = CSByte(24 * .炮台上限)
                ' The cap is never allowed below the existing lower bound.
                If .门数上限 < .门数下限 Then .门数上限 = .门数下限
            ElseIf sender.Name.StartsWith("num射程") Then
                ' Disabled slots have no range type behind them, so their value is ignored.
                If sender.Enabled Then
                    ' The prefix "num射程" is five characters, so "num射程3" gives index 3.
                    Dim index As Integer = CInt(sender.Name.Substring(5))
                    Dim 射程Type() As Integer = myModule.i扩展.射程Type
                    myModule.i扩展(射程Type(index)) = CInt(sender.Value)
                    My.Forms.frm大炮.InitializeControl()
                End If
            ElseIf sender Is Me.num自定义容量 Then
                .自定义粮舱容量 = CInt(sender.Value)
            End If
        End With
    End Sub

    Private Sub ctrl_MouseEnter(ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs) Handles chk可造隐藏船体.MouseEnter, chk电脑会买隐藏船体.MouseEnter, chk显示隐藏船体图标.MouseEnter, chk自定义内景图.MouseEnter, chk白刃战杀伤公式调整.MouseEnter, chk炮战不减最大耐久.MouseEnter
        Dim str As String = ""
        If sender Is Me.chk可造隐藏船体 Then
            str = "每片海域只允许造五种隐藏船体（标准船体#34~38）中的一种，否则会出错。"
        ElseIf sender Is Me.chk电脑会买隐藏船体 Then
            str = "在可造隐藏船体的情况下，电脑会买隐藏船体（内置舰船#102~106）。"
        ElseIf sender Is Me.chk显示隐藏船体图标 Then
            str = "推荐使用作者网盘中的《重新绘制的船图标与船动画》。"
        ElseIf sender Is Me.chk白刃战杀伤公式调整 Then
            str = "白刃战杀伤由剑术值（旗舰翻倍）和水手数共同确定。"
        ElseIf sender Is Me.chk炮战不减最大耐久 Then
            str = "仅支持大4MOD。"
        End If
        Me.tip.Show(str, sender, New System.Drawing.Point(0, sender.Height))
    End Sub
    Private Sub ctrl_MouseLeave(ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs) Handles chk可造隐藏船体.MouseLeave, chk电脑会买隐藏船体.MouseLeave, chk显示隐藏船体图标.MouseLeave, chk自定义内景图.MouseLeave, chk白刃战杀伤公式调整.MouseLeave, chk炮战不减最大耐久.MouseLeave
        Me.tip.Hide(sender)
    End Sub
End Class
