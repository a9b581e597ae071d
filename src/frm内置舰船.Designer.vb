<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm内置舰船
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents tab As TabControlEx
    Friend WithEvents tab0 As System.Windows.Forms.TabPage
    Friend WithEvents tab1 As System.Windows.Forms.TabPage
    Friend WithEvents cbo船体 As ImageComboBox
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents cbo大炮 As ImageComboBox
    Friend WithEvents cbo帆0 As ImageComboBox
    Friend WithEvents chk上帆0 As CheckBoxEx
    Friend WithEvents chk斜帆0 As CheckBoxEx
    Friend WithEvents chk斜帆1 As CheckBoxEx
    Friend WithEvents chk上帆1 As CheckBoxEx
    Friend WithEvents cbo帆1 As ImageComboBox
    Friend WithEvents chk斜帆2 As CheckBoxEx
    Friend WithEvents chk上帆2 As CheckBoxEx
    Friend WithEvents cbo帆2 As ImageComboBox
    Friend WithEvents chk装备0 As CheckBoxEx
    Friend WithEvents chk装备1 As CheckBoxEx
    Friend WithEvents chk装备3 As CheckBoxEx
    Friend WithEvents chk装备2 As CheckBoxEx
    Friend WithEvents chk装备5 As CheckBoxEx
    Friend WithEvents chk装备4 As CheckBoxEx
    Friend WithEvents chk装备8 As CheckBoxEx
    Friend WithEvents chk装备7 As CheckBoxEx
    Friend WithEvents chk装备6 As CheckBoxEx
    Friend WithEvents pic As PictureBoxEx
    Friend WithEvents pic舱室0 As PictureBoxEx
    Friend WithEvents pic舱室1 As PictureBoxEx
    Friend WithEvents pic舱室2 As PictureBoxEx
    Friend WithEvents pic舱室3 As PictureBoxEx
    Friend WithEvents pic舱室4 As PictureBoxEx
    Friend WithEvents pic舱室5 As PictureBoxEx
    Friend WithEvents pic舱室6 As PictureBoxEx
    Friend WithEvents pic舱室7 As PictureBoxEx
    Friend WithEvents pic舱室8 As PictureBoxEx
    Friend WithEvents pic舱室9 As PictureBoxEx
    Friend WithEvents pic舱室10 As PictureBoxEx
    Friend WithEvents pic舱室11 As PictureBoxEx
    Friend WithEvents pic舱室12 As PictureBoxEx
    Friend WithEvents pic舱室13 As PictureBoxEx
    Friend WithEvents pic舱室14 As PictureBoxEx
    Friend WithEvents pic舱室15 As PictureBoxEx
    Friend WithEvents pic舱室16 As PictureBoxEx
    Friend WithEvents pic舱室17 As PictureBoxEx
    Friend WithEvents pic舱室18 As PictureBoxEx
    Friend WithEvents pic舱室19 As PictureBoxEx
    Friend WithEvents pic舱室20 As PictureBoxEx
    Friend WithEvents pic舱室21 As PictureBoxEx
    Friend WithEvents pic舱室22 As PictureBoxEx
    Friend WithEvents pic舱室23 As PictureBoxEx
    Friend WithEvents pic舱室24 As PictureBoxEx
    Friend WithEvents pic舱室25 As PictureBoxEx
    Friend WithEvents pic舱室26 As PictureBoxEx
    Friend WithEvents pic舱室27 As PictureBoxEx
    Friend WithEvents pic舱室28 As PictureBoxEx
    Friend WithEvents pic舱室29 As PictureBoxEx
    Friend WithEvents pic舱室30 As PictureBoxEx
    Friend WithEvents ip As ItemPicker

    Private tip As ToolTip

End Class
