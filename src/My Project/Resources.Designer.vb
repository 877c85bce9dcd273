Namespace My.Resources

    'Strongly typed access to Resources.resx. The other card faces (D9 ... SA) are read by name
    'through ResourceManager in InitializeCards.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("EuchreII.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property CardBack() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CardBack", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DiamondsBig() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DiamondsBig", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ClubsBig() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ClubsBig", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HeartsBig() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HeartsBig", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SpadesBig() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SpadesBig", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HEART() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HEART", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPADE() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPADE", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtnNewGame() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtnNewGame", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtnOptions() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtnOptions", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtnHelp() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtnHelp", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtnExit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtnExit", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtnSave() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtnSave", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BtnCancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BtnCancel", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DJ() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DJ", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HJ() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HJ", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CJ() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CJ", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SJ() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SJ", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardSound() As Byte()
            Get
                Return CType(ResourceManager.GetObject("CardSound", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property CardSlow() As Byte()
            Get
                Return CType(ResourceManager.GetObject("CardSlow", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Shuffle() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Shuffle", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property UhOh() As Byte()
            Get
                Return CType(ResourceManager.GetObject("UhOh", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Applause() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Applause", resourceCulture), Byte())
            End Get
        End Property
    End Module
End Namespace
