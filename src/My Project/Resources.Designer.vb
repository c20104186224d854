Namespace My.Resources

    ''' <summary>
    ''' The button images in My Project\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WheelTag.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property imgBack() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgBack"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgCDDB() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgCDDB"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgLyrics() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgLyrics"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgSave() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgSave"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
