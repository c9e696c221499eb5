Namespace My.Resources

    'The dice faces one to six, read from My\Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("AutoDice.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property one() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("one", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property two() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("two", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property three() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("three", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property four() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("four", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property five() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("five", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property six() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("six", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
