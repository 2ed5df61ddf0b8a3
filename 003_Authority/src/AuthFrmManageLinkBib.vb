' Shows a dialog that links an authority link type, chosen through an authority type and a tag, to
' a bibliographic or article tag, and stores the pair in LIB_AUTHLINKTYPEBIB or LIB_AUTHLINKTYPEJN
' according to ManageType. The constructor stores the caller's values, fills the type combo,
' selects TypeID and fills the tag combo, and Load then prefills the fields in edit mode. The tag
' text is filled from the search dialog or looked up by pressing Enter. OK resolves LNKTYPEID,
' checks for duplicates, replaces the old row in edit mode and restores it if the insert fails,
' then reports success through ReturnStatus and DialogResult.
Imports BelsaVik.Database
Public Class AuthFrmManageLinkBib

    ''' <summary>
    ''' strSQL and dt are shared by every query method, and each query overwrites the previous
    ''' statement and result.
    ''' </summary>
    Private strSQL As String
    Private dt As DataTable

    ''' <summary>
    ''' ManageType "bib" uses LIB_AUTHLINKTYPEBIB and LIB_BIBTAG, and "article" uses
    ''' LIB_AUTHLINKTYPEJN and LIB_SRLJTAG; Flag is "insert" or "edit".
    ''' </summary>
    Dim ManageType As String = "Bib"
    Dim Flag As String = "insert"
    Dim TypeID As String = "0"
    ''' <summary>
    ''' In edit mode AuthLinkID and BibTag hold the original pairing, which OK deletes and, on a
    ''' failed insert, restores.
    ''' </summary>
    Dim AuthLinkID As String = ""

    Dim AuthTag As String = ""
    Dim BibTag As String = ""
    Dim BibTagDeatail As String = ""

    Dim Dt_AuthType As DataTable
    Dim Dt_AuthTag As DataTable
    ''' <summary>
    ''' Set to True only after the insert succeeds, and read by the caller through ReturnStatus.
    ''' </summary>
    Dim ReturnLinkBib As Boolean = False

    Public Sub New(ByVal manage_type As String, ByVal manage_flag As String, ByVal type_id As String, ByVal auth_link_id As String, ByVal auth_tag As String, ByVal bib_tag As String, ByVal bib_detail As String)

        InitializeComponent()

        ManageType = manage_type
        Flag = manage_flag
        TypeID = type_id
        AuthLinkID = auth_link_id

        AuthTag = auth_tag
        BibTag = bib_tag
        BibTagDeatail = bib_detail

        ' The type list is bound before SelectedValue is assigned, because a combo can only select
        ' a value that exists in its bound data; LoadAuthTag then reads TypeID to fetch the
        ' matching tags.
        LoadAuthType()
        Me.cmbAuthType.SelectedValue = TypeID
        LoadAuthTag()
    End Sub

    Public ReadOnly Property ReturnStatus() As Boolean
        Get
            Return ReturnLinkBib
        End Get
    End Property

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, so O'Neil becomes
    ''' O''Neil, and Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    Public Sub LoadAuthType()
        Dt_AuthType = New DataTable("Dt_AuthType")
        Dt_AuthType.Columns.Add("TYPEID", GetType(System.String))
        Dt_AuthType.Columns.Add("TYPENAME", GetType(System.String))
        ' The "0" row comes first so the combo can show that no type is chosen; the later rows
        ' display the English type name.
        Dt_AuthType.Rows.Add(New Object() {"0", "Select Type"})

        strSQL = "select TYPEID,TYPENAMETHAI, TYPENAMEENG"
        strSQL &= " from LIB_AUTHTYPE"
        strSQL &= " order by TYPEID asc"
        Dim obj As New DbExecute
        dt = obj.GetRows(strSQL)
        For Each dr As DataRow In dt.Rows
            Dt_AuthType.Rows.Add(New Object() {dr("TYPEID").ToString, dr("TYPENAMEENG").ToString})
        Next
        cmbAuthType.DataSource = Dt_AuthType
        cmbAuthType.ValueMember = "TYPEID"
        cmbAuthType.DisplayMember = "TYPENAME"
    End Sub

    Public Sub LoadAuthTag()
        Dt_AuthTag = New DataTable("Dt_AuthTag")
        Dt_AuthTag.Columns.Add("TAGID", GetType(System.String))
        Dt_AuthTag.Columns.Add("TAGNAME", GetType(System.String))

        strSQL = "select TAGID, TAGDETAILTHAI, TAGDETAILENG"
        strSQL &= " from LIB_AUTHLINKTYPE"
        strSQL &= " where TYPEID = '" & SqlText(TypeID) & "'"
        strSQL &= " order by TAGID ASC"
        Dim obj As New DbExecute
        dt = obj.GetRows(strSQL)
        ' With no rows it exits before binding, so cmbTagDetail keeps whatever list it had bound
        ' before.
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If
        For Each dr As DataRow In dt.Rows
            ' The display joins the id and the English detail, so TAGID 100 with detail Name shows
            ' as "100 : Name".
            Dt_AuthTag.Rows.Add(New Object() {dr("TAGID").ToString, dr("TAGID").ToString & " : " & dr("TAGDETAILENG").ToString})
        Next
        cmbTagDetail.DataSource = Dt_AuthTag
        cmbTagDetail.ValueMember = "TAGID"
        cmbTagDetail.DisplayMember = "TAGNAME"
    End Sub

    Private Sub AuthFrmManageLinkBib_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Only edit mode prefills the controls; insert leaves the defaults from the constructor.
        Select Case Flag
            Case "insert"
            Case "edit"
                Me.cmbAuthType.SelectedValue = TypeID
                Me.cmbTagDetail.SelectedValue = AuthTag
                txtBibTag.Text = BibTag
                txtBibTagDetail.Text = BibTagDeatail
        End Select
    End Sub

    Private Sub cmbAuthType_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbAuthType.SelectedValueChanged
        ' In edit mode TypeID keeps the value passed in, so the reloaded tag list and the
        ' LNKTYPEID lookup in OK both use the original type.
        If Flag = "insert" Then
            TypeID = Convert.ToString(cmbAuthType.SelectedValue)
        End If
        LoadAuthTag()
    End Sub

    Private Sub btnPickBibTag_Click(sender As System.Object, e As System.EventArgs) Handles btnPickBibTag.Click
        Dim frmSearch As New AuthFrmSearchBibTag(ManageType)
        ' The tag and its description are copied only when the search dialog closes with OK.
        If frmSearch.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtBibTag.Text = frmSearch.ReturnLinkBibTag
            txtBibTagDetail.Text = frmSearch.ReturnLinkBibTagDesc
        End If
    End Sub

    Private Sub txtBibTag_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBibTag.KeyDown
        If e.KeyCode = Keys.Return Then
            SearchBibTag()
        End If
    End Sub

    Private Sub SearchBibTag()
        ' The detail is cleared first, so a tag with no match leaves it empty; when rows are
        ' found, only the first row's TAGNAME is used.
        txtBibTagDetail.Text = ""
        Select Case ManageType
            Case "bib"
                strSQL = "select TAGID, TAGNAME from LIB_BIBTAG"
                strSQL &= " where TAGID = '" & SqlText(txtBibTag.Text) & "'"
                strSQL &= " order by TAGID ASC"
            Case "article"
                strSQL = "select TAGID, TAGNAME from LIB_SRLJTAG"
                strSQL &= " where TAGID = '" & SqlText(txtBibTag.Text) & "'"
                strSQL &= " order by TAGID ASC"

        End Select

        Dim obj As New DbExecute
        dt = obj.GetRows(strSQL)
        If dt.Rows.Count > 0 Then
            txtBibTagDetail.Text = dt.Rows(0)("TAGNAME").ToString
        End If
    End Sub

    ''' <summary>
    ''' Resolves LNKTYPEID from the selected tag and TypeID, rejects duplicate tags, replaces the
    ''' old row in edit mode and then inserts the new pairing.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim strLnkTypeId As String = ""
        strSQL = "select LNKTYPEID from LIB_AUTHLINKTYPE "
        strSQL &= " where TAGID = '" & SqlText(Convert.ToString(cmbTagDetail.SelectedValue)) & "'  "
        strSQL &= " and TYPEID = '" & SqlText(TypeID) & "'"
        strSQL &= " order by LNKTYPEID ASC"
        Dim obj_A As New DbExecute
        dt = obj_A.GetRows(strSQL)
        ' LNKTYPEID is taken only when exactly one row matches. Otherwise nothing is saved.
        If dt.Rows.Count = 1 Then
            strLnkTypeId = dt.Rows(0)("LNKTYPEID").ToString
        Else
            MessageBox.Show(getMessage("ไม่พบประเภทการเชื่อมโยง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Blocks the save when the entered tag is already linked under a different link type.
        Select Case ManageType
            Case "bib"
                strSQL = "select * from LIB_AUTHLINKTYPEBIB"
                strSQL &= " where BIBTAG = '" & SqlText(txtBibTag.Text) & "'"
                strSQL &= " and LNKTYPEID <> '" & SqlText(strLnkTypeId) & "'"
            Case "article"
                strSQL = "select * from LIB_AUTHLINKTYPEJN"
                strSQL &= " where JNTAG = '" & SqlText(txtBibTag.Text) & "'"
                strSQL &= " and LNKTYPEID <> '" & SqlText(strLnkTypeId) & "'"
        End Select

        Dim obj As New DbExecute
        dt = obj.GetRows(strSQL)
        If dt.Rows.Count > 0 Then
            MessageBox.Show("Can not insert the repeat bib tag", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' In edit mode the old pairing, keyed by the original link type and BibTag, is deleted
        ' before the insert, so a changed tag replaces the link rather than adding a second one.
        If Flag = "edit" Then
            ' The new pair is checked only when the link type or tag changed, so an unchanged pair
            ' does not count as a duplicate of the row being edited.
            If strLnkTypeId <> AuthLinkID OrElse txtBibTag.Text <> BibTag Then
                Select Case ManageType
                    Case "bib"
                        strSQL = "select * from LIB_AUTHLINKTYPEBIB"
                        strSQL &= " where BIBTAG = '" & SqlText(txtBibTag.Text) & "'"
                        strSQL &= " and LNKTYPEID = '" & SqlText(strLnkTypeId) & "'"
                    Case "article"
                        strSQL = "select * from LIB_AUTHLINKTYPEJN"
                        strSQL &= " where JNTAG = '" & SqlText(txtBibTag.Text) & "'"
                        strSQL &= " and LNKTYPEID = '" & SqlText(strLnkTypeId) & "'"
                End Select
                Dim obj_D As New DbExecute
                dt = obj_D.GetRows(strSQL)
                If dt.Rows.Count > 0 Then
                    MessageBox.Show(getMessage("รายการเชื่อมโยงซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
            ' This delete runs on every edit save, even when nothing changed, and the insert below
            ' writes the pairing back.
            Select Case ManageType
                Case "bib"
                    strSQL = "delete from LIB_AUTHLINKTYPEBIB"
                    strSQL &= " where LNKTYPEID = '" & SqlText(AuthLinkID) & "'"
                    strSQL &= " and bibtag = '" & SqlText(BibTag) & "' "
                Case "article"
                    strSQL = "delete from LIB_AUTHLINKTYPEJN"
                    strSQL &= " where LNKTYPEID = '" & SqlText(AuthLinkID) & "'"
                    strSQL &= " and jntag = '" & SqlText(BibTag) & "' "
            End Select
            Dim obj_E As New DbExecute
            ' The delete result is not checked, so the insert proceeds whatever it did.
            obj_E.Execute(strSQL)
        End If
        Try
            Select Case ManageType
                Case "bib"
                    strSQL = "insert into LIB_AUTHLINKTYPEBIB(LNKTYPEID, BIBTAG)"
                    strSQL &= " values('" & SqlText(strLnkTypeId) & "', '" & SqlText(txtBibTag.Text) & "')"
                Case "article"
                    strSQL = "insert into LIB_AUTHLINKTYPEJN(LNKTYPEID, JNTAG)"
                    strSQL &= " values('" & SqlText(strLnkTypeId) & "', '" & SqlText(txtBibTag.Text) & "')"
            End Select

            Dim obj_I As New DbExecute
            obj_I.Execute(strSQL)
            ' DbExecute reports failure through GetError rather than by throwing, so the text is
            ' rethrown to reach the Catch block.
            If obj_I.GetError <> "" Then Throw New Exception(obj_I.GetError)
        Catch ex As Exception
            ' In edit mode the old link, deleted above, is put back.
            If Flag = "edit" Then
                Select Case ManageType
                    Case "bib"
                        strSQL = "insert into LIB_AUTHLINKTYPEBIB(LNKTYPEID, BIBTAG)"
                        strSQL &= " values('" & SqlText(AuthLinkID) & "', '" & SqlText(BibTag) & "')"
                    Case "article"
                        strSQL = "insert into LIB_AUTHLINKTYPEJN(LNKTYPEID, JNTAG)"
                        strSQL &= " values('" & SqlText(AuthLinkID) & "', '" & SqlText(BibTag) & "')"
                End Select
                Dim obj_R As New DbExecute
                obj_R.Execute(strSQL)
            End If
            ' After the message the dialog stays open with ReturnStatus False.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Setting DialogResult closes the modal dialog and returns OK to the caller.
        ReturnLinkBib = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancle_Click(sender As System.Object, e As System.EventArgs) Handles btnCancle.Click
        ' Closes the dialog without changing ReturnStatus, so the caller sees False.
        Me.Close()
    End Sub

End Class
