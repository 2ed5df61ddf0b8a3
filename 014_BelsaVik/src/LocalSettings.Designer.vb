Option Strict On
Option Explicit On

<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.9.0.0"),  _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public NotInheritable Class LocalSettings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As LocalSettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New LocalSettings()),LocalSettings)
    
    Public Shared ReadOnly Property [Default]() As LocalSettings
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Upgraded() As Boolean
        Get
            Return CType(Me("Upgraded"),Boolean)
        End Get
        Set
            Me("Upgraded") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("th-TH")>  _
    Public Property SysCulture() As String
        Get
            Return CType(Me("SysCulture"),String)
        End Get
        Set
            Me("SysCulture") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Username() As String
        Get
            Return CType(Me("Username"),String)
        End Get
        Set
            Me("Username") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property SpineLabelBorder() As Boolean
        Get
            Return CType(Me("SpineLabelBorder"),Boolean)
        End Get
        Set
            Me("SpineLabelBorder") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ProxyUsed() As Boolean
        Get
            Return CType(Me("ProxyUsed"),Boolean)
        End Get
        Set
            Me("ProxyUsed") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property ProxyUsername() As String
        Get
            Return CType(Me("ProxyUsername"),String)
        End Get
        Set
            Me("ProxyUsername") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property ProxyPassword() As String
        Get
            Return CType(Me("ProxyPassword"),String)
        End Get
        Set
            Me("ProxyPassword") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property ProxyAddress() As String
        Get
            Return CType(Me("ProxyAddress"),String)
        End Get
        Set
            Me("ProxyAddress") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("8080")>  _
    Public Property ProxyPort() As Integer
        Get
            Return CType(Me("ProxyPort"),Integer)
        End Get
        Set
            Me("ProxyPort") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("29")>  _
    Public Property SpineLabelEncoded() As String
        Get
            Return CType(Me("SpineLabelEncoded"),String)
        End Get
        Set
            Me("SpineLabelEncoded") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property CatRepaceSFType() As String
        Get
            Return CType(Me("CatRepaceSFType"),String)
        End Get
        Set
            Me("CatRepaceSFType") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("$")>  _
    Public Property CatRepaceSF() As String
        Get
            Return CType(Me("CatRepaceSF"),String)
        End Get
        Set
            Me("CatRepaceSF") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property UseGMail() As Boolean
        Get
            Return CType(Me("UseGMail"),Boolean)
        End Get
        Set
            Me("UseGMail") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("9.75")>  _
    Public Property FontSize() As Single
        Get
            Return CType(Me("FontSize"),Single)
        End Get
        Set
            Me("FontSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property CatExclude9xx() As Boolean
        Get
            Return CType(Me("CatExclude9xx"),Boolean)
        End Get
        Set
            Me("CatExclude9xx") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Printer_Report() As String
        Get
            Return CType(Me("Printer_Report"),String)
        End Get
        Set
            Me("Printer_Report") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Printer_Slip() As String
        Get
            Return CType(Me("Printer_Slip"),String)
        End Get
        Set
            Me("Printer_Slip") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Printer_Label() As String
        Get
            Return CType(Me("Printer_Label"),String)
        End Get
        Set
            Me("Printer_Label") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Printer_General() As String
        Get
            Return CType(Me("Printer_General"),String)
        End Get
        Set
            Me("Printer_General") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property CatDefaultItemclass() As String
        Get
            Return CType(Me("CatDefaultItemclass"),String)
        End Get
        Set
            Me("CatDefaultItemclass") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property CatDefaultLocation() As String
        Get
            Return CType(Me("CatDefaultLocation"),String)
        End Get
        Set
            Me("CatDefaultLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property CatDefaultCurrentLocation() As String
        Get
            Return CType(Me("CatDefaultCurrentLocation"),String)
        End Get
        Set
            Me("CatDefaultCurrentLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property CatDefaultCollection() As String
        Get
            Return CType(Me("CatDefaultCollection"),String)
        End Get
        Set
            Me("CatDefaultCollection") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property CatDefaultItemStatus() As String
        Get
            Return CType(Me("CatDefaultItemStatus"),String)
        End Get
        Set
            Me("CatDefaultItemStatus") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property CatDefaultItemSource() As String
        Get
            Return CType(Me("CatDefaultItemSource"),String)
        End Get
        Set
            Me("CatDefaultItemSource") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Tahoma, 9.75pt")>  _
    Public Property WorksheetFont() As Global.System.Drawing.Font
        Get
            Return CType(Me("WorksheetFont"),Global.System.Drawing.Font)
        End Get
        Set
            Me("WorksheetFont") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
    Public Property WorksheetBackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("WorksheetBackColor"),Global.System.Drawing.Color)
        End Get
        Set
            Me("WorksheetBackColor") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property WorksheetGrid() As Boolean
        Get
            Return CType(Me("WorksheetGrid"),Boolean)
        End Get
        Set
            Me("WorksheetGrid") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property WorksheetSort() As Boolean
        Get
            Return CType(Me("WorksheetSort"),Boolean)
        End Get
        Set
            Me("WorksheetSort") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property UcUsername() As String
        Get
            Return CType(Me("UcUsername"),String)
        End Get
        Set
            Me("UcUsername") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property PTSortRecover() As String
        Get
            Return CType(Me("PTSortRecover"),String)
        End Get
        Set
            Me("PTSortRecover") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property PTSortRecoverby() As String
        Get
            Return CType(Me("PTSortRecoverby"),String)
        End Get
        Set
            Me("PTSortRecoverby") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("2020.07.21")>  _
    Public Property Version() As String
        Get
            Return CType(Me("Version"),String)
        End Get
        Set
            Me("Version") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("2021.06.07")>  _
    Public Property BuildDate() As String
        Get
            Return CType(Me("BuildDate"),String)
        End Get
        Set
            Me("BuildDate") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property Printer_Card() As String
        Get
            Return CType(Me("Printer_Card"),String)
        End Get
        Set
            Me("Printer_Card") = value
        End Set
    End Property
End Class
