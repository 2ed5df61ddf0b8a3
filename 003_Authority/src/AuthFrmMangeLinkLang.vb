' Runs a dialog where the user builds a list of links from one authority heading to headings in
' other languages. The constructor fills the grid from a table the caller passes in. The Load
' handler shows the main record's details and fills Dt_LinkLang and HtLang from the languages
' table; adding records and the language menu both rely on those lookups. Clicking cells lets the
' user change a row's language or delete the row. OK turns each grid row into one subfield-coded
' string in Dt_ReturnLang, which the caller reads through GetData.
Imports BelsaVik.Database
Imports BelsaVik.Library
Public Class AuthFrmMangeLinkLang


    Dim AuthorityID As String
    Dim AuthorityCatalog As String
    Dim AuthorityOPAC As String
    Dim AuthorityTag As String
    Dim AuthorityTagName As String
    Dim AuthorityTypeID As String
    Dim AuthorityTypeName As String
    Dim AuthorityLang As String
    Dim AuthorityLangName As String
    Dim Dt_Relation As DataTable
    Dim Dt_LinkLang As DataTable
    Dim Dt_ReturnLang As DataTable
    Dim strSQL As String
    Dim dt As DataTable

    ''' <summary>
    ''' Read once when the form is created, and written between the parts of each link string in
    ''' btnOK_Click.
    ''' </summary>
    Dim SubfieldCode As String = LibConfig.SubfieldCode
    ''' <summary>
    ''' Maps a language code to its English name, so rows returned by the search dialog can show a
    ''' name.
    ''' </summary>
    Dim HtLang As New Hashtable
    Public Sub New(auth_id As String, type_id As String, type_name As String, auth_tag As String, tag_name As String, auth_opac As String, auth_catalog As String, auth_lang_code As String, auth_lang_name As String, dt_link_lang As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AuthorityID = auth_id
        AuthorityCatalog = auth_catalog
        AuthorityOPAC = auth_opac
        AuthorityTag = auth_tag
        AuthorityTagName = tag_name
        AuthorityTypeName = type_name
        AuthorityTypeID = type_id
        AuthorityLang = auth_lang_code
        AuthorityLangName = auth_lang_name
        ' Runs before Load, so rows passed in by the caller are already in the grid when the form
        ' first shows.
        LoadLinkLang(dt_link_lang)
        Me.Text = "การเชื่อมโยงหัวเรื่องต่างภาษา"
    End Sub
    Public Sub LoadLinkLang(dt_link_lang As DataTable)
        Dim Row As DataRow
        For Each Row In dt_link_lang.Rows

            ' Grid columns are 0 check box, 1 language name, 2 language code, 3 authority id, 4
            ' heading, 5 catalog view; later handlers read cells by these positions.
            grdLinkLang.Rows.Add(False, Row("LangName").ToString, Row("LangCode").ToString, Row("AuthID").ToString, Row("AuthHeading").ToString, Row("AuthCatalog").ToString)
        Next
    End Sub
    Private Sub AuthFrmMangeLinkLang_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        dgvMainDesc.Rows.Add("Authority id ", AuthorityID)
        dgvMainDesc.Rows.Add("Authority type ", AuthorityTypeName)
        dgvMainDesc.Rows.Add("Tag ", AuthorityTag)
        dgvMainDesc.Rows.Add("Language code ", AuthorityLang)
        dgvMainDesc.Rows.Add("Language ", AuthorityLangName)


        dgvMainDesc.Rows.Add("Heading view ", AuthorityOPAC)
        dgvMainDesc.Rows.Add("MARC21 view ", AuthorityCatalog)

        Dt_Relation = New DataTable("Relation")
        Dt_Relation.Columns.Add("Name", GetType(String))


        Dt_LinkLang = New DataTable("Relation")
        Dt_LinkLang.Columns.Add("LangName", GetType(String))
        Dt_LinkLang.Columns.Add("LangCode", GetType(String))
        LoadLang()

        Dt_ReturnLang = New DataTable("Dt_ReturnLang")
        ' One row is added here for each link, in btnOK_Click.
        Dt_ReturnLang.Columns.Add("LinkLang", GetType(String))
    End Sub
    Public Sub LoadLang()
        strSQL = "select LANGCODE,LANGNAMETHAI, LANGNAMEENG"
        strSQL &= " from LIB_LANGUAGE"
        strSQL &= " where AUTHFLAG = '1'"
        strSQL &= " order by LANGCODE asc"

        Dim Db As New DbExecute
        dt = Db.GetRows(strSQL)


        ' "oth" goes in before the database rows. The ContainsKey check keeps a matching database
        ' code from causing a duplicate-key error, because Hashtable.Add throws on a repeated key.
        HtLang.Add("oth", "Other")
        For Each Row As DataRow In dt.Rows
            ' The English name is stored next to the code so mnuInd_ItemClicked can find the code
            ' from the name the user picks.
            Dt_LinkLang.Rows.Add(Row("LANGNAMEENG").ToString, Row("LANGCODE").ToString)

            If Not HtLang.ContainsKey(Row("LANGCODE").ToString) Then
                HtLang.Add(Row("LANGCODE").ToString, Row("LANGNAMEENG").ToString)
            End If

        Next

        Application.DoEvents()
    End Sub
    Private Sub btnAddSubject_Click(sender As Object, e As EventArgs) Handles btnAddSubject.Click
        Dim frm As New AuthFrmSearchSubject(AuthorityTypeID, 1, AuthorityID, 0, AuthorityTag)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Dt_Return As DataTable
            Dt_Return = frm.ReturnListRec
            Dim ReturnList As New List(Of String)
            Dim TempLang As String = Dt_LinkLang.Rows(0).Item("LangName").ToString
            For Each Row As DataRow In Dt_Return.Rows
                ' The language name is looked up in HtLang by the returned code. The heading and
                ' catalog views fill columns 4 and 5.
                grdLinkLang.Rows.Add(False, HtLang.Item(Row("LangCode").ToString).ToString, Row("LangCode").ToString, Row("AuthID").ToString, Row("ViewOpac").ToString, Row("ViewCatalog").ToString)
            Next
            Application.DoEvents()
        End If
    End Sub

    Private Sub grdLinkLang_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdLinkLang.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            ' Column 1 is the language name. The list of languages is loaded again, and a menu
            ' opens at the top-left corner of the clicked cell.
            Case 1
                grdLinkLang.CurrentRow.Cells(1).ReadOnly = False
                strSQL = "select LANGCODE,LANGNAMETHAI, LANGNAMEENG"
                strSQL &= " from LIB_LANGUAGE"
                strSQL &= " where AUTHFLAG = '1'"
                strSQL &= " order by LANGCODE asc"

                Dim Db As New DbExecute
                dt = Db.GetRows(strSQL)
                mnuInd.Items.Clear()
                For Each Row As DataRow In dt.Rows
                    mnuInd.Items.Add(Row("LANGNAMEENG").ToString)
                Next
                mnuInd.Show(grdLinkLang, grdLinkLang.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
            ' Column 6 deletes the clicked row after the user confirms.
            Case 6
                Dim Result As DialogResult
                Result = MessageBox.Show("Confirm to detele record", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If Not Result = Windows.Forms.DialogResult.OK Then
                    Exit Sub
                Else
                    grdLinkLang.Rows.RemoveAt(grdLinkLang.CurrentRow.Index)
                End If
        End Select
    End Sub

    Private Sub mnuInd_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnuInd.ItemClicked

        grdLinkLang.CurrentCell.Value = e.ClickedItem.Text
        ' Single quotes are doubled so a name that contains an apostrophe is still read as one
        ' string in the filter. The first match supplies the code for column 2.
        Dim row As DataRow() = Dt_LinkLang.Select("LangName = '" & e.ClickedItem.Text.Replace("'", "''") & "'")

        grdLinkLang.CurrentRow.Cells(2).Value = row(0)("LangCode").ToString
        grdLinkLang.RefreshEdit()
    End Sub

    Private Sub btnCancle_Click(sender As Object, e As EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim DataLink As String = ""

        For Each row As DataGridViewRow In grdLinkLang.Rows

            ' Writing the subfield code as S, a row with id 123, code eng, name English and
            ' catalog text C becomes S0123S1engS2EnglishC.
            DataLink = SubfieldCode & "0" & row.Cells(3).Value.ToString & SubfieldCode & "1" & row.Cells(2).Value.ToString & SubfieldCode & "2" & row.Cells(1).Value.ToString & row.Cells(5).Value.ToString


            Dt_ReturnLang.Rows.Add(DataLink)
        Next
        ' Setting DialogResult closes the modal dialog and returns OK, so the caller then reads
        ' GetData.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Public ReadOnly Property GetData As DataTable
        Get
            Return Dt_ReturnLang
        End Get
    End Property

    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click
        Dim Result As DialogResult
        Result = MessageBox.Show("Do you want to delete all language link", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Not Result = Windows.Forms.DialogResult.Yes Then
            Exit Sub
        Else
            ' Removing rows from the last index down keeps the indexes of rows not yet visited
            ' from shifting.
            For Index As Integer = grdLinkLang.Rows.Count - 1 To 0 Step -1
                grdLinkLang.Rows.RemoveAt(Index)
            Next
        End If
    End Sub

    Private Sub btnDeleteCheck_Click(sender As Object, e As EventArgs) Handles btnDeleteCheck.Click
        Dim Result As DialogResult
        Result = MessageBox.Show("Do you want to delete the checked broader term", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Not Result = Windows.Forms.DialogResult.Yes Then
            Exit Sub
        Else
            For Index As Integer = grdLinkLang.Rows.Count - 1 To 0 Step -1
                ' The check box cell value is used directly as the condition, so only checked rows
                ' are removed, again working from the bottom up.
                If grdLinkLang.Rows(Index).Cells(0).Value Then

                    grdLinkLang.Rows.RemoveAt(Index)
                End If
            Next
        End If
    End Sub
End Class
