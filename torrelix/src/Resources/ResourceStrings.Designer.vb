Imports torrelix
Namespace Global.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module ResourceStrings

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("My.Resources.Resources", GetType(ResourceStrings).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property BitmapResource1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logoKomplett", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property BitmapResource2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logoKomplettorg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property BitmapResource3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logoKomplettorgprint", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property BitmapResource4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("neu", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property BitmapResource5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("neues logo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property BitmapResource6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("neuplus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property BitmapResource7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BitmapResource7", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property BitmapResource8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
