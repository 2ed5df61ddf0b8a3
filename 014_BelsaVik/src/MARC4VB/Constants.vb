Namespace MARC4VB

''' <summary>
''' Class containing various constants used in MARC records.
''' </summary>
Public Class Constants

  ''' <summary>
  ''' Private, so no instance can be made; callers read the values as Constants.RT and so on, and
  ''' pass them through ChrW when writing.
  ''' </summary>
  Private sub new()
  End Sub
  ''' <summary>
  ''' The end of record character
  ''' </summary>
  public Const RT as Integer = &H1D

  ''' <summary>
  ''' The end of field character
  ''' </summary>
  public Const FT as Integer = &H1E

  ''' <summary>
  ''' The subfield indicator
  ''' </summary>
  public Const US as Integer = &H1F

  ''' <summary>
  ''' The unicode character for representing blanks in the record.
  ''' </summary>
  public Const BLANK as Integer = &H20

  ''' <summary>
  ''' The Marc XML namespace.
  ''' </summary>
  public Const MARCXML_NS_URI as string = "http://www.loc.gov/MARC21/slim"
End Class ' Constants
End Namespace
