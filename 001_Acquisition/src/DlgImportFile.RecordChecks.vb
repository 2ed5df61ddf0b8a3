' Validates each imported acquisition row shown in dgvResource and records the results both on the
' grid and in the backing dtRecord table, looked up by ACQCODE. NeccessaryRecord fills the shared
' _DataTosql object from one row, asks acqRecord which required fields are missing, colours those
' cells and stores their names in MarkColWarning. CheckPasedBlock later reads MarkColWarning to
' count passed and blocked rows. GetDupdataRecordFile must run first: it builds the CodeDupReport
' columns and key and writes a normalised DUPDATA key into every dtRecord row. DuplicateRecord
' then compares one row against the other file rows, the database and the stored requests in
' GetACA, sets the three duplicate flag cells and keeps CodeDupReport in step.
Partial Public Class DlgImportFile
    Inherits BelsaVik._inheritForm

#Region "CheckData"
#Region "MathNecessary"
    ''' <summary>
    ''' Returns True when acqRecord.NecessaryField reports at least one missing field and False
    ''' otherwise, leaving _DataTosql holding this row's values. The row must exist at index. CInt
    ''' and CDec on the quantity, copy and price cells throw on empty or non-numeric text, and
    ''' ToString throws on a cell whose Value is Nothing.
    ''' </summary>
    Private Function NeccessaryRecord(ByVal index As Integer, NeccessaryField As String) As Boolean
        Dim myrow As DataGridViewRow = Me.dgvResource.Rows(index)
        Dim MARK As String = ""
        Dim ACQCODE As String = ""
        With _DataTosql
            ACQCODE = myrow.Cells(Me.ACQCODE.Name).Value.ToString
            .TITLE = ckDGVnull(myrow.Cells(Me.ColTitle.Name).Value)
            .AUTHOR = ckDGVnull(myrow.Cells(Me.ColAuthor.Name).Value)
            .ISN = ckDGVnull(myrow.Cells(Me.ColISN.Name).Value)
            .QUANTITY = CInt(myrow.Cells(Me.ColQuantity.Name).Value)
            .COVERPRICE = CDec(myrow.Cells(Me.ColCoverPrice.Name).Value)
            .NETPRICE = CDec(myrow.Cells(Me.ColNetPrice.Name).Value)
            .BUDGETID = myrow.Cells(Me.ColBudgetID.Name).Value.ToString
            .UNIT = ckDGVnull(myrow.Cells(Me.ColUnit.Name).Value)
            ' Fields with no column in the file get fixed values here: priority 1, status "1",
            ' publisher "0", source "2", and empty order and invoice numbers and evidence paths.
            .PRIOID = 1
            .ORDERNUMBER = ""
            .ORDEREVDPATH = ""
            .INVOICENUMBER = ""
            .INVOICEEVDPATH = ""
            .UNITID = myrow.Cells(Me.ColUnitID.Name).Value.ToString
            .Copy = CInt(myrow.Cells(Me.ColCopy.Name).Value)
            .ACQRECSTATUS = "1"
            .PUBLISHERID = "0"
            .VDID = myrow.Cells(Me.ColVendorID.Name).Value.ToString
            .VDIDNAME = ckDGVnull(myrow.Cells(Me.ColVendor.Name).Value)
            .ACQRECSOURCEID = "2"
            .LANGCODE = myrow.Cells(Me.ColLangCode.Name).Value.ToString
            If myrow.Cells(Me.ColExpireDate.Name).Value.ToString.Length <> 0 Then
                Dim expireValue As String = myrow.Cells(Me.ColExpireDate.Name).Value.ToString
                .EXPIREDATE = expireValue
            Else
                .EXPIREDATE = ""
            End If
            .ACQRECTYPEID = myrow.Cells(Me.ColSetType.Name).Value.ToString
            .NOTE = ckDGVnull(myrow.Cells(Me.ColNote.Name).Value.ToString)
            .YEAR = ckDGVnull(myrow.Cells(Me.ColYear.Name).Value.ToString)
            .EDITION = ckDGVnull(myrow.Cells(Me.ColEdition.Name).Value.ToString)
            .LOCATIONID = myrow.Cells(Me.ColLocationID.Name).Value.ToString
            .REASON = ckDGVnull(myrow.Cells(Me.ColReason.Name).Value.ToString)


        End With
        Dim _checklist As New ArrayList


        ' NecessaryField receives every value as a string and returns the names of the failing
        ' grid columns. Those names are used directly as cell keys below, so they must match
        ' dgvResource column names. The last argument is the _Neccessary field, not this method's
        ' NeccessaryField parameter.
        _checklist = acqRecord.NecessaryField(_DataTosql.AUTHOR, _DataTosql.BUDGETID, _DataTosql.Copy.ToString,
                                              _DataTosql.COVERPRICE.ToString, _DataTosql.EDITION, _DataTosql.EXPIREDATE,
                                              _DataTosql.INVOICEEVDPATH, _DataTosql.INVOICENUMBER, _DataTosql.ISN,
                                              _DataTosql.LANGCODE, _DataTosql.LOCATIONID, _DataTosql.NETPRICE.ToString,
                                              _DataTosql.NOTE, _DataTosql.ORDEREVDPATH, _DataTosql.ORDERNUMBER,
                                              _DataTosql.PRIOID.ToString, _DataTosql.PUBLISHERID, _DataTosql.QUANTITY.ToString,
                                              _DataTosql.REASON, _DataTosql.TITLE, _DataTosql.UNIT, _DataTosql.UNITID, _DataTosql.VDIDNAME,
                                              _DataTosql.YEAR, _Neccessary)

        ' Every cell of the row is reset to black on white first, so a highlight from an earlier
        ' check of the same row disappears once that field is filled.
        For i As Integer = 0 To Me.dgvResource.ColumnCount - 1
            Me.dgvResource.Rows(index).Cells(i).Style.ForeColor = Color.Black
            Me.dgvResource.Rows(index).Cells(i).Style.BackColor = Color.White

        Next

        If _checklist.Count <> 0 Then
            For Each nfield As String In _checklist
                ' The order and invoice number and evidence columns are never highlighted or
                ' listed, since those values were set to blank above.
                If nfield = "ColONum" OrElse nfield = "ColINum" OrElse nfield = "ColOEvi" OrElse nfield = "ColIEvi" Then Continue For
                Me.dgvResource.Rows(index).Cells(nfield).Style.ForeColor = Color.White
                Me.dgvResource.Rows(index).Cells(nfield).Style.BackColor = Color.MistyRose
                MARK &= nfield.ToString & ","
            Next
            ' Drops the trailing comma: for a checklist of ColTitle, ColONum and ColISN, MARK goes
            ' from "ColTitle,ColISN," to "ColTitle,ColISN".
            If MARK.Length <> 0 Then
                MARK = Mid(MARK, 1, Len(MARK) - 1)
            End If
            Me.dgvResource.Rows(index).Cells(Me.ColState.Name).Value = New Bitmap(My.Resources.NotEntrance16)
            ' Rows.Find needs dtRecord to have a primary key matching ACQCODE values; a row that
            ' is not found is left untouched. CheckPasedBlock reads MarkColWarning, so a non-empty
            ' list here makes the row count as blocked.
            Dim findrow As DataRow = Me.dtRecord.Rows.Find(ACQCODE)
            If findrow IsNot Nothing Then
                findrow("MarkColWarning") = MARK
            End If
            Return True
        Else
            Me.dgvResource.Rows(index).Cells(Me.ColState.Name).Value = New Bitmap(My.Resources.Complete16)
            ' Writing the empty MARK clears any warning left by an earlier check, so the row
            ' counts as passed.
            Dim findrow As DataRow = Me.dtRecord.Rows.Find(ACQCODE)
            If findrow IsNot Nothing Then
                findrow("MarkColWarning") = MARK
            End If
            Return False
        End If

    End Function
#End Region
#Region "CheckDup"
    ''' <summary>
    ''' Runs three independent checks for one grid row, each driven by the /Title/, /Author/ and
    ''' /ISN/ tokens in DuplicateField, and records the matching IDs in the form fields FileRECID,
    ''' BIBIDs and ACQRECIDs. No Return is reached and any exception is swallowed, so the function
    ''' result is always False. Callers must read the flag cells and dtRecord columns instead.
    ''' </summary>
    Private Function DuplicateRecord(ByVal index As Integer, DuplicateField As String, ByVal GetACA As DataTable) As Boolean
        Try
            Dim BibRecord As New Hashtable
            Dim _title As String = ""
            Dim _author As String = ""
            Dim _isn As String = ""
            Dim _DupData As String = ""
            Dim CheckFileResult As Integer = 0
            Dim ACQCODE As String = ""
            Dim warning As New Bitmap(My.Resources.warning_circle)
            Dim complete As New Bitmap(My.Resources.Noback)

            '----------- Check_file -----------------

            listDupFileRecID.Clear()
            ' These lists and strings are shared form state. Clearing them here keeps IDs from the
            ' previously checked row out of this row's result.
            listDupRecordACQRECID.Clear()
            ACQRECIDs = ""
            BIBIDs = ""
            FileRECID = ""
            Dim myrow As DataGridViewRow = Me.dgvResource.Rows(index)
            ACQCODE = myrow.Cells(Me.ACQCODE.Name).Value.ToString
            If InStr(DuplicateField, "/Title/") > 0 Then
                Dim dupsource_title As String = myrow.Cells(Me.ColTitle.Name).Value.ToString
                If dupsource_title.Length <> 0 Then
                    ' Doubles apostrophes for the filter text, then strips spaces; the three
                    ' Replace calls together remove every space, so "The  Cat's Hat" becomes
                    ' "TheCat''sHat".
                    _title = Replace(dupsource_title, "'", "''")
                    _title = _title.Replace("   ", "")
                    _title = _title.Replace("  ", "")
                    _title = _title.Replace(" ", "")
                    _DupData &= _title
                End If
            End If

            If InStr(DuplicateField, "/Author/") > 0 Then
                Dim dupsource_author As String = myrow.Cells(Me.ColAuthor.Name).Value.ToString
                If dupsource_author.Length <> 0 Then
                    _author = Replace(dupsource_author, "'", "''")
                    _author = _author.Replace("   ", "")
                    _author = _author.Replace("  ", "")
                    _author = _author.Replace(" ", "")
                    _DupData &= _author
                End If

            End If

            If InStr(DuplicateField, "/ISN/") > 0 Then

                ' Unlike title and author, the ISN keeps its spaces and apostrophes in _DupData.
                Dim dupsource_isn As String = ckDGVnull(myrow.Cells(Me.ColISN.Name).Value)
                If dupsource_isn.Length <> 0 Then
                    _isn = dupsource_isn
                    _DupData &= _isn
                End If


            End If
            ' Lower-casing matches the DUPDATA keys written by GetDupdataRecordFile, which are
            ' also lower case.
            _DupData = _DupData.ToLower.Trim

            If _DupData <> "" Then
                ' The file's keys drop the ISN's hyphens (GetDupdataRecordFile); the stored
                ' requests' keys keep them, so only this check drops them.
                Dim fileDupData As String = acqRecord.RepleceForFilter((_title & _author & _isn.Replace("-", "")).ToLower.Trim)
                ' Excluding the row's own ACQCODE stops a row matching itself. LIKE with wildcards
                ' on both sides is a containment test: a key "database" also matches a row whose
                ' DUPDATA is "database978123".
                Dim filtercheck As String = String.Format("ACQCODE <> '{0}' AND DUPDATA like '%{1}%' ", ACQCODE, fileDupData)
                Dim chk As New DataView(Me.dtRecord, filtercheck, "", DataViewRowState.CurrentRows)
                If chk.Count <> 0 Then
                    For Each dvw As DataRowView In chk
                        Me.listDupFileRecID.Add(dvw.Row("ACQCODE").ToString)
                    Next
                    myrow.Cells(Me.ColFileDupFlag.Name).Value = "1"
                    myrow.Cells(Me.ColFileDup.Name).Value = warning
                    ' CheckFileResult is an Integer, so True is stored as -1 and False as 0; the
                    ' later If treats any non-zero value as true.
                    CheckFileResult = True

                Else
                    myrow.Cells(Me.ColFileDupFlag.Name).Value = "0"
                    myrow.Cells(Me.ColFileDup.Name).Value = complete
                    CheckFileResult = False
                End If
            Else
                myrow.Cells(Me.ColFileDupFlag.Name).Value = "0"
                myrow.Cells(Me.ColFileDup.Name).Value = complete
                CheckFileResult = False
            End If

            '----------- Check_DB -----------------
            Dim CheckDBResult As Boolean
            ' checkDupDB is a form field. When DuplicateField is empty it keeps its old contents,
            ' but CheckDBResult stays False, so those contents are not read.
            If DuplicateField <> "" Then
                ' Duplicatecheck gets the apostrophe-doubled, space-stripped title and author and
                ' the raw ISN. Fields not selected in DuplicateField arrive as empty strings.
                checkDupDB = acqRecord.Duplicatecheck(_title, _author, _isn, DuplicateField)
                If checkDupDB Is Nothing OrElse checkDupDB.Count = 0 Then
                    myrow.Cells(Me.ColDBDupFlag.Name).Value = "0"
                    myrow.Cells(Me.ColDBDup.Name).Value = complete
                    CheckDBResult = False
                Else
                    myrow.Cells(Me.ColDBDupFlag.Name).Value = "1"
                    myrow.Cells(Me.ColDBDup.Name).Value = warning
                    CheckDBResult = True
                End If
            Else
                myrow.Cells(Me.ColDBDupFlag.Name).Value = "0"
                myrow.Cells(Me.ColDBDup.Name).Value = complete
                CheckDBResult = False
            End If


            '----------- Check_DBACQ -----------------
            Dim CheckDBACQResult As Boolean
            If _DupData <> "" Then
                _DupData = acqRecord.RepleceForFilter(_DupData)
                ' Only stored requests of the selected type (SelectTypeID) are compared, using the
                ' same containment LIKE as the file check.
                Dim filterstring As String = String.Format("ACQRECTYPEID = {0} AND DUPDATA like '%{1}%' ", Me.SelectTypeID, _DupData)
                Dim checkACADup As New DataView(GetACA, filterstring, "", DataViewRowState.CurrentRows)
                If DuplicateField <> "" Then
                    If checkACADup.Count <> 0 Then
                        For Each dvw As DataRowView In checkACADup
                            listDupRecordACQRECID.Add(dvw.Row("ACQRECID").ToString)
                        Next
                        myrow.Cells(Me.ColACQDupFlag.Name).Value = "1"
                        myrow.Cells(Me.CoACQDup.Name).Value = warning
                        CheckDBACQResult = True
                    Else
                        myrow.Cells(Me.ColACQDupFlag.Name).Value = "0"
                        myrow.Cells(Me.CoACQDup.Name).Value = complete
                        CheckDBACQResult = False
                    End If
                Else
                    myrow.Cells(Me.ColACQDupFlag.Name).Value = "0"
                    myrow.Cells(Me.CoACQDup.Name).Value = complete
                    CheckDBACQResult = False
                End If
            Else
                myrow.Cells(Me.ColACQDupFlag.Name).Value = "0"
                myrow.Cells(Me.CoACQDup.Name).Value = complete
                CheckDBACQResult = False
            End If
            ' Each ID list is joined into a comma-separated string with the trailing comma cut
            ' off, so IDs 12 and 15 give "12,15".
            If CheckDBACQResult Then
                For Each tempRecord As String In listDupRecordACQRECID
                    ACQRECIDs &= tempRecord.ToString & ","
                Next
                If ACQRECIDs.Length <> 0 Then
                    ACQRECIDs = Mid(ACQRECIDs, 1, Len(ACQRECIDs) - 1)
                End If
            End If
            If CheckDBResult Then
                For Each tempRecord As String In checkDupDB
                    BIBIDs &= tempRecord.ToString & ","
                Next
                If BIBIDs.Length <> 0 Then
                    BIBIDs = Mid(BIBIDs, 1, Len(BIBIDs) - 1)
                End If

            End If
            If CheckFileResult Then
                For Each tempRecord As String In listDupFileRecID
                    FileRECID &= tempRecord.ToString & ","
                Next
                If FileRECID.Length <> 0 Then
                    FileRECID = Mid(FileRECID, 1, Len(FileRECID) - 1)
                End If

            End If
            ' The three columns named ...Flag receive the joined ID strings, not "0" or "1"; an
            ' empty string means no duplicate of that kind.
            Dim findrow As DataRow = Me.dtRecord.Rows.Find(ACQCODE)
            If findrow IsNot Nothing Then
                findrow("FileDupFlag") = FileRECID
                findrow("DBDupFlag") = BIBIDs
                findrow("ACQDupFlag") = ACQRECIDs
            End If
            ' The Count check skips Find on an empty report. An entry whose three lists all come
            ' back empty is deleted, and otherwise it is updated in place. A row with no entry
            ' gets one only when at least one list is non-empty.
            If CodeDupReport.Rows.Count <> 0 Then
                Dim findrowReport As DataRow = Me.CodeDupReport.Rows.Find(ACQCODE)
                If findrowReport IsNot Nothing Then
                    If ACQRECIDs = "" And BIBIDs = "" And FileRECID = "" Then
                        findrowReport.Delete()
                    Else
                        findrowReport("ACQRECORD") = myrow.Cells(Me.ACQCODE.Name).Value.ToString
                        findrowReport("ACQCODE") = FileRECID
                        findrowReport("ACQID") = ACQRECIDs
                        findrowReport("BIB") = BIBIDs
                    End If

                Else

                    If FileRECID <> "" Or ACQRECIDs <> "" Or BIBIDs <> "" Then
                        ' Rows.Add takes values in column order ACQRECORD, ACQCODE, ACQID, BIB,
                        ' matching the columns added in GetDupdataRecordFile.
                        CodeDupReport.Rows.Add(ACQCODE, FileRECID, ACQRECIDs, BIBIDs)
                    End If

                End If
            Else

                If FileRECID <> "" Or ACQRECIDs <> "" Or BIBIDs <> "" Then
                    CodeDupReport.Rows.Add(ACQCODE, FileRECID, ACQRECIDs, BIBIDs)
                End If

            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Ensures CodeDupReport has its four columns and key, then writes DUPDATA for every dtRecord
    ''' row. Returns False only if filling DUPDATA throws, for example when a column the loop reads
    ''' is missing from dtRecord.
    ''' </summary>
    Private Function GetDupdataRecordFile(ByVal DuplicateField As String) As Boolean
        Dim _title As String = ""
        Dim _author As String = ""
        Dim _isn As String = ""
        Dim _dupdata As String = ""
        Dim columns(1) As DataColumn
        Try
            ' Adding a column that already exists throws. On a repeat call, the inner Catch skips
            ' the rest, and the existing columns and key stay as they are.
            Try
                Me.CodeDupReport.Columns.Add("ACQRECORD", GetType(String))
                Me.CodeDupReport.Columns.Add("ACQCODE", GetType(String))
                Me.CodeDupReport.Columns.Add("ACQID", GetType(String))
                Me.CodeDupReport.Columns.Add("BIB", GetType(String))
                columns(0) = Me.CodeDupReport.Columns("ACQRECORD")
                ' The key on ACQRECORD is what CodeDupReport.Rows.Find(ACQCODE) in DuplicateRecord
                ' searches.
                Me.CodeDupReport.PrimaryKey = columns
            Catch ex As Exception

            End Try

            If Me.dtRecord.Rows.Count <> 0 Then

                For Each tbrecord As DataRow In Me.dtRecord.Rows
                    ' Only _dupdata is reset per row. _title, _author and _isn keep the previous
                    ' row's text, but they are appended only when this row's own value is
                    ' non-empty.
                    _dupdata = "" 'Set New Row

                    If InStr(DuplicateField, "/Title/") > 0 Then
                        If tbrecord("TITLE").ToString.Length <> 0 Then
                            _title = Replace(tbrecord("TITLE").ToString, "'", "''")
                            _title = _title.Replace("   ", "")
                            _title = _title.Replace("  ", "")
                            _title = _title.Replace(" ", "")
                            _dupdata &= _title
                        End If

                    End If

                    If InStr(DuplicateField, "/Author/") > 0 Then
                        If tbrecord("AUTHOR").ToString.Length <> 0 Then
                            _author = Replace(tbrecord("AUTHOR").ToString, "'", "''")
                            _author = _author.Replace("   ", "")
                            _author = _author.Replace("  ", "")
                            _author = _author.Replace(" ", "")
                            _dupdata &= _author
                        End If

                    End If

                    If InStr(DuplicateField, "/ISN/") > 0 Then
                        If tbrecord("ISN").ToString.Length <> 0 Then
                            ' Hyphens are removed from the ISN. With DuplicateField
                            ' "/Title//ISN/", title "Data Base" and ISN "978-1-23" give DUPDATA
                            ' "database978123".
                            _isn = tbrecord("ISN").ToString.Replace("-", "")
                            _dupdata &= _isn
                        End If

                    End If
                    _dupdata = _dupdata.ToLower.Trim

                    tbrecord("DUPDATA") = _dupdata

                Next
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Enables or disables the toolbar actions, the grid and the select-all box together, and shows
    ''' or hides the three filter buttons. Each call resets the filter to All through
    ''' ChangeColor(6).
    ''' </summary>
    Private Sub Button(ByVal state As Boolean)
        Me.tsbBudget.Enabled = state
        Me.tsbLocation.Enabled = state
        Me.btAll.Visible = state
        Me.btPassed.Visible = state
        Me.btBlock.Visible = state
        Me.tsbLanguage.Enabled = state
        Me.tsbImport.Enabled = state
        Me.dgvResource.Enabled = state
        Me.cbAll.Enabled = state
        ChangeColor(6)
    End Sub
#End Region
    ''' <summary>
    ''' Values 6, 7 and 8 select the All, Passed and Block filters. FilterMode is set and only that
    ''' button gets the active colour; any other value changes nothing.
    ''' </summary>
    Private Sub ChangeColor(ByVal bt As Integer)
        Dim ActiveColor As Color = Color.FromArgb(174, 205, 220)
        Dim NonActiveColor As Color = Color.FromArgb(224, 224, 224)

        Select Case bt
            Case 6
                FilterMode = bt
                Me.btAll.BackColor = ActiveColor
                Me.btPassed.BackColor = NonActiveColor
                Me.btBlock.BackColor = NonActiveColor
            Case 7
                FilterMode = bt
                Me.btAll.BackColor = NonActiveColor
                Me.btPassed.BackColor = ActiveColor
                Me.btBlock.BackColor = NonActiveColor
            Case 8
                FilterMode = bt
                Me.btAll.BackColor = NonActiveColor
                Me.btPassed.BackColor = NonActiveColor
                Me.btBlock.BackColor = ActiveColor

        End Select
    End Sub
    ''' <summary>
    ''' Counts grid rows whose checkbox cell converts to True and warns when none is checked. A
    ''' checkbox cell holding Nothing, or text CBool cannot read, throws; the Catch then returns 0
    ''' without the message.
    ''' </summary>
    Private Function CheckSelectRecord() As Integer
        Try
            Dim ctr As Integer = 0
            For Each myrow As DataGridViewRow In Me.dgvResource.Rows
                If CBool(myrow.Cells(Me.ColCheckBox.Name).Value.ToString) Then
                    ctr += 1
                End If

            Next
            If ctr <> 0 Then

            Else
                MessageBox.Show("Please Select Row in Table")

            End If

            Return ctr


        Catch ex As Exception
            Return 0
        End Try

    End Function
    Private Function MathVendor(ByVal VDNAMETH As String) As String
        Dim VDID As String
        Try


            VDID = "VDNAMETH"


            Return VDID

        Catch ex As Exception
            Return "GenNEWVDID"
        End Try

    End Function


    ''' <summary>
    ''' A row counts as passed when MarkColWarning is null or empty, as NeccessaryRecord leaves it,
    ''' and every other row counts as blocked. With 10 rows of which 7 passed, the buttons read All
    ''' (10), Passed (7) and Block (3). On an exception, the passed count reached so far, possibly
    ''' 0, is returned.
    ''' </summary>
    Private Function CheckPasedBlock() As Integer
        Dim PassedRecord As Integer = 0
        Try
            Dim filterString As String = "IsNull(MarkColWarning,'') = '' "
            Dim dtPassed As New DataTable
            dtPassed = New DataView(Me.dtRecord, filterString, "", DataViewRowState.CurrentRows).ToTable
            PassedRecord = dtPassed.Rows.Count

            Dim AllRecord As Integer = Me.dtRecord.Rows.Count
            Me.btAll.Text = String.Format("All ({0})", AllRecord)
            Me.btPassed.Text = String.Format("Passed ({0})", PassedRecord)
            Me.btBlock.Text = String.Format("Block ({0})", AllRecord - PassedRecord)

            Return PassedRecord

        Catch ex As Exception
            Return PassedRecord
        End Try

    End Function

End Class
