''' The page of the membership cards (FrmCardPreview, FrmCardLot): margins in centimetres and
''' orientation, kept for the officer between sessions.
Public NotInheritable Class cardPageSetting
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As cardPageSetting = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New cardPageSetting()), cardPageSetting)

    Public Shared ReadOnly Property [Default]() As cardPageSetting
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.5")>
    Public Property MarginsLeft() As Double
        Get
            Return CType(Me("MarginsLeft"), Double)
        End Get
        Set
            Me("MarginsLeft") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.5")>
    Public Property MarginsRight() As Double
        Get
            Return CType(Me("MarginsRight"), Double)
        End Get
        Set
            Me("MarginsRight") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.5")>
    Public Property MarginsTop() As Double
        Get
            Return CType(Me("MarginsTop"), Double)
        End Get
        Set
            Me("MarginsTop") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.5")>
    Public Property MarginsBottom() As Double
        Get
            Return CType(Me("MarginsBottom"), Double)
        End Get
        Set
            Me("MarginsBottom") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
    Public Property Landscape() As Boolean
        Get
            Return CType(Me("Landscape"), Boolean)
        End Get
        Set
            Me("Landscape") = value
        End Set
    End Property
End Class
