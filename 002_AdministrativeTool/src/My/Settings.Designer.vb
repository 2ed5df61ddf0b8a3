Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' User settings of the circulation monitor: its test mode (replay from CirMonitorTime), the
    ''' sort column of each grid, and the default address of NORVILORService.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property CirMonitorTest() As Boolean
            Get
                Return CType(Me("CirMonitorTest"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CirMonitorTest") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CirMonitorTime() As String
            Get
                Return CType(Me("CirMonitorTime"), String)
            End Get
            Set(value As String)
                Me("CirMonitorTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ClientSort() As String
            Get
                Return CType(Me("ClientSort"), String)
            End Get
            Set(value As String)
                Me("ClientSort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property LocSort() As String
            Get
                Return CType(Me("LocSort"), String)
            End Get
            Set(value As String)
                Me("LocSort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ZoneSort() As String
            Get
                Return CType(Me("ZoneSort"), String)
            End Get
            Set(value As String)
                Me("ZoneSort") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/NORVILORService/Service.asmx")>
        Public ReadOnly Property AdministrativeTool_NORVILORService_NORVILOR_x0020_Service() As String
            Get
                Return CType(Me("AdministrativeTool_NORVILORService_NORVILOR_x0020_Service"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.AdministrativeTool.My.MySettings
            Get
                Return Global.AdministrativeTool.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
