Namespace My.Resources

    ''' <summary>The program's images, read by the forms' designers.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Epsilon.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property LightBlueBackgroundBMP1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LightBlueBackgroundBMP1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Minus_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Minus_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Minus_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Minus_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Plus_Sign_clip_art_medium_redsf() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Plus_Sign_clip_art_medium_redsf"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SEARCH() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SEARCH"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Untitled9() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Untitled9"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1312321331() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1312321331"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property asd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("asd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property asdasda() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("asdasda"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property book_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("book_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clipboard_cut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clipboard_cut"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_box_red1232() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_box_red1232"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property index() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("index"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property index1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("index1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_favorites() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo_favorites"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sad_face() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sad_face"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stter_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stter_48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("view_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property windows1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("windows1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property yahoo_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("yahoo_"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
