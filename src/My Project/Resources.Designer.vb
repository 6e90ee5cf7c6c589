Namespace My.Resources

    'The program's images, read from Resources.resx. The art is missing: each is a blank
    'placeholder.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Image_Viewer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property tab_delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_delete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_image() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_image"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_edit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wrench_orange() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wrench_orange"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("information"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property application_double() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_double"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_rotate_anticlockwise() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_rotate_anticlockwise"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_rotate_clockwise() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_rotate_clockwise"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom_out() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom_out"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom_in() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom_in"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
