' Lets a calling module open this form as an authority picker through the ItfLinkAuth interface
' and read the chosen authority back. getForm first configures the form from the bibliographic
' tag, then stores the caller's values and returns the form itself. With no tag it fills a list of
' selectable link types; with a tag it looks up the single authority tag and type linked to it.
' After the form is used, the caller reads the Return_* fields through the read-only properties,
' two of which change the stored value as they read it.
Imports Oracle.ManagedDataAccess.Client
imports BelsaVik.Database

Partial Public NotInheritable Class AuthFrmUCLink
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfLinkAuth

    Public Function getForm(ByVal bib_tag As String, ByVal auth_data As String, ByVal type_id As String, ByVal auth_id As String, ByVal flag As String, ByVal form_type As String) As Form Implements BelsaVik.ItfLinkAuth.getForm
        ' CheckAuthorityTag runs before the assignments below, so it sees whatever AuthFlag
        ' already held, and the AuthType it loads from the database is then overwritten by
        ' type_id.
        CheckAuthorityTag(bib_tag)
        Me.AuthID = auth_id
        AuthType = type_id
        Return_Auth_Data = auth_data
        AuthFlag = flag
        FormType = form_type
        Return Me
    End Function
    Public ReadOnly Property ReturnAuth() As String Implements BelsaVik.ItfLinkAuth.ReturnAuth
        Get
            ' Null or blank data gives an empty string. One trailing period is removed from the
            ' field itself before trimming, so "Smith, John." becomes "Smith, John" while "Smith,
            ' John. " keeps its period.
            If Return_Auth_Data Is Nothing OrElse Return_Auth_Data.Trim.Length = 0 Then Return ""
            If Return_Auth_Data.Substring(Return_Auth_Data.Length - 1, 1).ToString = "." Then
                Return_Auth_Data = Return_Auth_Data.Substring(0, Return_Auth_Data.Length - 1).ToString
            End If
            Return Trim(Return_Auth_Data)
        End Get
    End Property
    Public ReadOnly Property ReturnAuthID() As String Implements BelsaVik.ItfLinkAuth.ReturnAuthID
        Get
            ' Any source other than "local" clears the stored ID itself, not just the returned
            ' value.
            If SourceFlag <> "local" Then Return_Auth_ID = ""
            Return Return_Auth_ID
        End Get
    End Property
    Public ReadOnly Property ReturnAuthTag() As String Implements BelsaVik.ItfLinkAuth.ReturnAuthTag
        Get
            Return Return_Auth_Tag
        End Get
    End Property
    Public ReadOnly Property ReturnAuthHeading() As String Implements BelsaVik.ItfLinkAuth.ReturnAuthHeading
        Get
            Return Return_Auth_Heading
        End Get
    End Property
    Public ReadOnly Property ReturnAuthIndc1() As String Implements BelsaVik.ItfLinkAuth.ReturnAuthIndc1
        Get
            Return Return_Indc1
        End Get
    End Property
    Public ReadOnly Property ReturnAuthIndc2() As String Implements BelsaVik.ItfLinkAuth.ReturnAuthIndc2
        Get
            Return Return_Indc2
        End Get
    End Property

    ''' <summary>
    ''' With an empty tag the user chooses the link type from ToolStripSource; otherwise the tag
    ''' alone decides the authority tag and type and the window title.
    ''' </summary>
    Friend Sub CheckAuthorityTag(bib_tag As String)
        If bib_tag = "" Then
            tspSubjectType.Visible = True
            ToolStripSource.Visible = False
            Select Case AuthFlag
                Case "BIB"
                    Dim X As System.Collections.IEnumerator
                    Dim DtAuth As DataTable
                    Dim DbExecute As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute
                    Dim SQLParamList As List(Of BelsaVik.Database.SQLParam) = New List(Of BelsaVik.Database.SQLParam)
                    strSQL = "SELECT a.TAGDETAILENG, b.BIBTAG "
                    strSQL += " From LIB_AUTHLINKTYPE a, LIB_AUTHLINKTYPEBIB b "
                    strSQL += " WHERE  b.LNKTYPEID = a.LNKTYPEID"
                    strSQL += " and TYPEID =:TypeID"
                    strSQL += " order by a.TAGDETAILENG ASC "
                    ' Only link types for type ID "2" are listed; each TAGDETAILENG text is both
                    ' the menu entry and the HtAuthType key that maps back to its bibliographic
                    ' tag.
                    SQLParamList.Add(New BelsaVik.Database.SQLParam(":TypeID", "2", OracleDbType.Varchar2, 100))
                    DtAuth = DbExecute.GetRows(strSQL, SQLParamList.ToArray)
                    With DtAuth
                        X = .Rows.GetEnumerator
                        Do While X.MoveNext
                            Dim r As DataRow
                            r = CType(X.Current, DataRow)
                            With r
                                HtAuthType.Add(.Item("TAGDETAILENG").ToString, .Item("BIBTAG").ToString) 'set key authority type
                                Me.ToolStripSource.Items.Add(.Item("TAGDETAILENG").ToString)
                            End With
                        Loop
                    End With
                ' The JN flag, like any flag other than BIB, leaves the source list empty.
                Case "JN"
            End Select
        Else
            Dim DbExecute As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute
            Dim SQLParamList As List(Of BelsaVik.Database.SQLParam) = New List(Of BelsaVik.Database.SQLParam)

            Dim StrSQL As String = ""
            StrSQL = "select a.tagid, a.typeid, c.TAGNAME, d.TYPENAMEENG"
            StrSQL += " from LIB_AUTHLINKTYPE a, LIB_AUTHLINKTYPEBIB b, LIB_AUTHTAG c, LIB_AUTHTYPE d "
            StrSQL += " where b.bibtag =:BibTagId and a.lnktypeid = b.lnktypeid and a.TAGID = c.TAGID and a.TYPEID = d.TYPEID "
            SQLParamList.Add(New BelsaVik.Database.SQLParam(":BibTagId", bib_tag, OracleDbType.Varchar2, 100))
            Dim DT As DataTable = Nothing
            If StrSQL <> "" Then
                DT = DbExecute.GetRows(StrSQL, SQLParamList.ToArray)
                ' Only the first matching row is used; a tag with no link row leaves the table
                ' empty and Rows(0) raises an exception.
                AuthTag = DT.Rows(0).Item("tagid").ToString()
                AuthTagName = DT.Rows(0).Item("TAGNAME").ToString()
                AuthType = DT.Rows(0).Item("typeid").ToString()
                AuthTYpeName = DT.Rows(0).Item("TYPENAMEENG").ToString()
                ' For example, type name "Name" and tag name "Heading" give the title "Search
                ' authority: Name: Heading".
                Me.Text = "Search authority: " & AuthTYpeName & ": " & AuthTagName
            End If
        End If
    End Sub
End Class
