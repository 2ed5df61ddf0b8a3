Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Cataloging.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ToUp24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ToUp24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ToDown24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ToDown24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property History24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("History24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridAdd16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridAdd16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridDelete16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridDelete16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property font() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("font", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Minus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Minus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  The call-number label settings (lbl\Setting.xml) a workstation starts with.
        '''</summary>
        Friend ReadOnly Property Setting() As String
            Get
                Return ResourceManager.GetString("Setting", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
