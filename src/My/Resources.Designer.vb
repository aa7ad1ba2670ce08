Namespace My.Resources

    ''' <summary>
    ''' The project's own resources in My/Resources.resx: toolbar and menu pictures and the shutter sound.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Web_Searcher.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Amazon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Amazon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Blank() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Blank"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Icon1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Icon1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shutter() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Shutter")
            End Get
        End Property
    End Module
End Namespace
