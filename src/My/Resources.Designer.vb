Namespace My.Resources

    ''' <summary>
    ''' The images that the forms' designers read from My/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("EvleVia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property About_box_background() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("About_box_background"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property About_box_bottom_segment_with_logo1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("About_box_bottom_segment_with_logo1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property About_box_top_segment() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("About_box_top_segment"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Mobile_Launch_logo1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Mobile_Launch_logo1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
