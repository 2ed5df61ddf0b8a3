Namespace MARC4VB.MARC
''' <summary>
''' Thrown to indicate an add is not allowed on the object.
''' </summary>
Public Class IllegalAddException
  Inherits ArgumentException
  
  ''' <summary>
  ''' Constructs a new IllegalAddException.
  ''' </summary>
  ''' <param name="className">string className The name of the class for which the add is not allowed</param>
  Public Sub New(ByVal className As String)
    ' The type name goes into the message, so className "Record" gives "The addition of the object
    ' of type Record is not allowed."
    MyBase.New("The addition of the object of type " & className & " is not allowed.")
  End Sub

  ''' <summary>
  ''' Constructs a new IllegalAddException.
  ''' </summary>
  ''' <param name="className"> string The name of the class for which the add is not allowed</param>
  ''' <param name="reason">string reason The reason the add was invalid</param>
  Public Sub New(ByVal className As String, ByVal reason As String)
    ' The reason follows a colon and a period is added after it, so pass the reason without ending
    ' punctuation.
    MyBase.New("The addition of the object of type " & className & " is not allowed: " & reason & ".")
  End Sub
End Class
End Namespace
