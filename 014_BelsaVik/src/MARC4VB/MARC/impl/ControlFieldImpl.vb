Namespace MARC4VB.MARC.impl

''' <summary>
''' A variable form of data.
'''
''' </summary>
'''  <remarks>
''' @seealso ncr.VB.MARC.Entity.ControlFields
''' </remarks>
Public Class ControlFieldImpl
  Inherits VariableFieldImpl
  Implements ControlField

  ''' <summary>
  ''' Stays Nothing until setData or the two-argument constructor assigns it.
  ''' </summary>
  Private data as string

  ''' <summary>
  ''' Construct a new ControlField
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' Construct a new ControlField.
  ''' </summary>
  ''' <param name="tag"> string tag The numeric field tag.  The tag should be 3 characters.</param>
  Public Sub New(ByVal tag As String)
    MyBase.New()
    ' The tag is stored through the base class; its length is not checked here.
    setTag(tag)
  End Sub

  ''' <summary>
  ''' Construct a new ControlField.
  ''' </summary>
  ''' <param name="tag"> string tag The numeric field tag.  The tag should be 3 characters.</param>
  ''' <param name="data"> string data The fields data.</param>
  Public Sub New(ByVal tag As String, ByVal data As String)
    setTag(tag)
    setData(data)
  End Sub

  ''' <summary>
  ''' Accessor for the ControlFieldImpl data.
  ''' 
  ''' </summary>
  ''' <returns>
  ''' 
  ''' @seealso ncr.VB.MARC.Entity.ControlFields#getData()
  ''' </returns>
  Public Function getData() As String Implements ControlField.getData
    ' Returns Nothing when no data was ever set.
    Return data
  End Function

  ''' <summary>
  ''' Sets the ControlFieldImpl data.
  ''' 
  ''' </summary>
  ''' <param name="data">The record's data.</param>
  ''' <seealso cref="ncr.VB.MARC.Entity.ControlField#setData(java.lang.string)">ControlField#setData()</seealso>
  ''' 
  Public Sub setData(ByVal data As String) Implements ControlField.setData
    ' Stored as given, with no check on length or content.
    Me.data = data
  End Sub


  ''' <summary>
  ''' Returns a String representation of the control field.  The format and content is
  ''' not warranted by the interface and is not guaranteed to be consistent over revision.
  ''' </summary>
  ''' <returns> The string representation. </returns>
  Public Function toString() As String
    ' If data is Nothing, the & operator treats it as empty, so the result is the base text
    ' followed by a single space.
    Return MyBase.toString() & " " & getData()
  End Function

End Class
End Namespace
