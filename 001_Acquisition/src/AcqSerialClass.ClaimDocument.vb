' Gathers the data for a vendor claim letter and looks up existing identifiers for a bibliographic
' record. QueryJClaimDoc joins serial check-ins, holdings, bibliographic and acquisition rows with
' the letter template for one vendor at the configured location. It then adds a server date column
' and puts the location name into each letter body. The three checkRepeat functions each run a
' single-value lookup and return the id found or an empty string. Each method writes its SQL into
' the class member strSQL just before running it.
Partial Public Class AcqSerialClass
    Public Function QueryJClaimDoc(ByVal vdid As String, ByVal docname As String, doctype As Integer) As DataTable
        Dim oData As New DataTable
        Dim DbExecute As New BelsaVik.Database.DbExecute
        Try
            Dim location As String
            ' Only the vendor name fallback order and the address column (English under the Thai
            ' column's name, which the letter reads) differ between the branches; the rest of the
            ' SQL must stay identical in both.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct nvl(c.vdnameeng,c.vdnameth) as vdname,c.VDCONTECTPERSON,c.VDADDRENG as VDADDRTH,c.VDPOSTCODE,c.VDPROVINCE,"
                strSQL &= " d.langcode, b.locationid,a.holdingid, a.tagline , i.vdid,d.title,d.isbn,"
                strSQL &= " dd.docname,dd.subject,dd.body,dd.footer,dd.patron,dd.position,"
                ' The inner alias a hides the outer check-in alias, so hcount counts the check-in
                ' rows for the current outer holding that pass the same status filter. If
                ' d.publisherid differs from c.vdid, the subquery yields no group, and hcount
                ' comes back null rather than 0.
                strSQL &= " (select count(a.holdingid)"
                strSQL &= " from lib_srlcheckin a"
                strSQL &= " where b.holdingid = a.holdingid"
                strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
                strSQL &= " and e.bibid              = d.bibid"
                strSQL &= "  and b.bibid              = e.bibid"
                strSQL &= " and substr(b.leader,6,1)<>'d'"
                strSQL &= " And b.locationid = " & BelsaVik.Library.LibConfig.LocationID
                strSQL &= " And d.publisherid = c.vdid"
                strSQL &= " group by a.holdingid"
                strSQL &= " ) As hcount"
                strSQL &= " from lib_srlcheckin a,"
                strSQL &= " lib_srlmarcholding b,"
                strSQL &= " lib_bibinfo e,"
                strSQL &= " lib_acqbib d,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqvendor c,"
                strSQL &= " lib_acqdocumenttemplate dd"
                strSQL &= " where b.holdingid = a.holdingid"
                strSQL &= " And a.checkstatus Not   In('29','46','47','48','49')"
                strSQL &= " and d.acqbibid           =i.acqbibid"
                strSQL &= " and e.bibid              = d.bibid"
                strSQL &= " and b.bibid              = e.bibid"
                ' Oracle substr is 1-based, so this tests MARC Leader/05 (record status). Holdings
                ' whose status is 'd' are left out.
                strSQL &= " and substr(b.leader,6,1)<>'d'"
                strSQL &= " and b.locationid         =" & BelsaVik.Library.LibConfig.LocationID
                ' Single quotes are doubled so the value stays inside the literal. For example,
                ' O'Neil is sent as 'O''Neil'.
                strSQL &= " and i.vdid='" & Replace(vdid, "'", "''") & "'"
                strSQL &= " and i.vdid               =c.vdid"
                strSQL &= " and dd.docabb ='" & Replace(docname, "'", "''") & "'"
                ' doctype is an Integer, so it is appended without quotes, while the two string
                ' filters above are quoted.
                strSQL &= " and dd.doctype=" & doctype
                strSQL &= " and dd.locationid=" & BelsaVik.Library.LibConfig.LocationID
                strSQL &= " order by vdname"

            Else
                strSQL = "select distinct nvl(c.vdnameth,c.vdnameeng) as vdname,c.VDCONTECTPERSON,c.VDADDRTH,c.VDPOSTCODE,c.VDPROVINCE,"
                strSQL &= " d.langcode, b.locationid,a.holdingid, a.tagline , i.vdid,d.title,d.isbn,"
                strSQL &= " dd.docname,dd.subject,dd.body,dd.footer,dd.patron,dd.position,"
                strSQL &= " (select count(a.holdingid)"
                strSQL &= " from lib_srlcheckin a"
                strSQL &= " where b.holdingid = a.holdingid"
                strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
                strSQL &= " and e.bibid              = d.bibid"
                strSQL &= "  and b.bibid              = e.bibid"
                strSQL &= " and substr(b.leader,6,1)<>'d'"
                strSQL &= " and b.locationid         = " & BelsaVik.Library.LibConfig.LocationID
                strSQL &= " and d.publisherid        =c.vdid"
                strSQL &= " group by a.holdingid"
                strSQL &= " ) as hcount"
                strSQL &= " from lib_srlcheckin a,"
                strSQL &= " lib_srlmarcholding b,"
                strSQL &= " lib_bibinfo e,"
                strSQL &= " lib_acqbib d,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqvendor c,"
                strSQL &= " lib_acqdocumenttemplate dd"
                strSQL &= " where b.holdingid = a.holdingid"
                strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
                strSQL &= " and d.acqbibid           =i.acqbibid"
                strSQL &= " and e.bibid              = d.bibid"
                strSQL &= " and b.bibid              = e.bibid"
                strSQL &= " and substr(b.leader,6,1)<>'d'"
                strSQL &= " and b.locationid         =" & BelsaVik.Library.LibConfig.LocationID
                strSQL &= " and i.vdid='" & Replace(vdid, "'", "''") & "'"
                strSQL &= " and i.vdid               =c.vdid"
                strSQL &= " and dd.docabb ='" & Replace(docname, "'", "''") & "'"
                strSQL &= " and dd.doctype=" & doctype
                strSQL &= " and dd.locationid=" & BelsaVik.Library.LibConfig.LocationID
                strSQL &= " order by vdname"
            End If
            ' The location name is looked up once, before the query. Every row's body reuses it at
            ' the placeholder replacement below.
            location = objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)

            oData = DbExecute.GetRows(strSQL)
            ' Only an empty error string counts as success. On a database error, or when the Catch
            ' runs, execution reaches End Function, and the caller receives Nothing.
            If DbExecute.GetError = "" Then
                ' The column is added before the row check, so a returned table always carries
                ' serverdate.
                oData.Columns.Add("serverdate", GetType(String))
                ' An empty result returns Nothing rather than an empty table, so callers must test
                ' for Nothing, not for zero rows.
                If oData Is Nothing OrElse oData.Rows.Count = 0 Then
                    Return Nothing
                Else
                    With oData
                        For i As Integer = 0 To oData.Rows.Count - 1
                            ' The culture test and the server date call are repeated for each row.
                            ' English rows pass the yyyyMMdd value through to_ShortDate, and other
                            ' rows go through ConvertLongDate with the second argument True.
                            If (BelsaVik.LocalSettings.Default.SysCulture.ToString = "en") Then
                                .Rows(i).Item("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
                            Else
                                .Rows(i).Item("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            ' Replaces every [LOCATIONNAME] token in the template body with the
                            ' name fetched earlier. A body without the token is left unchanged.
                            .Rows(i).Item("body") = Replace((.Rows(i).Item("body").ToString), "[LOCATIONNAME]", location)
                        Next
                    End With
                    Return oData
                End If
            End If
        Catch ex As Exception

        End Try
    End Function
    Public Function checkRepeatBibIDHolding(bibid As String, locationid As String) As String
        Dim DbExecute As New BelsaVik.Database.DbExecute
        Dim holdingid As String = ""
        Try
            ' Both values are compared as quoted strings, with their single quotes doubled.
            strSQL = "select holdingid from lib_srlmarcholding where bibid='" & Replace(bibid, "'", "''") & "' and locationid='" & Replace(locationid, "'", "''") & "'"
            holdingid = DbExecute.GetResult(strSQL)

            ' An empty string signals that this bib has no holding at the location. Callers
            ' compare against "" rather than Nothing.
            If holdingid <> "" Then Return holdingid Else Return ""
        Catch ex As Exception
            ' A bare Throw rethrows the exception with its original stack trace. Failures reach
            ' the caller instead of looking like "not found".
            Throw

        End Try
    End Function
    Public Function checkRepeatBibIDinAcq(ByVal bibid As String) As String
        Dim DbExecute As New BelsaVik.Database.DbExecute
        Dim acqbibid As String = ""
        Try
            ' The trailing space inside the string has no effect on the match.
            strSQL = "select acqbibid from lib_acqbib where bibid='" & Replace(bibid, "'", "''") & "' "

            acqbibid = DbExecute.GetResult(strSQL)

            ' An empty string means the bib has no acquisition record yet.
            If acqbibid <> "" Then Return acqbibid Else Return ""
        Catch ex As Exception
            Throw

        End Try
    End Function
    Public Function checkRepeatAcqitemidInAcq(ByVal acqbibid As String) As String
        Dim DbExecute As New BelsaVik.Database.DbExecute
        Dim acqitemid As String = ""
        Try
            ' Looks up the items for an acquisition bib. What is returned when several items match
            ' depends on GetResult.
            strSQL = "select acqitemid from lib_acqitem where acqbibid='" & Replace(acqbibid, "'", "''") & "'"

            acqitemid = DbExecute.GetResult(strSQL)

            ' An empty string means the acquisition bib has no item row. Errors are rethrown
            ' below, just as in the other checkRepeat functions.
            If acqitemid <> "" Then Return acqitemid Else Return ""
        Catch ex As Exception
            Throw

        End Try
    End Function
End Class
