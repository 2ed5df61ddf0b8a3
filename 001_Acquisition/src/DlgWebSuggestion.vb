' Loads pending web suggestions into the grid, lets the user set record type, language, location
' and budget/unit on checked rows, and either rejects them or turns them into acquisition records
' inside one Oracle transaction. GetWebSuggestion fills dtSuggestion, keyed on sgid, and adds
' client-side columns. LoadDisplay copies that table, or the filtered copy dtFilter, into
' dgvWebsuggest. Each later change goes through UpdataData, which writes both the grid cell and
' the matching dtSuggestion row, using colmath_H to map grid column names to table columns.
' selectlist holds grid row indexes that getlistselect rebuilds before each toolbar action, and
' fullstack re-runs the type, required-field and duplicate checks over them. GetOptionType loads
' SetTypeID, Neccessary and Duplicate from the type policy as shared state, which ReNeccessary,
' DuplicateRecord and the create step then read.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public Class DlgWebSuggestion

    ''' <summary>
    ''' Only used in the error code of the create failure message, as its second part.
    ''' </summary>
    Dim formID As Integer = FunctionFormID._DlgImportFile
    Dim objSuggestion As New AcqSuggestionClass
    Dim tables As DataTableCollection
    Dim objClass As New AcqClass
    ''' <summary>
    ''' One value holder reused for every row that tsbCreate_Click inserts; each pass overwrites all
    ''' the fields it sends to the database.
    ''' </summary>
    Dim _DataTosql As New ValueType.DataACQ
    Dim acqRecord As New ACQ_RECORD
    Dim ImgComplete As New Bitmap(My.Resources.Complete48x48)

    ''' <summary>
    ''' Master copy of the suggestions. Its primary key is sgid, which lets UpdataData and the
    ''' reject step find a row from the grid's ColSACQID cell.
    ''' </summary>
    Private Property dtSuggestion As New DataTable
    Private Property dtTypePolicy As New DataTable

    Dim LoadType As Boolean = False

    Private Property dtLanguage As New DataTable
    Dim LoadLanguage As Boolean = False

    Private Property dtLocation As New DataTable
    Dim LoadLocation As Boolean = False
    ''' <summary>
    ''' Filtered copy built by DataFilterSearch, or the same table object as dtSuggestion after an
    ''' empty search; LoadDisplay shows it while Filter is True.
    ''' </summary>
    Private Property dtFilter As DataTable

    ''' <summary>
    ''' Grid row indexes the toolbar actions and fullstack work on, in ascending row order when
    ''' built by getlistselect; the load handler and the double-click handler fill it in other ways.
    ''' </summary>
    Private Property selectlist As New ArrayList
    ''' <summary>
    ''' Handed to DlgFilterSearch and, apart from GetFilters, read back from it after OK, so the
    ''' search dialog reopens with the same names shown.
    ''' </summary>
    Public GetFilters As String = ""
    Public F_UNITNAME As String = ""
    Public F_BUDGETNAME As String = ""
    Public F_PublisherName As String = ""
    Public F_VendorName As String = ""
    Public F_SuggestionPersonName As String = ""
    ''' <summary>
    ''' When True, GetWebSuggestion skips the database fetch and LoadDisplay shows dtFilter instead
    ''' of dtSuggestion.
    ''' </summary>
    Dim Filter As Boolean = False
    ''' <summary>
    ''' Counts successful create runs; the closing handler turns any non-zero count into
    ''' DialogResult.OK.
    ''' </summary>
    Dim CreateCount As Integer = 0
    ''' <summary>
    ''' Key of the cell opened by double-click, with EditRow and EditCol as its row and column;
    ''' empty until the first double-click.
    ''' </summary>
    Dim Editmodes As String = ""
    Dim EditRow As Integer = -1
    Dim EditCol As Integer = -1
    ''' <summary>
    ''' Maps grid column names to dtSuggestion column names. An empty value marks a grid-only
    ''' column, such as an icon, with no table column behind it.
    ''' </summary>
    Private Property colmath_H As New Hashtable
    Private Property GetDuplicate As String

    ''' <summary>
    ''' Set from the Set Type dialog and read only in tsbType_Click.
    ''' </summary>
    Public Property SelectTypeID As String
    Private Property CONTINUEFLAG As String
    ''' <summary>
    ''' Filled by GetOptionType from the policy row of the last type looked up; they keep their old
    ''' values when a lookup finds nothing.
    ''' </summary>
    Private Property Neccessary As String
    Private Property Duplicate As String
    Private Property SetTypeID As String
    Private Property TypeName As String
    Private Property Precat As String

    ''' <summary>
    ''' colMath runs first because every UpdataData call made by the checks below reads colmath_H.
    ''' Each displayed row is added to selectlist, and rows that already have a type get their
    ''' required fields marked.
    ''' </summary>
    Private Sub DlgWebSuggestion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        colMath()

        If GetWebSuggestion() Then
            Visible = True

            If LoadDisplay() Then
                For Each row As DataGridViewRow In dgvWebsuggest.Rows

                    selectlist.Add(row.Index)

                    If VerifyType(row.Index) Then
                        If GetOptionType(row.Cells(RecTypeID.Name).Value.ToString) Then
                            ReNeccessary(row.Index)
                        End If
                    End If

                Next
            End If

        Else
            ' Reached when the fetch fails or finds no suggestions, so the grid shows nothing.
            dgvWebsuggest.Rows.Clear()

        End If


    End Sub

    ''' <summary>
    ''' Clear comes first because Hashtable.Add throws on a key already present, and the load
    ''' handler that calls this runs again on refresh and search.
    ''' </summary>
    Private Function colMath() As Boolean
        Try
            colmath_H.Clear()
            ' Empty targets make UpdataData's table write fail inside its Try, so for these
            ' columns only the grid cell changes.
            colmath_H.Add(ColCheck.Name, "")
            colmath_H.Add(RecTypeID.Name, "RecTypeID")
            colmath_H.Add(ColRecTypeName.Name, "RecTypeName")
            colmath_H.Add(ColSACQID.Name, "sgid")
            colmath_H.Add(ColCompleteFlagPic.Name, "")
            colmath_H.Add(ColCompleteFlag.Name, "CompleteFlag")
            colmath_H.Add(ColDuplicateDBPic.Name, "")
            colmath_H.Add(ColDuplicateFlagDB.Name, "DuplicateFlagDB")
            colmath_H.Add(ColDuplicateACQPic.Name, "")
            colmath_H.Add(ColDuplicateFlagACQ.Name, "DuplicateFlagACQ")
            colmath_H.Add(ColPrio_ID.Name, "prioid")
            colmath_H.Add(ColPrio.Name, "")
            colmath_H.Add(ColSDate.Name, "sgdate")
            colmath_H.Add(CoSTime.Name, "sgtime")
            colmath_H.Add(ColTitle.Name, "sgtitle")
            colmath_H.Add(ColAuthor.Name, "sgauthor")
            colmath_H.Add(ColISN.Name, "sgisbn")
            colmath_H.Add(ColLangcode_ID.Name, "langcode")
            colmath_H.Add(ColLanguage.Name, "langnameeng")
            colmath_H.Add(ColPublisher_ID.Name, "sgpublisher")
            colmath_H.Add(ColPublisher.Name, "vdnameth")
            colmath_H.Add(ColYear.Name, "sgyear")
            colmath_H.Add(ColEdition.Name, "sgedition")
            colmath_H.Add(ColUnit.Name, "unit")
            colmath_H.Add(ColLocation_ID.Name, "locationid")
            colmath_H.Add(ColLocation.Name, "locationnamethai")
            colmath_H.Add(ColReason.Name, "sgreason")
            colmath_H.Add(ColVendor_ID.Name, "")
            colmath_H.Add(ColVendor.Name, "")
            colmath_H.Add(ColCoverPrice.Name, "sgprice")
            colmath_H.Add(ColNetPrice.Name, "sgnetprice")
            colmath_H.Add(ColQuantity.Name, "sgquantity")
            colmath_H.Add(ColBudget_ID.Name, "BudgetID")
            colmath_H.Add(ColBudget.Name, "Budget")
            colmath_H.Add(ColUnitID_ID.Name, "UnitID")
            colmath_H.Add(ColUnitName.Name, "UnitName")
            colmath_H.Add(ColNote.Name, "Note")
            colmath_H.Add(ColUserID.Name, "suggestuserid")
            colmath_H.Add(ColSuggestionPerson.Name, "suggestname")
        Catch ex As Exception

        End Try
    End Function

#Region "Load Data"

    ''' <summary>
    ''' Returns True without a query while a filter is active, so a reload shows the existing
    ''' dtFilter and keeps unsaved edits in dtSuggestion.
    ''' </summary>
    Private Function GetWebSuggestion() As Boolean

        If Filter Then
            Return True
        End If

        Try
            ' The argument 1 is passed straight to acqRecord.GetWebSuggestion; its meaning is set
            ' there.
            _dtSuggestion = acqRecord.GetWebSuggestion(1)
            If dtSuggestion.Rows.Count = 0 Then
                Return False
            Else
                Dim ColArgs(1) As DataColumn
                ColArgs(0) = dtSuggestion.Columns("sgid")
                ' The sgid key is what DataRowCollection.Find matches in UpdataData.
                dtSuggestion.PrimaryKey = ColArgs
                ' These columns are not in the query result, so they start as DBNull and
                ' LoadDisplay shows them as empty strings until the toolbar actions fill them
                ' through UpdataData.
                dtSuggestion.Columns.Add("RecTypeID", GetType(String))
                dtSuggestion.Columns.Add("RecTypeName", GetType(String))
                dtSuggestion.Columns.Add("CompleteFlag", GetType(String))
                dtSuggestion.Columns.Add("DuplicateFlagDB", GetType(String))
                dtSuggestion.Columns.Add("DuplicateFlagACQ", GetType(String))
                dtSuggestion.Columns.Add("BudgetID", GetType(String))
                dtSuggestion.Columns.Add("Budget", GetType(String))
                dtSuggestion.Columns.Add("UnitID", GetType(String))
                dtSuggestion.Columns.Add("UnitName", GetType(String))
                dtSuggestion.Columns.Add("Note", GetType(String))
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Clears and refills the grid from dtFilter or dtSuggestion in that table's row order,
    ''' numbering rows from 1 in ColNo. Returns False if any conversion outside the inner Try blocks
    ''' throws, leaving the grid partly filled.
    ''' </summary>
    Private Function LoadDisplay() As Boolean


        Try
            Dim CompleteFlag As New Bitmap(My.Resources.Complete16)
            Dim Duplicate As New Bitmap(My.Resources.NotEntrance16)
            ' The local named Duplicate hides the class property of the same name inside this
            ' method.
            Dim NormraImage As New Bitmap(My.Resources.Noback)
            Dim count As Integer = 1

            dgvWebsuggest.Rows.Clear()
            Dim tb As New DataTable
            If Filter Then
                tb = dtFilter
            Else
                tb = dtSuggestion
            End If

            For Each dr As DataRow In tb.Rows
                Dim index As Integer = dgvWebsuggest.Rows.Add()

                With dgvWebsuggest.Rows(index)
                    ' The check cell starts as the string from Str(False), not a Boolean, so
                    ' getlistselect sees it as unchecked until a click or cbAll stores a Boolean.
                    .Cells(ColCheck.Name).Value = Str(False)
                    .Cells(ColNo.Name).Value = count
                    .Cells(RecTypeID.Name).Value = dr("RecTypeID").ToString
                    .Cells(ColRecTypeName.Name).Value = dr("RecTypeName").ToString
                    .Cells(ColSACQID.Name).Value = dr("sgid").ToString
                    ' CompleteFlag "1" shows the Complete16 image; any other value, empty
                    ' included, shows NotEntrance16.
                    .Cells(ColCompleteFlagPic.Name).Value = IIf(dr("CompleteFlag").ToString = "1", CompleteFlag, Duplicate)
                    .Cells(ColCompleteFlag.Name).Value = dr("CompleteFlag").ToString
                    ' For both duplicate flags, "1" shows the Complete16 image and any other value
                    ' shows Noback.
                    .Cells(ColDuplicateDBPic.Name).Value = IIf(dr("DuplicateFlagDB").ToString = "1", CompleteFlag, NormraImage)
                    .Cells(ColDuplicateFlagDB.Name).Value = dr("DuplicateFlagDB").ToString
                    .Cells(ColDuplicateACQPic.Name).Value = IIf(dr("DuplicateFlagACQ").ToString = "1", CompleteFlag, NormraImage)
                    .Cells(ColDuplicateFlagACQ.Name).Value = dr("DuplicateFlagACQ").ToString
                    .Cells(ColPrio_ID.Name).Value = ""
                    .Cells(ColPrio.Name).Value = ""
                    ' The date and time text are reformatted by acqRecord.ConDate and ConTime with
                    ' the arguments shown.
                    .Cells(ColSDate.Name).Value = acqRecord.ConDate(dr("sgdate").ToString, "Month", "tha", "")
                    .Cells(CoSTime.Name).Value = acqRecord.ConTime(dr("sgtime").ToString, "HHMM")
                    .Cells(ColTitle.Name).Value = dr("sgtitle").ToString
                    .Cells(ColAuthor.Name).Value = dr("sgauthor").ToString
                    .Cells(ColISN.Name).Value = dr("sgisbn").ToString
                    .Cells(ColLangcode_ID.Name).Value = dr("langcode").ToString
                    .Cells(ColLanguage.Name).Value = dr("langnameeng").ToString
                    .Cells(ColPublisher_ID.Name).Value = dr("sgpublisher").ToString
                    .Cells(ColPublisher.Name).Value = dr("vdnameth").ToString
                    .Cells(ColYear.Name).Value = dr("sgyear").ToString
                    .Cells(ColEdition.Name).Value = dr("sgedition").ToString

                    Try
                        ' Quantity-style formatting: "1500" becomes "1,500". An empty or
                        ' non-numeric value makes CDec throw, and the cell is left empty.
                        .Cells(ColUnit.Name).Value = Format(CDec(dr("unit").ToString), "#,##0")
                    Catch ex As Exception
                        .Cells(ColUnit.Name).Value = ""
                    End Try

                    .Cells(ColLocation_ID.Name).Value = dr("locationid").ToString
                    .Cells(ColLocation.Name).Value = dr("locationnamethai").ToString
                    .Cells(ColReason.Name).Value = dr("sgreason").ToString
                    .Cells(ColVendor_ID.Name).Value = ""
                    .Cells(ColVendor.Name).Value = ""

                    Try
                        ' Prices get two decimals: "1234.5" becomes "1,234.50". A value that
                        ' cannot be read as a number shows "0.00" instead.
                        .Cells(ColCoverPrice.Name).Value = Format(CDec(dr("sgprice").ToString), "#,##0.00")
                    Catch ex As Exception
                        .Cells(ColCoverPrice.Name).Value = "0.00"
                    End Try

                    Try
                        .Cells(ColNetPrice.Name).Value = Format(CDec(dr("sgnetprice").ToString), "#,##0.00")
                    Catch ex As Exception
                        .Cells(ColNetPrice.Name).Value = "0.00"
                    End Try

                    Try
                        .Cells(ColQuantity.Name).Value = Format(CDec(dr("sgquantity").ToString), "#,##0")
                    Catch ex As Exception
                        .Cells(ColQuantity.Name).Value = ""
                    End Try

                    .Cells(ColBudget_ID.Name).Value = dr("BudgetID").ToString
                    .Cells(ColBudget.Name).Value = dr("Budget").ToString
                    .Cells(ColUnitID_ID.Name).Value = dr("UnitID").ToString
                    .Cells(ColUnitName.Name).Value = dr("UnitName").ToString

                    .Cells(ColNote.Name).Value = dr("Note").ToString
                    .Cells(ColUserID.Name).Value = dr("suggestuserid").ToString
                    .Cells(ColSuggestionPerson.Name).Value = dr("suggestname").ToString

                    count += 1
                End With

            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With a filter active, the filter is reapplied to dtSuggestion first so edits made since show
    ''' up. The load handler then redraws without a new fetch, because Filter stays True.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        If Filter Then
            DataFilterSearch()
        End If
        DlgWebSuggestion_Load(sender, e)
    End Sub

#End Region

    ''' <summary>
    ''' Removes the grid rows whose ColNo matches the numbers in the list passed in, which
    ''' tsbCreate_Click builds from the rows it inserted. It then clears the filter state and
    ''' renumbers the remaining rows.
    ''' </summary>
    Private Sub DelRecordCreate(ByVal selectlist As ArrayList)
        Try
            Filter = False
            ' Clearing the global filter text and Filter means the next search dialog and refresh
            ' start unfiltered.
            ValueGrobal.GetFilter = ""
            For Each srow As String In selectlist

                For Each row As DataGridViewRow In dgvWebsuggest.Rows
                    ' Matching is by the displayed row number as text, so it must run before the
                    ' renumbering below changes ColNo.
                    If row.Cells(ColNo.Name).Value.ToString.Equals(srow) Then
                        dgvWebsuggest.Rows.RemoveAt(row.Index)
                    End If
                Next

            Next
            Dim count As Integer = 1

            ' Each pass numbers the remaining rows 1, 2, 3 and so on in grid order, so the numbers
            ' end up continuous after removal.
            For Each srow As String In selectlist
                count = 1
                For Each row As DataGridViewRow In dgvWebsuggest.Rows
                    dgvWebsuggest.Rows(row.Index).Cells(ColNo.Name).Value = count
                    count += 1
                Next
            Next
        Catch ex As Exception

        End Try

    End Sub

#Region "Click Edit In DataGrid"

    ''' <summary>
    ''' A click on the check column flips that row's Boolean. While a double-clicked cell is open
    ''' for editing, a click on any other cell commits that edit, formats prices and copies the
    ''' whole edited row into dtSuggestion.
    ''' </summary>
    Private Sub dgvWebsuggest_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWebsuggest.CellClick


        If e.RowIndex >= 0 AndAlso e.ColumnIndex = dgvWebsuggest.Columns(ColCheck.Name).Index Then
            If Convert.ToBoolean(dgvWebsuggest.Rows(e.RowIndex).Cells(ColCheck.Name).Value) = True Then
                dgvWebsuggest.Rows(e.RowIndex).Cells(ColCheck.Name).Value = False
            Else
                dgvWebsuggest.Rows(e.RowIndex).Cells(ColCheck.Name).Value = True
            End If
        End If

        Dim mode As String
        ' The grid is only writable between a double-click and the click that ends the edit, so
        ' this block runs only in that window.
        If Not dgvWebsuggest.ReadOnly Then

            ' The clicked cell gets a key in the same form as Editmodes, so a click on the cell
            ' being edited does not end the edit.
            If e.RowIndex.ToString.Length = 1 Then
                mode = String.Format("0{0}{1}", e.RowIndex, e.ColumnIndex)
            Else
                mode = String.Format("{0}{1}", e.RowIndex, e.ColumnIndex)
            End If

            If e.RowIndex <> -1 Then
                If Editmodes.Length <> 0 Then
                    If Editmodes <> mode Then
                        ' Editmodes holds the cell opened by double-click: the row index as two
                        ' digits, then the column index. Row 5, column 30 gives "0530".
                        ' EditRow and EditCol hold the same row and column as numbers.
                        Dim ACQSID As String = dgvWebsuggest.Rows(EditRow).Cells(ColSACQID.Name).Value.ToString
                        Try
                            ' Column index 30 reformats the cover price cell and index 31 the net
                            ' price cell. Text that CDec cannot read stays as typed, because the
                            ' error is swallowed.
                            If EditCol = 30 Then
                                dgvWebsuggest.Rows(EditRow).Cells(ColCoverPrice.Name).Value = Format(CDec(dgvWebsuggest.Rows(EditRow).Cells(ColCoverPrice.Name).Value.ToString), "#,##0.00")
                            End If
                            If EditCol = 31 Then
                                dgvWebsuggest.Rows(EditRow).Cells(ColNetPrice.Name).Value = Format(CDec(dgvWebsuggest.Rows(EditRow).Cells(ColNetPrice.Name).Value.ToString), "#,##0.00")
                            End If
                        Catch ex As Exception

                        End Try

                        ' EndEdit commits the pending cell value before the row is copied below.
                        ' Setting ReadOnly and re-enabling the toolbar undo what the double-click
                        ' handler did.
                        dgvWebsuggest.EndEdit()
                        dgvWebsuggest.ReadOnly = True
                        ToolStrip1.Enabled = True
                        dgvWebsuggest.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Black

                        ' Finds the master row by the sgid saved before the edit, using a
                        ' DataTable.Select expression.
                        Dim dr As DataRow = dtSuggestion.Select(String.Format("sgid = '{0}'", ACQSID)).FirstOrDefault
                        Dim row As DataGridViewRow = dgvWebsuggest.Rows(EditRow)
                        ' ckdbnull turns an empty cell (Nothing) into DBNull and anything else
                        ' into its text, so the row receives display text such as "1,234.50" for
                        ' prices.
                        dr!sgtitle = ckdbnull(row.Cells(ColTitle.Name).Value)
                        dr!sgauthor = ckdbnull(row.Cells(ColAuthor.Name).Value)
                        dr!sgisbn = ckdbnull(row.Cells(ColISN.Name).Value)

                        Try
                            ' Year is stored as a 16-bit integer: "2019" gives 2019, while an
                            ' empty or non-numeric entry makes Convert.ToInt16 throw and stores
                            ' DBNull.
                            dr!sgyear = Convert.ToInt16(ckdbnull(row.Cells(ColYear.Name).Value))
                        Catch ex As Exception
                            dr!sgyear = DBNull.Value
                        End Try

                        dr!sgedition = ckdbnull(row.Cells(ColEdition.Name).Value)
                        dr!unit = ckdbnull(row.Cells(ColUnit.Name).Value)
                        dr!sgreason = ckdbnull(row.Cells(ColReason.Name).Value)
                        dr!sgprice = ckdbnull(row.Cells(ColCoverPrice.Name).Value)
                        dr!sgnetprice = ckdbnull(row.Cells(ColNetPrice.Name).Value)
                        dr!sgquantity = ckdbnull(row.Cells(ColQuantity.Name).Value)
                        dr!langcode = ckdbnull(row.Cells(ColLangcode_ID.Name).Value)
                        dr!langnameeng = ckdbnull(row.Cells(ColLanguage.Name).Value)
                        dr!sgpublisher = ckdbnull(row.Cells(ColPublisher_ID.Name).Value)
                        dr!vdnameth = ckdbnull(row.Cells(ColPublisher.Name).Value)
                        dr!locationid = ckdbnull(row.Cells(ColLocation_ID.Name).Value)
                        dr!locationnamethai = ckdbnull(row.Cells(ColLocation.Name).Value)
                        dr!NOTE = ckdbnull(row.Cells(ColNote.Name).Value)
                        dr!RecTypeID = ckdbnull(row.Cells(RecTypeID.Name).Value)
                        dr!RecTypeName = ckdbnull(row.Cells(ColRecTypeName.Name).Value)
                        dr!BudgetID = ckdbnull(row.Cells(ColBudget_ID.Name).Value)
                        dr!Budget = ckdbnull(row.Cells(ColBudget.Name).Value)
                        dr!UnitID = ckdbnull(row.Cells(ColUnitID_ID.Name).Value)
                        dr!UnitName = ckdbnull(row.Cells(ColUnitName.Name).Value)

                        row = Nothing
                        ' selectlist holds only the edited row at this point, set by the
                        ' double-click handler, so only that row's required fields and duplicates
                        ' are checked again.
                        If Loading.Show(AddressOf fullstack, "กำลังตรวจสอบทรัพยากร...") Then

                        End If
                    End If

                End If
            End If


        End If




    End Sub

#End Region

#Region "Event SetAllCon..."

    ''' <summary>
    ''' Rebuilds selectlist from rows whose check cell holds the Boolean True. Returns False and
    ''' prompts the user when nothing is checked.
    ''' </summary>
    Private Function getlistselect() As Boolean
        Try
            selectlist.Clear()
            For Each Row As DataGridViewRow In dgvWebsuggest.Rows
                ' Equals(True) is False for the initial Str(False) string, so only rows ticked by
                ' a click or by cbAll are collected.
                If Row.Cells(ColCheck.Name).Value.Equals(True) Then
                    selectlist.Add(Row.Index)
                End If
            Next

            If selectlist.Count <> 0 Then
                Return True
            Else
                MessageBox.Show("Please select some Record")
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

#Region "Event Menu SetType"

    ''' <summary>
    ''' Loads the type policies and keys them on ACQRECTYPEID. GetOptionType's Rows.Find needs that
    ''' key. An empty result returns False.
    ''' </summary>
    Private Function getTypePolicy() As Boolean
        Try
            dtTypePolicy = acqRecord.GetTypePolicy
            If dtTypePolicy.Rows.Count <> 0 Then
                Dim ColArgs(1) As DataColumn
                ColArgs(0) = dtTypePolicy.Columns("ACQRECTYPEID")
                dtTypePolicy.PrimaryKey = ColArgs
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

#Region "Event Menu SetLanguage"

    ''' <summary>
    ''' Both lookup loaders replace their table even when it comes back empty, and report False in
    ''' that case.
    ''' </summary>
    Private Function getLanguage() As Boolean
        Try
            dtLanguage = acqRecord.GetLanguage
            If dtLanguage.Rows.Count <> 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

    Private Function getLocation() As Boolean
        Try
            dtLocation = acqRecord.GetLocation
            If dtLocation.Rows.Count <> 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Unlike the other toolbar actions, this one skips VerifyBuforeEvent, so rows that have no
    ''' type yet can be selected and given one.
    ''' </summary>
    Private Sub tsbType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbType.Click
        If getlistselect() Then



            If Not LoadType Then
                getTypePolicy()
            End If
            Dim dlgSetType As New DlgSelectType
            dlgSetType.dbType = dtTypePolicy
            ' "-1" is preset as the selected ID; if it is still "-1" after OK, no row is changed,
            ' but the checks below still run.
            dlgSetType.SelectTypeID = "-1"
            dlgSetType.TypeButton = "SetType"
            If dlgSetType.ShowDialog = DialogResult.OK Then

                SelectTypeID = dlgSetType.SelectTypeID

                ' And evaluates both sides, but a Nothing ID makes the first side False, so the
                ' loop is skipped either way.
                If Not SelectTypeID Is Nothing And SelectTypeID <> "-1" Then
                    For Each i As Integer In selectlist

                        ' Writes the type ID and type name to the grid and to the master row, so a
                        ' later filter or create sees them.
                        UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, RecTypeID.Name, SelectTypeID)
                        UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColRecTypeName.Name, dlgSetType.SelectTypeName)

                    Next
                End If

                ' After the change, fullstack checks each selected row again; the completion
                ' message appears only when Loading.Show returns True.
                If Loading.Show(AddressOf fullstack, "กำลังตรวจสอบทรัพยากร...") Then
                    MessageBox.Show(getMessage("Set TypePolicy complete"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If

        End If

    End Sub

    Private Sub tsblanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsblanguage.Click

        ' AndAlso skips VerifyBuforeEvent when getlistselect returns False. The same holds in
        ' the other toolbar handlers.
        If getlistselect() AndAlso VerifyBuforeEvent() Then

            If Not LoadLanguage Then
                getLanguage()
            End If
            Dim dlgSetLanguage As New DlgSelectType
            dlgSetLanguage.dbType = dtLanguage
            dlgSetLanguage.SelectTypeID = "-1"
            dlgSetLanguage.TypeButton = "SetLanguage"

            If dlgSetLanguage.ShowDialog = DialogResult.OK Then
                ' Nothing is written unless the dialog returned a language code; the checks and
                ' message still run after OK.
                If Not dlgSetLanguage.SelectLangCode Is Nothing Then
                    For Each i As Integer In selectlist

                        UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColLangcode_ID.Name, dlgSetLanguage.SelectLangCode)
                        UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColLanguage.Name, dlgSetLanguage.SelectLanguage)

                    Next
                End If

                If Loading.Show(AddressOf fullstack, "กำลังตรวจสอบทรัพยากร...") Then
                    MessageBox.Show(getMessage("Set Language complete"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        End If

    End Sub

    Private Sub tsbLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLocation.Click
        If getlistselect() AndAlso VerifyBuforeEvent() Then

            If Not LoadLocation Then
                getLocation()
            End If
            Dim dlgSetLocation As New DlgSelectType
            dlgSetLocation.dbType = dtLocation
            dlgSetLocation.SelectTypeID = "-1"
            dlgSetLocation.TypeButton = "SetLocation"

            If dlgSetLocation.ShowDialog = DialogResult.OK Then
                ' Same pattern as language: the location ID and name are written only when the
                ' dialog returned an ID.
                If Not dlgSetLocation.SelectLocationID Is Nothing Then
                    For Each i As Integer In selectlist
                        UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColLocation_ID.Name, dlgSetLocation.SelectLocationID)
                        UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColLocation.Name, dlgSetLocation.SelectLocation)
                    Next

                End If
                If Loading.Show(AddressOf fullstack, "กำลังตรวจสอบทรัพยากร...") Then
                    MessageBox.Show(getMessage("Set Location complete"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds up cover price × quantity over the selected rows and passes the sum to the budget
    ''' dialog with quantity "1". Rows with 1,250.00 × 2 and 300.00 × 1 give 2800.
    ''' </summary>
    Private Sub tsbbudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbbudget.Click
        If getlistselect() AndAlso VerifyBuforeEvent() Then
            Dim Netprice As Decimal = 0
            For Each i As Integer In selectlist
                Dim Snetprice As Decimal = 0
                ' Thousands separators are stripped from the price before CStoDec reads it; the
                ' quantity text is passed as it is.
                Snetprice = acqRecord.CStoDec(String.Format("{0}", dgvWebsuggest.Rows(i).Cells(ColCoverPrice.Name).Value.ToString.Replace(",", ""))) * acqRecord.CStoDec(String.Format("{0}", dgvWebsuggest.Rows(i).Cells(ColQuantity.Name).Value.ToString))
                Netprice = Netprice + Snetprice
            Next

            Dim dlgSetBudgetID As New DlgSelectBudgetUnit
            dlgSetBudgetID.Netprice = String.Format("{0}", CStr(Netprice))
            dlgSetBudgetID.Quantity = "1"

            If dlgSetBudgetID.ShowDialog = DialogResult.OK Then
                ' The chosen budget and unit IDs and names are written to every selected row.
                For Each i As Integer In selectlist
                    UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColBudget_ID.Name, dlgSetBudgetID.budgetid)
                    UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColBudget.Name, dlgSetBudgetID.BudgetNAME)

                    UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColUnitID_ID.Name, dlgSetBudgetID.unitid)
                    UpdataData(i, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString, ColUnitName.Name, dlgSetBudgetID.UnitName)
                Next

                If Loading.Show(AddressOf fullstack, "กำลังตรวจสอบทรัพยากร...") Then
                    MessageBox.Show(getMessage("Set BudgetUnit complete"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        End If
    End Sub

#Region "Event Reject"


    ''' <summary>
    ''' After confirmation, each selected suggestion is updated in the database through
    ''' acqRecord.UpdateSuggestion with 0, then dropped from dtSuggestion and from the grid. Any
    ''' exception is swallowed, so rows already handled stay changed.
    ''' </summary>
    Private Sub tsbReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReject.Click
        Try

            If getlistselect() Then
                Dim resp As DialogResult
                resp = MessageBox.Show("Confirm Reject?", "", MessageBoxButtons.YesNo)

                If resp = DialogResult.Yes Then

                    For Each i As Integer In selectlist
                        acqRecord.UpdateSuggestion(0, dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString)
                        For Each dr As DataRow In dtSuggestion.Rows
                            If dr!sgid.ToString = dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString Then
                                ' Delete only marks the row, which keeps the For Each over Rows
                                ' valid; AcceptChanges right after then removes the marked rows
                                ' from the table.
                                dr.Delete()
                            End If
                        Next
                        dtSuggestion.AcceptChanges()
                    Next

                    ' Rows are removed from the highest selected index down, so each removal
                    ' leaves the indexes still to be removed unchanged. This relies on selectlist
                    ' being in ascending order.
                    For n As Integer = selectlist.Count - 1 To 0 Step -1
                        dgvWebsuggest.Rows.RemoveAt(CInt(selectlist(n)))
                    Next



                Else
                    Return
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Event Create"


    ''' <summary>
    ''' Builds one INSERT ALL statement with one INTO clause per selected row, runs it, sets each
    ''' suggestion's status, records the sgid-to-code links, and commits all of it as one
    ''' transaction. Any error rolls everything back.
    ''' </summary>
    Private Sub tsbCreate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCreate.Click
        If getlistselect() AndAlso VerifyBuforeEvent() Then
            Dim CREATEOFFICER As String = Member.Users.UserID
            Dim CLOSEOFFICER As String = ""
            Dim ACQRECCODE As String = ""
            ' Date and two-digit year come from the server clock, so every record in one run
            ' shares the same date, time and year part of its code.
            Dim CREATEDATE As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
            Dim CREATETIME As String = objClass.GetServerTime
            Dim dbexe As New Database.DbExecute

            Dim strInsert = ""
            Dim Year = Dates.DateTime.GetServerDateTime("yy", True).ToString
            ' The last code number used for this year; an empty result counts as 0, so the first
            ' record gets number 1.
            Dim ACQCode = acqRecord.GetACQCode(Year)
            If ACQCode.Length = 0 Then
                ACQCode = "0"
            End If

            Dim CodeIndex As Integer = ACQCode

            Dim ACQIDTORW As Boolean = False
            Dim pureInsert As Boolean = False
            Dim CNO As New ArrayList
            Dim ACQCode_H As New Hashtable
            ' One transaction covers the insert, the status updates and the link inserts.
            ' BindByName is needed because parameters are matched by name, and :sgid is rebound
            ' for each update below.
            If dbexe.OpenConn Then
                Dim cmd As OracleCommand = dbexe.Conn.CreateCommand
                Dim Trans As OracleTransaction = dbexe.Conn.BeginTransaction
                cmd.Transaction = Trans
                cmd.BindByName = True


                Try

                    ' Oracle's INSERT ALL takes many INTO ... VALUES clauses and must end with a
                    ' subquery, which the SELECT FROM dual added after the loop provides.
                    strInsert = "INSERT ALL "
                    For Each index As Integer In selectlist
                        Dim row As DataGridViewRow = dgvWebsuggest.Rows(index)
                        ' Quantity must be above 0. CInt of an empty or non-numeric cell throws,
                        ' which ends in the rollback below.
                        If CInt(row.Cells(ColQuantity.Name).Value) > 0 Then

                            strInsert &= "INTO LIB_ACQRECORD(
                                    createdate,
                                    createtime,
                                    title,
                                    author,
                                    isbnissn,
                                    quantity,
                                    coverprice,
                                    netprice,
                                    completeflag,
                                    budgetid,
                                    unit,
                                    prioid,
                                    createofficer,
                                    ordernumber,
                                    orderevdpath,
                                    invoicenumber,
                                    invoiceevdpath,
                                    acqreccode,
                                    unitid,
                                    copy,
                                    acqrecstatusid,
                                    publisherid,
                                    vdid,
                                    acqrecsourceid,
                                    langcode,
                                    expiredate,
                                    acqrectypeid,
                                    note,
                                    year,
                                    edition,
                                    locationid,
                                    reason,
                                    userid) "

                            With _DataTosql
                                Dim acqno As String = ""
                                ' Each row takes the next number, left-padded with zeros to 5
                                ' digits after "ACQ" and the year: if the last number was 41, the
                                ' next code is ACQ, then yy, then 00042. A number with more than 5
                                ' digits gets no padding.
                                CodeIndex = CodeIndex + 1
                                ACQCode = CodeIndex.ToString
                                For i As Integer = ACQCode.Length + 1 To 5
                                    acqno &= "0"
                                Next
                                ACQCode = String.Format("ACQ{0}{1}{2}", Year, acqno, ACQCode)

                                ' CNO keeps the displayed row numbers so DelRecordCreate can
                                ' remove these rows after the commit.
                                CNO.Add(row.Cells(ColNo.Name).Value.ToString)
                                .CREATEDATE = CREATEDATE
                                .CREATETIME = CREATETIME
                                .TITLE = row.Cells(ColTitle.Name).Value.ToString.Trim
                                .AUTHOR = row.Cells(ColAuthor.Name).Value.ToString.Trim
                                .ISN = row.Cells(ColISN.Name).Value.ToString
                                .QUANTITY = CInt(row.Cells(ColQuantity.Name).Value)
                                .COVERPRICE = CDec(row.Cells(ColCoverPrice.Name).Value)
                                .NETPRICE = CDec(row.Cells(ColNetPrice.Name).Value)
                                .BUDGETID = row.Cells(ColBudget_ID.Name).Value.ToString
                                .UNIT = row.Cells(ColUnit.Name).Value.ToString
                                .PRIOID = 1
                                .CLOSEDATE = CREATEDATE
                                .CLOSETIME = CREATETIME
                                .CREATEOFFICER = CREATEOFFICER
                                .CLOSEOFFICER = CREATEOFFICER
                                .ORDERNUMBER = ""
                                .ORDEREVDPATH = ""
                                .INVOICENUMBER = ""
                                .INVOICEEVDPATH = ""
                                .ACQRECCODE = ACQCode

                                ' Links each suggestion's sgid to its new code for the link
                                ' inserts after the main insert. Hashtable.Add throws if the same
                                ' sgid comes twice.
                                ACQCode_H.Add(row.Cells(ColSACQID.Name).Value.ToString, ACQCode)


                                .UNITID = row.Cells(ColUnitID_ID.Name).Value.ToString
                                .Copy = 0
                                .ACQRECSTATUS = "1"
                                .PUBLISHERID = "0"
                                .VDID = "0"
                                .ACQRECSOURCEID = "1"

                                .LANGCODE = row.Cells(ColLangcode_ID.Name).Value.ToString
                                .EXPIREDATE = ""
                                .ACQRECTYPEID = row.Cells(RecTypeID.Name).Value.ToString
                                .NOTE = row.Cells(ColNote.Name).Value.ToString
                                .YEAR = row.Cells(ColYear.Name).Value.ToString
                                .EDITION = row.Cells(ColEdition.Name).Value.ToString

                                .LOCATIONID = row.Cells(ColLocation_ID.Name).Value.ToString
                                .REASON = row.Cells(ColReason.Name).Value.ToString
                                .USERID = row.Cells(ColUserID.Name).Value.ToString

                                Dim ARLists As New ArrayList
                                ' Neccessary is the required-field list of this row's type, loaded
                                ' by GetOptionType. A row missing any of those fields is still
                                ' inserted, but with completeflag 0.
                                GetOptionType(.ACQRECTYPEID)
                                ' NecessaryField returns the names of required fields that are
                                ' empty; an empty list marks the record complete.
                                ARLists = acqRecord.NecessaryField(.AUTHOR, .BUDGETID, .Copy.ToString(), .COVERPRICE.ToString(), .EDITION, .EXPIREDATE, .INVOICEEVDPATH, .INVOICENUMBER, .ISN, .LANGCODE, .LOCATIONID, .NETPRICE.ToString(), .NOTE, .ORDEREVDPATH, .ORDERNUMBER, .PRIOID.ToString(), .PUBLISHERID, .QUANTITY.ToString(), .REASON, .TITLE, .UNIT, .UNITID, .VDID, .YEAR, Neccessary)

                                If ARLists.Count <> 0 Then

                                    .COMPLETEFLAG = 0

                                Else

                                    .COMPLETEFLAG = 1

                                End If

                                ' The order of these values must match the INTO column list above
                                ' exactly, because values are bound by position in the VALUES
                                ' clause.
                                Dim values() As Object = {.CREATEDATE, .CREATETIME, .TITLE, .AUTHOR, .ISN, .QUANTITY, .COVERPRICE, .NETPRICE, .COMPLETEFLAG, .BUDGETID, .UNIT, .PRIOID, .CREATEOFFICER, .ORDERNUMBER, .ORDEREVDPATH, .INVOICENUMBER, .INVOICEEVDPATH, .ACQRECCODE, .UNITID, .Copy, .ACQRECSTATUS, .PUBLISHERID, .VDID, .ACQRECSOURCEID, .LANGCODE, .EXPIREDATE, .ACQRECTYPEID, .NOTE, .YEAR, .EDITION, .LOCATIONID, .REASON, .USERID}
                                ' An Object array can be passed as the whole argument list of
                                ' String.Format, filling placeholders {0} to {32}.
                                Dim names(values.Length - 1) As Object
                                For p As Integer = 0 To values.Length - 1
                                    ' Names include the row's code number, so all rows' parameters
                                    ' can share one command: the row with number 42 binds :v42_0
                                    ' to :v42_32. Every value is bound as its string form.
                                    Dim paramName As String = String.Format("v{0}_{1}", CodeIndex, p)
                                    names(p) = ":" & paramName
                                    cmd.Parameters.Add(New OracleParameter(paramName, String.Format("{0}", values(p))))
                                Next

                                strInsert &= String.Format("VALUES({0},
                                        {1}, 
                                        {2}, 
                                        {3}, 
                                        {4}, 
                                        {5}, 
                                        {6}, 
                                        {7}, 
                                        {8}, 
                                        {9}, 
                                        {10}, 
                                        {11},
                                        {12},
                                        {13},
                                        {14},
                                        {15},
                                        {16},
                                        {17},
                                        {18},
                                        {19},
                                        {20},
                                        {21},
                                        {22},
                                        {23},
                                        {24},
                                        {25},
                                        {26},
                                        {27},
                                        {28},
                                        {29},
                                        {30},
                                        {31},
                                        {32})", names)
                                strInsert &= Environment.NewLine
                            End With
                        Else
                            ' A row with quantity 0 or less stops the whole run with a message
                            ' naming its title. Nothing has been executed yet, and the Finally
                            ' block still closes the connection.
                            MessageBox.Show(String.Format("รายการ {0} ต้องมีจำนวนมากกว่า 1", row.Cells(ColTitle.Name).Value))
                            Return
                        End If

                    Next
                    strInsert &= "SELECT * FROM dual"
                    cmd.CommandText = strInsert

                    Dim executeResult As Integer = cmd.ExecuteNonQuery

                    ' Each selected suggestion gets sgstatus 2, with its sgid bound as the only
                    ' parameter after the insert's parameters are cleared.
                    For Each i As Integer In selectlist

                        strInsert = String.Format("UPDATE lib_acqsuggestion
                        SET
                            sgstatus = {0}
                        WHERE
                            sgid = :sgid", 2)

                        cmd.CommandText = strInsert
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OracleParameter("sgid", dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString))
                        cmd.ExecuteNonQuery()

                    Next
                    cmd.Parameters.Clear()
                    ' acqRecord.InsertLIBRECSUGGESION returns the SQL text for each sgid-and-code
                    ' pair, run with no parameters on the same transaction.
                    For Each value As DictionaryEntry In ACQCode_H

                        strInsert = acqRecord.InsertLIBRECSUGGESION(value.Key.ToString, value.Value.ToString)

                        cmd.CommandText = strInsert
                        cmd.ExecuteNonQuery()

                    Next


                    ' Commit comes before the grid changes, so rows leave the grid only when the
                    ' database work succeeded.
                    Trans.Commit()

                    MessageBox.Show("Create record suggestion complete")
                    CreateCount += 1
                    DelRecordCreate(CNO)

                Catch ex As Exception

                    ' Rollback undoes the insert and all updates; the error code is "06", then
                    ' formID, then "2.1".
                    Trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Finally
                    dbexe.CloseConn()

                End Try

            End If
        End If


    End Sub

#End Region

#Region "CheckNeceesary"

    ''' <summary>
    ''' Worker run by Loading.Show: for each index in selectlist it checks the type and, when the
    ''' type's policy is found, re-marks required fields and recomputes both duplicate flags. Cancel
    ''' stops the loop, yet Result is still set True at the end.
    ''' </summary>
    Private Sub fullstack(ByVal sender As Object, ByVal e As BelsaVik.LoadingEventArgs)

        e.Result = False

        Dim problems As New List(Of String)

        e.Window.ProgressStyle = ProgressBarStyle.Blocks
        e.Window.Message = "ตรวจสอบทรัพยากร " & "0" & "/" & selectlist.Count.ToString("#,##0")

        Dim index As Integer = -1
        For Each i As Integer In selectlist
            If e.Cancel = True Then
                Exit For
            End If
            index = index + 1
            ' Integer division with / gives a Double in Visual Basic: with 3 rows the progress
            ' steps are 0, 33.3 and 66.7, and the final message shows 3/3.
            e.Window.Progress = (index / selectlist.Count) * 100
            e.Window.Message = "ตรวจสอบทรัพยากร " & index.ToString("#,##0") & "/" & selectlist.Count.ToString("#,##0")

            If VerifyType(i) Then
                ' GetOptionType must run before ReNeccessary and DuplicateRecord, because it loads
                ' the Neccessary and Duplicate lists they read.
                If GetOptionType(dgvWebsuggest.Rows(i).Cells(RecTypeID.Name).Value.ToString) Then
                    ReNeccessary(i)
                    DuplicateRecord(i)
                End If
            End If

        Next

        index = index + 1
        e.Window.Message = "ตรวจสอบทรัพยากร " & index.ToString("#,##0") & "/" & selectlist.Count.ToString("#,##0")
        e.Result = True

    End Sub

    ''' <summary>
    ''' Asks acqRecord.NecessaryField which required fields of this row are empty, passing "" for
    ''' fields the grid does not hold. It then recolours the row and sets the completion flag and
    ''' icon. Returns True only when nothing is missing.
    ''' </summary>
    Private Function ReNeccessary(ByVal index As Integer) As Boolean
        Try

            Dim arlist As New ArrayList
            Dim dr As DataGridViewRow = dgvWebsuggest.Rows(index)

            arlist = acqRecord.NecessaryField(chkDBNull(dr.Cells(ColAuthor.Name).Value), chkDBNull(dr.Cells(ColBudget_ID.Name).Value), "", chkDBNull(dr.Cells(ColCoverPrice.Name).Value), chkDBNull(dr.Cells(ColEdition.Name).Value), "", "", "", chkDBNull(dr.Cells(ColISN.Name).Value), chkDBNull(dr.Cells(ColLangcode_ID.Name).Value), chkDBNull(dr.Cells(ColLocation_ID.Name).Value), chkDBNull(dr.Cells(ColNetPrice.Name).Value), chkDBNull(dr.Cells(ColNote.Name).Value), "", "", chkDBNull(dr.Cells(ColPrio_ID.Name).Value), chkDBNull(dr.Cells(ColPublisher_ID.Name).Value), chkDBNull(dr.Cells(ColQuantity.Name).Value), chkDBNull(dr.Cells(ColReason.Name).Value), chkDBNull(dr.Cells(ColTitle.Name).Value), chkDBNull(dr.Cells(ColUnit.Name).Value), chkDBNull(dr.Cells(ColUnitID_ID.Name).Value), chkDBNull(dr.Cells(ColVendor_ID.Name).Value), chkDBNull(dr.Cells(ColYear.Name).Value), Neccessary)

            ' These names stand for fields this screen cannot fill, so they are dropped and never
            ' make a suggestion incomplete. Removing a name not in the list does nothing.
            arlist.Remove("ColExpireDate")
            arlist.Remove("ColPrio")
            arlist.Remove("ColVendor")
            arlist.Remove("ColONum")
            arlist.Remove("ColOEvi")
            arlist.Remove("ColINum")
            arlist.Remove("ColIEvi")
            arlist.Remove("ColCopy")

            ' The list holds grid column names, since ColorWarning uses them as cell keys. The row
            ' is whitened first, then each missing column is tinted.
            If arlist.Count <> 0 Then
                ReadNeccessMark(index, arlist, 0)
                ReadNeccessMark(index, arlist, 1)

                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColCompleteFlag.Name, 0)
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColCompleteFlagPic.Name, New Bitmap(My.Resources.NotEntrance16))

                Return False

            Else
                ReadNeccessMark(index, arlist, 0)
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColCompleteFlag.Name, 1)
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColCompleteFlagPic.Name, New Bitmap(My.Resources.Complete16))
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' DBNull and Nothing both become "", and anything else becomes its text.
    ''' </summary>
    Function chkDBNull(ByVal strString As Object) As String
        If IsDBNull(strString) = True Then
            Return ""
        Else
            If strString Is Nothing Then
                Return ""
            End If
            Return strString.ToString
        End If
    End Function
    ''' <summary>
    ''' Flag 1 tints each listed column of the row; any other flag resets every cell of the row to a
    ''' white background, which clears earlier warnings.
    ''' </summary>
    Private Function ReadNeccessMark(ByVal index As Integer, ByVal arlist As ArrayList, ByVal flag As Integer) As Boolean

        If flag = 1 Then
            For Each ColNeczero As String In arlist
                ColorWarning(index, ColNeczero, 1)
            Next

        Else
            For Each culR As DataGridViewColumn In dgvWebsuggest.Columns
                dgvWebsuggest.Rows(index).Cells(culR.Index).Style.BackColor = Color.White
            Next

        End If

    End Function

#End Region

#Region "DuplicateRevamp"

    ''' <summary>
    ''' Builds title, author and ISN search values for the fields named in the type's DUPCHECKFIELD
    ''' text and checks them twice: against the catalogue (Duplicatecheck) and against acquisition
    ''' records (DuplicateACQRecord). Each result sets its own flag and icon.
    ''' </summary>
    Private Function DuplicateRecord(ByVal index As Integer) As Boolean
        Try

            Dim VTitle As String = ""
            Dim VAuthor As String = ""
            Dim VISN As String = ""
            Dim VKeyword As String = ""
            Dim dr As DataGridViewRow = dgvWebsuggest.Rows(index)

            ' The policy text is matched on markers such as "/Title/", so a field counts only when
            ' its name appears between slashes.
            If InStr(_Duplicate, "/Title/") > 0 Then
                If chkDBNull(dr.Cells(ColTitle.Name).Value).Length <> 0 Then
                    ' Quotes are doubled, then runs of spaces are shortened: three spaces become
                    ' one, then two become one, so four spaces end up as one.
                    VTitle = Replace(chkDBNull(dr.Cells(ColTitle.Name).Value), "'", "''")
                    VTitle = VTitle.Replace("   ", " ")
                    VTitle = VTitle.Replace("  ", " ")
                    VKeyword &= VTitle
                End If
            End If

            If InStr(_Duplicate, "/Author/") > 0 Then

                If chkDBNull(dr.Cells(ColAuthor.Name).Value).Length <> 0 Then
                    VAuthor = Replace(chkDBNull(dr.Cells(ColAuthor.Name).Value), "'", "''")
                    VKeyword &= VAuthor
                End If
            End If

            If InStr(_Duplicate, "/ISN/") > 0 Then
                If chkDBNull(dr.Cells(ColISN.Name).Value).Length <> 0 Then
                    ' Hyphens are removed from the ISN, so "978-0-13" is sent as "978013".
                    VISN = chkDBNull(dr.Cells(ColISN.Name).Value).Replace("-", "")
                    VKeyword &= VISN
                End If
            End If

            VKeyword = VKeyword.ToLower

            Dim duDB As ArrayList = acqRecord.Duplicatecheck(VTitle, VAuthor, VISN, _Duplicate)

            If duDB.Count = 0 Then

                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColDuplicateFlagDB.Name, 0)
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColDuplicateDBPic.Name, New Bitmap(My.Resources.Noback))

            Else
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColDuplicateFlagDB.Name, 1)
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColDuplicateDBPic.Name, New Bitmap(My.Resources.NotEntrance16))

            End If

            ' SetTypeID is the type found by the last GetOptionType call, which fullstack makes
            ' for this same row just before.
            Dim duACQ As ArrayList = acqRecord.DuplicateACQRecord(VTitle, VAuthor, VISN, SetTypeID, -1, _Duplicate, "")

            If duACQ.Count <> 0 Then
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColDuplicateFlagACQ.Name, 1)
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColDuplicateACQPic.Name, New Bitmap(My.Resources.NotEntrance16))

            Else
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColDuplicateFlagACQ.Name, 0)
                UpdataData(index, dgvWebsuggest.Rows(index).Cells(ColSACQID.Name).Value.ToString, ColDuplicateACQPic.Name, New Bitmap(My.Resources.Noback))


            End If
            Return True

        Catch ex As Exception

            Return False

        End Try


    End Function
#End Region

    ''' <summary>
    ''' Every selected row must have a type, and acqRecord.CheckRecSuggestion must accept the set of
    ''' their sgids. Or evaluates both sides, so rows without a type are still tinted and the
    ''' database check still runs.
    ''' </summary>
    Private Function VerifyBuforeEvent() As Boolean
        Dim NoType As New ArrayList
        Dim strNoType As String = ""
        For Each i As Integer In selectlist
            If Not VerifyType(i) Then
                NoType.Add(i)
            End If
        Next

        If NoType.Count <> 0 Or Not VerifyRecSuggestion(selectlist) Then
            MessageBox.Show("Please check Type of record again")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Joins the selected sgids as "12,15,20" (trailing comma trimmed) for
    ''' acqRecord.CheckRecSuggestion. An empty selection skips the call and returns the default
    ''' False.
    ''' </summary>
    Private Function VerifyRecSuggestion(ByVal selectlist As ArrayList) As Boolean
        Dim strID As String = ""
        Try


            Dim List = New ArrayList
            For Each i As Integer In selectlist
                strID += dgvWebsuggest.Rows(i).Cells(ColSACQID.Name).Value.ToString & ","
            Next
            If strID.Length <> 0 Then
                strID = Mid(strID, 1, Len(strID) - 1)
                If acqRecord.CheckRecSuggestion(strID) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' An empty type ID tints the type name cell and returns False; a set ID clears the tint. A
    ''' cell whose value is Nothing throws and also returns False.
    ''' </summary>
    Private Function VerifyType(ByVal index As Integer) As Boolean
        Try


            If dgvWebsuggest.Rows(index).Cells(RecTypeID.Name).Value.ToString = "" Then
                ColorWarning(index, ColRecTypeName.Name, 1)
                Return False
            Else
                ColorWarning(index, ColRecTypeName.Name, 0)
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Looks the type up by primary key, so getTypePolicy must have run first to set ACQRECTYPEID
    ''' as the key. When no row matches, the shared fields keep the previous type's values.
    ''' </summary>
    Private Function GetOptionType(ByVal TypeID As String) As Boolean
        Dim dr As DataRow = dtTypePolicy.Rows.Find(TypeID)
        If dr IsNot Nothing Then
            With dr
                SetTypeID = .Item("ACQRECTYPEID").ToString
                Neccessary = .Item("NECESSARYFIELD").ToString
                Duplicate = .Item("DUPCHECKFIELD").ToString
                Precat = .Item("PRECATFLAG").ToString


            End With

            Return True
        Else
            Return False
        End If

    End Function

#Region "Display Mark Record"

    ''' <summary>
    ''' Splits the names on Chr(0) or comma, so "ColTitle,ColAuthor" styles both cells. A name that
    ''' is not a grid column throws and returns False, possibly after earlier names were styled.
    ''' </summary>
    Private Function ColorWarning(ByVal index As Integer, ByVal ColMarkWarning As String, ByVal flagMark As Integer) As Boolean

        Try

            If Not ColMarkWarning.Length = 0 Then

                Dim arlist() As String = ColMarkWarning.Split(New Char() {Chr(0), ","c})

                For Each strList As String In arlist

                    If flagMark = 1 Then
                        dgvWebsuggest.Rows(index).Cells(strList).Style.ForeColor = Color.Black
                        dgvWebsuggest.Rows(index).Cells(strList).Style.BackColor = Color.MistyRose
                    Else
                        dgvWebsuggest.Rows(index).Cells(strList).Style.ForeColor = Color.Black
                        dgvWebsuggest.Rows(index).Cells(strList).Style.BackColor = Color.White
                    End If
                Next

            End If


            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function

#End Region

#Region "Filter Data Search"

    ''' <summary>
    ''' Collects the distinct type, location, language and suggesting-user IDs currently shown and
    ''' passes them to DlgFilterSearch as comma lists. It then filters or resets according to the
    ''' global filter text the dialog leaves behind.
    ''' </summary>
    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click

        Dim dlgSearch As New DlgFilterSearch(2)
        dlgSearch.GetFilters = GetFilters
        dlgSearch.BudgetName = F_BUDGETNAME
        dlgSearch.UnitName = F_UNITNAME
        dlgSearch.PublisherName = F_PublisherName
        dlgSearch.VendorName = F_VendorName
        dlgSearch.SuggestionPersonName = F_SuggestionPersonName

        Dim typeList As New ArrayList
        Dim strTypeID As String = ""

        Dim locationlist As New ArrayList
        Dim strlocationid As String = ""

        Dim langcodelist As New ArrayList
        Dim strLANGCODE As String = ""

        Dim USERIDlist As New ArrayList
        Dim strSUGGESTUSERID As String = ""
        For Each dr As DataGridViewRow In dgvWebsuggest.Rows
            If dr.Cells(RecTypeID.Name).Value.ToString <> "" Then
                If Not typeList.Contains(dr.Cells(RecTypeID.Name).Value.ToString) Then
                    typeList.Add(dr.Cells(RecTypeID.Name).Value.ToString)
                End If
            End If

            If dr.Cells(ColLocation_ID.Name).Value.ToString <> "" Then
                If Not locationlist.Contains(dr.Cells(ColLocation_ID.Name).Value.ToString) Then
                    locationlist.Add(dr.Cells(ColLocation_ID.Name).Value.ToString)
                End If
            End If

            If dr.Cells(ColLangcode_ID.Name).Value.ToString <> "" Then
                If Not langcodelist.Contains(dr.Cells(ColLangcode_ID.Name).Value.ToString) Then
                    langcodelist.Add(dr.Cells(ColLangcode_ID.Name).Value.ToString)
                End If
            End If


            If dr.Cells(ColUserID.Name).Value.ToString <> "" Then
                If Not USERIDlist.Contains(dr.Cells(ColUserID.Name).Value.ToString) Then
                    USERIDlist.Add(dr.Cells(ColUserID.Name).Value.ToString)
                End If
            End If

        Next

        ' "-1" is appended to every list, so none is empty and the Length tests below are always
        ' non-zero; with no types shown the dialog gets just "-1".
        typeList.Add("-1")
        For Each key As String In typeList
            strTypeID &= key.ToString & ","
        Next

        If strTypeID.Length Then
            dlgSearch.ACQRECTYPEID = Mid(strTypeID, 1, Len(strTypeID) - 1)
        End If

        locationlist.Add("-1")
        For Each key As String In locationlist
            strlocationid &= key.ToString & ","
        Next

        If strlocationid.Length Then
            dlgSearch.locationid = Mid(strlocationid, 1, Len(strlocationid) - 1)
        End If


        langcodelist.Add("-1")
        For Each key As String In langcodelist
            ' Language codes are wrapped in single quotes, unlike the other lists: codes A and B
            ' give "'A','B','-1'".
            strLANGCODE &= String.Format("'{0}'", key.ToString) & ","
        Next

        If strLANGCODE.Length Then
            dlgSearch.LANGCODE = Mid(strLANGCODE, 1, Len(strLANGCODE) - 1)
        End If


        USERIDlist.Add("-1")
        For Each key As String In USERIDlist
            strSUGGESTUSERID &= key.ToString & ","
        Next

        If strSUGGESTUSERID.Length Then
            dlgSearch.CREATEOFFICER = Mid(strSUGGESTUSERID, 1, Len(strSUGGESTUSERID) - 1)
        End If


        If dlgSearch.ShowDialog() = Windows.Forms.DialogResult.OK Then


            ' A Nothing or empty filter text goes to the Else branch, which shows every row by
            ' pointing dtFilter at dtSuggestion itself.
            If Not ValueGrobal.GetFilter = Nothing Then
                F_BUDGETNAME = dlgSearch.BudgetName
                F_UNITNAME = dlgSearch.UnitName
                F_PublisherName = dlgSearch.PublisherName
                F_VendorName = dlgSearch.VendorName
                F_SuggestionPersonName = dlgSearch.SuggestionPersonName

                Filter = True
                ' If nothing matches, DataFilterSearch shows "Not found" and the grid keeps its
                ' current rows, although Filter is already True.
                If DataFilterSearch() Then
                    DlgWebSuggestion_Load(sender, e)
                End If

            Else
                Filter = True
                dtFilter = dtSuggestion
                DlgWebSuggestion_Load(sender, e)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Parses the global filter text into values, builds a DataView RowFilter expression over
    ''' dtSuggestion and copies the matching rows, newest first, into dtFilter. Returns False on no
    ''' match or on any error, such as a key with no value after it.
    ''' </summary>
    Private Function DataFilterSearch() As Boolean
        Dim strWHERE = ""
        Dim First As Boolean = False

        Dim C_Title As String = ""
        Dim C_Author As String = ""
        Dim C_ISN As String = ""
        Dim C_CreateDateStart As String = ""
        Dim C_CreateDateEnd As String = ""
        Dim C_Complete As String = ""
        Dim C_BudgetId As String = ""
        Dim C_UnitID As String = ""
        Dim C_SetTypeID As String = ""
        Dim C_LocationID As String = ""
        Dim C_Langcode_ID As String = ""
        Dim C_CreateOfficer As String = ""
        Dim C_Process As String = ""
        Dim C_Vendor As String = ""
        Dim C_Publisher As String = ""
        Dim C_SuggestionPerson As String = ""

        Dim AND_OP As String = "AND"
        Try

            Dim Filter As String = ValueGrobal.GetFilter
            ' Entries are separated by ChrW(19), and inside each entry the key and values by
            ' ChrW(18). CreateDate carries two values, start then end.
            Dim Filters() As String = Filter.Split(ChrW(19))

            For Each filterList As String In Filters
                Dim key As String = filterList.Split(ChrW(18))(0)

                ' Keys are matched exactly against the text before the first ChrW(18).
                If key = "Title" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_Title = C_Values(1)
                End If

                If key = "Author" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_Author = C_Values(1)
                End If

                If key = "ISN" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_ISN = C_Values(1)
                End If

                If key = "CreateDate" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_CreateDateStart = C_Values(1)
                    C_CreateDateEnd = C_Values(2)
                End If

                If key = "Complete" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_Complete = C_Values(1)
                End If

                If key = "BudgetID" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_BudgetId = C_Values(1)
                End If

                If key = "UnitID" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_UnitID = C_Values(1)
                End If

                If key = "SetType" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_SetTypeID = C_Values(1)
                End If

                If key = "Location" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_LocationID = C_Values(1)
                End If

                If key = "Langcode" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_Langcode_ID = C_Values(1)
                End If

                If key = "CreateOfficer" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_CreateOfficer = C_Values(1)
                End If

                If key = "Process" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_Process = C_Values(1)
                End If

                If key = "Vendor" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_Vendor = C_Values(1)
                End If

                If key = "Publisher" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_Publisher = C_Values(1)
                End If

                If key = "SuggestionPerson" Then
                    Dim C_Values() As String = filterList.Split(ChrW(18))
                    C_SuggestionPerson = C_Values(1)
                End If

            Next

            ' First records whether a condition is already present, so later ones are joined with
            ' AND. Title "abc" plus ISN "978-1" gives "sgtitle Like '%abc%' AND sgisbn Like
            ' '%9781%'".
            If C_Title.Length <> 0 Then
                C_Title = Replace(C_Title, "'", "''")
                C_Title = acqRecord.RepleceForFilter(C_Title)
                strWHERE &= String.Format("sgtitle Like '%{0}%'", C_Title)
                First = True
            End If

            If C_Author.Length <> 0 Then
                C_Author = Replace(C_Author, "'", "''")
                C_Author = acqRecord.RepleceForFilter(C_Author)
                If First Then
                    strWHERE &= String.Format(" {0} sgauthor Like '%{1}%'", AND_OP, C_Author)
                Else
                    strWHERE &= String.Format(" sgauthor Like '%{0}%'", C_Author)
                    First = True
                End If

            End If

            If C_ISN.Length <> 0 Then
                C_ISN = C_ISN.Replace("-", "")
                C_ISN = acqRecord.RepleceForFilter(C_ISN)
                If First Then
                    strWHERE &= String.Format(" {0} sgisbn Like '%{1}%'", AND_OP, C_ISN)
                Else
                    strWHERE &= String.Format(" sgisbn Like '%{0}%'", C_ISN)
                    First = True
                End If

            End If

            If C_CreateDateStart.Length <> 0 Then

                If First Then

                    ' Date bounds go into the expression without quotes, both ends inclusive.
                    strWHERE &= String.Format(" {0} sgdate >= {1} and sgdate <= {2}", AND_OP, C_CreateDateStart, C_CreateDateEnd)
                Else
                    strWHERE &= String.Format(" sgdate >= {0} and sgdate <= {1}", C_CreateDateStart, C_CreateDateEnd)
                    First = True
                End If


            End If

            If C_BudgetId.Length <> 0 Then
                If First Then
                    strWHERE &= String.Format(" {0} BUDGETID = '{1}'", AND_OP, C_BudgetId)
                Else
                    strWHERE &= String.Format(" BUDGETID = '{0}'", C_BudgetId)
                    First = True
                End If

            End If

            If C_UnitID.Length <> 0 Then
                If First Then
                    strWHERE &= String.Format(" {0} UNITID = '{1}'", AND_OP, C_UnitID)
                Else
                    strWHERE &= String.Format(" UNITID = '{0}'", C_UnitID)
                    First = True
                End If
            End If

            If C_SetTypeID.Length <> 0 Then
                If First Then
                    strWHERE &= String.Format(" {0} RecTypeID = '{1}'", AND_OP, C_SetTypeID)
                Else
                    strWHERE &= String.Format(" RecTypeID = '{0}'", C_SetTypeID)
                    First = True
                End If
            End If

            ' A location of "-1" adds no condition.
            If C_LocationID.Length <> 0 And Not C_LocationID = "-1" Then
                If First Then
                    strWHERE &= String.Format(" {0} locationid = '{1}'", AND_OP, C_LocationID)
                Else
                    strWHERE &= String.Format(" locationid = '{0}'", C_LocationID)
                    First = True
                End If
            End If

            If C_Langcode_ID.Length <> 0 Then
                C_Langcode_ID = acqRecord.RepleceForFilter(C_Langcode_ID)
                If First Then
                    strWHERE &= String.Format(" {0} langcode Like '%{1}%'", AND_OP, C_Langcode_ID)
                Else
                    strWHERE &= String.Format(" langcode Like '%{0}%'", C_Langcode_ID)
                    First = True
                End If
            End If


            If C_Publisher.Length <> 0 Then
                If First Then
                    strWHERE &= String.Format(" {0} sgpublisher = '{1}'", AND_OP, C_Publisher)
                Else
                    strWHERE &= String.Format(" sgpublisher = '{0}'", C_Publisher)
                    First = True
                End If
            End If

            If C_SuggestionPerson.Length <> 0 Then
                If First Then
                    strWHERE &= String.Format(" {0} suggestuserid = '{1}'", AND_OP, C_SuggestionPerson)
                Else
                    strWHERE &= String.Format(" suggestuserid = '{0}'", C_SuggestionPerson)
                    First = True
                End If
            End If

            Dim sort_v1 As String = "sgdate DESC, sgtime DESC"

            ' CurrentRows leaves out deleted rows. ToTable makes an unkeyed copy, so edits still
            ' go to dtSuggestion through UpdataData by sgid.
            Dim dv As New DataView(dtSuggestion, strWHERE, sort_v1, DataViewRowState.CurrentRows)
            dtFilter = dv.ToTable

            If dtFilter.Rows.Count = 0 Then
                MessageBox.Show("Not found")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Update Date"

    ''' <summary>
    ''' Writes the value to the grid cell and then, via colmath_H, to the dtSuggestion row with the
    ''' given sgid. If no row matches, only the grid changes; any error, such as a grid-only column,
    ''' is swallowed after the grid write.
    ''' </summary>
    Private Function UpdataData(ByVal indexDGV As Integer, ByVal SACQID As String, ByVal ColName As String, ByVal Value As Object) As Boolean
        Try
            DoubleBuffer.DoubleBuffered(dgvWebsuggest, True)
            dgvWebsuggest.Rows(indexDGV).Cells(ColName).Value = Value

            Dim dr As DataRow = dtSuggestion.Rows.Find(SACQID)

            If Not dr Is Nothing Then
                dr(colmath_H(ColName).ToString) = Value
            End If

        Catch ex As Exception

        End Try

    End Function

#End Region

#Region "Event DataGrid"

    ''' <summary>
    ''' Column 0 is taken to be the check column. Boolean values are stored, so getlistselect sees
    ''' every row as checked or none.
    ''' </summary>
    Private Sub cbAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAll.CheckedChanged
        If cbAll.Checked Then
            For Each row As DataGridViewRow In dgvWebsuggest.Rows
                row.Cells(0).Value = True
            Next

        Else
            For Each row As DataGridViewRow In dgvWebsuggest.Rows
                row.Cells(0).Value = False
            Next

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Reports OK to the caller when at least one create run succeeded, and No otherwise.
    ''' </summary>
    Private Sub DlgWebSuggestion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CreateCount <> 0 Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            DialogResult = System.Windows.Forms.DialogResult.No
        End If

    End Sub


    ''' <summary>
    ''' Opens the double-clicked cell for editing: lookup columns are sent to their toolbar menus,
    ''' and date, time, icon and suggester columns are left alone. The grid is unlocked and the
    ''' toolbar disabled until a click on another cell commits the edit.
    ''' </summary>
    Private Sub dgvWebsuggest_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvWebsuggest.CellMouseDoubleClick
        Try

            ' The row comes from CurrentRow rather than the event's row index.
            Dim row As Integer = dgvWebsuggest.CurrentRow.Index
            Dim col As Integer = e.ColumnIndex
            dgvWebsuggest.Rows(row).Cells(col).Style.ForeColor = Color.Black
            If col = ColLanguage.Index Then
                MessageBox.Show("กรุณาแก้ไขโดยเมนู Language")
                Return
            ElseIf col = ColLocation.Index Then
                MessageBox.Show("กรุณาแก้ไขโดยเมนู Location")
                Return
            ElseIf col = ColBudget.Index Then
                MessageBox.Show("กรุณาแก้ไขโดยเมนู Budget")
                Return
            ElseIf col = ColRecTypeName.Index Then
                MessageBox.Show("กรุณาแก้ไขโดยเมนู Set Type")
                Return
            ElseIf col = ColSDate.Index Or col = CoSTime.Index Or col = ColCompleteFlagPic.Index Or col = ColDuplicateACQPic.Index Or col = ColDuplicateDBPic.Index Or col = ColSuggestionPerson.Index Then
                Return
            End If

            If row = -1 Then
                dgvWebsuggest.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                dgvWebsuggest.EndEdit()
            End If

            If Not dgvWebsuggest.EditMode = DataGridViewEditMode.EditOnEnter Then
                dgvWebsuggest.EditMode = DataGridViewEditMode.EditOnEnter
            End If

            If dgvWebsuggest.EditMode = DataGridViewEditMode.EditOnEnter Then
                ' The row index is written with two digits, so row 5 and column 30 give "0530",
                ' the same key format CellClick builds for the cell clicked next.
                If row.ToString.Length = 1 Then
                    Editmodes = String.Format("0{0}{1}", row, col)
                Else
                    Editmodes = String.Format("{0}{1}", row, col)
                End If
                EditRow = row
                EditCol = col
                ToolStrip1.Enabled = False
                dgvWebsuggest.ReadOnly = False
            End If

            ' Selection shrinks to the edited row, which is the only row the checks run after the
            ' edit will cover.
            selectlist.Clear()
            selectlist.Add(row)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Nothing becomes DBNull for the table; anything else becomes its text, so a DBNull cell turns
    ''' into "".
    ''' </summary>
    Private Function ckdbnull(ByVal value As Object) As Object
        If Not value Is Nothing Then
            Return value.ToString
        Else
            Return DBNull.Value
        End If

    End Function

End Class
