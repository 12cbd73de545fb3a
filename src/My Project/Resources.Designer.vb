Namespace My.Resources

    ''' <summary>
    ''' The program's images, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("BlendCalc.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property tools() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tools"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tools2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tools2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property openfile() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("openfile"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property guide() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("guide"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
