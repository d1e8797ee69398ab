Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SytaTia.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property DorvoTraScreen1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DorvoTraScreen1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exe() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Exe", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exit1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Exit1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Final16032015() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Final16032015", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Lizenzbedingungen() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lizenzbedingungen", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MittlerLabel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MittlerLabel", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Next1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Next1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Previous() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Previous", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save_all() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save_all", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property axialVerschiebung1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("axialVerschiebung1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_cancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button_cancel", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lateralVerschiebung1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lateralVerschiebung1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property new_document16_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("new_document16_h", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_document16_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open_document16_h", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save16_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save16_h", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_add1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("table_add1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("table_delete", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_error() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("table_error", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_row_delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("table_row_delete", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_row_insert1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("table_row_insert1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DejaVuSans() As Byte()
            Get
                Return CType(ResourceManager.GetObject("DejaVuSans", resourceCulture), Byte())
            End Get
        End Property
    End Module
End Namespace
