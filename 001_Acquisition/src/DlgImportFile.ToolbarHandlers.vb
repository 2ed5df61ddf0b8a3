' Runs an import dialog in which rows loaded from a sheet into dtRecord are shown in the
' dgvResource grid and tagged with record type, language, location and budget before import.
' tsbType fills the type settings through GetSelectType and is the handler that enables tsbBrowse.
' Browsing loads the file, and the language, location and budget buttons then act on the checked
' grid rows. Those three handlers pass their chosen values to ProcessData through GrobleID and
' GrobleName, with a numeric code selecting the action. ProcessDataResource rebuilds the grid from
' a DataTable, turning flag columns into icons and highlighting the cells named in MarkColWarning.
Partial Public Class DlgImportFile
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Chosen ID passed to ProcessData by the language, location and budget handlers. For budget it
    ''' holds "budgetid|unitid" as a single pipe-joined string.
    ''' </summary>
    Private Property GrobleID As String
    ''' <summary>
    ''' Display text paired with GrobleID. For budget it uses the same pipe-joined form,
    ''' "BudgetNAME|UnitName".
    ''' </summary>
    Private Property GrobleName As String

    Private Sub DlgImportFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Caches the type, language and location lookup tables from acqRecord once, when the form
        ' loads.
        dbType = acqRecord.GetTypePolicy()
        loadlanguage = acqRecord.GetLanguage()
        LoadLocation = acqRecord.GetLocation()
    End Sub

    Private Sub btAll_Click(sender As Object, e As EventArgs) Handles btAll.Click
        ' Clears the select-all box because the grid is rebuilt with every row unchecked (gbchk is
        ' False in ProcessDataResource).
        cbAll.Checked = False
        Dim flg As String = ""
        Dim dt As New DataTable
        ' ToTable copies the matching current rows into a new table, so dtRecord keeps every row
        ' and the other filter buttons can still reach rows hidden here.
        dt = New DataView(dtRecord, flg, "", DataViewRowState.CurrentRows).ToTable
        Display(dt)
        ProcessData(6)
    End Sub

    Private Sub btPassed_Click(sender As Object, e As EventArgs) Handles btPassed.Click
        cbAll.Checked = False
        ' Keeps rows whose MarkColWarning is null or empty. A row marked "TITLE,ISN" is left out
        ' here and shown only by btBlock.
        Dim flg As String = "IsNull(MarkColWarning,'') = '' "
        Dim dt As New DataTable
        dt = New DataView(dtRecord, flg, "", DataViewRowState.CurrentRows).ToTable
        Display(dt)
        ProcessData(7)
    End Sub

    Private Sub btBlock_Click(sender As Object, e As EventArgs) Handles btBlock.Click
        cbAll.Checked = False
        ' The exact negation of btPassed's filter, so the two buttons split dtRecord between them
        ' with no overlap.
        Dim flg As String = "NOT(IsNull(MarkColWarning,'') = '') "
        Dim dt As New DataTable
        dt = New DataView(dtRecord, flg, "", DataViewRowState.CurrentRows).ToTable
        Display(dt)
        ProcessData(8)
    End Sub

    Private Sub tsbType_Click(sender As Object, e As EventArgs) Handles tsbType.Click
        Dim dlg As New DlgSelectType

        dlg.dbType = _dbType
        dlg.SelectTypeID = _SelectTypeID
        dlg.TypeButton = "SetType"
        dlg.ShowDialog()
        ' The result is copied back even when the dialog returns Nothing, so _SelectTypeID can end
        ' up Nothing and GetSelectType then does nothing.
        _SelectTypeID = dlg.SelectTypeID

        If Not dlg.SelectTypeID Is Nothing Then
            ' A "-1" selection skips loading type settings and revealing the extra columns, but
            ' the browse button is still enabled below.
            If Not _SelectTypeID = "-1" Then
                tsbType.Image = ImgComplete
                GetSelectType()

                tsbLanguage.Visible = True
                dgvResource.Columns(ColLanguage.Name).Visible = True

                tsbBudget.Visible = True
                dgvResource.Columns(ColBudget.Name).Visible = True

                tsbLocation.Visible = True
                dgvResource.Columns(ColUnitNAME.Name).Visible = True
                dgvResource.Columns(ColLocation.Name).Visible = True

                dgvResource.Columns("ColExpireDate").Visible = True
            End If

            tsbBrowse.Enabled = True

            strlInfo = $"Type Select : {_TypeName} "
            lInfo.Text = strlInfo
            tsbBrowse.Enabled = True
        End If
        dlg.Dispose()
    End Sub

    Private Sub tsbBrowse_Click(sender As Object, e As EventArgs) Handles tsbBrowse.Click


        ' ProcessData(0) and enabling the buttons happen only when ImportFileData reports success.
        ' On failure the grid and buttons stay as they were.
        If ImportFileData() Then

            ProcessData(0)
            Button(True)

        End If

    End Sub

    Private Sub bstLanguage_Click(sender As Object, e As EventArgs) Handles tsbLanguage.Click
        Dim i As Integer = 0
        For Each row As DataGridViewRow In dgvResource.Rows
            ' The checkbox cell is compared as the text "True" to count selected rows. With none
            ' checked, the dialog is not opened.
            If row.Cells("ColCheckBox").Value.ToString = "True" Then
                i = i + 1
            End If
        Next
        If i = 0 Then
            MessageBox.Show("Please Select Some Row")
            Exit Sub
        End If
        Dim dlg As New DlgSelectType
        dlg.dbType = _loadlanguage
        dlg.TypeButton = "SetLanguage"
        If Precat = "1" Then
            ' When the type is precataloged, the dialog is pre-set to three characters of Pre008
            ' starting at position 36 (Mid is 1-based, so positions 36–38).
            dlg.SelectLangCode = Mid(Pre008, 36, 3)
        End If
        dlg.ShowDialog()
        If Not dlg.SelectLanguage Is Nothing Then
            GrobleID = dlg.SelectLangCode
            GrobleName = dlg.SelectLanguage
            ' GrobleID and GrobleName are set before ProcessData(2), which runs the language
            ' action on the checked rows.
            ProcessData(2)
        End If
        dlg.Dispose()

    End Sub

    Private Sub RecheckNess()
        ' ProcessWorker runs before the loop, so the NecFlag values read from dtRecord below are
        ' the ones present after it returns.
        ProcessWorker()
        Dim flgComplete As String = ""
        Dim rowAcqCode As String = ""
        Dim ImgFlag As Bitmap
        For Each newroww As DataRow In dtRecord.Rows
            flgComplete = newroww("NecFlag").ToString
            rowAcqCode = newroww("ACQCODE").ToString
            If flgComplete = "1" Then
                ImgFlag = New Bitmap(My.Resources.Complete16)
            Else
                ImgFlag = New Bitmap(My.Resources.NotEntrance16)
            End If
            For Each row As DataGridViewRow In dgvResource.Rows
                ' Every grid row whose ACQCODE matches gets the icon. Its ColStateFlag is set to
                ' "1" whether or not NecFlag is "1".
                If row.Cells(ACQCODE.Name).Value.ToString = rowAcqCode Then
                    row.Cells(ColState.Name).Value = ImgFlag
                    row.Cells(ColStateFlag.Name).Value = "1"
                End If
            Next
        Next
        ' Clears the grid and refills it from dtRecord afterwards, so the final icons come from
        ' ProcessDataResource.
        ProcessDataResource(dtRecord)


    End Sub

    Private Sub tsbLocation_Click(sender As Object, e As EventArgs) Handles tsbLocation.Click
        Dim i As Integer = 0
        For Each row As DataGridViewRow In dgvResource.Rows
            If row.Cells("ColCheckBox").Value.ToString = "True" Then
                i = i + 1
            End If
        Next
        If i = 0 Then
            MessageBox.Show("Please Select Some Row")
            Exit Sub
        End If
        Dim dlg As New DlgSelectType
        dlg.dbType = _LoadLocation
        dlg.TypeButton = "SetLocation"

        dlg.ShowDialog()
        ' Only a non-Nothing location triggers ProcessData(3). Cancelling leaves GrobleID and
        ' GrobleName unchanged.
        If Not dlg.SelectLocation Is Nothing Then
            GrobleID = dlg.SelectLocationID
            GrobleName = dlg.SelectLocation
            ProcessData(3)
        End If
        dlg.Dispose()

    End Sub

    Private Sub tsbBudget_Click(sender As Object, e As EventArgs) Handles tsbBudget.Click
        Dim Total_Netprice As Decimal = 0
        Dim Quantity As Decimal = 0
        Dim sum_Value As Decimal = 0
        Dim i As Integer = 0
        For Each row As DataGridViewRow In dgvResource.Rows
            If row.Cells("ColCheckBox").Value.ToString = "True" Then

                i = i + 1
                Dim NetPrice As Decimal = 0

                ' Commas are removed because the grid shows prices as "#,##0.00". For example,
                ' "1,200.50" becomes 1200.50 before conversion.
                NetPrice = acqRecord.CStoDec(String.Format("{0}", row.Cells(ColNetPrice.Name).Value.ToString.Replace(",", "")))
                Quantity = acqRecord.CStoDec(String.Format("{0}", row.Cells(ColQuantity.Name).Value.ToString))

                sum_Value = (NetPrice) * (Quantity)

                ' Sums NetPrice × Quantity over the checked rows. Rows of 1,200.50 × 2 and 100.00
                ' × 3 give 2401.00 + 300.00 = 2701.00.
                Total_Netprice = Total_Netprice + sum_Value
            End If
        Next

        If i = 0 Then
            MessageBox.Show("Please Select Some Row")
            Exit Sub
        End If

        Dim dlg As New DlgSelectBudgetUnit
        dlg.Netprice = String.Format("{0}", CStr(Total_Netprice))
        ' The dialog gets the whole total as its net price with quantity 1, so it sees one
        ' combined amount rather than per-row figures.
        dlg.Quantity = "1"

        ' Unlike the language and location handlers, this one acts only on DialogResult.OK.
        If dlg.ShowDialog() = DialogResult.OK Then
            GrobleID = String.Format("{0}|{1}", dlg.budgetid, dlg.unitid)
            GrobleName = String.Format("{0}|{1}", dlg.BudgetNAME, dlg.UnitName)
            ProcessData(4)
        End If
        dlg.Dispose()

    End Sub

    Private Sub tsbImport_Click(sender As Object, e As EventArgs) Handles tsbImport.Click
        ProcessData(5)
    End Sub

    Private Sub GetSelectType()
        If Not _SelectTypeID Is Nothing Then
            ' The ID is placed inside single quotes in a DataView row-filter expression that
            ' matches the ACQRECTYPEID column of _dbType.
            Dim Flg As String = String.Format(" ACQRECTYPEID = '{0}'", _SelectTypeID)
            Dim dt = New DataView(_dbType, Flg, "", DataViewRowState.CurrentRows)
            ' Reads from the first matching row. At least one row of _dbType must carry the
            ' selected ID for dt(0) to exist.
            _SetTypeID = dt(0)("ACQRECTYPEID").ToString()
            _Neccessary = dt(0)("NECESSARYFIELD").ToString()
            _Pre008 = dt(0)("PRESET008").ToString()
            _CONTINUEFLAG = dt(0)("CONTINUEFLAG").ToString()
            _Duplicate = dt(0)("DUPCHECKFIELD").ToString()
            _Precat = dt(0)("PRECATFLAG").ToString()
            _TypeName = dt(0)("TYPENAME").ToString()
            ' Clears any earlier _GetDuplicate whenever a new type is loaded.
            _GetDuplicate = ""
        End If
    End Sub

    Private Sub cbAll_Click(sender As Object, e As EventArgs) Handles cbAll.Click
        If cbAll.Checked Then
            For Each row As DataGridViewRow In dgvResource.Rows
                ' Cell 0 is the checkbox column, since .CHECK is the first value passed to
                ' Rows.Add in ProcessDataResource.
                row.Cells(0).Value = True
            Next
        Else
            For Each row As DataGridViewRow In dgvResource.Rows
                row.Cells(0).Value = False
            Next
        End If
    End Sub

    Private Sub LoaddataforSheet(namesheet As String)
        If namesheet Is Nothing Then
            Exit Sub
        End If
        '*---------------------------------------------------*         
        'Get Data Rows and Colum Name
        '*---------------------------------------------------*         
        dtRecord = tables(namesheet)
        Try
            ' Adds the working columns that later steps and ProcessDataResource read by name. Any
            ' exception in this block, including a duplicate column name on a repeated load, is
            ' caught and ignored, and the method goes on.
            dtRecord.Columns.Add("NecFlag", GetType(String))
            dtRecord.Columns.Add("FileDupFlag", GetType(String))
            dtRecord.Columns.Add("DBDupFlag", GetType(String))
            dtRecord.Columns.Add("ACQDupFlag", GetType(String))
            dtRecord.Columns.Add("LANGCODE", GetType(String))
            dtRecord.Columns.Add("LANGUAGE", GetType(String))
            dtRecord.Columns.Add("LocationID", GetType(String))
            dtRecord.Columns.Add("Location", GetType(String))
            dtRecord.Columns.Add("BudgetID", GetType(String))
            dtRecord.Columns.Add("Budget", GetType(String))
            dtRecord.Columns.Add("UnitID", GetType(String))
            dtRecord.Columns.Add("UnitNAME", GetType(String))
            dtRecord.Columns.Add("ACQCODE", GetType(String))
            dtRecord.Columns.Add("DUPDATA", GetType(String))
            dtRecord.Columns.Add("MarkColWarning", GetType(String))
            dtRecord.Columns.Add("VENDORID", GetType(String))
            Dim PrimaryKeys(0) As DataColumn
            PrimaryKeys(0) = dtRecord.Columns("ACQCODE")
            ' ACQCODE is made the primary key, so each row must have a unique, non-null ACQCODE.
            ' RecheckNess relies on this value to match grid rows back to data rows.
            dtRecord.PrimaryKey = PrimaryKeys
            ' Runs before the export-column check. When that check fails, the method exits without
            ' processing or rebuilding the grid.
            replecesymbol(dtRecord)
            If checkColumnFileExport(dtRecord) = False Then
                Exit Sub
            End If

        Catch ex As Exception
        End Try


        '---------------เปเสสซนอยู่---------------------
        If namesheet = "SetLang" Then
            ' For these mode names the table loaded by sheet name above is replaced with _DtNew,
            ' so the mode works on that table instead.
            dtRecord = _DtNew
        ElseIf namesheet = "SetBudget" Then
            dtRecord = _DtNew
        ElseIf namesheet = "SetLocation" Then
            dtRecord = _DtNew
        ElseIf namesheet = "RecheckNec" Then
            dtRecord = _DtNew
        End If

        _RowAll = dtRecord.Rows.Count
        ' The row count and mode name are set before ProcessWorker is called.
        _ModeProcess = namesheet
        ProcessWorker()

        ' The grid is rebuilt only when iStop is False after ProcessWorker. iStop is then reset so
        ' the next call starts clear.
        If iStop = False Then
            ProcessDataResource(dtRecord)
            '-------------เสร็จสิ้น-------------
        End If
        iStop = False


        ' Reveals the column for the value that the current mode sets.
        If namesheet = "SetLang" Then
            dgvResource.Columns("ColLanguage").Visible = True

        ElseIf namesheet = "SetLocation" Then
            dgvResource.Columns("ColLocation").Visible = True
        ElseIf namesheet = "SetBudget" Then
            dgvResource.Columns("ColBudget").Visible = True

        End If

    End Sub

    Private Function replecesymbol(ByRef dtRecord As DataTable) As Boolean
        Try
            For Each rec As DataRow In dtRecord.Rows
                ' Replaces each "|" with a space in TITLE and AUTHOR, so "A|B" becomes "A B". The
                ' rows are changed in place.
                rec("TITLE") = Replace(rec("TITLE").ToString, "|", " ")
                rec("AUTHOR") = Replace(rec("AUTHOR").ToString, "|", " ")

            Next

            Return True
        Catch ex As Exception
            ' Any failure, such as a missing TITLE or AUTHOR column, returns False, and rows
            ' already handled keep their replacements.
            Return False
        End Try
    End Function

    Private Shared Function CopyResourceBitmap(ByVal src As Bitmap) As Bitmap
        ' Using disposes the passed bitmap after copying, so only the returned copy lives on. The
        ' grid-clearing loop in ProcessDataResource disposes those copies later.
        Using src
            Return New Bitmap(src)
        End Using
    End Function

    '----------------Diaplay Data----------------------------------
    Private Sub ProcessDataResource(ByVal dbtDup As DataTable)
        '*------------------------------------------------------------*'
        Dim i As Integer = 0
        Dim er As String = ""
        Dim gbchk As Boolean = False
        Dim errdata As String = ""
        Dim OkORNot As Bitmap
        Dim NoBack As Bitmap
        Dim warning As Bitmap
        Dim Ok As String = ""
        Dim warning1 As String = ""
        Dim warning2 As Bitmap
        Dim warning3 As String = ""
        Dim value1 As String = ""
        Dim value2 As String = ""
        Dim value3 As String = ""
        Dim value4 As String = ""
        Dim value5 As String = ""
        Dim value6 As String = ""
        Dim IndexRowOfdgv As Integer = 0
        '*------------------------------------------------------------*'
        For Each oldRow As DataGridViewRow In dgvResource.Rows
            ' Disposes every image held in the old grid cells before Rows.Clear, since clearing
            ' alone does not dispose them.
            For Each oldCell As DataGridViewCell In oldRow.Cells
                Dim oldImage As Image = TryCast(oldCell.Value, Image)
                If oldImage IsNot Nothing Then oldImage.Dispose()
            Next
        Next
        dgvResource.Rows.Clear()
        '*------------------------------------------------------------*'
        Dim totalCntInFile As Integer = dbtDup.Rows.Count
        Dim totalCntInserted As Integer = 0
        Try

            For Each NewRow As DataRow In dbtDup.Rows
                With _DataTosql
                    .CHECK = gbchk
                    .TITLE = NewRow("TITLE").ToString
                    .AUTHOR = NewRow("AUTHOR").ToString
                    .ISN = NewRow("ISN").ToString
                    .UNIT = NewRow("UNIT").ToString
                    Ok = NewRow("ACQCODE").ToString
                    .LANGCODE = NewRow("LANGCODE").ToString
                    .LANGCODENAME = NewRow("LANGUAGE").ToString

                    .NOTE = NewRow("NOTE").ToString
                    .YEAR = NewRow("Year").ToString
                    .EDITION = NewRow("Edition").ToString
                    .LOCATIONID = NewRow("LocationID").ToString
                    .LOCATIONNAME = NewRow("Location").ToString
                    .REASON = NewRow("Reason").ToString
                    .VDID = NewRow("VENDORID").ToString
                    .VDIDNAME = NewRow("VENDOR").ToString
                    value1 = NewRow("NecFlag").ToString
                    value2 = NewRow("FileDupFlag").ToString
                    value3 = NewRow("DBDupFlag").ToString
                    value4 = NewRow("ACQDupFlag").ToString
                    value5 = NewRow("MarkColWarning").ToString

                    ' NecFlag "1" shows the complete icon. Any other value, including empty, shows
                    ' the not-entrance icon.
                    If value1 = "1" Then
                        OkORNot = CopyResourceBitmap(My.Resources.Complete16)
                    Else
                        OkORNot = CopyResourceBitmap(My.Resources.NotEntrance16)
                    End If
                    ' The three duplicate flags each pick the warning icon for "1" and the Noback
                    ' icon otherwise.
                    If value2 = "1" Then
                        NoBack = CopyResourceBitmap(My.Resources.warning_circle)
                    Else
                        NoBack = CopyResourceBitmap(My.Resources.Noback)
                    End If
                    If value3 = "1" Then
                        warning = CopyResourceBitmap(My.Resources.warning_circle)
                    Else
                        warning = CopyResourceBitmap(My.Resources.Noback)
                    End If
                    If value4 = "1" Then
                        warning2 = CopyResourceBitmap(My.Resources.warning_circle)
                    Else
                        warning2 = CopyResourceBitmap(My.Resources.Noback)
                    End If


                    .EXPIREDATE = NewRow("EXPIREDATE").ToString


                    ' An empty QUANTITY gives 0 and "0". Otherwise the display text is grouped, so
                    ' 1500 shows as "1,500".
                    If NewRow("QUANTITY").ToString.Length <> 0 Then
                        .QUANTITY = NewRow("QUANTITY").ToString
                        .DQUANTITY = Format(NewRow("QUANTITY"), "#,##0")
                    Else
                        .QUANTITY = 0
                        .DQUANTITY = "0"
                    End If
                    If NewRow("COPY").ToString.Length <> 0 Then
                        .Copy = NewRow("COPY").ToString
                        .DCOPY = Format(NewRow("COPY"), "#,##0")
                    Else
                        .Copy = 0
                        .DCOPY = "0"
                    End If
                    If NewRow("PRICE").ToString.Length <> 0 Then
                        ' Prices are grouped with two decimals, so a value of 1234.5 becomes
                        ' "1,234.50". Empty prices give 0 and "0".
                        .COVERPRICE = Format(NewRow("PRICE"), "#,##0.00")
                        .DCOVERPRICE = Format(NewRow("PRICE"), "#,##0.00")
                    Else
                        .COVERPRICE = 0
                        .DCOVERPRICE = "0"
                    End If
                    If NewRow("NET PRICE").ToString.Length <> 0 Then
                        .NETPRICE = Format(NewRow("NET PRICE"), "#,##0.00")
                        .DNETPRICE = Format(NewRow("NET PRICE"), "#,##0.00")
                    Else
                        .NETPRICE = 0
                        .DNETPRICE = "0"
                    End If
                    .BUDGETID = NewRow("BudgetID").ToString
                    .BUDGETNAME = NewRow("Budget").ToString
                    .UNITID = NewRow("UnitID").ToString
                    .UNITIDNAME = NewRow("UnitNAME").ToString
                    ' The value order here must match the grid's column order, because Rows.Add
                    ' fills cells by position.
                    dgvResource.Rows.Add(.CHECK, Ok, OkORNot, value1, warning, value2, NoBack, value3, warning2, value4, .TITLE, .AUTHOR,
                                     .ISN, .LANGCODE, .LANGCODENAME,
                                     .YEAR, .EDITION, .UNIT, .DCOPY, .EXPIREDATE, .LOCATIONID, .LOCATIONNAME,
                                    .REASON, .DCOVERPRICE, .DNETPRICE, .DQUANTITY, .BUDGETID, .BUDGETNAME,
                                    .UNITID, .UNITIDNAME, .VDID, .VDIDNAME, .NOTE, _SetTypeID)
                    If value5.Length <> 0 Then
                        ' MarkColWarning holds grid column names separated by commas. Empty
                        ' entries are dropped, so "A,,B" yields A and B.
                        Dim mySplit As String() = value5.Split(New Char() {","}, StringSplitOptions.RemoveEmptyEntries)
                        For Each splitText As String In mySplit
                            ' IndexRowOfdgv is the index of the row just added, which holds
                            ' because the grid was cleared first and one row is added per loop.
                            dgvResource.Rows(IndexRowOfdgv).Cells(splitText).Style.ForeColor = Color.White
                            dgvResource.Rows(IndexRowOfdgv).Cells(splitText).Style.BackColor = Color.MistyRose
                        Next
                    Else

                    End If
                    IndexRowOfdgv += 1
                End With

            Next
            er = "Seccess"
            ' ImportComplete is set only when every row has been added without an
            ' ArgumentException.
            ImportComplete = True

            Return
        Catch ex As ArgumentException

            ' A missing column name raises an ArgumentException that quotes the name. Splitting
            ' the message on apostrophes puts that name in sData(1), which is shown with the sheet
            ' name.
            Dim sData() As String = ex.Message.Split("'")
            MessageBox.Show("ไม่เจอคอลัมน์" & sData(1) & "จาก" & _SeleceSheet & Environment.NewLine & "กรุณาคอลัมน์ก่อนทำรายการใหม่", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            er = "Error"


        End Try
    End Sub

End Class
