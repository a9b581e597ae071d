Namespace My.Resources

    ''' <summary>
    ''' The pictures of Resources.resx, one property each.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("DordaFen.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property img_关于() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_关于"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_标准船体() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_标准船体"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_内置舰船() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_内置舰船"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_大炮() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_大炮"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_船舱() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_船舱"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_巨型() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_巨型"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_价格() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_价格"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_扩展() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_扩展"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_路径() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_路径"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_刷新() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_刷新"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_保存() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_保存"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_导出() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_导出"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_地址() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_地址"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_小型() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_小型"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_中型() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_中型"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_大型() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_大型"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fn_OK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fn_OK"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fn_Undo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fn_Undo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fn_Rnd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fn_Rnd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fn_Min() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fn_Min"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fn_Max() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fn_Max"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ico_图标() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("ico_图标"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Icon() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Icon"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
