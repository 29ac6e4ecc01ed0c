Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the images in Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("E_Terminal.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Icon1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Icon1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Icon2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Icon2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Icon3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Icon3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Icon4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Icon4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Logo_160223_60() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo_160223_60"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Logo_elridor_60() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo_elridor_60"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
