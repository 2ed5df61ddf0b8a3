Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SerialControl.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &lt;?xml version=&quot;1.0&quot; encoding=&quot;utf-8&quot;?&gt;
        '''&lt;xsl:stylesheet version=&quot;1.0&quot; xmlns=&quot;&quot; xmlns:xsl=&quot;http://www.w3.org/1999/XSL/Transform&quot;&gt;
        '''	&lt;xsl:output method=&quot;html&quot; encoding=&quot;utf-8&quot;/&gt;
        '''	&lt;xsl:param name=&quot;request_filter&quot; select=&quot;none&quot;/&gt;
        '''	&lt;xsl:param name=&quot;value&quot; select=&quot;none&quot;/&gt;
        '''	&lt;xsl:param name=&quot;request&quot; select=&quot;none&quot;/&gt;
        '''	&lt;xsl:param name=&quot;request_p01&quot; select=&quot;none&quot;/&gt;
        '''	&lt;xsl:param name=&quot;request_p02&quot; select=&quot;none&quot;/&gt;
        '''	&lt;xsl:param name=&quot;text1&quot; select=&quot;none&quot;/&gt;
        '''	&lt;xs [rest of string was truncated]&quot;;.
        '''</summary>
        Friend ReadOnly Property CatalogSearchResult() As String
            Get
                Return ResourceManager.GetString("CatalogSearchResult", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Add161() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add161", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add24x24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Copy16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Copy16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete24x24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteCheck24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeleteCheck24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property font() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("font", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormAdd24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormAdd24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormSearch24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormSearch24", resourceCulture), System.Drawing.Bitmap)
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

        Friend ReadOnly Property GridEdit16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridEdit16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Holding16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Holding16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property JournalIndex16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("JournalIndex16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loading() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loading_snake() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading_snake", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Next16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Next16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NoImageBook() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoImageBook", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NotEntrance16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NotEntrance16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Print24x24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
