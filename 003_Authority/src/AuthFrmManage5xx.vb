' Lets the user edit the list of linked authority records for one authority record, then hands the
' result back to the caller. The constructor receives the current links as Dt_SeeAlso. Load parses
' each link's Data into a relation name and the remaining subfields, and fills grdSeeAlso.
' Searches fill grdSearchAlso from LIB_AUTHMAIN and can create a new authority record when nothing
' matches. The move button copies checked search rows into grdSeeAlso. OK rebuilds DtTag5 from
' grdSeeAlso; the caller reads it through GetData once the dialog returns OK.
Imports BelsaVik.Database
Imports BelsaVik.Member

Public Class AuthFrmManage5xx
    ''' <summary>
    ''' Result table, created in Load and filled only by btnSave_Click with one row per grdSeeAlso
    ''' row; it stays Nothing until Load runs.
    ''' </summary>
    Private DtTag5 As DataTable
    ''' <summary>
    ''' Scratch table shared by the searches and the indicator menus; each query overwrites it.
    ''' </summary>
    Private dt As DataTable
    Private FCCV As New fcConvertView
    Private FCGAR As New FcGenerateAuthRec
    Private FCP As New FcProcess

    Private strSQL As String
    Private AuthType As String
    Private AuthorityID As String
    Private AuthorityTag As String
    Private SelectedID As String
    Private _Editcontrol As DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' Rebuilt in Show_Also as the list of relation names that feeds the Relation column.
    ''' </summary>
    Private Dt_Relation As DataTable
    ''' <summary>
    ''' Subfield delimiter: Show_Also splits Data on it, and btnSave_Click writes it in front of the
    ''' "wg" and "wh" relation codes.
    ''' </summary>
    Private Subfieldcode As String = "$"
    Private Dt_SeeAlso As DataTable
    Private dict As Dictionary(Of String, String)

    ''' <summary>
    ''' The prompt is part one, then the search text, then part two; Refresh replaces both parts
    ''' through getMessage.
    ''' </summary>
    Private Alert_Create_Seealso1 As String = "ไม่มีระเบียน "
    Private Alert_Create_Seealso2 As String = " คุณต้องการบันทึกรายการดังกล่าวเป็นระเบียนใหม่เพื่อเชื่อมโยงใช่หรือไม่"

    ''' <summary>
    ''' Show_Also reads the columns Data, AlsoID, Indc1 and Indc2 from dt_5xx; an empty selected_id
    ''' means no row is preselected.
    ''' </summary>
    Public Sub New(ByVal auth_id As String, ByVal type As String, ByVal tag As String, ByVal dt_5xx As DataTable, ByVal selected_id As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AuthType = type
        AuthorityID = auth_id
        AuthorityTag = tag
        Dt_SeeAlso = dt_5xx
        SelectedID = selected_id
    End Sub

    Public ReadOnly Property [GetData]() As DataTable
        Get
            Return DtTag5
        End Get
    End Property

    Private Sub tsbSearchCate_Click(sender As Object, e As EventArgs) Handles tsbSearchCate.Click
        Search_Also()
    End Sub

    Private Sub txtSearchAuth_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchAuth.KeyDown
        If e.KeyCode = Keys.Enter Then
            Search_Also()
        End If
    End Sub
    ''' <summary>
    ''' Re-labels the form through getMessage, so the grids must already have columns named Content,
    ''' Relation and AlsoContent.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        Me.Text = getMessage("จัดการรายการเชื่อมโยง")
        grpSearch5xx.Text = getMessage("สืบค้นระเบียน")
        grdSearchAlso.Columns("Content").HeaderText = getMessage("ระเบียนหลักฐาน")

        grdSeeAlso.Columns("Relation").HeaderText = getMessage("รายการโยง")
        grdSeeAlso.Columns("AlsoContent").HeaderText = getMessage("ระเบียนเชื่อมโยง")

        grpManage5xx.Text = getMessage("จัดการรายการเชื่อมโยง")

        btnOK.Text = getMessage("ตกลง")
        btnCancle.Text = getMessage("ยกเลิก")

        Alert_Create_Seealso1 = getMessage("ไม่มีระเบียน")
        Alert_Create_Seealso2 = getMessage("คุณต้องการบันทึกรายการดังกล่าวเป็นระเบียนใหม่เพื่อเชื่อมโยงใช่หรือไม่")
    End Sub

    ''' <summary>
    ''' Prefix search: Verify_Format normalises the typed text and writes it back to the box before
    ''' the query uses it.
    ''' </summary>
    Private Sub Search_Also()
        grdSearchAlso.Rows.Clear()
        txtSearchAuth.Text = FCCV.Verify_Format(txtSearchAuth.Text, AuthorityTag)

        ' Swaps the first character of the tag for "1", so "550" searches tag "150"; AuthorityTag
        ' must be at least one character long.
        Dim tag As String = "1" + AuthorityTag.Substring(1).ToString

        strSQL = "select authid, authviewcatalog"
        strSQL += " from LIB_AUTHMAIN"
        ' Both sides drop spaces and are lowercased, so "Ab c" matches "abcde…"; the trailing %
        ' makes it a prefix match, and single quotes are doubled.
        strSQL += " where lower(replace(authviewcatalog,' ','')) like '" & txtSearchAuth.Text.Replace(" ", "").ToString.ToLower.ToString.Replace("'", "''") & "%'"
        strSQL += " and authtag = '" & tag.Replace("'", "''") & "'"
        ' Leaves out the record being edited, records whose seestatus is '1', and any authstatus
        ' other than '1' or '2'.
        strSQL += " and authid <> '" & Replace(AuthorityID, "'", "''") & "' and  seestatus <> '1'"
        strSQL += " and authstatus in ('1','2')"
        strSQL += " order by authviewcatalog asc"

        Dim Db As New DbExecute
        dt = Db.GetRows(strSQL)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                grdSearchAlso.Rows.Add(False, dr.Item("authid").ToString, dr.Item("authviewcatalog").ToString)
            Next
        Else
            ' When nothing matches, OK creates a record from the search text and lists its
            ' returned ID as an unchecked row; Cancel leaves the grid empty.
            Select Case MessageBox.Show(Alert_Create_Seealso1 & txtSearchAuth.Text & Alert_Create_Seealso2, "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                Case Windows.Forms.DialogResult.OK
                    Dim AlsoID As String = FCGAR.Generate_Authority(AuthType, AuthorityTag, " ", " ", txtSearchAuth.Text, "0", "", "", True, "2")
                    ' The value from HoldAuthHistory is passed back to UpdateAuthHistory after the
                    ' row is added, so the calls run in this order.
                    Dim HoldHistory As String = FCP.HoldAuthHistory(AlsoID, Users.UserID, "6")
                    grdSearchAlso.Rows.Add(False, AlsoID, txtSearchAuth.Text)
                    FCP.UpdateAuthHistory(HoldHistory, "")

                Case Windows.Forms.DialogResult.Cancel

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Each checked search row is added only if its ID is not already in column 0 of grdSeeAlso; it
    ''' gets an empty first indicator, a space as second indicator and "Related Term".
    ''' </summary>
    Private Sub btnMoveAlso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveAlso.Click
        Dim seq_id As String = ""
        Dim check_existdata As Boolean = False
        For Each dr As DataGridViewRow In grdSearchAlso.Rows
            If CBool(dr.Cells(0).Value) Then
                seq_id = dr.Cells(1).Value.ToString

                check_existdata = False
                For Each prt As DataGridViewRow In grdSeeAlso.Rows
                    If prt.Cells(0).Value.ToString = seq_id Then
                        check_existdata = True
                    End If
                Next

                If check_existdata = False Then
                    ' Any exception from adding the row is swallowed, and the loop goes on to the
                    ' next checked row.
                    Try
                        grdSeeAlso.Rows.Add(dr.Cells(1).Value.ToString, "", " ", "Related Term", dr.Cells(2).Value.ToString)
                    Catch ex As Exception

                    End Try
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Columns 1 and 2 are the two indicator cells: a click unlocks the cell and pops a menu of
    ''' that indicator's codes for AuthorityTag at the cell's top-left corner.
    ''' </summary>
    Private Sub grdSeeAlso_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSeeAlso.CellClick
        Select Case e.ColumnIndex
            Case 1
                grdSeeAlso.CurrentRow.Cells(1).ReadOnly = False
                strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=1) and (TAGID='" & Replace(AuthorityTag, "'", "''") & "')"
                Dim Db As New DbExecute
                dt = Db.GetRows(strSQL)

                mnuInd.Items.Clear()
                ' The blank first item lets the user clear the indicator to a space.
                mnuInd.Items.Add("    ")
                For Each dr As DataRow In dt.Rows
                    mnuInd.Items.Add(dr(0).ToString & "  " & dr(1).ToString)
                Next
                mnuInd.Show(grdSeeAlso, grdSeeAlso.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
            Case 2
                grdSeeAlso.CurrentRow.Cells(2).ReadOnly = False
                strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=2) and (TAGID='" & Replace(AuthorityTag, "'", "''") & "')"
                Dim Db As New DbExecute
                dt = Db.GetRows(strSQL)

                mnuInd.Items.Clear()
                mnuInd.Items.Add("    ")
                For Each dr As DataRow In dt.Rows
                    mnuInd.Items.Add(dr(0).ToString & "  " & dr(1).ToString)
                Next
                mnuInd.Show(grdSeeAlso, grdSeeAlso.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)

            ' Clicking the delete column removes the current row from the links.
            Case 5 ' Delete column
                grdSeeAlso.CurrentRow.Cells(5).Value = "-"

                grdSeeAlso.Rows.RemoveAt(grdSeeAlso.CurrentRow.Index)
        End Select

    End Sub

    ''' <summary>
    ''' Menu items read "code  description", so the first character is the code; the blank item
    ''' yields a single space. RefreshEdit shows the new value in a cell that is being edited.
    ''' </summary>
    Private Sub mnuInd_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuInd.ItemClicked
        grdSeeAlso.CurrentCell.Value = Mid(e.ClickedItem.Text, 1, 1)
        grdSeeAlso.RefreshEdit()
    End Sub
    ''' <summary>
    ''' Column order matches the Rows.Add in btnSave_Click: first indicator, second indicator,
    ''' relation prefix plus content, an empty content column, linked ID.
    ''' </summary>
    Private Sub AuthFrmManage5xx_Load(sender As Object, e As EventArgs) Handles Me.Load
        DtTag5 = New DataTable("DtTag5")
        DtTag5.Columns.Add("ColI1", GetType(String))
        DtTag5.Columns.Add("ColI2", GetType(String))
        DtTag5.Columns.Add("ColData", GetType(String))
        DtTag5.Columns.Add("ColContent", GetType(String))
        DtTag5.Columns.Add("ColAID", GetType(String))

        Dt_Relation = New DataTable("Dt_Relation")
        Dt_Relation.Columns.Add("TagID", GetType(String))
        Dt_Relation.Columns.Add("Indc1", GetType(String))
        Dt_Relation.Columns.Add("indc2", GetType(String))
        Dt_Relation.Columns.Add("Data", GetType(String))
        Dt_Relation.Columns.Add("AlsoID", GetType(String))

        Show_Also()
    End Sub

    ''' <summary>
    ''' Parses each link's Data: split on "$", skip the text before the first "$", turn a "w"
    ''' subfield into a relation name and keep every other subfield. For example "$wgX$aBar" gives
    ''' "Broader Term" and "$aBar".
    ''' </summary>
    Private Sub Show_Also()
        Dt_Relation = New DataTable("Relation")
        Dt_Relation.Columns.Add("Name", GetType(String))
        Dt_Relation.Rows.Add("Related Term")
        Dt_Relation.Rows.Add("Broader Term")
        Dt_Relation.Rows.Add("Narrowed Term")
        For Each dr As DataRow In Dt_Relation.Rows
            Relation.Items.Add(dr(0).ToString)
        Next

        Dim txt5 As String = ""
        Dim Mask() As String = {}

        Dim Indc_0 As String = ""
        Dim Indc_1 As String = "Related Term"
        Dim Indc_2 As String = ""
        ' Both values reset for each link, so a link without a "w" subfield shows as Related Term.
        For Each drsee As DataRow In Dt_SeeAlso.Rows
            Indc_2 = ""
            Indc_1 = "Related Term"
            Mask = drsee("Data").ToString.Split(CChar(Subfieldcode))
            For i As Integer = 1 To Mask.Length - 1
                Indc_0 = Mask(i).Substring(0, 1)
                Select Case Indc_0
                    Case "w"
                        Select Case Mask(i).ToString.Substring(1, 1)
                            Case "g" ' Broader Term
                                Indc_1 = "Broader Term"
                            Case "h" ' Narrowed Term
                                Indc_1 = "Narrowed Term"
                        End Select
                    Case Else
                        Indc_2 = Indc_2 & Subfieldcode & Mask(i).ToString
                End Select

            Next
            grdSeeAlso.Rows.Add(drsee.Item("AlsoID").ToString, drsee.Item("Indc1").ToString, drsee.Item("Indc2").ToString, Indc_1, Indc_2)
        Next

        ' Rows before the match are deselected and the loop stops at the match, so rows after it
        ' keep their current selection.
        If SelectedID <> "" Then
            For Each dr As DataGridViewRow In grdSeeAlso.Rows
                If dr.Cells("AlsoID").Value.ToString = SelectedID Then
                    dr.Selected = True
                    Exit For
                Else
                    dr.Selected = False
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Maps each relation name back to its code: Related Term adds nothing, Narrowed Term adds
    ''' "$wh" and Broader Term adds "$wg". Broader Term with "$aBar" is stored as "$wg$aBar", which
    ''' Show_Also reads back the same way.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim AlsoID As String = ""
        Dim I1 As String = ""
        Dim I2 As String = ""
        Dim RelationTerm As String = ""
        For Each dr As DataGridViewRow In grdSeeAlso.Rows
            Select Case dr.Cells(3).Value.ToString
                Case "Related Term"
                    RelationTerm = ""
                Case "Narrowed Term"
                    RelationTerm = Subfieldcode & "wh"
                Case "Broader Term"
                    RelationTerm = Subfieldcode & "wg"
            End Select

            AlsoID = dr.Cells(0).Value.ToString
            I1 = dr.Cells(1).Value.ToString
            I2 = dr.Cells(2).Value.ToString

            DtTag5.Rows.Add(I1, I2, RelationTerm.ToString & dr.Cells("AlsoContent").Value.ToString, "", AlsoID)
        Next
        ' Setting DialogResult closes a modal dialog with OK, which tells the caller that GetData
        ' is filled.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Closes without filling DtTag5.
    ''' </summary>
    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Works like Search_Also but needs an exact match once spaces and case are ignored (there is
    ''' no %). When nothing matches it creates and lists a new record without asking.
    ''' </summary>
    Private Sub tsbAddSeeAlso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddSeeAlso.Click
        grdSearchAlso.Rows.Clear()
        txtSearchAuth.Text = FCCV.Verify_Format(txtSearchAuth.Text, AuthorityTag)

        Dim tag As String = "1" + AuthorityTag.Substring(1).ToString

        strSQL = "select authid, authviewcatalog"
        strSQL += " from LIB_AUTHMAIN"
        strSQL += " where lower(replace(authviewcatalog,' ','')) = '" & txtSearchAuth.Text.Replace(" ", "").ToString.ToLower.ToString.Replace("'", "''") & "'"
        strSQL += " and authtag = '" & tag.Replace("'", "''") & "'"
        strSQL += " and authid <> '" & Replace(AuthorityID, "'", "''") & "' and  seestatus <> '1'"
        strSQL += " and authstatus in ('1','2')"
        strSQL += " order by authviewcatalog asc"

        Dim Db As New DbExecute
        dt = Db.GetRows(strSQL)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                grdSearchAlso.Rows.Add(False, dr.Item("authid").ToString, dr.Item("authviewcatalog").ToString)
            Next
        Else
            Dim AlsoID As String = FCGAR.Generate_Authority(AuthType, AuthorityTag, " ", " ", txtSearchAuth.Text, "0", "", "", True, "2")
            Dim HoldHistory As String = FCP.HoldAuthHistory(AlsoID, Users.UserID, "6")
            grdSearchAlso.Rows.Add(False, AlsoID, txtSearchAuth.Text)
            FCP.UpdateAuthHistory(HoldHistory, "")
        End If
    End Sub
End Class
