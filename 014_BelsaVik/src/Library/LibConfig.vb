Namespace Library
''' <summary>
''' Read-only values are fetched from Parameters on every access, with nothing cached.
''' </summary>
Public Class LibConfig
    ''' <summary>
    ''' A plain shared field, so any code can change it.
    ''' </summary>
    Public Shared LocationID As String = "1"
    Public Shared ReadOnly Property LocalTagID As String
        Get
            Return Parameters.getParam("localidtag")
        End Get
    End Property
    Public Shared ReadOnly Property OrgCode As String
        Get
            Return Parameters.getParam("orgcode")
        End Get
    End Property
    ''' <summary>
    ''' Forwards to PublicVar, so both names always hold the same value.
    ''' </summary>
    Public Shared Property SubfieldCode As String
        Get
            Return PublicVar.subfieldcode
        End Get
        Set(value As String)
            PublicVar.subfieldcode = value
        End Set
    End Property

    Public Shared ReadOnly Property PararelAuth As String
        Get
            ' The key string must match the stored parameter name exactly.
            Return Parameters.getParam("ParaellAuth")
        End Get
    End Property

    Public Shared ReadOnly Property DB2 As String
        Get
            Return Parameters.getParam("AuthNORVILOR2Db")
        End Get
    End Property
    Public Shared ReadOnly Property Server2 As String
        Get
            Return Parameters.getParam("AuthNORVILOR2Server")
        End Get
    End Property

    Public Shared Property DBTimeout As Integer
        Get
            Return PublicVar.DBTimeout
        End Get
        Set(value As Integer)
            PublicVar.DBTimeout = value
        End Set
    End Property
End Class
End Namespace
