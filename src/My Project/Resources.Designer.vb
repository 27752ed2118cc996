' The program's own resources: blank placeholder images for the buttons and the status strip.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MyPCU_Update.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property a_search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_search", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_connect2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_connect2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_connect3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_connect3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_hospital() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_hospital", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_database2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_database2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_save", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_drug7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_drug7", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_nurse() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_nurse", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a_edit4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a_edit4", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
