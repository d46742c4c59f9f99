Namespace My.Resources

    'The images that the designers read. Each is a blank placeholder PNG (Resources\blank.png).
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("RichiestaInvalidita.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property ____AQUA_ICONS_FOLDER_UTILITIESAccess() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("____AQUA_ICONS_FOLDER_UTILITIESAccess", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _____AQUA_ICONS_FOLDER_EXPLORER() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_____AQUA_ICONS_FOLDER_EXPLORER", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _____AQUA_ICONS_FOLDER_INTERNET() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_____AQUA_ICONS_FOLDER_INTERNET", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _____AQUA_ICONS_FOLDER_SHUTDOWNITEMS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_____AQUA_ICONS_FOLDER_SHUTDOWNITEMS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _____AQUA_ICONS_FOLDER_UTILITIES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_____AQUA_ICONS_FOLDER_UTILITIES", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ______AQUA_ICONS_FOLDER_DOCUMENTS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("______AQUA_ICONS_FOLDER_DOCUMENTS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_ok1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button_ok1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cancel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
