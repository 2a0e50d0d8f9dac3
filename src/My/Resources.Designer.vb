Namespace My.Resources

    ''' <summary>
    ''' The program's own resources, read from the embedded Resources.resx (dotnet build does not
    ''' write this module).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Sednterp_3.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property arrow_left() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_left"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZoomIn() As Byte()
            Get
                Return CType(ResourceManager.GetObject("ZoomIn"), Byte())
            End Get
        End Property

        Friend ReadOnly Property ZoomOut() As Byte()
            Get
                Return CType(ResourceManager.GetObject("ZoomOut"), Byte())
            End Get
        End Property
    End Module
End Namespace
