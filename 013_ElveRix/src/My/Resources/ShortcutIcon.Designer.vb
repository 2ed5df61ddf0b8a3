Namespace My.Resources

    '''<summary>
    '''  The shortcut icons of the pinned-forms panel, embedded from ShortcutIcon.resx as
    '''  "ElveRix.ShortcutIcon" and read through a ResourceManager by the icon name that lib_pinlink
    '''  gives each shortcut, or by the module's default name such as Cataloging100.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module ShortcutIcon
    End Module
End Namespace
