Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the images of My Project\Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("alteLor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property page() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_edit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_edit"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
