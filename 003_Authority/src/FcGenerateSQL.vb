''' <summary>
''' Builds Oracle SQL text for authority headings, their see-also and accessory lines, templates,
''' and the bibliographic and article records they control. No method here runs a query; each one
''' writes a statement into the shared strSQL field and returns it for the caller to execute. String
''' arguments go in as quoted literals after QuoteText doubles their single quotes, while a few
''' queries use named bind variables that the caller must supply. SQLUpdateUnDefineRec and
''' SQLUpdateSeeStatusToMainHeading set and clear the same SEEID/SEESTATUS link, and
''' SQLSelectUnuseRecord reads the records that link points back to.
''' </summary>
Public Class FcGenerateSQL
    ''' <summary>
    ''' Every builder overwrites this field before returning it, so it holds only the most recently
    ''' built statement and carries nothing from one call to the next.
    ''' </summary>
    Dim strSQL As String
    Public Sub New()

    End Sub
#Region "SQLMain"
    Public Function SQLGetListAuthMainTag() As String
        ' Rows are grouped by TYPEID and then by TAGID within each type, so all tags of one
        ' authority type come back together.
        strSQL = "select TAGID, TAGDETAILTHAI, TAGDETAILENG, TYPEID" & _
                    " from LIB_AUTHLINKTYPE" & _
                    " order by TYPEID, TAGID ASC"
        Return strSQL
    End Function
    Public Function SQLGetAuthorityType() As String
        strSQL = "select TYPEID,TYPENAMETHAI, TYPENAMEENG" & _
                    " from LIB_AUTHTYPE" & _
                    " order by TYPEID asc"
        Return strSQL
    End Function
    Public Function SQLGetAuthorityLang() As String
        ' Only languages whose AUTHFLAG is '1' are returned; other languages are left out of
        ' authority language choices.
        strSQL = "select LANGCODE,LANGNAMETHAI, LANGNAMEENG" & _
                    " from LIB_LANGUAGE" & _
                    " where AUTHFLAG = '1'" & _
                    " order by LANGCODE asc"
        Return strSQL
    End Function
    Public Function SQLGetAllAuthorityTemplate(ByVal template_type_id As String) As String
        ' The left join keeps templates that have no default row, and decode turns a missing
        ' default into 'N' and a present one into 'Y'. The ORDER BY key puts defaults first: a
        ' default named "Zeta" gives '0zeta' and a non-default "Alpha" gives '1alpha', and '0zeta'
        ' sorts before '1alpha'. The caller must bind :OwnerID and :LocationID, and a row shows
        ' when the template is owned by that user or shared.
        strSQL = "select a.templateid, a.templatename, decode(b.templateid, null, 'N', 'Y') isdefault, a.ownerid, a.shared " & _
                 "from lib_template a left join lib_templatedefault b on a.templateid=b.templateid " & _
                 "where a.templatetype='" & QuoteText(template_type_id) & "' and (a.ownerid=:OwnerID or a.shared='Y') and a.locationid=:LocationID " & _
                 "order by decode(b.templateid, null, '1', '0')||lower(a.templatename) "
        Return strSQL
    End Function

#End Region

#Region "SQLSelectAuthData"
    Public Function SQLSelectAuthMainData(ByVal auth_id As String) As String
        ' The comma join with a.TYPEID = b.TYPEID means a main record is returned only if its
        ' TYPEID exists in LIB_AUTHTYPE, and it then comes back with that type's names.
        strSQL = "select a.AUTHID, a.TYPEID, a.LEADER,a.AUTHTAG, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC,a.AUTHSTATUS, a.SEESTATUS, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHINDC1, a.AUTHINDC2, a.AUTHLANG, a.SEEID, a.SEEALSOSTATUS, a.LINKLANGSTATUS, a.COMPLEXRELATIONSTATUS, a.HEADINGSTATUS" & _
                  " from LIB_AUTHMAIN a, LIB_AUTHTYPE b" & _
                  " where a.TYPEID = b.TYPEID" & _
                  " and a.AUTHID = '" & QuoteText(auth_id) & "'" & _
                  " order by AUTHID ASC"
        Return strSQL
    End Function
    Public Function SQLSelectAuthAccessory(ByVal auth_id As String) As String
        strSQL = "select ACCID, ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM" & _
                  " from LIB_AUTHACCESSORY" & _
                  " where AUTHID = '" & QuoteText(auth_id) & "'" & _
                  " order by AUTHID "
        Return strSQL
    End Function
#End Region


#Region "SQLSelectSeeAuth"
    '-----------------------------------------------------------------------------------------------
    Public Function SQLSelectUnuseRecord(ByVal auth_id As String) As String
        ' Finds the records whose SEEID equals the given id, which are the rows
        ' SQLUpdateUnDefineRec linked to that heading.
        strSQL = "select AUTHID, AUTHTAG, AUTHVIEWCATALOG, AUTHINDC1, AUTHINDC2  " & _
                  " from LIB_AUTHMAIN where SEEID = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
    Public Function SQLSelectSeeAlso(ByVal auth_id As String) As String
        strSQL = "select REFID, REFTAG, REFINDC1, REFINDC2, REFCONTENT, LINENUM" & _
                  " from LIB_AUTHSEEALSO" & _
                  " where AUTHID = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
    Public Function SQLGetAuthRecControled(ByVal auth_id As String) As String
        ' Returns the headings listed under the given id in LIB_AUTHSUBDIVISIONCONTROL, skipping
        ' any with AUTHSTATUS '3', ordered by their OPAC text.
        strSQL = " select AUTHID, AUTHVIEWOPAC, AUTHVIEWCATALOG, AUTHTAG" & _
                  " from LIB_AUTHMAIN" & _
                  " where AUTHID in (select AUTHID from LIB_AUTHSUBDIVISIONCONTROL where SUBDIVISIONID = '" & QuoteText(auth_id) & "')" & _
                  " and AUTHSTATUS <> '3'" & _
                  " order by AUTHVIEWOPAC ASC"
        Return strSQL
    End Function
    Public Function SQLGetMHControled(ByVal auth_id As String) As String
        ' This has the same shape as SQLGetAuthRecControled, but the ids come from the CPID column
        ' of LIB_AUTHHEADINGCONTROL rows whose MHID is the given id.
        strSQL = " select AUTHID, AUTHVIEWOPAC, AUTHVIEWCATALOG, AUTHTAG" & _
                  " from LIB_AUTHMAIN" & _
                  " where AUTHID in (select CPID from LIB_AUTHHEADINGCONTROL where MHID = '" & QuoteText(auth_id) & "')" & _
                  " and AUTHSTATUS <> '3'" & _
                  " order by AUTHVIEWOPAC ASC"
        Return strSQL
    End Function
    Public Function SQLGetBibRecContronBySubdv(ByVal auth_id As String) As String
        ' DISTINCT applies to the whole selected row, not only to bibid, despite the parentheses.
        ' A bib linked through two authorities under the same subdivision therefore appears once
        ' for each authid.
        strSQL = "select distinct(a.bibid), a.bibtitle, a.authid " & _
                 " from view_linkbib a, (select authid from lib_authsubdivisioncontrol where subdivisionid = '" & QuoteText(auth_id) & "') b" & _
                 " where a.authid = b.authid " & _
                 " order by a.bibid asc"

        Return strSQL
    End Function

    Public Function SQLGetArticleControlBySubdv(ByVal auth_id As String) As String
        ' This mirrors SQLGetBibRecContronBySubdv for articles, with the same row-level DISTINCT,
        ' and it aliases articletitle as title.
        strSQL = "select distinct(a.jmarcid), a.articletitle as title, a.authid " & _
                 " from view_linkarticle a, (select authid from lib_authsubdivisioncontrol where subdivisionid = '" & QuoteText(auth_id) & "') b" & _
                 " where a.authid = b.authid " & _
                 " order by a.jmarcid asc"
        Return strSQL
    End Function

    Public Function SQLGetBibControledByAuth(ByVal auth_id As String) As String
        strSQL = "select BIBID, BIBTITLE, AUTHID" & _
                  " from VIEW_LINKBIB " & _
                  " where AUTHID = '" & QuoteText(auth_id) & "'" & _
                  " order by BIBTITLE ASC"
        Return strSQL
    End Function
    Public Function SQLGetBibControledByAuthBelongMH(ByVal auth_id As String) As String
        ' The third column is the CPID each bib was reached through, so one bib can appear once
        ' per controlled CPID under the MHID.
        strSQL = "SELECT a.BIBID, a.BIBTITLE, b.CPID " & _
                  " FROM VIEW_LINKBIB a, (SELECT CPID FROM LIB_AUTHHEADINGCONTROL WHERE MHID = '" & QuoteText(auth_id) & "') b" & _
                  " WHERE a.AUTHID = b.CPID" & _
                  " order by a.BIBTITLE ASC"
        Return strSQL
    End Function
    Public Function SQLGetArticleControlByAuth(ByVal auth_id As String) As String
        ' The titles come from LIB_SRLJFILTER, matched on JMARCID to the article links of the
        ' given authority in VIEW_LINKJN.
        strSQL = "select a.JMARCID, a.TITLE,  b.AUTHID" & _
                 " from LIB_SRLJFILTER a, VIEW_LINKJN b" & _
                 " where b.AUTHID = '" & QuoteText(auth_id) & "' " & _
                 " and a.JMARCID = b.JMARCID" & _
                 " order by a.TITLE ASC"
        Return strSQL
    End Function
    Public Function SQLGetArticleControlByAuthBelongMH(ByVal auth_id As String) As String
        strSQL = "SELECT a.JMARCID, a.ARTICLETITLE, b.CPID " & _
                  " FROM VIEW_LINKARTICLE a, (SELECT CPID FROM LIB_AUTHHEADINGCONTROL WHERE MHID = '" & QuoteText(auth_id) & "') b" & _
                  " WHERE a.AUTHID = b.CPID" & _
                  " order by a.ARTICLETITLE ASC"
        Return strSQL
    End Function
    Public Function SQLGetSimilarityRecInType(ByVal auth_id As String, _
                                              ByVal type_id As String, _
                                              ByVal view_opac As String) As String
        ' Lowercases and removes spaces on both sides before comparing. For example, an argument
        ' "Thai History" becomes 'thaihistory' and matches a stored "THAI  HISTORY". The record
        ' itself is excluded, and only status '1' or '2' in the same TYPEID can match. A Nothing
        ' view_opac throws before QuoteText is reached.
        strSQL = " select authviewcatalog, authviewopac, authid, authtag, HEADINGSTATUS" & _
                 " from lib_authmain" & _
                 " where authid <> '" & QuoteText(auth_id) & "'" & _
                 " and authstatus in ('1','2') " & _
                 " and TYPEID = '" & QuoteText(type_id) & "'" & _
                 " and lower(replace(authviewopac,' ','')) = '" & QuoteText(view_opac.ToLower.Replace(" ", "")) & "'" & _
                 " order by authviewcatalog asc"
        Return strSQL
    End Function
#End Region

#Region "SQLGetTemplate"
    Public Function SQLGetAuthDefaultTemplateData(ByVal template_id As String) As String
        ' The template_id argument is not used here; the caller must bind both :DTempID and
        ' :LTempID. The second branch adds one row with tagid 'ldr', empty indicators, the
        ' template's leader in the subfield column and require 1, and UNION ALL keeps every row
        ' without removing duplicates.
        strSQL = "select tagid, indicator1, indicator2, subfield, require from lib_templatedata where templateid=:DTempID " & _
            "union all " & _
            "select 'ldr', '', '', leader, 1 from lib_template where templateid=:LTempID "
        Return strSQL
    End Function
    Public Function SQLGetAuthDefaultTemplateLink(ByVal template_id As String) As String
        strSQL = "select templateid, authtype, authtag " & _
                 " from lib_templatelinkauth" & _
                 " where templateid = '" & QuoteText(template_id) & "'"
        Return strSQL
    End Function
#End Region

#Region "Function Update"

    Public Function SQLGetRefID(ByVal auth_type As String, _
                                ByVal auth_catalog As String, _
                                ByVal auth_tag As String, _
                                ByVal see_status As String) As String
        ' Matches headings ignoring case and spaces. For example, a catalog "Art  History" becomes
        ' 'arthistory' in VB, and SQL turns a stored "ART HISTORY" into the same text. Type and
        ' tag must match exactly.
        strSQL = "Select authid from LIB_AUTHMAIN" & _
                 " where replace(lower(authviewcatalog),' ','') = '" & QuoteText(auth_catalog.Replace(" ", "").ToLower) & "' " & _
                 " and typeid = '" & QuoteText(auth_type) & "'" & _
                 " and authtag = '" & QuoteText(auth_tag) & "'"
        Return strSQL
    End Function

    Public Function SQLUpdateSeeStatusToMainHeading(ByVal auth_id As String) As String
        ' Sets SEESTATUS back to '0' and clears the SEEID that SQLUpdateUnDefineRec sets.
        strSQL = "update lib_authmain" & _
                 " set seestatus = '0', seeid = null " & _
                 " where authid = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
    Public Function SQLDeleteAuthAccessory(ByVal auth_id As String) As String
        strSQL = "delete from LIB_AUTHACCESSORY" & _
                 " where authid = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
    Public Function SQLDeleteSeeAlso(ByVal auth_id As String) As String
        strSQL = "delete from LIB_AUTHSEEALSO" & _
                  " where authid = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
    Public Function SQLUpdateUnDefineRec(ByVal auth_id As String, _
                                         ByVal unf_id As String) As String
        ' The argument order matters: the row updated is unf_id, and it is pointed at auth_id with
        ' SEESTATUS '1'.
        strSQL = "update lib_authmain" & _
                 " set seeid = '" & QuoteText(auth_id) & "', SEESTATUS = '1' " & _
                 " where authid = '" & QuoteText(unf_id) & "'"
        Return strSQL
    End Function
    Public Function SQLInsertSeeAlso(ByVal auth_id As String, _
                                    ByVal ref_id As String, _
                                    ByVal ref_tag As String, _
                                    ByVal ref_indc1 As String, _
                                    ByVal ref_indc2 As String, _
                                    ByVal ref_content As String, _
                                    ByVal line_num As String, _
                                    ByVal ref_symbol As String) As String
        ' Each field except ref_content goes through QuoteText, so a Nothing value there becomes
        ' ''. ref_content is escaped inline, so a Nothing value throws instead. LINENUM is written
        ' as a quoted literal.
        strSQL = "insert into LIB_AUTHSEEALSO(AUTHID,REFID, REFTAG, REFINDC1, REFINDC2, REFCONTENT, LINENUM, REFSYMBOL)" & _
                 " values('" & QuoteText(auth_id) & "'," & _
                 " '" & QuoteText(ref_id) & "'," & _
                 " '" & QuoteText(ref_tag) & "'," & _
                 " '" & QuoteText(ref_indc1) & "'," & _
                 " '" & QuoteText(ref_indc2) & "'," & _
                 " '" & ref_content.Replace("'", "''").ToString & "'," & _
                 " '" & QuoteText(line_num) & "'," & _
                 " '" & QuoteText(ref_symbol) & "')"
        Return strSQL
    End Function
    Public Function SQLDeleteSeeAlsoSpecific(ByVal auth_id As String, ByVal ref_id As String) As String
        strSQL = "delete from LIB_AUTHSEEALSO" & _
                  " where AUTHID = '" & QuoteText(auth_id) & "'" & _
                  " and REFID = '" & QuoteText(ref_id) & "'"
        Return strSQL
    End Function
    Public Function SQLSelectLineNum(ByVal auth_id As String) As String
        strSQL = "select nvl(max(ACCLINENUM),'0') as a from LIB_AUTHACCESSORY" & _
                  " where AUTHID = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
    Public Function SQLUpdateSeeAlsoStatus(ByVal auth_id As String) As String
        strSQL = "update LIB_AUTHMAIN " & _
                  " set SEEALSOSTATUS = '1'" & _
                  " where AUTHID = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
    Public Function SQLUpdateLinkLangStatus(ByVal auth_id As String) As String
        strSQL = "update LIB_AUTHMAIN " & _
                  " set LINKLANGSTATUS = '1'" & _
                  " where AUTHID = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
    Public Function SQLInsertAccessory(ByVal tag_id As String, _
                                       ByVal indc1 As String, _
                                       ByVal indc2 As String, _
                                       ByVal content As String, _
                                       ByVal line_num As String, _
                                       ByVal auth_id As String) As String
        ' content is escaped inline with Replace rather than QuoteText, so a Nothing content
        ' throws while the other Nothing fields become ''.
        strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)" & _
                  " values ('" & QuoteText(tag_id) & "', " & _
                  " '" & QuoteText(indc1) & "', " & _
                  " '" & QuoteText(indc2) & "', " & _
                  " '" & content.Replace("'", "''").ToString & "', " & _
                  " '" & QuoteText(line_num) & "', " & _
                  " '" & QuoteText(auth_id) & "')"
        Return strSQL
    End Function
    Public Function SQLUpdateMainRec(ByVal view_opac As String, _
                                ByVal view_catalog As String, _
                                ByVal view_index As String, _
                                ByVal auth_lang As String, _
                                ByVal leader As String, _
                                ByVal see_also_st As String, _
                                ByVal auth_st As String, _
                                ByVal see_st As String, _
                                ByVal auth_id As String, _
                                ByVal link_lang_st As Integer, _
                                ByVal complex_ref_st As Integer, _
                                ByVal indc1 As String, _
                                ByVal indc2 As String) As String

        ' The three view texts are escaped inline, so any of them being Nothing throws. The
        ' Integer flags are concatenated as text inside quotes, so link_lang_st = 1 is written as
        ' '1'.
        strSQL = "update LIB_AUTHMAIN" & _
                          " set authviewopac = '" & view_opac.Replace("'", "''").ToString & "'" & _
                          " , authviewcatalog = '" & view_catalog.Replace("'", "''").ToString & "'" & _
                          " , authviewindex = '" & view_index.Replace("'", "''").ToString & "'" & _
                          " , authlang = '" & QuoteText(auth_lang) & "'" & _
                          " , leader = '" & QuoteText(leader) & "'" & _
                          " , seealsostatus = '" & QuoteText(see_also_st) & "'" & _
                          " , authstatus = '" & QuoteText(auth_st) & "'" & _
                          " , seestatus = '" & QuoteText(see_st) & "'" & _
                          " , LINKLANGSTATUS = '" & link_lang_st & "'" & _
                          " , COMPLEXRELATIONSTATUS = '" & complex_ref_st & "'" & _
                          " , AUTHINDC1 = '" & QuoteText(indc1) & "'" & _
                          " , AUTHINDC2 = '" & QuoteText(indc2) & "'" & _
                          " where authid = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function

    Public Function SQLGetDefinedHeading(ByVal see_id As String) As String
        strSQL = "select AUTHVIEWCATALOG, TYPEID, AUTHTAG from LIB_AUTHMAIN" & _
                 " where authid = '" & QuoteText(see_id) & "' "
        Return strSQL
    End Function

    Public Function SQLDeleteHoldAuth(ByVal auth_id As String) As String
        ' Deletes the LIB_BIBHANDLE rows whose bibid equals the given id.
        strSQL = "delete from LIB_BIBHANDLE where bibid = '" & QuoteText(auth_id) & "'"
        Return strSQL
    End Function
#End Region

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal; for example,
    ''' it's becomes it''s.
    ''' </summary>
    Private Function QuoteText(ByVal value As String) As String
        ' A Nothing value becomes an empty string, so the statement gets '' instead of failing on
        ' the Replace call.
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

End Class
