Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the images in Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh_Cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh_Cancel"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
