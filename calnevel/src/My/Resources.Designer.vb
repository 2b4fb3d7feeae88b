Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("calnevel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property waitingall1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("waitingall1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gr1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gr1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property groupbox1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("groupbox1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("background1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
