''' <summary>
''' Shows the details behind a duplicate-acquisition check and records the user's merge decision.
''' Three tables supplied by the caller (dtAllFile, dtAllID, dtAllBIB) hold the file, acquisition
''' and bibliographic candidates. A click on a row in one of the list grids filters the matching
''' table by the ID in column 2 and fills a two-column detail grid, tinting the values of fields
''' named in DupFieldMark. On the Bib tab the user either marks one bibliographic row as merge
''' master or chooses a new bibliographic record, and ACQ_RECORD.InsertMergeMaster saves that
''' choice. BIBMASTER and SetMerge carry the outcome back to the caller. CurrentMerge drives a check
''' on closing that the choice is complete.
''' </summary>
Public Class DlgDupDetail
    ''' <summary>
    ''' Used as the second part of the dotted error codes shown by the message boxes in this form.
    ''' </summary>
    Private formID As Integer = FunctionFormID._DlgDupDetail
    Public Property BIBMASTER As String = ""
    Public Property ACQRECID As String
    Public Property NewBIBorError As String
    ''' <summary>
    ''' -1 until ChangeColor first runs, so neither merge choice counts as selected before then.
    ''' After that it holds the TypeMerge value of the highlighted button.
    ''' </summary>
    Private Property CurrentMerge As Integer = -1
    ''' <summary>
    ''' Output of FormClosing: the number of rows marked as merge master, or 1 when a new
    ''' bibliographic record was chosen.
    ''' </summary>
    Public Property SetMerge As Integer = 0
    Private Enum TypeMerge
        NewBiB = 0
        MergeMaster = 1
    End Enum
    Dim acqRecords As New ACQ_RECORD
    ''' <summary>
    ''' Sets the order of the rows in the acquisition detail grid. Each name minus its first three
    ''' characters becomes the row label (for example "ColTitle" gives "Title", "RecTypeID" gives
    ''' "TypeID"), and that label is also what is searched for in DupFieldMark.
    ''' </summary>
    Dim Cols() As String = {"RecTypeID", "ColRecTypeName", "ColACQID", "ColAcqCode", "ColPrio_ID", "ColPrio", "ColTitle", _
        "ColAuthor", "ColISN", "ColLangcode_ID", "ColLanguage", "ColPublisher_ID", "ColPublisher", "ColYear", _
        "ColEdition", "ColUnit", "ColCopy", "ColExpiredate", "ColLocation_ID", "ColLocation", "ColReason", _
        "ColVendor_ID", "ColVendor", "ColCoverPrice", "ColNetPrice", "ColQuantity", "ColBudget_ID", "ColBudget", _
        "ColUnitID_ID", "ColUnitName", "ColNote", "ColUserID", "ColSuggestionPerson", "ColOnum", "ColOEvi", _
        "ColINum", "ColIEvi", "ColProcessID", "ColProcess"}
    Public Property dtAllFile As DataTable
    Public Property dtAllID As DataTable
    Public Property dtAllBIB As DataTable
    Public Property DupFieldMark As String
    Public PrecatFlag As String
    Public Property DufualtType As String
    ''' <summary>
    ''' Tint for the value cells of duplicate fields. It is the same colour ChangeColor uses for the
    ''' selected merge button.
    ''' </summary>
    Dim _backColor As Color = Color.FromArgb(174, 205, 220)

    Private Sub DlgDupDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Acts as a click on row 0, column 2 so that the first record of the chosen kind is shown
        ' as soon as the dialog opens. Column 2 of each list grid holds the ID used for filtering.
        Dim a As New DataGridViewCellEventArgs(2, 0)
        Select Case DufualtType
            Case "File"
                dgvDetailFileRecord_CellClick(sender, a)

            Case "Rec"
                dgvDetail_CellClick(sender, a)

            Case "Bib"
                dgvDetailBIB_CellClick(sender, a)
                ' On the Bib tab, restores the button highlight and the label from BIBMASTER and
                ' NewBIBorError set by the caller.
                MergeMaster()

        End Select
    End Sub

    Public Sub New(Optional ByVal ACQRECID As String = "")
        InitializeComponent()
        _ACQRECID = ACQRECID
    End Sub

#Region "Function"
    ''' <summary>
    ''' Needs at least one row, because only Rows(0) is read. An empty table throws, and
    ''' dgvfiltersearch catches the error and shows it.
    ''' </summary>
    Private Sub SHowDetail(ByVal datadetail As DataTable)
        Dim data As New Hashtable
        Dim intCount As Integer = 0
        With datadetail.Rows(0)
            data.Add("RecTypeID", .Item("acqrectypeid").ToString)
            data.Add("ColRecTypeName", .Item("typename").ToString)
            data.Add("ColACQID", .Item("acqrecid").ToString)
            data.Add("ColAcqCode", .Item("acqreccode").ToString)
            data.Add("ColPrio_ID", .Item("prioid").ToString)
            data.Add("ColPrio", .Item("priority").ToString)
            data.Add("ColTitle", .Item("title").ToString)
            data.Add("ColAuthor", .Item("author").ToString)
            data.Add("ColISN", .Item("ISBNISSN").ToString)
            data.Add("ColLangcode_ID", .Item("LANGCODE").ToString)
            data.Add("ColLanguage", .Item("Language").ToString)
            data.Add("ColPublisher_ID", .Item("publisherid").ToString)
            data.Add("ColPublisher", .Item("Publisher").ToString)
            data.Add("ColYear", .Item("year").ToString)
            data.Add("ColEdition", .Item("edition").ToString)
            ' A unit value that is blank or not numeric becomes an empty string. A copy value that
            ' fails becomes "0".
            Try
                data.Add("ColUnit", Format(CDec(.Item("unit").ToString), "#,##0"))
            Catch ex As Exception
                data.Add("ColUnit", "")
            End Try
            Try
                data.Add("ColCopy", Format(CDec(.Item("copy").ToString), "#,##0"))
            Catch ex As Exception
                data.Add("ColCopy", "0")
            End Try
            data.Add("ColExpiredate", .Item("expiredate").ToString)
            data.Add("ColLocation_ID", .Item("locationid").ToString)
            data.Add("ColLocation", .Item("locationname").ToString)
            data.Add("ColReason", .Item("reason").ToString)
            data.Add("ColVendor_ID", .Item("vdid").ToString)
            data.Add("ColVendor", .Item("vendor").ToString)
            ' The price and quantity fields have no fallback, so a non-numeric value throws to the
            ' caller and the grid is not refilled. With these formats, 1234.5 shows as "1,234.50"
            ' and 1200 as "1,200".
            data.Add("ColCoverPrice", Format(CDec(.Item("coverprice").ToString), "#,##0.00"))
            data.Add("ColNetPrice", Format(CDec(.Item("netprice").ToString), "#,##0.00"))
            data.Add("ColQuantity", Format(CDec(.Item("quantity").ToString), "#,##0"))
            data.Add("ColBudget_ID", .Item("budgetid").ToString)
            data.Add("ColBudget", .Item("Budgetname").ToString)
            data.Add("ColUnitID_ID", .Item("unitid").ToString)
            data.Add("ColUnitName", .Item("UnitName").ToString)
            data.Add("ColNote", .Item("note").ToString)
            data.Add("ColUserID", .Item("userid").ToString)
            data.Add("ColSuggestionPerson", .Item("SuggestName").ToString)
            data.Add("ColOnum", .Item("ordernumber").ToString)
            data.Add("ColOEvi", .Item("orderevdpath").ToString)
            data.Add("ColINum", .Item("invoicenumber").ToString)
            data.Add("ColIEvi", .Item("invoiceevdpath").ToString)
            data.Add("ColProcessID", .Item("processid").ToString)
            data.Add("ColProcess", .Item("PROCESSNAME").ToString)
        End With
        With dgvSHowDetailACQ
            .Rows.Clear()
            For Each Field As String In Cols
                .Rows.Add(Field.Substring(3), data(Field))

                .Rows(intCount).Cells(0).Style.BackColor = Color.DimGray
                .Rows(intCount).Cells(0).Style.ForeColor = Color.White
                ' Case-sensitive substring test. "Title" matches a DupFieldMark of "Title,ISN",
                ' and "Unit" also matches when the mark contains only "UnitName".
                If InStr(DupFieldMark, Field.Substring(3)) > 0 Then
                    .Rows(intCount).Cells(1).Style.BackColor = Me._backColor
                End If
                intCount += 1
            Next
            .ClearSelection()
        End With
    End Sub

    ''' <summary>
    ''' Same layout as SHowDetail, but for a single bibliographic record, with its own field list
    ''' used both as row labels and as keys.
    ''' </summary>
    Private Sub SHowDetailBIB(ByVal datadetail As DataTable)
        Dim data As New Hashtable
        Dim Cols() = {"BIBID", "TITLE", "AUTHOR", "ISN", "PUBLISHER", "MATTYPE", "LANGNAME", "CALLNUMBER", "EDITION", "CALLNUMBERSORT", "YEAR", "STATUS"}
        Dim intCount As Integer = 0
        With datadetail.Rows(0)
            data.Add("BIBID", .Item("BIBID").ToString)
            data.Add("TITLE", .Item("TITLE").ToString)
            data.Add("AUTHOR", .Item("AUTHOR").ToString)
            data.Add("ISN", .Item("ISBNISSN").ToString)
            data.Add("PUBLISHER", .Item("PUBLISHER").ToString)
            data.Add("MATTYPE", .Item("MATTYPENAME").ToString)
            data.Add("LANGNAME", .Item("LANGNAME").ToString)
            data.Add("CALLNUMBER", .Item("CALLNUMBER").ToString)
            data.Add("EDITION", .Item("EDITION").ToString)
            data.Add("CALLNUMBERSORT", .Item("CALLNUMBERSORT").ToString)
            data.Add("YEAR", .Item("YEAR").ToString)
            data.Add("STATUS", .Item("BIBSTATUSNAME").ToString)
        End With
        With dgvDetailBibRecord
            .Rows.Clear()
            For Each Field As String In Cols
                .Rows.Add(Field, data(Field))

                .Rows(intCount).Cells(0).Style.BackColor = Color.DimGray
                .Rows(intCount).Cells(0).Style.ForeColor = Color.White
                ' Only DupFieldMark is upper-cased here, so the search depends on the labels in
                ' Cols already being upper case.
                If InStr(DupFieldMark.ToUpper, Field) > 0 Then
                    .Rows(intCount).Cells(1).Style.BackColor = Me._backColor
                End If
                intCount += 1
            Next
            .ClearSelection()
        End With
    End Sub
    ''' <summary>
    ''' Lists every item row of a bibliographic record. Any error is swallowed, so a missing column
    ''' leaves the grid partly filled with no message.
    ''' </summary>
    Private Sub SHowDetailItem(ByVal datadetail As DataTable)
        Try
            With dgvItemRecord
                Dim RowIndex As Integer = 0
                .Rows.Clear()

                For Each dr As DataRow In datadetail.Rows
                    RowIndex = .Rows.Add()
                    With .Rows(RowIndex)
                        .Cells(ColITEMID.Name).Value = dr.Item("itemid").ToString
                        .Cells(ColCALLNO.Name).Value = dr.Item("callno").ToString
                        .Cells(ColBARCODE.Name).Value = dr.Item("barcode").ToString
                        .Cells(ColUNIT.Name).Value = dr.Item("unit").ToString
                        .Cells(ColCopy.Name).Value = dr.Item("copy").ToString
                        .Cells(ColLOCATION.Name).Value = dr.Item("locationname").ToString
                        .Cells(ColCOLLECTION.Name).Value = dr.Item("collectionname").ToString
                        .Cells(ColITEMSTATUS.Name).Value = dr.Item("itemstatusname").ToString
                    End With
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows one imported file record. The field labels are the column names of dtAllFile.
    ''' </summary>
    Private Sub SHowDetailFile(ByVal datadetail As DataTable)
        Dim data As New Hashtable
        Dim Cols() = {"TITLE", "AUTHOR", "ISN", "YEAR", "EDITION", "UNIT", "COPY", "EXPIREDATE", "REASON", "PRICE", "NET PRICE", "QUANTITY", _
                      "NOTE", "NecFlag", "FileDupFlag", "DBDupFlag", "ACQDupFlag", "LANGCODE", "LANGUAGE", "LocationID", "Location", "BudgetID", "Budget", "ACQCODE"}
        Dim intCount As Integer = 0
        With datadetail.Rows(0)
            data.Add("TITLE", .Item("TITLE").ToString)
            data.Add("AUTHOR", .Item("AUTHOR").ToString)
            data.Add("ISN", .Item("ISN").ToString)
            data.Add("YEAR", .Item("YEAR").ToString)
            data.Add("EDITION", .Item("EDITION").ToString)
            data.Add("UNIT", .Item("UNIT").ToString)
            data.Add("COPY", .Item("COPY").ToString)
            data.Add("EXPIREDATE", .Item("EXPIREDATE").ToString)
            data.Add("REASON", .Item("REASON").ToString)
            data.Add("PRICE", .Item("PRICE").ToString)
            data.Add("NET PRICE", .Item("NET PRICE").ToString)
            data.Add("QUANTITY", .Item("QUANTITY").ToString)
            data.Add("NOTE", .Item("NOTE").ToString)
            data.Add("NecFlag", .Item("NecFlag").ToString)
            data.Add("FileDupFlag", .Item("FileDupFlag").ToString)
            data.Add("DBDupFlag", .Item("DBDupFlag").ToString)
            data.Add("ACQDupFlag", .Item("ACQDupFlag").ToString)
            data.Add("LANGCODE", .Item("LANGCODE").ToString)
            data.Add("LANGUAGE", .Item("LANGUAGE").ToString)
            data.Add("LocationID", .Item("LocationID").ToString)
            data.Add("Location", .Item("Location").ToString)
            data.Add("BudgetID", .Item("BudgetID").ToString)
            data.Add("Budget", .Item("Budget").ToString)
            data.Add("ACQCODE", .Item("ACQCODE").ToString)
        End With

        With dgvSHowDetailFile
            .Rows.Clear()
            For Each Field As String In Cols
                .Rows.Add(Field, data(Field))

                .Rows(intCount).Cells(0).Style.BackColor = Color.DimGray
                .Rows(intCount).Cells(0).Style.ForeColor = Color.White
                ' Both sides are upper-cased, so the file labels match DupFieldMark regardless of
                ' case.
                If InStr(DupFieldMark.ToUpper, Field.ToUpper) > 0 Then
                    .Rows(intCount).Cells(1).Style.BackColor = Me._backColor
                End If
                intCount += 1
            Next
            .ClearSelection()
        End With
    End Sub
#End Region

#Region "Event"
    Private Sub dgvDetailFileRecord_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailFileRecord.CellClick
        If e.RowIndex <> -1 Then
            Dim acqcode As String = dgvDetailFileRecord.Rows(e.RowIndex).Cells(2).Value.ToString
            dgvfiltersearch("File", acqcode)
        End If
    End Sub
    Private Sub dgvDetail_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailACQRecord.CellClick
        If e.RowIndex <> -1 Then
            ' Nothing compared with an Integer is 0, so this only checks that the grid has rows.
            If dgvDetailACQRecord.Rows.Count <> Nothing Then
                Dim acqid As String = dgvDetailACQRecord.Rows(e.RowIndex).Cells(2).Value.ToString
                dgvfiltersearch("Rec", acqid)
            End If
        End If
    End Sub
    Private Sub dgvDetailBIB_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSHowDetailDB.CellClick
        Try
            If e.RowIndex <> -1 Then
                Dim Col As Integer = e.ColumnIndex()

                ' A click in the merge-master column only moves the check mark. A click in any
                ' other column loads that BIB's details.
                Select Case Col
                    Case ColMergeMaster.Index
                        ' Clears every row first, so at most one row carries the mark. The values
                        ' are stored as text, not as Booleans.
                        For Each Row As DataGridViewRow In dgvSHowDetailDB.Rows
                            Row.Cells(ColMergeMaster.Name).Value = CStr(False)
                        Next
                        dgvSHowDetailDB.Rows(e.RowIndex).Cells(ColMergeMaster.Name).Value = Str(True)
                    Case Else

                        ' Worksheet editing is enabled only when the grid has rows. The BIB ID
                        ' read from column 2 is also what BtnWorksheet_Click opens.
                        If dgvSHowDetailDB.Rows.Count <> Nothing Then

                            BtnWorksheet.Enabled = True
                            Dim bibid As String = dgvSHowDetailDB.Rows(e.RowIndex).Cells(2).Value.ToString
                            dgvfiltersearch("Bib", bibid)

                        Else
                            BtnWorksheet.Enabled = False
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns a type tag and an ID into a DataView row filter on the matching in-memory table,
    ''' copies the result to a new table and sends it to the matching display method.
    ''' </summary>
    Private Sub dgvfiltersearch(ByVal type As String, ByVal acqidorbib As String)
        Dim dt As DataTable
        Dim sql As String = ""
        Try
            Select Case type
                Case "File"
                    ' The ACQ code is quoted as a string. For example, code A01 gives the filter
                    ' ACQCODE = 'A01'.
                    sql = String.Format("ACQCODE = '{0}'", acqidorbib)
                    Dim dv As New DataView(dtAllFile, sql, "", DataViewRowState.CurrentRows)
                    dt = dv.ToTable()
                    SHowDetailFile(dt)

                Case "Rec"
                    ' The ID is not quoted, so the filter compares it as a number. A non-numeric
                    ' ID makes the filter expression fail, and the error goes to the message box
                    ' below.
                    sql = String.Format("acqrecid = {0}", acqidorbib)
                    Dim dv As New DataView(dtAllID, sql, "", DataViewRowState.CurrentRows)
                    dt = dv.ToTable()
                    SHowDetail(dt)

                Case "Bib"
                    ' Bibliographic details and items load only when PrecatFlag is "1". Otherwise
                    ' the Bib grids keep whatever they showed before.
                    If PrecatFlag = "1" Then
                        ' The ID contains no wildcard, so LIKE works here as an exact match.
                        sql = String.Format("bibid like '{0}'", acqidorbib)
                        Dim dv As New DataView(dtAllBIB, sql, "", DataViewRowState.CurrentRows)
                        dt = dv.ToTable()
                        SHowDetailBIB(dt)
                        ' Items come from the database through ACQ_RECORD, not from the in-memory
                        ' tables. An empty result clears the item grid so no old items stay on
                        ' screen.
                        Dim dt1 As DataTable = acqRecords.ItemByBIBID(acqidorbib)
                        If dt1.Rows.Count <> Nothing Then
                            SHowDetailItem(dt1)
                        Else
                            dgvItemRecord.Rows.Clear()
                        End If
                    End If
            End Select

        Catch ex As Exception
            ' The caption holds a code of the form 06.formID.functionID.1 followed by the
            ' exception text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formID, FunctionFormID.Fu_dgvfiltersearch, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' On a tab change, shows the first record of that tab again, in the same way as on load.
    ''' </summary>
    Private Sub TCL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCL.SelectedIndexChanged
        Dim eventArgs As New DataGridViewCellEventArgs(2, 0)
        If TCL.SelectedTab Is FileRecord Then
            dgvDetailFileRecord_CellClick(sender, eventArgs)
        ElseIf TCL.SelectedTab Is ACQRecord Then
            dgvDetail_CellClick(sender, eventArgs)
        ElseIf TCL.SelectedTab Is Bib Then
            dgvDetailBIB_CellClick(sender, eventArgs)
            MergeMaster()
        End If
    End Sub

    Private Sub BtnWorksheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWorksheet.Click
        Try
            ' Loads the cataloging program from a Cataloging subfolder of this application's
            ' directory. It then looks up FrmMarcEditor in that assembly's root namespace.
            Dim a As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
            Dim objType As Type = a.GetType(a.GetName.Name & ".FrmMarcEditor")
            ' The editor is created only if the type implements ItfMarcEditor. If it does not, the
            ' click does nothing and shows no message.
            Dim implTest As Boolean = GetType(BelsaVik.ItfMarcEditor).IsAssignableFrom(objType)

            ' Throws when no row is current, and the catch block reports the error.
            Dim rowIndex As Integer = Me.dgvSHowDetailDB.CurrentRow.Index
            Dim bibnumber As String = dgvSHowDetailDB.Rows(rowIndex).Cells(2).Value.ToString()

            If implTest Then
                Dim d As BelsaVik.ItfMarcEditor = CType(Activator.CreateInstance(objType), BelsaVik.ItfMarcEditor)
                ' The editor opens in bibliographic edit mode for the selected BIB. It is shown
                ' non-modally, so this dialog stays usable.
                Dim winForm As Form = d.getForm(bibnumber, BelsaVik.OpenBibMode.EditBib_0_0_1)
                winForm.WindowState = FormWindowState.Normal
                winForm.StartPosition = FormStartPosition.CenterParent
                winForm.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formID, FunctionFormID.Fu_Worksheet, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the marked bibliographic row as merge master for ACQRECID.
    ''' </summary>
    Private Sub btMergeMaster_Click(sender As System.Object, e As System.EventArgs) Handles btMergeMaster.Click
        Dim bCheck As Boolean
        Dim index As Integer
        Try
            For Each Row As DataGridViewRow In dgvSHowDetailDB.Rows
                ' The cell text "True" or "False" is converted to Boolean. If more than one row
                ' were marked, the last one would win.
                If Row.Cells(ColMergeMaster.Name).Value.ToString Then
                    index = Row.Index
                    bCheck = True
                End If
            Next

            If bCheck = True Then
                ' The BIB ID is read from the DataGridViewTextBoxColumn3 column. When the save
                ' returns False, nothing changes and no message appears.
                Dim _return As Boolean = acqRecords.InsertMergeMaster(ACQRECID, dgvSHowDetailDB.Rows(index).Cells(DataGridViewTextBoxColumn3.Name).Value.ToString)

                If _return Then
                    ChangeColor(TypeMerge.MergeMaster)

                    BIBMASTER = dgvSHowDetailDB.Rows(index).Cells(DataGridViewTextBoxColumn3.Name).Value.ToString

                    lbTitle.Text = "Merge Master has been set."
                    MessageBox.Show("กำหนด Merge Master เรียบร้อย")

                End If
            Else
                MessageBox.Show("Please Select Bibliographic Record")

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Clears all merge marks and saves an empty BIB for ACQRECID, which records a new
    ''' bibliographic record instead of a merge.
    ''' </summary>
    Private Sub btNewBiB_Click(sender As System.Object, e As System.EventArgs) Handles btNewBiB.Click
        For Each Row As DataGridViewRow In dgvSHowDetailDB.Rows
            Row.Cells(ColMergeMaster.Name).Value = CStr(False)
        Next
        Dim _return As Boolean = acqRecords.InsertMergeMaster(ACQRECID, "")
        If _return Then
            ChangeColor(TypeMerge.NewBiB)
            ' BIBMASTER is emptied, so a later MergeMaster call shows the new-bibliographic state
            ' only if NewBIBorError is "New".
            BIBMASTER = ""
            lbTitle.Text = "New Bibliographic has been set."
            MessageBox.Show("กำหนด New Bibliographic เรียบร้อย")
        End If

    End Sub
    ''' <summary>
    ''' Keeps CurrentMerge and the button colours in step. Each choice gets the tint colour while
    ''' the other button goes grey.
    ''' </summary>
    Private Sub ChangeColor(ByVal Selected As TypeMerge)
        Dim _onselect = Color.FromArgb(174, 205, 220)
        Dim _deselect = Color.FromArgb(224, 224, 224)
        Select Case Selected
            Case TypeMerge.MergeMaster
                CurrentMerge = TypeMerge.MergeMaster
                btMergeMaster.BackColor = _onselect
                btNewBiB.BackColor = _deselect
            Case TypeMerge.NewBiB
                CurrentMerge = TypeMerge.NewBiB
                btMergeMaster.BackColor = _deselect
                btNewBiB.BackColor = _onselect
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the merge state shown to the user from the values the caller passed in. A non-empty
    ''' BIBMASTER means merge master. Otherwise NewBIBorError = "New" means new bibliographic.
    ''' </summary>
    Private Sub MergeMaster()
        If BIBMASTER <> "" Then
            ChangeColor(TypeMerge.MergeMaster)
            lbTitle.Text = "Merge Master has been set."
        Else
            If NewBIBorError = "New" Then
                ChangeColor(TypeMerge.NewBiB)
                lbTitle.Text = "New Bibliographic has been set."
            Else
                ' With neither a master nor "New", the merge-master button is highlighted but the
                ' label is left unchanged.
                ChangeColor(TypeMerge.MergeMaster)
            End If
        End If
    End Sub
    ''' <summary>
    ''' In merge-master mode with more than one bibliographic row, closing is checked for a marked
    ''' row. Answering Yes to the warning cancels the close so a row can still be marked.
    ''' </summary>
    Private Sub DlgDupDetail_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If CurrentMerge = TypeMerge.MergeMaster Then

            If dgvSHowDetailDB.RowCount > 1 Then

                For Each Row As DataGridViewRow In dgvSHowDetailDB.Rows
                    If Row.Cells(ColMergeMaster.Name).Value.Equals("True") Then
                        ' Counts on top of any value SetMerge already holds, starting from 0
                        ' unless an earlier close set it.
                        _SetMerge += 1

                    End If
                Next

                If _SetMerge = 0 Then

                    If MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formID, FunctionFormID.Fu_Worksheet, 1) + vbCrLf + getMessage("กรุณากำหนด Bibliographic"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                        e.Cancel = True
                    End If

                End If

            End If
        Else
            ' When new bibliographic was chosen, SetMerge takes the value of TypeMerge.MergeMaster
            ' (1). When no choice was made (CurrentMerge -1), it stays as it was.
            If CurrentMerge = TypeMerge.NewBiB Then
                _SetMerge = TypeMerge.MergeMaster
            End If
        End If

    End Sub
#End Region

End Class
