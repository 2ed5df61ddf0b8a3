' Runs a dialog that edits the list of unused headings attached to one authority record. The
' constructor stores the record's id, type, tag and starting rows, then Load builds the result
' table and fills the grid from those rows. Typed headings are matched against LIB_AUTHMAIN and,
' depending on what is found, added as an existing record, a newly generated record, or refused.
' Deleting only marks and hides grid rows. OK copies the rows not marked deleted into the result
' table, which callers read through GetData.
Imports BelsaVik


Public Class AuthFrmManage4xx
    ''' <summary>
    ''' Built in Load and filled only when OK is clicked, so GetData returns Nothing before Load
    ''' runs.
    ''' </summary>
    Dim DtTag4 As DataTable
    ''' <summary>
    ''' Shared scratch table that Add_See and grdSee_CellClick each overwrite with their own query
    ''' results.
    ''' </summary>
    Dim dt As DataTable
    Dim FCCV As New fcConvertView
    Dim FCGAR As New FcGenerateAuthRec
    Dim FCP As New FcProcess
    Dim strSQL As String
    Dim AuthType As String
    Dim AuthorityID As String
    Dim AuthorityTag As String
    Dim Subfieldcode As String = "$"

    Dim Dt_See As DataTable

    Dim dict As Dictionary(Of String, String)

    Dim Alert_Create_See1 As String = "ไม่มีรายการ"
    Dim Alert_Create_See2 As String = "คุณต้องการบันทึกรายการดังกล่าวเป็นรายการที่ไม่ใช้หรือไม่"
    Dim Alert_Create_Sim_See1 As String = "รายการ "
    Dim Alert_Create_Sim_See2 As String = " ถูกสร้างเป็นรายการที่ไม่ใช้ให้กับระเบียนอื่นๆ คุณสามารถสร้างรายการที่ซ้ำกันเพื่อเป็นรายการที่ไม่ใช้ให้กับระเบียน คุณต้องการสร้างรายการที่ไม่ใช้ใหม่หรือไม่"
    Dim Alert_Not_Create_See As String = "ไม่สามารถสร้างรายการไม่ใช้ดังกล่าวได้ เนื่องจากมีการนำไปใช้เป็นรายการหลักแล้ว"
    Dim Alert_Create_Sim_See_Rec As String = "พบระเบียนที่เป็นระเบียนหลัก คุณต้องการปรับเปลี่ยนระเบียนให้เป็นรายการที่ไม่ใช้ (Undefined heading) หรือไม่"
    ''' <summary>
    ''' Rows follow the column order ColI1, ColI2, ColData, ColAID, in which btnSave_Click adds
    ''' them.
    ''' </summary>
    Public ReadOnly Property GetData() As DataTable
        Get
            Return DtTag4
        End Get
    End Property
    Sub New(ByVal auth_id As String, ByVal type As String, ByVal tag As String, ByVal dt_4xx As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AuthType = type
        AuthorityID = auth_id
        AuthorityTag = tag
        Dt_See = dt_4xx
    End Sub

    ''' <summary>
    ''' Replaces the default alert texts with their getMessage lookups so prompts follow the current
    ''' message settings.
    ''' </summary>
    Overrides Sub Refresh()
        GrpIncreaseSee.Text = getMessage("เพิ่มรายการไม่ใช้")
        GrpSeeList.Text = getMessage("รายการไม่ใช้")
        Alert_Create_See1 = getMessage("ไม่พบรายการ")
        Alert_Create_See2 = getMessage("คุณต้องการบันทึกรายการดังกล่าวเป็นรายการที่ไม่ใช้หรือไม่")
        Alert_Create_Sim_See1 = getMessage("รายการ")
        Alert_Create_Sim_See2 = getMessage("ถูกสร้างเป็นรายการที่ไม่ใช้ให้กับระเบียนอื่นๆ")
        Alert_Not_Create_See = getMessage("ไม่สามารถสร้างรายการไม่ใช้ดังกล่าวได้ เนื่องจากมีการนำไปใช้เป็นรายการหลักแล้ว")


    End Sub
    ''' <summary>
    ''' Each row becomes id, two blank indicators, the heading text and DelStatus "0", which marks
    ''' it as not deleted.
    ''' </summary>
    Public Sub Show_See()
        For Each drSee As DataRow In Dt_See.Rows

            grdSee.Rows.Add(drSee("SeeId").ToString, " ", " ", drSee("Data").ToString, "0")

        Next

    End Sub

    Private Sub btnAddSee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSee.Click
        Add_See()
    End Sub

    Protected Sub Add_See()
        Dim rtn As String

        ' The heading is reformatted for the tag first, so both the lookup and any new record use
        ' the formatted text.
        txtAddSee.Text = FCCV.Verify_Format(txtAddSee.Text, AuthorityTag)

        strSQL = "select authid, authviewcatalog, seestatus, seeid"
        strSQL &= " from LIB_AUTHMAIN"
        ' Matching ignores spaces and case, so "Smith, John" and "smith,john" both compare as
        ' "smith,john". Single quotes are doubled inside the SQL literal.
        strSQL &= " where lower(replace(authviewcatalog,' ','')) = '" + txtAddSee.Text.Replace(" ", "").ToString().ToLower().ToString().Replace("'", "''") + "'"
        ' The record being edited is excluded, so its own heading never counts as a match.
        strSQL &= " and authid <> '" + Replace(AuthorityID, "'", "''") + "' "
        strSQL &= " order by authviewcatalog asc"

        Dim objDb As New Database.DbExecute
        dt = objDb.GetRows(strSQL)

        If dt.Rows.Count = 0 Then
            Select Case MessageBox.Show(Alert_Create_See1 + txtAddSee.Text + Alert_Create_See2, "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.OK
                    ' With no match, a new record is generated from the typed text and the id it
                    ' returns becomes the grid row's id.
                    rtn = FCGAR.Generate_Authority(AuthType, AuthorityTag, " ", " ", txtAddSee.Text, "1", "", "", True, "2")
                    grdSee.Rows.Add(rtn, " ", " ", txtAddSee.Text, "0")

                Case Windows.Forms.DialogResult.Cancel

            End Select

        ElseIf dt.Rows.Count = 1 AndAlso See_Exists(dt.Rows(0)("authid").ToString) Then
            ' The heading is already in the list, so it is not added again.
        ElseIf dt.Rows.Count = 1 Then
            ' Status "1" with an empty seeid means an unused heading that is not yet attached, so
            ' it is reused. A non-empty seeid means it already belongs to another record.
            If dt.Rows(0)("seestatus").ToString = "1" Then
                If dt.Rows(0)("seeid").ToString = "" Then
                    grdSee.Rows.Add(dt.Rows(0)("authid").ToString, " ", " ", dt.Rows(0)("authviewcatalog").ToString, "0")
                Else
                    MessageBox.Show("รายการดังกล่าวถูกสร้างเป็นรายการที่ไม่ใช้ของระเบียนอื่น")
                End If
            Else

                ' Any other status is a main record, which is added only after the user confirms
                ' turning it into an unused heading.
                Select Case MessageBox.Show(Alert_Create_Sim_See_Rec + txtAddSee.Text + Alert_Create_See2, "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.OK
                        grdSee.Rows.Add(dt.Rows(0)("authid").ToString, " ", " ", dt.Rows(0)("authviewcatalog").ToString, "0")


                    Case Windows.Forms.DialogResult.Cancel

                End Select

            End If
        Else
            ' Reached when two or more records match, and nothing is added.
            MessageBox.Show(Alert_Not_Create_See, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)


        End If
    End Sub


    Private Sub mnuInd_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuInd.ItemClicked
        ' Keeps only the first character of the menu text, so "0  Description" stores "0" and the
        ' blank item stores a space.
        grdSee.CurrentCell.Value = Mid(e.ClickedItem.Text, 1, 1)
        grdSee.RefreshEdit()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        For Each dr As DataGridViewRow In grdSee.Rows
            ' Rows marked deleted are skipped. Every other row's cells are read with ToString, so
            ' they must hold values.
            If dr.Cells.Item("DelStatus").Value.ToString = "1" Then
            Else
                DtTag4.Rows.Add(dr.Cells.Item("Indc1").Value.ToString, dr.Cells.Item("Indc2").Value.ToString, dr.Cells.Item("Detail").Value.ToString, dr.Cells.Item("SeeID").Value.ToString)
            End If
        Next

        ' Setting DialogResult closes the dialog when it is shown modally and tells the caller to
        ' read GetData.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub grdSee_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSee.CellClick

        Select Case e.ColumnIndex
            Case 1
                ' Columns 1 and 2 are the first and second indicators. Each loads its allowed
                ' codes for this tag into the popup menu, after a blank item that clears the
                ' value.
                grdSee.CurrentRow.Cells.Item(1).ReadOnly = False
                strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=1) and (TAGID='" & Replace(AuthorityTag, "'", "''") & "')"
                Dim objDb As New Database.DbExecute
                dt = objDb.GetRows(strSQL)
                mnuInd.Items.Clear()
                mnuInd.Items.Add("    ")
                For Each dr As DataRow In dt.Rows
                    mnuInd.Items.Add(dr.Item(0).ToString + "  " + dr.Item(1).ToString)
                Next
                mnuInd.Show(grdSee, grdSee.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
            Case 2
                grdSee.CurrentRow.Cells.Item(2).ReadOnly = False
                strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=2) and (TAGID='" & Replace(AuthorityTag, "'", "''") & "')"
                Dim objDb As New Database.DbExecute
                dt = objDb.GetRows(strSQL)
                mnuInd.Items.Clear()
                mnuInd.Items.Add("    ")
                For Each dr As DataRow In dt.Rows
                    mnuInd.Items.Add(dr.Item(0).ToString + "  " + dr.Item(1).ToString)
                Next
                mnuInd.Show(grdSee, grdSee.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
            ' Column 5 marks the row deleted instead of removing it, so the row stays in the grid
            ' but is left out on save.
            Case 5
                If e.RowIndex >= 0 Then
                    grdSee.Rows(e.RowIndex).Cells("DelStatus").Value = "1"
                    Show_Del()
                End If
        End Select

    End Sub

    Private Sub Show_Del()

        For Each dr As DataGridViewRow In grdSee.Rows
            If dr.Cells.Item("DelStatus").Value.ToString = "1" Then
                dr.Visible = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only rows not marked deleted count, so a heading deleted in this session can be added again.
    ''' </summary>
    Private Function See_Exists(ByVal seeId As String) As Boolean
        For Each dr As DataGridViewRow In grdSee.Rows
            If Convert.ToString(dr.Cells.Item("SeeID").Value) = seeId AndAlso Convert.ToString(dr.Cells.Item("DelStatus").Value) <> "1" Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub txtAddSee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddSee.KeyDown
        If e.KeyCode = Keys.Enter Then
            Add_See()
        End If
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    Private Sub AuthFrmManage4xx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The columns must exist before btnSave_Click adds rows, and Show_See runs after them so
        ' the grid is filled when the form loads.
        DtTag4 = New DataTable("DtTag5")
        DtTag4.Columns.Add("ColI1", GetType(String))
        DtTag4.Columns.Add("ColI2", GetType(String))
        DtTag4.Columns.Add("ColData", GetType(String))
        DtTag4.Columns.Add("ColAID", GetType(String))

        Show_See()

    End Sub
End Class
