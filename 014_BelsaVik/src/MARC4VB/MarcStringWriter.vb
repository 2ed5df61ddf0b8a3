Imports BelsaVik.MARC4VB.MARC

Namespace MARC4VB
''' <summary>
''' Utility class to marshal MARC objects to MARC ISO binary format String. 
'''
''' </summary>
'''  <remarks>
''' <pre><code>
''' MarcWriter writer = new MarcStringWriter();
''' For Each record As Record in records
'''    writer.write(record);
''' Next record
''' System.out.print(writer.toString());
''' </code></pre> 
''' </remarks>
''' <seealso href="http://www.loc.gov/marc/marcdocz.html">MARC structure</seealso>
Public Class MarcStringWriter

  Private sb As System.Text.StringBuilder
  Private data As System.Text.StringBuilder
  private dir As System.Text.StringBuilder
  private enc As String

  Public Sub New()
    sb= New System.Text.StringBuilder()
    data = New System.Text.StringBuilder()
    
    dir = New System.Text.StringBuilder()
  End Sub
  
  ''' <summary>
  ''' Writes the record to a String. 
  ''' </summary>
  ''' <param name="record"> Ref VB.MARC.Entity.Record The record to serialize. </param>
  ''' <seealso href="MarcWriter.html#write(ncr.VB.MARC.Entity.Record)">MarcWriter.write</seealso>
  Public Function write(ByVal record As Record) As String 
    data.Length = 0
    dir.Length = 0
    ' Start of the current field, counted from the first character of the data area rather than
    ' from the start of the record.
    Dim prevLen As Integer = 0
    dim dataLen As Integer

    For Each cf As ControlField In record.getControlFields
      data.Append(getDataElement(cf.getData()))
      data.Append(ChrW(Constants.FT))
      ' The length includes the field terminator, so data "abc" becomes four characters: entry
      ' length 0004, start 00000, and the next field starts at 4.
      dataLen = data.Length
      Dir.Append(getEntry(cf.getTag(), dataLen - prevLen, prevLen))
      prevLen = dataLen
    Next 
    For Each df As DataField In record.getDataFields
      data.Append(df.getIndicator1())
      data.Append(df.getIndicator2())

      For Each sf As Subfield In df.getSubfields
        data.Append(ChrW(Constants.US))
        data.Append(sf.getCode())
        data.Append(getDataElement(sf.getData()))
      Next 
      data.Append(ChrW(Constants.FT))
      dataLen = data.Length
      dir.Append(getEntry(df.getTag(), dataLen - prevLen, prevLen))
      prevLen = dataLen
    Next 
    ' The directory ends with its own terminator, and that character is counted in the base
    ' address.
    dir.Append(ChrW(Constants.FT))
    Try 
      ' 24 is the leader length. With two fields the directory is 2 x 12 + 1 = 25, so the base
      ' address is 49.
      record.getLeader().setBaseAddressOfData(24 + dir.Length)
      ' The + 1 counts the record terminator appended below. With no fields, dataLen stays 0 and
      ' the length is 24 + 1 + 0 + 1 = 26.
      record.getLeader().setRecordLength(record.getLeader().getBaseAddressOfData() + dataLen + 1)
    Catch ex As Exception
      Throw New MarcException("IO Error occured while writing leader", ex)
    End Try
    Try 
      ' The order is leader, directory, data, terminator; the offsets computed above assume
      ' exactly this layout.
      sb.Append(record.getLeader().marshal())
      sb.Append(dir.ToString())
      sb.Append(data.ToString())
      sb.Append(ChrW(Constants.RT))
    Catch ex As Exception
      Throw New MarcException("IO Error occured while writing record", ex)
    End Try
    Return sb.ToString()
  End Function


#Region "Other methods"

    private Function getDataElement( data As String) As String
      ' The UTF-8 round trip turns unpaired surrogates into U+FFFD. Lengths are still counted in
      ' string characters, not bytes.
      data = System.Text.encoding.UTF8.GetString(System.Text.encoding.UTF8.GetBytes(data))
      Return data
    End Function


  ''' <summary>
  ''' Returns the directory entry for a control or data field
  ''' </summary>
  ''' <param name="tag">string tag The Field's tag</param>
  ''' <param name="len">dim len As Integer The length of the Field's data area</param>
  ''' <param name="start">dim start As Integer The position of the first character of data in the record as
  '''  an offset from the base address of data (character position of last FT + 1)</param>
  ''' <returns>The directory entry for the field
  '''  </returns>
  Private Function getEntry(ByVal tag As String, ByVal len As Integer, ByVal start As Integer) As String
    ' This gives a 12-character entry: tag "245", length 27 and start 120 give "245002700120".
    ' Values wider than the format keep all their digits.
    Return tag & Format(len, "0000") & Format(start, "00000")
  End Function

#End Region 'Other methods

End Class
End Namespace
