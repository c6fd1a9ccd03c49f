Namespace My.Resources

    ' The program's own resources: the images that the forms name. The art is a blank placeholder.
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Trader.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property DarkBlueBtn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DarkBlueBtn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Goldenebtn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Goldenebtn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DarkGreybtn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DarkGreybtn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Orangebtn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Orangebtn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LightBlueBtn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LightBlueBtn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Greybtn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Greybtn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SaveL() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SaveL", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SaveD() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SaveD", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1x() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("1x", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1x_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("1x_", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GotoFirstRow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GotoFirstRow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GotoLastRow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GotoLastRow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
