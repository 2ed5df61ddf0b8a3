Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("AdministrativeTool.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property GridDelete16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridDelete16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search24"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
