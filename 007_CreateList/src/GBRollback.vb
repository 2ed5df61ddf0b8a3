' Loads one lib_gb record by its ID when constructed, joining its field, table and command names,
' and copies the first matching row into the public string fields. It then checks whether that
' record may be rolled back: EnableRollback is True only when no other not-rolled-back lib_gb
' record on the same field has a later date or time. The constructor calls GetGBProperties, which
' sets gbfield, gbdate and gbtime before ISEnableRollback binds them. Database errors are stored
' in Errmsg instead of being thrown.
Imports BelsaVik
Imports ODP = Oracle.ManagedDataAccess.Client

Public Class GBRollback
    ''' <summary>
    ''' Both queries write into this one field, so each overwrites the other's text.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Used as the second part of the dotted error codes, e.g. 11.20.1.1.
    ''' </summary>
    Private Const Formid As Integer = 20
    Private _gbid As String
    Public gbdate, gbtime, gbfield, gbtablefieldname, gbtablename, gbfieldname, gbaction, gbactionname As String
    ''' <summary>
    ''' Stays False when the record is not found or either query fails.
    ''' </summary>
    Public EnableRollback As Boolean = False
    ''' <summary>
    ''' Holds the last error as a dotted code, a newline, then the database error text.
    ''' </summary>
    Private Errmsg As String = ""

    Public ReadOnly Property gbid As String
        Get
            Return _gbid
        End Get
    End Property


    Public Sub New(ByVal gbid_ As String)
        _gbid = gbid_
        ' Passes the gbid property, which already returns the value just stored in _gbid.
        GetGBProperties(gbid)
    End Sub

    Public Sub GetGBProperties(ByVal gbid As String)
        strSQL = " select lib_gb.gbdate, lib_gb.gbtime ,lib_gb.gbfield, lib_gb.gbaction ,"
        strSQL &= " lib_crltable.tablename ,LIB_CRLFIELD.TABLEFIELDNAME, LIB_CRLFIELD.LISTFIELDNAME, lib_gbcommand.CMDNAME"
        strSQL &= " from lib_gb left join lib_crltype on lib_gb.TYPEID = lib_crltype.TYPEID"
        strSQL &= " left join LIB_CRLFIELD on lib_gb.GBFIELD = LIB_CRLFIELD.FIELDID"
        strSQL &= " left join lib_crltable on LIB_CRLFIELD.tableid = lib_crltable.tableid "
        strSQL &= " left join lib_gbcommand on lib_gb.gbaction = lib_gbcommand.cmdid "
        ' A record whose GBROLLBACKST is not 0 is not found, so all public fields stay Nothing.
        strSQL &= " where lib_gb.GBROLLBACKST = 0"
        strSQL &= " and lib_gb.gbid = :gbid "
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New Database.SQLParam() {New Database.SQLParam(":gbid", gbid, ODP.OracleDbType.Varchar2, 100)})
        Dim s As String = db.GetError
        If s <> "" Then
            Errmsg = String.Format("{0}.{1}.{2}.{3}", "11", Formid, 1, "1") & vbNewLine & s
        Else
            ' Only the first row is read; with no rows the fields stay unset and EnableRollback
            ' stays False.
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.Rows(0)
                gbdate = dr("gbdate").ToString
                gbtime = dr("gbtime").ToString
                gbfield = dr("gbfield").ToString
                gbtablefieldname = dr("TABLEFIELDNAME").ToString
                gbtablename = dr("TABLENAME").ToString
                gbfieldname = dr("LISTFIELDNAME").ToString
                gbaction = dr("gbaction").ToString
                gbactionname = dr("cmdname").ToString
                ' This must run after gbfield, gbdate and gbtime are set, because the check query
                ' binds those three fields.
                EnableRollback = ISEnableRollback()
                dr = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' True only when the query succeeds and finds no rows.
    ''' </summary>
    Private Function ISEnableRollback() As Boolean
        Dim result As Boolean = False
        strSQL = " select gbid from lib_gb "
        strSQL &= " where gbfield = :gbfield "
        ' A record counts as later if its date is greater, or its date is equal and its time is
        ' greater. For example, an entry on the same date with a later time blocks rollback.
        strSQL &= " and (((gbdate > :gbdate1 ) or (gbdate = :gbdate2  and gbtime > :gbtime )) and GBROLLBACKST = 0)"
        Dim db As New Database.DbExecute
        ' The date is bound twice because the query uses two separate named placeholders for it.
        Dim dt As DataTable = db.GetRows(strSQL, New Database.SQLParam() {
                                         New Database.SQLParam(":gbfield", gbfield, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":gbdate1", gbdate, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":gbdate2", gbdate, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":gbtime", gbtime, ODP.OracleDbType.Varchar2, 100)})
        Dim s As String = db.GetError
        If s <> "" Then
            Errmsg = String.Format("{0}.{1}.{2}.{3}", "11", Formid, 2, "1") & vbNewLine & s
            ' A query failure is reported as False, which disables rollback.
            Return False
        Else
            If dt.Rows.Count = 0 Then
                result = True
            Else
                result = False
            End If
            Return result
        End If
    End Function

    ''' <summary>
    ''' Values start at 1 and go up by one, so ReplaceTextinSubfield is 17.
    ''' </summary>
    Friend Enum gbcommand
        Changefield = 1
        AddtoBeginVariableField
        AddtoEndVariableField
        ReplaceTextinVariableField
        ChangeField2
        Addtag
        Deletetag
        ChangeIndicator1
        ChangeIndicator2
        ChangeTagID
        ReplaceTagData
        AddSubfield
        DeleteSubfield
        AddtoBeginSubfield
        AddtoEndSubfield
        ReplaceSubfield
        ReplaceTextinSubfield
    End Enum


End Class
