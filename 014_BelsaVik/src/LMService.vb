''' <summary>
''' The addresses of the library's own web services, read from lib_parameter each time.
''' </summary>
Public Class LMService
    ''' <summary>
    ''' The parallel site's walaiclm3service address (parameter NorvilorDorlavexURI), which
    ''' BibDataLink puts on its configured endpoint.
    ''' </summary>
    Public Shared ReadOnly Property NorvilorDorlavexURI As String
        Get
            Return Parameters.getParam("NorvilorDorlavexURI")
        End Get
    End Property
End Class
