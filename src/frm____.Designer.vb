Partial Class frm内置舰船
    Inherits System.Windows.Forms.Form

End Class
