Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Patron.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property _Next() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_Next", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddMember24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddMember24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Block16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Block16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Complete16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Complete16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Config24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Config24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Download24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FirstPage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FirstPage", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormClear() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormClear", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormClear20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormClear20", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormSearch20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormSearch20", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridDelete16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridDelete16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Help32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Help32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Import24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Import24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LastPage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LastPage", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loading() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loading1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Lock24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lock24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Member16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Member16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MemberCard16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MemberCard16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property no_image() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("no_image", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Open24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Open32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OrderColumn32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OrderColumn32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Patron16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Patron16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Previous() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Previous", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Print32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RenewAllUser32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RenewAllUser32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RenewUser32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RenewUser32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Unlock24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Unlock24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property User() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("User", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
