' Provides a dialog that adds or edits one link between an authority link type and either a
' bibliographic tag (LIB_AUTHLINKTYPEBIB) or an article tag (LIB_AUTHLINKTYPEJN), as chosen by
' ManageType. The constructor stores the caller's mode and original values, fills the authority
' type combo, and then fills the tag combo for TypeID. In edit mode the Load handler puts the
' original values back on screen. Changing the type reloads the tags, and the bib tag is filled
' either from AuthFrmSearchBibTag or by a lookup when Enter is pressed. btnOK resolves the
' LNKTYPEID, runs two conflict checks, replaces or inserts the row, and sets ReturnStatus for the
' caller.
Imports BelsaVik
Imports BelsaVik.Database

Public Class AuthFrmManageLinkBib

#Region "variable"
    ''' <summary>
    ''' strSQL and dt are scratch values shared by every query method; each method overwrites them
    ''' before use, so their content only means something right after the query that set it.
    ''' </summary>
    Dim strSQL As String
    Dim dt As DataTable
    ''' <summary>
    ''' ManageType picks the tag tables; the Select Case blocks below match only "bib" and
    ''' "article".
    ''' </summary>
    Dim ManageType As String = "Bib"
    ''' <summary>
    ''' Flag is "insert" or "edit"; edit mode also uses AuthLinkID and BibTag as the key of the
    ''' stored row to delete and, on failure, restore.
    ''' </summary>
    Dim Flag As String = "insert"
    Dim TypeID As String = "0"
    Dim AuthLinkID As String = ""
    Dim AuthTag As String = ""
    Dim BibTag As String = ""
    Dim BibTagDeatail As String = ""
    Dim Dt_AuthType As DataTable
    Dim Dt_AuthTag As DataTable
    ''' <summary>
    ''' Set True only after btnOK stores the row; cancelling leaves it False.
    ''' </summary>
    Dim ReturnLinkBib As Boolean = False
#End Region

    Public ReadOnly Property ReturnStatus As Boolean
        Get
            Return ReturnLinkBib
        End Get

    End Property
    ''' <summary>
    ''' The type list must be loaded before SelectedValue can select TypeID, and the tag list is
    ''' then loaded for that TypeID.
    ''' </summary>
    Public Sub New(ByVal manage_type As String, ByVal manage_flag As String, ByVal type_id As String, ByVal auth_link_id As String, ByVal auth_tag As String, ByVal bib_tag As String, ByVal bib_detail As String)
        InitializeComponent()
        ManageType = manage_type
        Flag = manage_flag
        TypeID = type_id
        AuthLinkID = auth_link_id
        AuthTag = auth_tag
        BibTag = bib_tag
        BibTagDeatail = bib_detail
        LoadAuthType()
        cmbAuthType.SelectedValue = TypeID
        LoadAuthTag()
    End Sub

    ''' <summary>
    ''' Each caption is read through getMessage with the key shown.
    ''' </summary>
    Public Overrides Sub Refresh()
        lblTitle.Text = getMessage("เชื่อมโยงระเบียน")
        lblType.Text = getMessage("ประเภท")
        lblAuthTag.Text = getMessage("เขตข้อมูล")
        lblBibTag.Text = getMessage("เขตข้อมูล")
        grbAuthorityRec.Text = getMessage("ระเบียนหลักฐาน")
        grbBibRec.Text = getMessage("ระเบียนบรรณานุกรม")
        btnOK.Text = getMessage("ตกลง")
        btnCancle.Text = getMessage("ยกเลิก")
    End Sub

    ''' <summary>
    ''' The placeholder row with TYPEID "0" is added first so it heads the list; the database types
    ''' follow in TYPEID order and are shown by their English name.
    ''' </summary>
    Public Sub LoadAuthType()
        Dt_AuthType = New DataTable("Dt_AuthType")
        Dt_AuthType.Columns.Add("TYPEID", GetType(String))
        Dt_AuthType.Columns.Add("TYPENAME", GetType(String))
        Dt_AuthType.Rows.Add("0", "Select Type")
        strSQL = "select TYPEID,TYPENAMETHAI, TYPENAMEENG"
        strSQL &= " from LIB_AUTHTYPE"
        strSQL &= " order by TYPEID asc"
        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL)
        For Each row As DataRow In dt.Rows
            Dt_AuthType.Rows.Add(row("TYPEID").ToString, row("TYPENAMEENG").ToString)
        Next
        cmbAuthType.DataSource = Dt_AuthType
        cmbAuthType.ValueMember = "TYPEID"
        cmbAuthType.DisplayMember = "TYPENAME"
    End Sub

    ''' <summary>
    ''' Tags are loaded only for the current TypeID, each shown as its id plus the English detail;
    ''' for example, TAGID "100" with detail "Name" displays "100 : Name". When the query returns no
    ''' rows the method returns before rebinding, so cmbTagDetail keeps its previous list.
    ''' </summary>
    Public Sub LoadAuthTag()
        Dt_AuthTag = New DataTable("Dt_AuthTag")
        Dt_AuthTag.Columns.Add("TAGID", GetType(String))
        Dt_AuthTag.Columns.Add("TAGNAME", GetType(String))
        strSQL = "select TAGID, TAGDETAILTHAI, TAGDETAILENG"
        strSQL &= " from LIB_AUTHLINKTYPE"
        strSQL &= " where TYPEID = '" & Replace(TypeID, "'", "''") & "'"
        strSQL &= " order by TAGID ASC"
        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL)
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If
        For Each row As DataRow In dt.Rows
            Dt_AuthTag.Rows.Add(row("TAGID").ToString, row("TAGID").ToString & " : " & row("TAGDETAILENG").ToString)
        Next
        cmbTagDetail.DataSource = Dt_AuthTag
        cmbTagDetail.ValueMember = "TAGID"
        cmbTagDetail.DisplayMember = "TAGNAME"
    End Sub

    ''' <summary>
    ''' Insert mode keeps the empty defaults; edit mode reselects the stored type and tag and shows
    ''' the original bib tag and its detail.
    ''' </summary>
    Private Sub AuthFrmManageLinkBib_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Flag
            Case "insert"
            Case "edit"
                cmbAuthType.SelectedValue = TypeID
                cmbTagDetail.SelectedValue = AuthTag
                txtBibTag.Text = BibTag
                txtBibTagDetail.Text = BibTagDeatail
        End Select
    End Sub

    Private Sub cmbAuthType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAuthType.SelectedValueChanged
        If Flag = "insert" Then
            ' In insert mode TypeID takes the TYPEID value of the selected row.
            ' The "Select Type" row added first in LoadAuthType has id "0".
            TypeID = Convert.ToString(cmbAuthType.SelectedValue)
        End If
        ' In edit mode TypeID is not updated above, so the tag list and the LNKTYPEID lookup in
        ' btnOK keep using the original type.
        LoadAuthTag()
    End Sub

    Private Sub btnPickBibTag_Click(sender As Object, e As EventArgs) Handles btnPickBibTag.Click
        ' The search dialog receives ManageType so it searches the matching tag set; both text
        ' boxes change only when it returns OK.
        Dim oPick As New AuthFrmSearchBibTag(ManageType)
        If oPick.ShowDialog = DialogResult.OK Then
            txtBibTag.Text = oPick.ReturnLinkBibTag
            txtBibTagDetail.Text = oPick.ReturnLinkBibTagDesc
        End If
    End Sub

    Private Sub txtBibTag_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBibTag.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchBibTag()
        End If
    End Sub

    Private Sub SearchBibTag()
        ' Clearing the detail first means an unknown tag leaves it empty; when a match is found,
        ' only the first row's TAGNAME is used.
        txtBibTagDetail.Text = ""
        Dim db As DbExecute
        Select Case ManageType
            Case "bib"
                strSQL = "select TAGID, TAGNAME from LIB_BIBTAG"
                strSQL &= " where TAGID = '" & Replace(txtBibTag.Text, "'", "''") & "'"
                strSQL &= " order by TAGID ASC"
            Case "article"
                strSQL = "select TAGID, TAGNAME from LIB_SRLJTAG"
                strSQL &= " where TAGID = '" & Replace(txtBibTag.Text, "'", "''") & "'"
                strSQL &= " order by TAGID ASC"
        End Select
        db = New DbExecute
        dt = db.GetRows(strSQL)
        If dt.Rows.Count > 0 Then
            txtBibTagDetail.Text = dt.Rows(0)("TAGNAME").ToString
        End If
    End Sub

    ''' <summary>
    ''' The steps run in order, and a failed check exits with a warning before anything is written:
    ''' resolve LNKTYPEID, reject a tag owned by another link type, reject a duplicate, delete the
    ''' old row in edit mode, then insert.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim LnkTypeID As String = ""
        strSQL = "select LNKTYPEID from LIB_AUTHLINKTYPE "
        strSQL &= " where TAGID = '" & Replace(Convert.ToString(cmbTagDetail.SelectedValue), "'", "''") & "'  "
        strSQL &= " and TYPEID = '" & Replace(TypeID, "'", "''") & "'"
        strSQL &= " order by LNKTYPEID ASC"
        Dim db As New DbExecute
        dt = db.GetRows(strSQL)
        ' If zero or several link types match, nothing is saved.
        If dt.Rows.Count = 1 Then
            LnkTypeID = dt.Rows(0)("LNKTYPEID").ToString
        Else
            MessageBox.Show(getMessage("ไม่พบประเภทการเชื่อมโยง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A bib tag may belong to only one link type, so any stored row with this tag under a
        ' different LNKTYPEID blocks the save.
        Select Case ManageType
            Case "bib"
                strSQL = "select * from LIB_AUTHLINKTYPEBIB"
                strSQL &= " where BIBTAG = '" & Replace(txtBibTag.Text, "'", "''") & "'"
                strSQL &= " and LNKTYPEID <> '" & Replace(LnkTypeID, "'", "''") & "'"
            Case "article"
                strSQL = "select * from LIB_AUTHLINKTYPEJN"
                strSQL &= " where JNTAG = '" & Replace(txtBibTag.Text, "'", "''") & "'"
                strSQL &= " and LNKTYPEID <> '" & Replace(LnkTypeID, "'", "''") & "'"
        End Select
        Dim dtl As New DbExecute
        dt = dtl.GetRows(strSQL)
        If dt.Rows.Count > 0 Then
            MessageBox.Show(getMessage("เขตข้อมูลสำหรับเชื่อมโยงซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The same link may not be stored twice. In edit mode this is checked only when the link
        ' type or the field changed, because otherwise the stored row is the one being edited.
        If Flag = "insert" OrElse (Flag = "edit" AndAlso (LnkTypeID <> AuthLinkID OrElse txtBibTag.Text <> BibTag)) Then
            Select Case ManageType
                Case "bib"
                    strSQL = "select * from LIB_AUTHLINKTYPEBIB"
                    strSQL &= " where BIBTAG = '" & Replace(txtBibTag.Text, "'", "''") & "'"
                    strSQL &= " and LNKTYPEID = '" & Replace(LnkTypeID, "'", "''") & "'"
                Case "article"
                    strSQL = "select * from LIB_AUTHLINKTYPEJN"
                    strSQL &= " where JNTAG = '" & Replace(txtBibTag.Text, "'", "''") & "'"
                    strSQL &= " and LNKTYPEID = '" & Replace(LnkTypeID, "'", "''") & "'"
            End Select
            Dim dtem As New DbExecute
            dt = dtem.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                MessageBox.Show(getMessage("รายการเชื่อมโยงซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' In edit mode the old row is found by the original link type and BibTag and deleted, then
        ' the insert below writes the current text. Changing the field therefore replaces the link
        ' rather than adding a second one.
        If Flag = "edit" Then
            Select Case ManageType
                Case "bib"
                    strSQL = "delete from LIB_AUTHLINKTYPEBIB"
                    strSQL &= " where LNKTYPEID = '" & Replace(AuthLinkID, "'", "''") & "'"
                    strSQL &= " and bibtag = '" & Replace(BibTag, "'", "''") & "' "
                Case "article"
                    strSQL = "delete from LIB_AUTHLINKTYPEJN"
                    strSQL &= " where LNKTYPEID = '" & Replace(AuthLinkID, "'", "''") & "'"
                    strSQL &= " and jntag = '" & Replace(BibTag, "'", "''") & "' "
            End Select
            Dim dels As New DbExecute
            dels.Execute(strSQL)
        End If
        Try
            Select Case ManageType
                Case "bib"
                    strSQL = "insert into LIB_AUTHLINKTYPEBIB(LNKTYPEID, BIBTAG)"
                    strSQL &= " values('" & Replace(LnkTypeID, "'", "''") & "', '" & Replace(txtBibTag.Text, "'", "''") & "')"
                Case "article"
                    strSQL = "insert into LIB_AUTHLINKTYPEJN(LNKTYPEID, JNTAG)"
                    strSQL &= " values('" & Replace(LnkTypeID, "'", "''") & "', '" & Replace(txtBibTag.Text, "'", "''") & "')"
            End Select
            Dim istm As New DbExecute
            Call istm.Execute(strSQL)
            ' Execute's error text is turned into an exception so the Catch handles database
            ' errors the same way as thrown ones.
            If istm.GetError <> "" Then Throw New Exception(istm.GetError)
        Catch ex As Exception
            Dim dbg As String = ""
            ' The old row was already deleted above, so edit mode re-inserts it with the original
            ' AuthLinkID and BibTag; a failure of that restore is ignored and only the first error
            ' is shown.
            If Flag = "edit" Then
                Select Case ManageType
                    Case "bib"
                        strSQL = "insert into LIB_AUTHLINKTYPEBIB(LNKTYPEID, BIBTAG)"
                        strSQL &= " values('" & Replace(AuthLinkID, "'", "''") & "', '" & Replace(BibTag, "'", "''") & "')"
                    Case "article"
                        strSQL = "insert into LIB_AUTHLINKTYPEJN(LNKTYPEID, JNTAG)"
                        strSQL &= " values('" & Replace(AuthLinkID, "'", "''") & "', '" & Replace(BibTag, "'", "''") & "')"
                End Select
                Try
                    Dim rstm As New DbExecute
                    Call rstm.Execute(strSQL)
                Catch
                End Try
            End If
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exiting here leaves the dialog open with ReturnLinkBib still False.
            Exit Sub
        End Try
        ReturnLinkBib = True
        ' Setting DialogResult closes the modal dialog and returns OK to the ShowDialog caller,
        ' which can confirm the save through ReturnStatus.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancle_Click(sender As Object, e As EventArgs) Handles btnCancle.Click
        ' Closing this way leaves ReturnStatus False, so the caller sees that nothing was saved.
        Me.Close()
    End Sub

End Class
