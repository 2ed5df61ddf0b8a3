' Stores one MARC record as a leader plus two ArrayLists: one for control fields, whose tags parse
' below 10, and one for data fields. Verifier decides by parsed tag which list a field belongs to,
' and every lookup and removal repeats that routing, so tags must be numeric strings or
' Integer.Parse throws. The control number field 001 is placed at index 0 of the control list, and
' getControlNumberField reads that position.
Imports System.Text
Namespace MARC4VB.MARC.impl
<Serializable()> Public Class Recordimpl
    Implements BelsaVik.MARC4VB.MARC.Record

    Private leader As Leader
    Private controlFields As ArrayList = New ArrayList
    Private dataFields As ArrayList = New ArrayList
    Private type As String

    ''' <summary>
    ''' Nothing fails the TypeOf test and raises IllegalAddException. When a 001 is already present,
    ''' a new 001 overwrites index 0 instead of being added. Other control fields are appended and
    ''' the list is re-sorted with cfCompare, and data fields likewise with dfCompare, so list order
    ''' after each add is whatever those comparers define.
    ''' </summary>
    Public Sub addVariableField(ByVal field As VariableField) Implements Record.addVariableField
        If TypeOf field Is VariableField Then
            Dim tag As String = field.getTag
            If Verifier.isControlNumberField(tag) Then
                If Verifier.hasControlNumberField(controlFields) Then
                    controlFields(0) = field
                Else
                    controlFields.Insert(0, field)
                End If
            ElseIf Verifier.isControlField(tag) Then
                controlFields.Add(field)
                controlFields.Sort(New cfCompare)
            Else
                dataFields.Add(field)
                dataFields.Sort(New dfCompare)
            End If
        Else
            Throw New IllegalAddException("Invalid object")
        End If
    End Sub

    Public Function getControlFields() As System.Collections.IList Implements Record.getControlFields
        Return controlFields
    End Function

    ''' <summary>
    ''' Requires a control number field; with none, getControlNumberField returns Nothing and the
    ''' getData call throws.
    ''' </summary>
    Public Function getControlNumber() As String Implements Record.getControlNumber
        Return getControlNumberField().getData
    End Function

    Public Function getControlNumberField() As ControlField Implements Record.getControlNumberField
        If Verifier.hasControlNumberField(controlFields) Then
            Return CType(controlFields.Item(0), ControlField)
        Else
            Return Nothing
        End If
    End Function

    Public Function getDataFields() As System.Collections.IList Implements Record.getDataFields
        Return dataFields
    End Function

    Public Function getLeader() As Leader Implements Record.getLeader
        Return leader
    End Function

    Public Function getType_() As String Implements Record.getType_
        Return type
    End Function

    ''' <summary>
    ''' Tags are compared as exact strings after routing. "001" and "1" route the same way, but each
    ''' matches only a field stored with the identical spelling. The first match in list order is
    ''' returned.
    ''' </summary>
    Public Function getVariableField(ByVal tag As String) As VariableField Implements Record.getVariableField
        Dim aList As IList
        If Verifier.isControlField(tag) Then
            aList = controlFields
        Else
            aList = dataFields
        End If
        For Each o As VariableField In aList
            If o.getTag().Equals(tag) Then
                Return o
            End If
        Next o
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a new list with all control fields first, then all data fields. Each entry must
    ''' implement the interface named in its loop, or the cast throws.
    ''' </summary>
    Public Function getVariableFields() As System.Collections.IList Implements Record.getVariableFields
        Dim list As New ArrayList
        For Each cf As BelsaVik.MARC4VB.MARC.ControlField In controlFields
            list.Add(cf)
        Next

        For Each vf As BelsaVik.MARC4VB.MARC.DataField In dataFields
            list.Add(vf)
        Next
        Return list
    End Function

    Public Function getVariableFields(ByVal tag As String) As System.Collections.IList Implements Record.getVariableFields
        Dim list As New ArrayList
        Dim aList As IList

        If Verifier.isControlField(tag) Then
            aList = controlFields
        Else
            aList = dataFields
        End If
        For Each o As VariableField In aList
            If o.getTag().Equals(tag) Then
                list.Add(o)
            End If
        Next
        Return list
    End Function

    ''' <summary>
    ''' Returns a list of lists, one inner list per tag that matched at least one field, in the
    ''' order of tags. Tags with no match are skipped, so with tags {"245", "999"} and one 245 field
    ''' the result has a single element.
    ''' </summary>
    Public Function getVariableFields(ByVal tags() As String) As System.Collections.IList Implements Record.getVariableFields
        Dim list As IList = New ArrayList
        Dim tag As String
        Dim aList As IList

        For Each tag In tags
            aList = getVariableFields(tag)
            If aList.Count > 0 Then
                list.Add(aList)
            End If
        Next
        Return list
    End Function

    ''' <summary>
    ''' Uses the same tag routing as addVariableField; removing a field that is not present leaves
    ''' the record unchanged.
    ''' </summary>
    Public Sub removeVariableField(ByVal field As VariableField) Implements Record.removeVariableField
        Dim tag As String = field.getTag
        If Verifier.isControlField(tag) Then
            controlFields.Remove(field)
        Else
            dataFields.Remove(field)
        End If
    End Sub
    Public Sub setLeader(ByVal ldr As Leader) Implements Record.setLeader
        leader = ldr
    End Sub
    Public Sub setType_(ByVal type As String) Implements Record.setType_
        MyClass.type = type
    End Sub
    ''' <summary>
    ''' Writes "LEADER" and the leader's ToString result on the first line, then one line per field,
    ''' control fields first, each ended by a line feed.
    ''' </summary>
    Public Function toString() As String
        Dim buf As New StringBuilder
        buf.Append("LEADER")
        buf.Append(CType(getLeader(), BelsaVik.MARC4VB.MARC.impl.LeaderImpl).ToString())
        buf.Append(vbLf)
        Dim list As IList = getVariableFields()
        For Each vf As BelsaVik.MARC4VB.MARC.impl.VariableFieldImpl In list
            buf.Append(vf.toString)
            buf.Append(vbLf)
        Next vf
        Return buf.ToString
    End Function
End Class
End Namespace
