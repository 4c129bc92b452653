Namespace My.Resources

    ''' <summary>
    ''' The project's images, read from Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("final_touch.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The header panel's background.
        ''' </summary>
        Friend ReadOnly Property header3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("header3"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The title label's image and the footer panel's background.
        ''' </summary>
        Friend ReadOnly Property header41() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("header41"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
