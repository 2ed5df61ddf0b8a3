' Holds one MARC data field: a tag inherited from VariableFieldImpl, two indicator characters and
' an ordered list of subfields. Subfields are kept in insertion order, or at the index given.
' Lookups scan that list from the front, so duplicate codes are all kept and the first one wins in
' getSubfield. toString flattens the field into one readable line.
Imports System.Text

Namespace MARC4VB.MARC.impl
Public Class DataFieldImpl
    Inherits VariableFieldImpl
    Implements DataField

    Private ind1 As Char
    Private ind2 As Char
    Private subfields As System.Collections.IList


    Public Sub New()
        subfields = New ArrayList
    End Sub
    ''' <summary>
    ''' Only this constructor passes the indicators through the setters, so a ChrW(0) given here is
    ''' stored as a space.
    ''' </summary>
    Public Sub New(ByVal tag As String, ByVal ind1 As Char, ByVal ind2 As Char)
        setTag(tag)
        setIndicator1(ind1)
        setIndicator2(ind2)
        subfields = New ArrayList
    End Sub
    Public Sub addSubfield(ByVal index As Integer, ByVal subfield As Subfield) Implements DataField.addSubfield
        subfields.Insert(index, subfield)
    End Sub
    Public Sub addSubfield(ByVal subfield As Subfield) Implements DataField.addSubfield
        subfields.Add(subfield)
    End Sub

    Public Function getIndicator1() As Char Implements DataField.getIndicator1
        Return ind1
    End Function

    Public Function getIndicator2() As Char Implements DataField.getIndicator2
        Return ind2
    End Function

    ''' <summary>
    ''' Returns the first subfield whose code matches, or Nothing when none does; later duplicates
    ''' are reached only through getSubfields(code).
    ''' </summary>
    Public Function getSubfield(ByVal code As Char) As Subfield Implements DataField.getSubfield
        For Each subfield As Subfield In subfields
            If subfield.getCode = code Then
                Return subfield
            End If
        Next subfield
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the live list, so callers that add or remove items through it change this field
    ''' directly.
    ''' </summary>
    Public Function getSubfields() As System.Collections.IList Implements DataField.getSubfields
        Return subfields
    End Function

    Public Function getSubfields(ByVal code As Char) As System.Collections.IList Implements DataField.getSubfields
        Dim list As ArrayList = New ArrayList
        For Each subfield As Subfield In subfields
            If subfield.getCode = code Then
                list.Add(subfield)
            End If
        Next subfield
        Return list
    End Function

    Public Sub removeSubfield(ByVal subfield As Subfield) Implements DataField.removeSubfield
        subfields.Remove(subfield)
    End Sub


    Public Sub setIndicator1(ByVal ind1 As Char) Implements DataField.setIndicator1
        If ind1 = ChrW(0) Then
            Me.ind1 = " "c
        Else
            Me.ind1 = ind1
        End If
    End Sub

    Public Sub setIndicator2(ByVal ind2 As Char) Implements DataField.setIndicator2
        If ind2 = ChrW(0) Then
            Me.ind2 = " "c
        Else
            Me.ind2 = ind2
        End If
    End Sub

    Public Function toString() As String

        Dim buf As New StringBuilder

        buf.Append(getTag())
        buf.Append(" ")
        buf.Append(getIndicator1())
        buf.Append(getIndicator2())
        ' Each subfield is preceded by the ChrW(31) delimiter. For tag 245, indicators 1 and 0 and
        ' subfield a "Title", the result is "245 10", then ChrW(31), then "aTitle".
        For Each sf As Subfield In getSubfields()
            buf.Append(ChrW(31))
            buf.Append(sf.toString())
        Next sf

        Return buf.ToString()

    End Function
End Class
End Namespace
