' Lets the user review and edit the broader, narrower and related cross-reference entries of one
' authority heading, then hand them back to the caller as a table. The constructor shows the
' heading and sorts the incoming cross-reference rows into three grids by the relation code found
' in each row's content. The add buttons fill those grids from a search dialog, the delete buttons
' and cell clicks remove rows, and an indicator cell click opens a shared context menu whose pick
' is written back into whichever grid was clicked last. OK copies all three grids into DtTag5,
' which the Load handler must already have created, and GetData exposes that table after the
' dialog closes.
Imports BelsaVik.Database
Imports BelsaVik.MARC
Imports BelsaVik.Library

Public Class AuthFrmManage5XX2
    ''' <summary>
    ''' Heading authority ID, passed to every search dialog opened by the add buttons.
    ''' </summary>
    Dim AuthorityID As String = ""
    ''' <summary>
    ''' The same subfield code is used both to split stored content in LoadSeeAlso and to build the
    ''' "wg"/"wh" prefixes in the add buttons, so the two stay in step.
    ''' </summary>
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    ''' <summary>
    ''' Default only; the constructor always overwrites it with auth_type_id.
    ''' </summary>
    Dim AuthorityTypeID As String = "2"
    Dim AuthorityTag As String = "150"
    ''' <summary>
    ''' Puts the heading in a single row of dgvHeading, keeps its ID, type and tag for later
    ''' searches, and sorts dt_crossref into the three grids. dt_crossref rows are read by position:
    ''' items 0 to 4 become the tag, indicator 1, indicator 2, content and authority ID columns.
    ''' </summary>
    Public Sub New(ByVal heading_tag As String, ByVal heading_indc1 As String, ByVal heading_indc2 As String, ByVal heading_data As String, ByVal heading_auth_id As String, ByVal dt_crossref As DataTable, ByVal auth_type_id As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dgvHeading.Rows.Add(heading_tag, heading_indc1, heading_indc2, heading_data, heading_auth_id)

        AuthorityID = heading_auth_id

        AuthorityTypeID = auth_type_id

        AuthorityTag = heading_tag

        LoadSeeAlso(dt_crossref)

        Me.Text = "จัดการรายการเชื่อมโยง"

    End Sub
    ''' <summary>
    ''' Result table; created with its columns in the Load handler and filled only by btnOK_Click,
    ''' so it is Nothing before the form loads and has no rows if the form is closed another way.
    ''' </summary>
    Private DtTag5 As DataTable
    Public ReadOnly Property GetData() As DataTable
        Get
            Return DtTag5
        End Get
    End Property
    ''' <summary>
    ''' Each row goes to the broader grid if a content piece after a subfield code starts with "wg",
    ''' to narrower if one starts with "wh", and to related otherwise. For example, content made of
    ''' the subfield code, then "wg", then the term text splits into an empty piece 0 and a piece 1
    ''' starting "wg", so the row goes to dgvBroader. Content with no subfield code gives only piece
    ''' 0, the inner loop does not run, and the row goes to dgvRelated.
    ''' </summary>
    Private Sub LoadSeeAlso(ByVal dt_crossref As DataTable)
        Dim str_data() As String = {}

        Dim rel As String
        Dim word_relation As String = "related"

        For Each dr As DataRow In dt_crossref.Rows
            ' Piece 0 is the text before the first subfield code, so the loop below starts at 1.
            ' A later piece may hold fewer than two characters, so Mid takes only what is there.
            str_data = dr.Item(3).ToString.Split(SubfieldCode)
            ' Reset for every row so one row's relation does not carry into the next; if a row
            ' holds both codes, the later piece wins.
            word_relation = "related"
            For i As Integer = 1 To str_data.Length - 1
                rel = Mid(str_data(i), 1, 2)
                Select Case rel
                    Case "wh"
                        word_relation = "narrower"
                    Case "wg"
                        word_relation = "broader"
                End Select
            Next

            Select Case word_relation
                Case "related"
                    ' The leading False is the unchecked box in column 0 that the delete-checked
                    ' buttons read.
                    dgvRelated.Rows.Add(False, dr.Item(0).ToString, dr.Item(1).ToString, dr.Item(2).ToString, dr.Item(3).ToString, dr.Item(4).ToString)
                Case "broader"
                    dgvBroader.Rows.Add(False, dr.Item(0).ToString, dr.Item(1).ToString, dr.Item(2).ToString, dr.Item(3).ToString, dr.Item(4).ToString)
                Case "narrower"
                    dgvNarrower.Rows.Add(False, dr.Item(0).ToString, dr.Item(1).ToString, dr.Item(2).ToString, dr.Item(3).ToString, dr.Item(4).ToString)
            End Select

        Next

    End Sub
    ''' <summary>
    ''' Each record chosen in the search dialog becomes one broader row with its content prefixed by
    ''' the subfield code and "wg", which is the marker LoadSeeAlso looks for when the data is
    ''' loaded again.
    ''' </summary>
    Private Sub btnAddBorader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddBorader.Click
        Dim frm As New AuthFrmSearchSubject(AuthorityTypeID, 1, AuthorityID, 1, AuthorityTag)

        If frm.ShowDialog = DialogResult.OK Then
            Dim dt As DataTable = frm.ReturnListRec
            Dim list_str As New List(Of String)
            For Each dr As DataRow In dt.Rows
                ' The first character of the tag is replaced with "5", so a chosen record with
                ' TagID "150" becomes tag "550"; blank indicators are shown as "#".
                dgvBroader.Rows.Add(False, "5" & dr.Item("TagID").ToString.Substring(1).ToString, dr.Item("Indc1").ToString.Replace(" ", "#").ToString, dr.Item("Indc2").ToString.Replace(" ", "#").ToString, SubfieldCode & "wg" & dr.Item("ViewCatalog").ToString, dr.Item("AuthID").ToString)
            Next
        End If
    End Sub

    Private Sub btnAddNarrower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNarrower.Click
        Dim frm As New AuthFrmSearchSubject(AuthorityTypeID, 1, AuthorityID, 1, AuthorityTag)

        If frm.ShowDialog = DialogResult.OK Then
            Dim dt As DataTable = frm.ReturnListRec
            Dim list_str As New List(Of String)
            For Each dr As DataRow In dt.Rows
                ' Same as the broader button, but the content is prefixed with "wh" so LoadSeeAlso
                ' puts it back in the narrower grid.
                dgvNarrower.Rows.Add(False, "5" & dr.Item("TagID").ToString.Substring(1).ToString, dr.Item("Indc1").ToString.Replace(" ", "#").ToString, dr.Item("Indc2").ToString.Replace(" ", "#").ToString, SubfieldCode & "wh" & dr.Item("ViewCatalog").ToString, dr.Item("AuthID").ToString)
            Next
        End If
    End Sub

    Private Sub btnAddRelated_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRelated.Click
        Dim frm As New AuthFrmSearchSubject(AuthorityTypeID, 1, AuthorityID, 1, AuthorityTag)

        If frm.ShowDialog = DialogResult.OK Then
            Dim dt As DataTable = frm.ReturnListRec
            Dim list_str As New List(Of String)
            For Each dr As DataRow In dt.Rows
                ' No relation prefix is added here, so on a later load this content matches
                ' neither "wg" nor "wh" and falls through to related.
                dgvRelated.Rows.Add(False, "5" & dr.Item("TagID").ToString.Substring(1).ToString, dr.Item("Indc1").ToString.Replace(" ", "#").ToString, dr.Item("Indc2").ToString.Replace(" ", "#").ToString, dr.Item("ViewCatalog").ToString, dr.Item("AuthID").ToString)
            Next
        End If
    End Sub

    Private Sub btnDelAllBroader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAllBroader.Click
        Dim result As DialogResult = MessageBox.Show("Do you want to delete all broader term", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' Removes from the last index down to 0 so each RemoveAt leaves the indexes still to be
        ' visited unchanged.
        For i = dgvBroader.Rows.Count - 1 To 0 Step -1
            dgvBroader.Rows.RemoveAt(i)
        Next

    End Sub

    Private Sub btnDelAllNarrower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAllNarrower.Click
        Dim result As DialogResult = MessageBox.Show("Do you want to delete all narrower term", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        For i = dgvNarrower.Rows.Count - 1 To 0 Step -1
            dgvNarrower.Rows.RemoveAt(i)
        Next
    End Sub

    Private Sub btnDelAllRelate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAllRelate.Click
        Dim result As DialogResult = MessageBox.Show("Do you want to delete all related term", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        For i = dgvRelated.Rows.Count - 1 To 0 Step -1
            dgvRelated.Rows.RemoveAt(i)
        Next
    End Sub

    Private Sub btnDelCheckBroader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelCheckBroader.Click
        Dim result As DialogResult = MessageBox.Show("Do you want to delete the checked language link", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' Walks backwards for the same reason as the delete-all loops: removing a checked row
        ' shifts every row after it down by one.
        For i = dgvBroader.Rows.Count - 1 To 0 Step -1
            If dgvBroader.Rows(i).Cells(0).Value Then
                dgvBroader.Rows.RemoveAt(i)
            End If
        Next

    End Sub

    Private Sub btnDelCheckNarrower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelCheckNarrower.Click
        Dim result As DialogResult = MessageBox.Show("Do you want to delete the checked narrower term", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        For i = dgvNarrower.Rows.Count - 1 To 0 Step -1
            If dgvNarrower.Rows(i).Cells(0).Value Then
                dgvNarrower.Rows.RemoveAt(i)
            End If
        Next
    End Sub

    Private Sub btnDelCheckRelated_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelCheckRelated.Click
        Dim result As DialogResult = MessageBox.Show("Do you want to delete the checked related term", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        For i = dgvRelated.Rows.Count - 1 To 0 Step -1
            If dgvRelated.Rows(i).Cells(0).Value Then
                dgvRelated.Rows.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rows are appended in a fixed order: all broader rows, then narrower, then related.
    ''' ColContent is always filled with an empty string while the grid content goes into ColData,
    ''' following the column order set in the Load handler.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim tag As String = ""
        Dim indc1 As String = ""
        Dim indc2 As String = ""
        Dim content As String = ""

        For Each dr As DataGridViewRow In dgvBroader.Rows
            DtTag5.Rows.Add(dr.Cells("BtTag").Value.ToString, dr.Cells("BtIndc1").Value.ToString, dr.Cells("BtIndc2").Value.ToString, dr.Cells("BtContent").Value.ToString, "", dr.Cells("BtAuthId").Value.ToString)
        Next

        For Each dr As DataGridViewRow In dgvNarrower.Rows
            DtTag5.Rows.Add(dr.Cells("NtTag").Value.ToString, dr.Cells("NtIndc1").Value.ToString, dr.Cells("NtIndc2").Value.ToString, dr.Cells("NtContent").Value.ToString, "", dr.Cells("NtAuthID").Value.ToString)
        Next

        For Each dr As DataGridViewRow In dgvRelated.Rows
            DtTag5.Rows.Add(dr.Cells("RtTag").Value.ToString, dr.Cells("RtIndc1").Value.ToString, dr.Cells("RtIndc2").Value.ToString, dr.Cells("RtContent").Value.ToString, "", dr.Cells("RtAuthID").Value.ToString)
        Next

        ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK, which is
        ' when the caller can read GetData.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Builds the empty result table with six string columns; btnOK_Click adds its values by
    ''' position, so the order here must match the order there.
    ''' </summary>
    Private Sub AuthFrmManage5XX2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DtTag5 = New DataTable("DtTag5")
        DtTag5.Columns.Add("ColTag", GetType(String))
        DtTag5.Columns.Add("ColI1", GetType(String))
        DtTag5.Columns.Add("ColI2", GetType(String))
        DtTag5.Columns.Add("ColData", GetType(String))
        DtTag5.Columns.Add("ColContent", GetType(String))
        DtTag5.Columns.Add("ColAID", GetType(String))
    End Sub

    ''' <summary>
    ''' Column 2 and column 3 open the indicator menu for indicator 1 and indicator 2, and column 6
    ''' deletes the row after confirmation; any other column does nothing. Errors from the query or
    ''' the grid are shown in a message box instead of being raised.
    ''' </summary>
    Private Sub dgvBroader_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBroader.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Recorded before the menu opens so mnuInd_ItemClicked knows which grid to write into,
        ' since all three grids share one menu.
        CurrentProcess = "Broader"
        Try
            Select Case dgvBroader.CurrentCell.ColumnIndex
                Case 2
                    dgvBroader.CurrentRow.Cells(2).ReadOnly = False
                    ' Lets pending window messages be processed after the cell becomes editable
                    ' and before the database query and the menu display.
                    Application.DoEvents()

                    ' The valid codes come from the row's tag in column 1; doubling any single
                    ' quote keeps that tag value inside the SQL string literal.
                    strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=1) and (TAGID='" & dgvBroader.CurrentRow.Cells(1).Value.ToString.Replace("'", "''") & "')"
                    Dim db As New DbExecute
                    dt = db.GetRows(strSQL)
                    mnuInd.Items.Clear()
                    ' The blank first entry lets the user pick an empty indicator: its first
                    ' character is a space.
                    mnuInd.Items.Add("    ")
                    For Each dr As DataRow In dt.Rows
                        mnuInd.Items.Add(dr.Item(0).ToString & "  " & dr.Item(1).ToString)
                    Next
                    ' The menu opens at the top-left corner of the clicked cell.
                    mnuInd.Show(dgvBroader, dgvBroader.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                Case 3
                    dgvBroader.CurrentRow.Cells(3).ReadOnly = False
                    Application.DoEvents()

                    strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=2) and (TAGID='" & dgvBroader.CurrentRow.Cells(1).Value.ToString.Replace("'", "''") & "')"
                    Dim db As New DbExecute
                    dt = db.GetRows(strSQL)
                    mnuInd.Items.Clear()
                    mnuInd.Items.Add("    ")
                    For Each dr As DataRow In dt.Rows
                        mnuInd.Items.Add(dr.Item(0).ToString & "  " & dr.Item(1).ToString)
                    Next
                    mnuInd.Show(dgvBroader, dgvBroader.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                Case 6
                    Dim result As DialogResult = MessageBox.Show("Confirm to detele record", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    If result <> Windows.Forms.DialogResult.OK Then Exit Sub
                    dgvBroader.Rows.RemoveAt(dgvBroader.CurrentRow.Index)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Set by each grid's CellClick handler and read by mnuInd_ItemClicked; it starts as "Broader".
    ''' </summary>
    Dim CurrentProcess As String = "Broader"
    ''' <summary>
    ''' Writes only the first character of the chosen item into the current cell of the grid named
    ''' by CurrentProcess. Items are built as code, two spaces, description, so a single-character
    ''' code is written; the blank item writes a space.
    ''' </summary>
    Private Sub mnuInd_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuInd.ItemClicked
        Select Case CurrentProcess
            Case "Broader"
                dgvBroader.CurrentCell.Value = Mid(e.ClickedItem.Text, 1, 1)
                ' Pushes the new value into any cell editor that is open, so the grid shows the
                ' chosen code at once.
                dgvBroader.RefreshEdit()
            Case "Narrower"
                dgvNarrower.CurrentCell.Value = Mid(e.ClickedItem.Text, 1, 1)
                dgvNarrower.RefreshEdit()
            Case "Related"
                dgvRelated.CurrentCell.Value = Mid(e.ClickedItem.Text, 1, 1)
                dgvRelated.RefreshEdit()
        End Select

    End Sub
    ''' <summary>
    ''' Shared by all three CellClick handlers; each query overwrites the previous SQL text and
    ''' result table.
    ''' </summary>
    Dim strSQL As String = ""
    Dim dt As DataTable
    Dim _Editcontrol As DataGridViewTextBoxEditingControl


    ''' <summary>
    ''' Same flow as the broader grid, but it sets CurrentProcess to "Narrower" so menu picks land
    ''' in dgvNarrower.
    ''' </summary>
    Private Sub dgvNarrower_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNarrower.CellClick
        If e.RowIndex < 0 Then Exit Sub
        CurrentProcess = "Narrower"
        Try
            Select Case dgvNarrower.CurrentCell.ColumnIndex
                Case 2
                    dgvNarrower.CurrentRow.Cells(2).ReadOnly = False
                    Application.DoEvents()

                    strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=1) and (TAGID='" & dgvNarrower.CurrentRow.Cells(1).Value.ToString.Replace("'", "''") & "')"
                    Dim db As New DbExecute
                    dt = db.GetRows(strSQL)
                    mnuInd.Items.Clear()
                    mnuInd.Items.Add("    ")
                    For Each dr As DataRow In dt.Rows
                        mnuInd.Items.Add(dr.Item(0).ToString & "  " & dr.Item(1).ToString)
                    Next
                    mnuInd.Show(dgvNarrower, dgvNarrower.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                Case 3
                    dgvNarrower.CurrentRow.Cells(3).ReadOnly = False
                    Application.DoEvents()

                    strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=2) and (TAGID='" & dgvNarrower.CurrentRow.Cells(1).Value.ToString.Replace("'", "''") & "')"
                    Dim db As New DbExecute
                    dt = db.GetRows(strSQL)
                    mnuInd.Items.Clear()
                    mnuInd.Items.Add("    ")
                    For Each dr As DataRow In dt.Rows
                        mnuInd.Items.Add(dr.Item(0).ToString & "  " & dr.Item(1).ToString)
                    Next
                    mnuInd.Show(dgvNarrower, dgvNarrower.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                Case 6
                    Dim result As DialogResult = MessageBox.Show("Confirm to detele record", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    If result <> Windows.Forms.DialogResult.OK Then Exit Sub
                    dgvNarrower.Rows.RemoveAt(dgvNarrower.CurrentRow.Index)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub dgvRelated_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRelated.CellClick
        If e.RowIndex < 0 Then Exit Sub
        CurrentProcess = "Related"
        Try
            ' Chooses the action by the clicked column from the event arguments, where the other
            ' two grids read the current cell's column.
            Select Case e.ColumnIndex
                Case 2
                    dgvRelated.CurrentRow.Cells(2).ReadOnly = False
                    Application.DoEvents()

                    strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=1) and (TAGID='" & dgvRelated.CurrentRow.Cells(1).Value.ToString.Replace("'", "''") & "')"
                    Dim db As New DbExecute
                    dt = db.GetRows(strSQL)
                    mnuInd.Items.Clear()
                    mnuInd.Items.Add("    ")
                    For Each dr As DataRow In dt.Rows
                        mnuInd.Items.Add(dr.Item(0).ToString & "  " & dr.Item(1).ToString)
                    Next
                    mnuInd.Show(dgvRelated, dgvRelated.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                Case 3
                    dgvRelated.CurrentRow.Cells(3).ReadOnly = False
                    Application.DoEvents()

                    strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where(INDICATORNO=2) and (TAGID='" & dgvRelated.CurrentRow.Cells(1).Value.ToString.Replace("'", "''") & "')"
                    Dim db As New DbExecute
                    dt = db.GetRows(strSQL)
                    mnuInd.Items.Clear()
                    mnuInd.Items.Add("    ")
                    For Each dr As DataRow In dt.Rows
                        mnuInd.Items.Add(dr.Item(0).ToString & "  " & dr.Item(1).ToString)
                    Next
                    mnuInd.Show(dgvRelated, dgvRelated.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                Case 6
                    Dim result As DialogResult = MessageBox.Show("Confirm to detele record", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    If result <> Windows.Forms.DialogResult.OK Then Exit Sub
                    dgvRelated.Rows.RemoveAt(dgvRelated.CurrentRow.Index)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult, so a ShowDialog caller gets Cancel and DtTag5 keeps no
    ''' rows.
    ''' </summary>
    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub
End Class
