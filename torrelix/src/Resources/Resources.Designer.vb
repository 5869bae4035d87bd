Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("My.Resources.Resources", GetType(Resources).Assembly)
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
        Friend ReadOnly Property logoKomplett() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logoKomplett", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property logoKomplettorg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logoKomplettorg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property logoKomplettorgprint() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logoKomplettorgprint", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property neu() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("neu", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property neues_logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("neues logo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property neuplus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("neuplus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Programmsymbol() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Programmsymbol", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
