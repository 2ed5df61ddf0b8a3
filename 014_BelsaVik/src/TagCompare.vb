''' <summary>
''' Orders DataGridViewRow objects by a string key built from the configured columns in list order.
''' </summary>
Public Class TagCompare
    Implements IComparer
    ''' <summary>
    ''' Only the record-type constructor sets this field, and Compare never reads it; the column
    ''' list alone decides the order.
    ''' </summary>
    Private _recType As RecordType
    ''' <summary>
    ''' Each entry adds one segment to a row's key, in list order, so earlier columns take
    ''' precedence.
    ''' </summary>
    Private _orderColumn As List(Of ColumnType)
    Public Sub New(ByVal recType As RecordType)
        _recType = recType
        _orderColumn = New List(Of ColumnType)
        ' A record type not listed leaves no columns. Every pair then compares as 0.
        Select Case _recType
            Case RecordType.Bibliographic
                ' Bibliographic rows sort by tag first, then by line within a tag.
                _orderColumn.Add(New ColumnType("ColTag", True))
                _orderColumn.Add(New ColumnType("ColLine", True))
            Case RecordType.Holding
                _orderColumn.Add(New ColumnType("TagID", True))
            Case RecordType.Authority
                _orderColumn.Add(New ColumnType("TagID", True))
            Case RecordType.Journal_Index
                _orderColumn.Add(New ColumnType("ColTag", True))
            Case RecordType.Template
                _orderColumn.Add(New ColumnType("ColTag", True))
        End Select
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim row1 As DataGridViewRow = TryCast(x, DataGridViewRow)
        Dim row2 As DataGridViewRow = TryCast(y, DataGridViewRow)
        ' If either operand is not a row, the pair compares as equal.
        If (row1 Is Nothing OrElse row2 Is Nothing) Then Return 0
        Dim cell1_value As String = ""
        Dim cell2_value As String = ""
        For Each colType In _orderColumn
            ' Numeric values are zero-padded to three digits so that string order matches number
            ' order: 5 becomes "005" and sorts before "012". Non-numeric values become "999", so
            ' they sort with the highest values.
            If colType.NumberType Then
                If Not IsNumeric(row1.Cells(colType.ColumnName).Value) Then
                    cell1_value &= "999"
                Else
                    cell1_value &= CInt(row1.Cells(colType.ColumnName).Value).ToString("000")
                End If
                If Not IsNumeric(row2.Cells(colType.ColumnName).Value) Then
                    cell2_value &= "999"
                Else
                    cell2_value &= CInt(row2.Cells(colType.ColumnName).Value).ToString("000")
                End If
            Else
                cell1_value &= CStr(row1.Cells(colType.ColumnName).Value)
                cell2_value &= CStr(row2.Cells(colType.ColumnName).Value)
            End If
        Next
        ' String.CompareTo is culture-sensitive and returns a negative number, zero or a positive
        ' number.
        Return cell1_value.CompareTo(cell2_value)
    End Function

    Public Sub New()
        ' The empty list makes the list constructor use its TagID-then-Line default.
        Me.New(New List(Of ColumnType))
    End Sub

    Public Class ColumnType
        Public Sub New(colName As String, isNumberType As Boolean)
            Me._ColumnName = colName
            Me._NumberType = isNumberType
        End Sub
        Public ReadOnly Property ColumnName As String
        Public ReadOnly Property NumberType As Boolean
    End Class

    ''' <summary>
    ''' A null or empty list falls back to TagID and then Line.
    ''' </summary>
    Public Sub New(ByVal orderColumn As List(Of ColumnType))
        If orderColumn Is Nothing OrElse orderColumn.Count = 0 Then
            Me._orderColumn = New List(Of ColumnType)
            Me._orderColumn.Add(New ColumnType("TagID", True))
            Me._orderColumn.Add(New ColumnType("Line", True))
        Else
            ' The caller's list is kept by reference, so later edits to it change the ordering.
            Me._orderColumn = orderColumn
        End If
    End Sub

End Class
