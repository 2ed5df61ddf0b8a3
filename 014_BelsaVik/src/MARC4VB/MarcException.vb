Namespace MARC4VB
''' <summary>
''' Class to represent Marcexpections. 
'''
''' </summary>
Public Class MarcException
    Inherits Exception
    ''' <summary>
    ''' Contructs a new MarcException.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Contructs a new MarcException.
    ''' </summary>
    ''' <param name="message">A message about the exception</param>
    Public Sub New(ByVal message As String)
        ' Passes the text to Exception, so it is what Message returns.
        MyBase.New(message)
    End Sub

    ''' <summary>
    ''' Contructs a new MarcException.
    ''' </summary>
    ''' <param name="message">A message about the exception</param>
    ''' <param name="ex">The parent exception</param>
    Public Sub New(ByVal message As String, ByVal ex As Exception)
        ' Keeps the underlying failure as InnerException, which is how MarcStringWriter wraps
        ' errors from the leader and record steps.
        MyBase.New(message, ex)
    End Sub
End Class
End Namespace
