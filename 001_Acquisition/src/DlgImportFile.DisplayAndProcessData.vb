' Imports the import dialog's display and checking logic. Display copies the parsed import table
' into the dgvResource grid. NeccessaryField sets each dtRecord row's ACQCODE and its NecFlag from
' the required-field list. ProcessData is the single entry point for a pass: it rechecks one
' edited row, applies a language, location or budget choice to the checked rows, saves, or starts
' BgWorkerRecord. BgWorkerRecord rechecks every grid row off the UI thread while a modal progress
' dialog runs. The methods share form-level state: dtRecord, the grid, the counters CountPass,
' CountBlock and ACQCODEID, RecordALL, _ModeSet and the Grobal ID and name values.
Imports System.Data.OleDb
Imports System.IO
Partial Public Class DlgImportFile
    Inherits BelsaVik._inheritForm

#Region "-----Declare Variable Display DataGridView-----"
    ''' <summary>
    ''' Rebuilds the grid from dtRecordDisplay, one grid row per data row in table order. Each row's
    ''' values go through the shared _DataTosql object before they reach the cells. The four status
    ''' flag texts are copied as they are, so the flag columns show whatever NecFlag and the
    ''' duplicate checks last wrote into the table.
    ''' </summary>
    Sub Display(ByVal dtRecordDisplay As DataTable)

        Dim i As Integer = 0
        Dim Check As String = ""
        Dim Bool As Boolean = False
        Dim AcqCodeValue As String = ""
        Dim AcqCodeTitle As String = ""
        Dim NFlag As String = ""
        Dim FileDup As String = ""
        Dim DBDup As String = ""
        Dim ACQDup As String = ""
        Dim MarkColWarning As String = ""
        ' One-based running number written into ColnCount, so the grid shows rows numbered 1 to n
        ' whatever their ACQCODE values are.
        Dim CountPoint As Integer = 1


        Dim bmpBlank As Bitmap
        Dim bmpGroup As Bitmap
        Dim bmp As Bitmap
        Dim bmpComplete As Bitmap

        ' Clearing first makes a repeat call replace the grid contents instead of appending a
        ' second copy of every row.
        dgvResource.Rows.Clear()

        Try
            For Each dr As DataRow In dtRecordDisplay.Rows

                ' _DataTosql is a form-level object that is overwritten on each pass, so after the
                ' loop it still holds the values of the last displayed row.
                With _DataTosql
                    ' Bool is never changed, so every row starts unchecked; the cell at the row's
                    ' check box receives the text "False", which ProcessData later reads back with
                    ' CBool.
                    .CHECK = Bool
                    .TITLE = dr("TITLE").ToString
                    .AUTHOR = dr("AUTHOR").ToString
                    .ISN = dr("ISN").ToString
                    .UNIT = dr("UNIT").ToString
                    ' The acquisition code is kept in a local rather than on _DataTosql; it
                    ' becomes the row's ACQCODE cell and is the key that ProcessData uses with
                    ' dtRecord.Rows.Find.
                    AcqCodeTitle = dr("ACQCODE").ToString
                    .LANGCODE = dr("LANGCODE").ToString
                    .LANGCODENAME = dr("LANGUAGE").ToString
                    .NOTE = dr("NOTE").ToString

                    .YEAR = dr("Year").ToString
                    .EDITION = dr("Edition").ToString
                    .LOCATIONID = dr("LocationID").ToString
                    .LOCATIONNAME = dr("Location").ToString
                    .REASON = dr("Reason").ToString
                    .VDID = dr("VENDORID").ToString
                    .VDIDNAME = dr("VENDOR").ToString

                    'Detect Column not fill flag
                    NFlag = dr("NecFlag").ToString
                    'Detect Duplicate From file
                    FileDup = dr("FileDupFlag").ToString
                    'Detect Duplicate From Database 
                    DBDup = dr("DBDupFlag").ToString
                    'Detect Duplicate Between In Database With In Import File 
                    ACQDup = dr("ACQDupFlag").ToString
                    'Collect Column name Warnning Not format data
                    MarkColWarning = dr("MarkColWarning").ToString

                    'Defalt bytearray to picture box
                    bmpBlank = New Bitmap(My.Resources.Noback)
                    ' Each status cell gets its own new Bitmap copied from the Noback resource, so
                    ' the four image columns start as placeholders and the flag text columns
                    ' beside them carry the real state.
                    bmpGroup = New Bitmap(My.Resources.Noback)
                    bmp = New Bitmap(My.Resources.Noback)
                    bmpComplete = New Bitmap(My.Resources.Noback)

                    .EXPIREDATE = acqRecord.ConDate(dr("EXPIREDATE").ToString, "Month", Lang, "ddmmyyyy")


                    ' An empty or DBNull quantity counts as zero with the text "0". Otherwise the
                    ' numeric value and a grouped display string are stored separately, e.g. 1234
                    ' gives QUANTITY 1234 and DQUANTITY "1,234".
                    If dr("QUANTITY").ToString.Length <> 0 Then
                        .QUANTITY = CInt(dr("QUANTITY").ToString)
                        .DQUANTITY = Format(dr("QUANTITY"), "#,##0")
                    Else
                        .QUANTITY = 0
                        .DQUANTITY = "0"
                    End If
                    If dr("COPY").ToString.Length <> 0 Then
                        .Copy = CInt(dr("COPY").ToString)
                        .DCOPY = Format(dr("COPY"), "#,##0")
                    Else
                        .Copy = 0
                        .DCOPY = "0"
                    End If
                    ' A price is formatted to two decimals and that text is converted back, so the
                    ' stored number matches the shown text; 1234.5 gives "1,234.50". An empty
                    ' price shows "0" rather than "0.00".
                    If dr("PRICE").ToString.Length <> 0 Then
                        .COVERPRICE = CDec(Format(dr("PRICE"), "#,##0.00"))
                        .DCOVERPRICE = Format(dr("PRICE"), "#,##0.00")
                    Else
                        .COVERPRICE = 0
                        .DCOVERPRICE = "0"
                    End If
                    If dr("NET PRICE").ToString.Length <> 0 Then
                        .NETPRICE = CDec(Format(dr("NET PRICE"), "#,##0.00"))
                        .DNETPRICE = Format(dr("NET PRICE"), "#,##0.00")
                    Else
                        .NETPRICE = 0
                        .DNETPRICE = "0"
                    End If
                    .BUDGETID = dr("BudgetID").ToString
                    .BUDGETNAME = dr("Budget").ToString
                    .UNITID = dr("UnitID").ToString
                    .UNITIDNAME = dr("UnitNAME").ToString

                    ' Rows.Add with no arguments appends one empty row and returns its index,
                    ' which addresses the cells filled below.
                    Dim idx As Integer = dgvResource.Rows.Add
                            With dgvResource.Rows(idx)
                                .Cells(ColCheckBox.Name).Value = CStr(_DataTosql.CHECK)
                                .Cells(ColnCount.Name).Value = CountPoint
                                .Cells(ACQCODE.Name).Value = AcqCodeTitle

                                ' Each image column is paired with a hidden-style flag column
                                ' holding the flag text; the images are the blank placeholders
                                ' created above.
                                .Cells(ColState.Name).Value = bmpBlank
                                .Cells(ColStateFlag.Name).Value = NFlag

                                .Cells(ColFileDup.Name).Value = bmpGroup
                                .Cells(ColFileDupFlag.Name).Value = FileDup

                                .Cells(ColDBDup.Name).Value = bmp
                                .Cells(ColDBDupFlag.Name).Value = DBDup

                                .Cells(CoACQDup.Name).Value = bmpComplete
                                .Cells(ColACQDupFlag.Name).Value = ACQDup

                                .Cells(ColTitle.Name).Value = _DataTosql.TITLE
                                .Cells(ColAuthor.Name).Value = _DataTosql.AUTHOR
                                .Cells(ColISN.Name).Value = _DataTosql.ISN
                                .Cells(ColLangCode.Name).Value = _DataTosql.LANGCODE
                                .Cells(ColLanguage.Name).Value = _DataTosql.LANGCODENAME

                                .Cells(ColYear.Name).Value = _DataTosql.YEAR
                                .Cells(ColEdition.Name).Value = _DataTosql.EDITION
                                .Cells(ColUnit.Name).Value = _DataTosql.UNIT

                                ' Copy, price and quantity cells receive the formatted display
                                ' strings, not the numeric fields, so anything reading these cells
                                ' gets grouped text such as "1,234".
                                .Cells(ColCopy.Name).Value = _DataTosql.DCOPY
                                .Cells(ColExpireDate.Name).Value = _DataTosql.EXPIREDATE

                                .Cells(ColLocationID.Name).Value = _DataTosql.LOCATIONID
                                .Cells(ColLocation.Name).Value = _DataTosql.LOCATIONNAME
                                .Cells(ColReason.Name).Value = _DataTosql.REASON

                                .Cells(ColCoverPrice.Name).Value = _DataTosql.DCOVERPRICE
                                .Cells(ColNetPrice.Name).Value = _DataTosql.DNETPRICE
                                .Cells(ColQuantity.Name).Value = _DataTosql.DQUANTITY

                                .Cells(ColBudgetID.Name).Value = _DataTosql.BUDGETID
                                .Cells(ColBudget.Name).Value = _DataTosql.BUDGETNAME

                                .Cells(ColUnitID.Name).Value = _DataTosql.UNITID
                                .Cells(ColUnitNAME.Name).Value = _DataTosql.UNITIDNAME

                                .Cells(ColVendorID.Name).Value = _DataTosql.VDID
                                .Cells(ColVendor.Name).Value = _DataTosql.VDIDNAME

                                .Cells(ColNote.Name).Value = _DataTosql.NOTE

                                ' Every row gets the same _SetTypeID value chosen for the whole
                                ' import.
                                .Cells(ColSetType.Name).Value = _SetTypeID

                            End With

                            ' Advanced after each added row, keeping ColnCount in step with the
                            ' grid's row order.
                            CountPoint += 1
                        End With
                Next dr
            Catch ex As Exception
                ' The message prefix joins "06", formID, the import-file function ID and 1 with
                ' dots, followed by the full exception text; rows added before the failure stay in
                ' the grid.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, FunctionFormID.Fu_ImportFile, 1) & vbNewLine & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region


#Region "---------- Neccessary Field -----------"
    ''' <summary>
    ''' Walks every row of dtRecord, not the grid, and gives each row a new ACQCODE. It builds a
    ''' string of "1" and "0", one character per field named in NeccessaryField, and marks a row as
    ''' blocked when any required field is empty. Each row adds one to either CountBlock or
    ''' CountPass, so calling it twice counts every row twice.
    ''' </summary>
    Private Sub NeccessaryField(ByVal index As Integer, ByVal NeccessaryField As String)

        Dim ChkCol As New ArrayList
        Dim cls As String = ""
        Dim NameColumn As String = "Col"

        For Each drChk As DataRow In dtRecord.Rows
            ' ACQCODEID is form-level and is increased before it is used; if it starts at zero,
            ' the first row becomes ACQ1 and the third ACQ3.
            ACQCODEID += 1
            ' Clear Array list number
            ChkCol.Clear()
            'Clear Flag Dataneccessary 
            cls = ""

            ' Collects one character per required field that is checked, e.g. Title present,
            ' Author empty and ISN present gives "101".
            Dim DataNeccessary As String = ""

            'Title and Author Folder First
            If InStr(NeccessaryField, "/Title/") > 0 Then

                ' A DBNull field gives an empty string and counts as missing, while a value of
                ' only spaces has a length above zero and counts as present.
                If drChk("TITLE").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Title", NameColumn))
                End If
            End If
            If InStr(NeccessaryField, "/Author/") > 0 Then

                If drChk("AUTHOR").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Author", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/ISN/") > 0 Then

                If drChk("ISN").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}ISN", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Quantity/") > 0 Then
                If drChk("QUANTITY").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Quantity", NameColumn))
                End If
            End If


            If InStr(NeccessaryField, "/CoverPrice/") > 0 Then
                If drChk("PRICE").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}CoverPrice", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/NetPrice/") > 0 Then
                If drChk("NET PRICE").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}NetPrice", NameColumn))
                End If
            End If


            If InStr(NeccessaryField, "/Budget/") > 0 Then
                If drChk("BudgetID").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Budget", NameColumn))
                End If
            End If


            ' The unit rule tests the UnitID column, but a missing value is recorded under the
            ' ColUnitNAME column name.
            If InStr(NeccessaryField, "/UnitID/") > 0 Then
                If drChk("UnitID").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}UnitNAME", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Unit/") > 0 Then
                If drChk("UNIT").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Unit", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Langcode/") > 0 Then
                If drChk("LANGCODE").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Language", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Expiredate/") > 0 Then
                If drChk("EXPIREDATE").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}ExpireDate", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Note/") > 0 Then
                If drChk("NOTE").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Note", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Year/") > 0 Then
                If drChk("Year").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Year", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Edition/") > 0 Then
                If drChk("Edition").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Edition", NameColumn))
                End If
            End If

            ' Location, like Vendor, is tested on its name column; the language, budget and unit
            ' rules test their ID or code columns.
            If InStr(NeccessaryField, "/Location/") > 0 Then
                If drChk("Location").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Location", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Reason/") > 0 Then
                If drChk("Reason").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Reason", NameColumn))
                End If
            End If

            If InStr(NeccessaryField, "/Vendor/") > 0 Then
                If drChk("Vendor").ToString.Length <> 0 Then
                    DataNeccessary += "1"
                Else
                    DataNeccessary += "0"
                    ChkCol.Add(String.Format("{0}Vandor", NameColumn))
                End If
            End If

            ' The code is written whether or not the row passes, so every row in dtRecord gets an
            ' ACQCODE that Display later places in the grid.
            drChk("ACQCODE") = String.Format("ACQ{0}", ACQCODEID)

            ' One "0" anywhere blocks the row. With no required fields listed the string stays
            ' empty and the row passes with NecFlag "1".
            If InStr(DataNeccessary, "0") > 0 Then
                drChk("NecFlag") = "0"
                'Count Data is full not necessary field
                CountBlock += 1
            Else
                drChk("NecFlag") = "1"
                'Count Data is full not necessary field
                CountPass += 1
            End If
        Next

    End Sub
#End Region

#Region "---------- Process Data -----------"
    ''' <summary>
    ''' Runs one processing step chosen by Mode. It first sets RecordALL, the record count shown by
    ''' the progress dialog, then stores the mode in _ModeSet and recolours the grid. Modes 1 to 5
    ''' work directly on the UI thread; 0, 6, 7, 8 and any unlisted value run BgWorkerRecord. Any
    ''' exception is swallowed by the empty Catch, leaving the grid and dtRecord as far as they had
    ''' been changed.
    ''' </summary>
    Private Sub ProcessData(ByVal Mode As Integer)
        Dim Arrycol As New ArrayList
        Try
            ' Mode 1 has no case here, so a single-row recheck keeps the RecordALL value from the
            ' previous pass.
            Select Case Mode
            '0=All , 1=Row,2=LangCode, 3=Location, 4=Budget , 5=Save, 6=All ,7 = record funtion , 8 = record nofunction
                Case 0, 6
                    RecordALL = dtRecord.Rows.Count
                Case 2, 3, 4, 5
                    RecordALL = CheckSelectRecord()
                Case 7
                    RecordALL = CheckPasedBlock()
                Case 8
                    RecordALL = dtRecord.Rows.Count - CheckPasedBlock()
            End Select
            _ModeSet = Mode
            'Change Backcolor by type modeset language and modeset location
            ChangeColor(Mode)
            'Declare datatable name dtDupAll for select all record
            Dim dtDupAll As DataTable = acqRecord.LoadAllReCord()

            Select Case Mode
                ' Rechecks the required fields and duplicates of the one edited row, then passes
                ' that row's ACQCODE to RemoveRecordByFilterPassedBlockAsync.
                Case 1
                    ' The row index is Editmodes without its last two characters (the column),
                    ' e.g. "0712" gives row 7 and "12303" row 123.
                    NeccessaryRecord(CInt(Mid(Editmodes, 1, Editmodes.Length - 2)), Neccessary)
                    DuplicateRecord(CInt(Mid(Editmodes, 1, Editmodes.Length - 2)), Duplicate, dtDupAll)
                    RemoveRecordByFilterPassedBlockAsync(dgvResource.Rows(CInt(Mid(Editmodes, 1, Editmodes.Length - 2))).Cells(ACQCODE.Name).Value.ToString())
                ' CreateRecord returns the saved records; the message appears only when at least
                ' one was saved.
                Case 5
                    Dim dtsave = CreateRecord()
                    If dtsave.Count <> 0 Then
                        MessageBox.Show("บันทึกข้อมูลเรียบร้อย")
                    End If
                    ' When the saved count equals every row in dtRecord, the dialog closes with
                    ' OK. Otherwise the user is asked with Yes and No buttons: Yes removes the
                    ' saved rows and keeps the dialog open, No closes it with OK.
                    If dtsave.Count = dtRecord.Rows.Count Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        If MessageBox.Show(getMessage("ต้องการทำรายการที่ไม่ได้เลือกนำเข้า หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                            ' RemoveDGVanddtRecord changes the grid, so a call from a non-UI
                            ' thread is marshalled to the UI thread with Invoke before it runs.
                            If Me.InvokeRequired Then
                                Dim d As New MethodInvoker(Sub()
                                                               RemoveDGVanddtRecord(dtsave)
                                                           End Sub)
                                Me.Invoke(d)
                                Exit Select
                            Else
                                RemoveDGVanddtRecord(dtsave)
                            End If
                        Else
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Exit Select
                        End If


                    End If
                ' Applies the chosen language, GrobleID and GrobleName, to each checked row, both
                ' in the grid and in the matching dtRecord row, then rechecks that row's required
                ' fields.
                Case 2
                    For Each dgvr As DataGridViewRow In dgvResource.Rows

                        ' The check box cell holds text such as "True" or "False", so CBool parses
                        ' it; any other text throws and ends the whole pass through the empty
                        ' Catch.
                        If CBool(dgvr.Cells(ColCheckBox.Name).Value.ToString) Then
                            dgvr.Cells(ColLangCode.Name).Value = GrobleID
                            dgvr.Cells(ColLanguage.Name).Value = GrobleName
                            Dim acqcodeText As String = dgvr.Cells(ACQCODE.Name).Value.ToString

                            Arrycol.Add(acqcodeText)

                            ' Rows.Find looks the row up by dtRecord's primary key, so the ACQCODE
                            ' column must be that key; a code with no matching row leaves the
                            ' table unchanged while the grid is still updated.
                            Dim dr As DataRow = dtRecord.Rows.Find(acqcodeText)
                            If (dr IsNot Nothing) Then
                                dr("LANGCODE") = GrobleID
                                dr("LANGUAGE") = GrobleName
                            End If
                            NeccessaryRecord(dgvr.Index, Neccessary)
                        End If
                    Next
                    ' The removal calls are made only after the loop over dgvResource.Rows has
                    ' finished, using the codes collected in Arrycol.
                    For Each acqvvalue As String In Arrycol
                        RemoveRecordByFilterPassedBlockAsync(acqvvalue)
                    Next
                    ' Marks the language step as done and locks Browse and Type, so the file and
                    ' set type can't change after values have been assigned.
                    tsbLanguage.Image = ImgComplete
                    tsbBrowse.Enabled = False
                    tsbType.Enabled = False
                Case 3
                    For Each dgvr As DataGridViewRow In dgvResource.Rows

                        If CBool(dgvr.Cells(ColCheckBox.Name).Value.ToString) Then


                            dgvr.Cells(ColLocationID.Name).Value = GrobleID
                            dgvr.Cells(ColLocation.Name).Value = GrobleName
                            Dim acqcodeText As String = dgvr.Cells(ACQCODE.Name).Value.ToString
                            Arrycol.Add(acqcodeText)
                            Dim dr As DataRow = dtRecord.Rows.Find(acqcodeText)

                            If (dr IsNot Nothing) Then
                                dr("LocationID") = GrobleID
                                dr("Location") = GrobleName
                            End If

                            NeccessaryRecord(dgvr.Index, Neccessary)
                        End If
                    Next
                    For Each acqvvalue As String In Arrycol
                        RemoveRecordByFilterPassedBlockAsync(acqvvalue)
                    Next
                    tsbLocation.Image = ImgComplete
                    tsbBrowse.Enabled = False
                    tsbType.Enabled = False
                ' Budget and unit are chosen together and arrive as pipe-joined pairs, e.g.
                ' GrobleID "B01|U02" and GrobleName "Books|Library" give budget B01 (Books) and
                ' unit U02 (Library).
                Case 4
                    For Each dgvr As DataGridViewRow In dgvResource.Rows

                        If CBool(dgvr.Cells(ColCheckBox.Name).Value.ToString) Then
                            ' Both strings must contain at least one "|"; without one, index 1 is
                            ' out of range and the exception stops the loop at the first checked
                            ' row.
                            Dim bud() As String = GrobleID.Split("|"c)
                            Dim budname() As String = GrobleName.Split("|"c)


                            dgvr.Cells(ColBudgetID.Name).Value = bud(0)
                            dgvr.Cells(ColBudget.Name).Value = budname(0)

                            dgvr.Cells(ColUnitID.Name).Value = bud(1)
                            dgvr.Cells(ColUnitNAME.Name).Value = budname(1)
                            Dim acqcodeText As String = dgvr.Cells(ACQCODE.Name).Value.ToString
                            Arrycol.Add(acqcodeText)

                            Dim dr As DataRow = dtRecord.Rows.Find(acqcodeText)

                            If (dr IsNot Nothing) Then
                                dr("BudgetID") = bud(0)
                                dr("Budget") = budname(0)
                                dr("UnitID") = bud(1)
                                dr("UnitNAME") = budname(1)
                            End If

                            NeccessaryRecord(dgvr.Index, Neccessary)
                        End If
                    Next
                    For Each acqvvalue As String In Arrycol
                        RemoveRecordByFilterPassedBlockAsync(acqvvalue)
                    Next
                    tsbBudget.Image = ImgComplete
                    tsbBrowse.Enabled = False
                    tsbType.Enabled = False
                ' Covers modes 0, 6, 7 and 8, and any mode with no case of its own.
                Case Else
                    ' The worker is started before ProgressDlg is created. When called on the UI
                    ' thread, its progress and completion events are posted to that thread and
                    ' only run once ShowDialog starts pumping messages, by which time ProgressDlg
                    ' is set.
                    BgWorkerRecord.RunWorkerAsync()
                    ProgressDlg = New DlgProcessAnalysis
                    AddHandler ProgressDlg.btnStop.Click, AddressOf stopProgress
                    AddHandler ProgressDlg.FormClosed, AddressOf stopProgress
                    ProgressDlg.ProgressMaximum = RecordALL
                    ' ShowDialog blocks here until BgWorkerRecord_RunWorkerCompleted closes the
                    ' dialog, so the filter check below runs only after the worker has finished.
                    ProgressDlg.ShowDialog()
            End Select
            ' In a passed-only or blocked-only view, the grid is emptied when no record is left in
            ' that group; e.g. with 10 rows and CheckPasedBlock returning 10, the blocked view has
            ' 10 - 10 = 0 rows and is cleared.
            If FilterMode = ModeDatas.FilterModePassed Or FilterMode = ModeDatas.FilterModeBlock Then
                If FilterMode = ModeDatas.FilterModePassed Then
                    If CheckPasedBlock() = 0 Then
                        dgvResource.Rows.Clear()
                    End If
                ElseIf FilterMode = ModeDatas.FilterModeBlock Then
                    If dtRecord.Rows.Count - CheckPasedBlock() = 0 Then
                        dgvResource.Rows.Clear()
                    End If
                End If
            Else
                ' In the other views CheckPasedBlock is still called; its result is not used here.
                CheckPasedBlock()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Worker-thread body for the full recheck. It loads every stored record for the duplicate test
    ''' and calls GetDupdataRecordFile with Duplicate. It then runs the required-field and duplicate
    ''' checks on each grid row, reporting a running count after each one. The four cases do the
    ''' same work, and a ModeSet value with no case finishes at once with no rows checked.
    ''' </summary>
    Private Sub BgWorkerRecord_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgWorkerRecord.DoWork

        Try
            Dim i As Integer = 1
            Dim dtDupAll As DataTable = acqRecord.LoadAllReCord()
            GetDupdataRecordFile(Duplicate)
            Select Case ModeSet
                Case 0
                    For Each dr As DataGridViewRow In dgvResource.Rows
                        ' Cancellation is tested once per row, so a stop request takes effect
                        ' before the next row and the rows already checked keep their results.
                        If BgWorkerRecord.CancellationPending Then
                            e.Cancel = True
                            Return
                        Else
                            NeccessaryRecord(dr.Index, Neccessary)
                            DuplicateRecord(dr.Index, Duplicate, dtDupAll)
                            ' The value passed as the percentage is really the one-based count of
                            ' rows done, matching ProgressMaximum, which ProcessData set to
                            ' RecordALL.
                            BgWorkerRecord.ReportProgress(i)
                            i += 1
                        End If
                    Next

                Case 6
                    For Each dr As DataGridViewRow In dgvResource.Rows
                        If BgWorkerRecord.CancellationPending Then
                            e.Cancel = True
                            Return
                        Else
                            NeccessaryRecord(dr.Index, Neccessary)
                            DuplicateRecord(dr.Index, Duplicate, dtDupAll)
                            BgWorkerRecord.ReportProgress(i)
                            i += 1
                        End If
                    Next

                Case 7
                    For Each dr As DataGridViewRow In dgvResource.Rows
                        If BgWorkerRecord.CancellationPending Then
                            e.Cancel = True
                            Return
                        Else
                            NeccessaryRecord(dr.Index, Neccessary)
                            DuplicateRecord(dr.Index, Duplicate, dtDupAll)
                            BgWorkerRecord.ReportProgress(i)
                            i += 1
                        End If
                    Next

                Case 8
                    For Each dr As DataGridViewRow In dgvResource.Rows
                        If BgWorkerRecord.CancellationPending Then
                            e.Cancel = True
                            Return
                        Else
                            NeccessaryRecord(dr.Index, Neccessary)
                            DuplicateRecord(dr.Index, Duplicate, dtDupAll)
                            BgWorkerRecord.ReportProgress(i)
                            i += 1
                        End If
                    Next


            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread; e.g. a report of 37 with RecordALL 120 moves the bar to 37 and shows
    ''' "37/120".
    ''' </summary>
    Private Sub BgWorkerRecord_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BgWorkerRecord.ProgressChanged
        ProgressDlg.ProgressValue = e.ProgressPercentage
        ProgressDlg.Message = String.Format("{0}/{1}", e.ProgressPercentage, RecordALL)

    End Sub

    ''' <summary>
    ''' Records in iStop whether the run was cancelled (False) or finished (True), and shows any
    ''' error from the worker. It then closes the progress dialog, which lets ShowDialog in
    ''' ProcessData return.
    ''' </summary>
    Private Sub BgWorkerRecord_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgWorkerRecord.RunWorkerCompleted
        If (e.Cancelled = True) Then
            iStop = False
            Debug.WriteLine(CStr(iStop))
        ElseIf (e.Error IsNot Nothing) Then
            MessageBox.Show(e.Error.ToString())

        Else
            iStop = True
            Debug.WriteLine(CStr(iStop))
        End If
        ' Closing raises FormClosed, which ProcessData wired to stopProgress, so that handler also
        ' runs once at the end of every run.
        ProgressDlg.Close()
        ProgressDlg.Dispose()
        ' Called after the dialog is disposed, at the end of every run whether it finished, failed
        ' or was cancelled.
        CheckPasedBlock()
    End Sub
#End Region
End Class
