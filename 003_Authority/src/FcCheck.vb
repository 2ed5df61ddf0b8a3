' Finds other authority records in LIB_AUTHMAIN that clash with a given one, either by the same
' catalog text and tag (repeat) or by the same heading built from that text (similarity). Each
' method writes its query into the shared strSQL field and quote-escapes every value. The query
' runs through a new DbExecute. The Check_ methods return whether any row came back, and the Get_
' methods return the rows. Both sides of each comparison are lower-cased and stripped of spaces,
' so "Smith, John" and "smith,john" count as equal. Check_Repeat_Tag reads a tag's repeatable flag
' instead.
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Security.Cryptography
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library
Public Class FcCheck

  ''' <summary>
  ''' Every query method overwrites strSQL and dt, so these fields hold only the most recent query
  ''' and its result.
  ''' </summary>
  Dim strSQL As String
  Dim dt, Dt_Clean As Data.DataTable
  Dim SubfieldCode As String = LibConfig.SubfieldCode
  ''' <summary>
  ''' Used only by the two similarity methods, to turn catalog text into the heading compared
  ''' against authviewopac.
  ''' </summary>
  Dim FCCV As New fcConvertView

  ''' <summary>
  ''' Doubles each single quote so the value can sit inside a '...' SQL literal, e.g. O'Neil becomes
  ''' O''Neil.
  ''' </summary>
  Private Shared Function EscapeSql(ByVal value As String) As String
    Return Replace(value, "'", "''")
  End Function

  Public Function Check_Repeatable(ByVal auth_type As String, ByVal auth_id As String, _
                                  ByVal auth_catalog As String, ByVal auth_tag As String) As Boolean
    Dim boo As Boolean = False
    strSQL = "select authid from LIB_AUTHMAIN"
    ' E.g. "Smith, John" becomes smith,john and is compared with authviewcatalog normalized the
    ' same way in SQL.
    strSQL &= " where replace(lower(authviewcatalog),' ','') = '" & EscapeSql(auth_catalog.Replace(" ", "").ToLower) & "' "
    ' Excluding the record's own authid keeps a saved record from matching itself.
    strSQL &= " and authid <> '" & EscapeSql(auth_id) & "' and typeid = '" & EscapeSql(auth_type) & "'"
    strSQL &= " and authtag = '" & EscapeSql(auth_tag) & "'"
    Dim ic As New DbExecute
    dt = ic.GetRows(strSQL)
    If dt.Rows.Count > 0 Then
      boo = True
    Else
      boo = False
    End If
    Return boo
  End Function

  Public Function Check_Repeat_Tag(ByVal tag_id As String) As Boolean
    Dim boo As Boolean = False
    strSQL = "select repeatable from lib_authtag where tagid = '" & EscapeSql(tag_id) & "' "
    Dim ic As New DbExecute
    dt = ic.GetRows(strSQL)
    If dt.Rows.Count > 0 Then
      ' The flag is read as text; "1" gives True, while "0", any other value or an unknown tag all
      ' leave False.
      Select Case dt.Rows(0)(0).ToString
        Case "1"
          boo = True
        Case "0"
          boo = False
      End Select

    End If
    Return boo
  End Function

  Public Function Check_Similarity(ByVal auth_type As String, ByVal auth_id As String, _
                                  ByVal auth_catalog As String, ByVal auth_tag As String) As Boolean
    Dim boo As Boolean = False
    ' The tag is passed only to build the heading and is not part of the filter, so a match can
    ' come from any tag of the same type.
    Dim auth_heading As String = FCCV.ConvertToAuthHeading(auth_catalog, auth_type, auth_tag)
    strSQL = "select authid from LIB_AUTHMAIN"
    strSQL &= " where replace(lower(authviewopac),' ','') = '" & EscapeSql(auth_heading.Replace(" ", "").ToLower) & "' "
    strSQL &= " and authid <> '" & EscapeSql(auth_id) & "' and typeid = '" & EscapeSql(auth_type) & "'"
    Dim ic As New DbExecute

    dt = ic.GetRows(strSQL)
    If dt.Rows.Count > 0 Then
      boo = True
    Else
      boo = False
    End If

    Return boo
  End Function

  Public Function Get_Repeatable(ByVal auth_type As String, ByVal auth_id As String, _
                                  ByVal auth_catalog As String, ByVal auth_tag As String) As Data.DataTable

    Dim table As New Data.DataTable("repeatable")

    table.Columns.Add("authid", GetType(String))
    table.Columns.Add("authcatalog", GetType(String))
    table.Columns.Add("authheading", GetType(String))
    table.Columns.Add("authstatus", GetType(String))

    strSQL = "select authid, authviewcatalog, authviewopac, authstatus from LIB_AUTHMAIN"
    ' Here the value is lower-cased, stripped of spaces and quote-doubled so it matches the
    ' normalized column.
    strSQL &= " where replace(lower(authviewcatalog),' ','') = '" & EscapeSql(auth_catalog.Replace(" ", "").ToLower) & "' "
    strSQL &= " and authid <> '" & EscapeSql(auth_id) & "' and typeid = '" & EscapeSql(auth_type) & "'"
    strSQL &= " and authtag = '" & EscapeSql(auth_tag) & "'"
    ' Only records with status 1 or 2 are returned, unlike Check_Repeatable, which counts every
    ' status.
    strSQL &= " and authstatus in (1,2)"
    Dim ic As New DbExecute
    ' The returned table is whatever GetRows builds for the select list, so its columns are
    ' authid, authviewcatalog, authviewopac and authstatus.
    table = ic.GetRows(strSQL)
    Return table
  End Function

  Public Function Get_Similarity(ByVal auth_type As String, ByVal auth_id As String, _
                                  ByVal auth_catalog As String, ByVal auth_tag As String) As Data.DataTable

    Dim table As New Data.DataTable("similarity")

    table.Columns.Add("authid", GetType(String))
    table.Columns.Add("authcatalog", GetType(String))
    table.Columns.Add("authheading", GetType(String))
    table.Columns.Add("authstatus", GetType(String))

    Dim auth_heading As String = FCCV.ConvertToAuthHeading(auth_catalog, auth_type, auth_tag)
    strSQL = "select authid, authviewcatalog, authviewopac, authstatus from LIB_AUTHMAIN"
    ' Escapes inline: spaces are removed, quotes are doubled, then the text is lower-cased,
    ' matching the other queries.
    strSQL &= " where replace(lower(authviewopac),' ','') = '" & auth_heading.Replace(" ", "").Replace("'", "''").ToString.ToLower & "' "
    strSQL &= " and authid <> '" & EscapeSql(auth_id) & "' and typeid = '" & EscapeSql(auth_type) & "'"
    ' Any status other than 0 or 3 counts here, so this filter differs from the 1-or-2 filter in
    ' Get_Repeatable.
    strSQL &= " and authstatus not in (0,3)"
    Dim ic As New DbExecute
    table = ic.GetRows(strSQL)
    Return table
  End Function


End Class
