' Shows a paged grid of complimentary resources in a user control and a detail panel for the
' chosen one, and writes changes back to Oracle. Load_ComplimentItem copies one page of the shared
' CMPDT table into dgvSuggestion and sets the paging controls from the shared pageNo, pageRow,
' pageCount and rowCount fields. Select_ACQITEMIDList turns the ticked rows into the
' comma-separated SGIDList, and all ticked rows must share one ColPUBLISHERID value. Load_Detail
' reads cmbMatType's selected value, so Load_MaterialType must bind that combo first. Del_ACQITEM
' and Update_Book write to the database, and their catch blocks show a message box with a coded
' "06.formID.n.1" prefix instead of rethrowing.
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcThanksResource
    Inherits UserControl

    ''' <summary>
    ''' page is zero-based; the text box shows page + 1. With rowCount = 23 and 10 rows per page,
    ''' pageCount is Ceiling(2.3) = 3, and page 2 shows rows 20 to 22.
    ''' </summary>
    Private Sub Load_ComplimentItem(ByVal page As Integer)
        Try
            pageNo = page
            ' The page size comes from cmbListNum each time, so changing that combo and calling
            ' this again re-pages the same CMPDT without querying again.
            pageRow = CInt(cmbListNum.SelectedItem)
            pageCount = CInt(Math.Ceiling(CDbl(rowCount) / CDbl(pageRow)))

            ' The grid is cleared in both branches, so an empty or missing table leaves an empty
            ' grid instead of stale rows.
            If CMPDT Is Nothing OrElse CMPDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                With CMPDT
                    ' This picks the case where the page is full. Page 1 with 10 rows needs the
                    ' last index 19 < 23, so rows 10 to 19 are shown. Page 2 would end at 29,
                    ' which is not below 23, so the Else branch stops at rowCount - 1.
                    If (pageRow * (pageNo + 1)) - 1 < rowCount Then
                        For introw As Integer = pageRow * pageNo To (pageRow * (pageNo + 1)) - 1
                            ' The "repeat" column is written back into CMPDT as localized text
                            ' looked up by message key. Any flag other than "0" or "1" leaves the
                            ' existing value in place.
                            If CMPDT.Rows(introw)("SGREPEATFLAG").ToString = "0" Then
                                CMPDT.Rows(introw)("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่ซ้ำ")
                            ElseIf CMPDT.Rows(introw)("SGREPEATFLAG").ToString = "1" Then
                                CMPDT.Rows(introw)("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ซ้ำ")
                            End If
                            ' The argument order must match the grid's column order. The first
                            ' cell is the string "False", the unticked check box. The second is
                            ' the 1-based running number across all pages, not within the page.
                            ' The fourth is left blank.
                            dgvSuggestion.Rows.Add(CStr(False), (introw + 1).ToString, .Rows(introw)("PRIONAME").ToString, "", .Rows(introw)("sgid").ToString, .Rows(introw)("complete"), .Rows(introw)("repeat").ToString, .Rows(introw)("ToolTip").ToString, _
                         .Rows(introw)("CompleteComment").ToString, .Rows(introw)("itemTitle").ToString, .Rows(introw)("sgISBN").ToString, .Rows(introw)("VDNAME").ToString, _
                         .Rows(introw)("sgyear").ToString, .Rows(introw)("sgedition").ToString, .Rows(introw)("vdid").ToString, .Rows(introw)("sgquantity").ToString, .Rows(introw)("usersuggest").ToString)
                        Next
                    Else
                        For introw As Integer = pageRow * pageNo To rowCount - 1
                            If CMPDT.Rows(introw)("SGREPEATFLAG").ToString = "0" Then
                                CMPDT.Rows(introw)("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่ซ้ำ")
                            ElseIf CMPDT.Rows(introw)("SGREPEATFLAG").ToString = "1" Then
                                CMPDT.Rows(introw)("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ซ้ำ")
                            End If
                            dgvSuggestion.Rows.Add(CStr(False), (introw + 1).ToString, .Rows(introw)("PRIONAME").ToString, "", .Rows(introw)("sgid").ToString, .Rows(introw)("complete"), .Rows(introw)("repeat").ToString, .Rows(introw)("ToolTip").ToString, _
                         .Rows(introw)("CompleteComment").ToString, .Rows(introw)("itemTitle").ToString, .Rows(introw)("sgISBN").ToString, .Rows(introw)("VDNAME").ToString, _
                         .Rows(introw)("sgyear").ToString, .Rows(introw)("sgedition").ToString, .Rows(introw)("vdid").ToString, .Rows(introw)("sgquantity").ToString, .Rows(introw)("usersuggest").ToString)
                        Next
                    End If
                End With
            End If
            ' If rowCount is 0, pageCount is 0, so the label reads "/0" while the box still shows
            ' 1.
            lblAllpage.Text = "/" & pageCount
            If pageCount > 1 Then
                ' The page box is editable only when there is more than one page to jump to.
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay enabled while rows remain beyond this page. For 23 rows of 10,
            ' page 1 checks 20 < 23 and enables them; page 2 checks 30 < 23 and disables them.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Binds cmbMatType to the material types from objResource. Its values ("1", "3" to "7") are
    ''' what Load_Detail switches on and what Update_Book reads.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            Dim dt As New DataTable
            dt = objResource.MatType
            ' An empty result leaves the combo's previous binding and selection as they were.
            If dt.Rows.Count > 0 Then
                cmbMatType.DataSource = dt
                cmbMatType.DisplayMember = dt.Columns("MATTYPENAME").ToString
                cmbMatType.ValueMember = dt.Columns("MATTYPEID").ToString
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the grid's current row to process state 100 and logs a history entry with process 4
    ''' through objResource.Insert_ResourceHistory. The result is True only if both statements run
    ''' without an exception.
    ''' </summary>
    Private Function Del_ACQITEM() As Boolean
        Dim empid As String
        Dim processid As Integer
        Dim approvedate As String
        Dim approvetime As String
        Dim itemcallno As String
        Dim itemlocation As String
        Dim cost As String

        empid = BelsaVik.Member.Users.UserID
        processid = 4
        approvedate = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        approvetime = objClass.GetServerTime
        itemcallno = ""
        itemlocation = ""
        cost = ""

        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL = "UPDATE LIB_ACQITEM "
            strSQL &= " SET  PROCESSID=100"
            ' The key comes from dgvSuggestion.CurrentRow. With no current row, this line throws,
            ' the catch block shows the message, and the function returns False.
            strSQL &= " WHERE ACQITEMID=" & dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString
            db.Execute(strSQL)

            strSQL = objResource.Insert_ResourceHistory(dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString, processid, "")
            db.Execute(strSQL)

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            ' Finally closes the connection on both the success path and the failure path.
            db.CloseConn(Nothing)
        End Try

    End Function

    ''' <summary>
    ''' Checks the ticked grid rows and fills the shared List and SGIDList. It returns False, with a
    ''' message, when nothing is ticked, when the first ticked row has an empty or "9999"
    ''' ColPUBLISHERID, or when ticked rows have different ColPUBLISHERID values.
    ''' </summary>
    Private Function Select_ACQITEMIDList() As Boolean
        List = New ArrayList
        Dim vendor As String = ""
        Dim match As String = ""
        Dim chk As Integer = 0
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            ' match is set from the first ticked row only; chk then stops counting because match
            ' is no longer empty. So chk only tells "none" from "some", not how many rows are
            ' ticked.
            If CBool(row.Cells(0).Value) And match = "" Then
                chk = chk + 1
                match = row.Cells("ColPUBLISHERID").Value.ToString
                vendor = row.Cells("ColPUBLISHERID").Value.ToString
            End If
            ' With ckbVendor checked, rows with the same ColPUBLISHERID are ticked automatically,
            ' but only from the first ticked row onward. Rows above it were passed while match was
            ' still empty.
            If ckbVendor.Checked And match <> "" Then
                If row.Cells("ColPUBLISHERID").Value.ToString = match Then
                    row.Cells(0).Value = True
                End If
            End If

        Next
        If chk = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรทีต้องการจัดทำหนังสือขอบคุณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return False
        End If
        ' This is reached when the first ticked row has an empty ColPUBLISHERID. The ckbAll box
        ' and every check cell are cleared so the user starts the choice again.
        If match = "" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ระบุแหล่งอภินันทนาการของทรัพยากรที่เลือก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            ckbAll.Checked = False
            For Each row As DataGridViewRow In dgvSuggestion.Rows
                row.Cells("ColCheck").Value = False
            Next
            Return False
        End If
        ' "9999" is rejected in the same way as an empty ColPUBLISHERID, with the same message and
        ' the same clearing of ticks.
        If match = "9999" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ระบุแหล่งอภินันทนาการของทรัพยากรที่เลือก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            ckbAll.Checked = False
            For Each row As DataGridViewRow In dgvSuggestion.Rows
                row.Cells("ColCheck").Value = False
            Next
            Return False
        End If
        Dim bibid As String = ""
        Dim dt As New DataTable
        ' vendor changes only on ticked rows, so an unticked row is compared using the last ticked
        ' row's value and never causes a mismatch. Before the first ticked row, vendor still holds
        ' match from the first loop.
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If row.Cells(0).Value Then
                ' List holds ColACQBIBID values in grid order. It is rebuilt on every call, so
                ' earlier selections do not carry over.
                List.Add(row.Cells("ColACQBIBID").Value.ToString)
                vendor = row.Cells("ColPUBLISHERID").Value.ToString
            End If
            If match <> vendor Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ทรัพยากรที่เลือกต้องเป็นแหล่งอภินันทนาการเดียวกัน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                ckbAll.Checked = False
                For Each clearRow As DataGridViewRow In dgvSuggestion.Rows
                    clearRow.Cells("ColCheck").Value = False
                Next
                Return False
            End If
        Next
        SGIDList = ""
        For Each itembibid As String In List
            SGIDList = SGIDList & itembibid.ToString & ","
        Next
        ' Drops the trailing comma. Ticked IDs 101 and 205 give "101,205," and then "101,205". The
        ' earlier checks guarantee at least one ID here, so the string is never empty when Mid
        ' runs.
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
        Return True

    End Function

    ''' <summary>
    ''' Loads one resource by the shared status, SGTYPE and ACQBIBID fields and fills the approver
    ''' fields and the detail control that matches cmbMatType. If the query returns several rows,
    ''' each one overwrites the fields, so the last row is what is shown.
    ''' </summary>
    Private Sub Load_Detail()
        Try
            Dim dt As New DataTable
            dt = objCompliment.QueryCompliment(status, SGTYPE, ACQBIBID, "9999", "9999", 999, "")
            ' No rows, or no table, leaves all fields showing their previous values.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            For i As Integer = 0 To dt.Rows.Count - 1
                ' The user's name and email are looked up from SUGGESTUSERID through objClass, one
                ' call each per row.
                txtApprover.Text = objClass.GetUserNameByMemberid(dt.Rows(i)("SUGGESTUSERID").ToString)
                txtEmail.Text = objClass.GetUserEmailbyMemberid(dt.Rows(i)("SUGGESTUSERID").ToString)
                txtSuggestDate.Text = objClass.ConvertLongDate(dt.Rows(i)("SGDATE").ToString)
                Select Case cmbMatType.SelectedValue.ToString
                    Case "1"
                        ' Type "1" reuses whatever user control is already in pnlDetail and casts
                        ' it to UcCMPBook. A control of another type makes the cast throw, and the
                        ' outer catch reports it with code 7.
                        For Each ctrl As Control In pnlDetail.Controls
                            If TypeOf ctrl Is UserControl Then
                                With CType(ctrl, UcCMPBook)
                                    .txtBookTitle.Text = dt.Rows(i)("sgTITLE").ToString
                                    .txtAuthor.Text = dt.Rows(i)("sgAUTHOR").ToString
                                    .txtISBN.Text = dt.Rows(i)("sgISBN").ToString
                                    .txtEdition.Text = dt.Rows(i)("sgEDITION").ToString
                                    .txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                    .txtYear.Text = dt.Rows(i)("sgYEAR").ToString
                                    ' An empty vdid selects the "9999" entry in the combo, the
                                    ' same value Select_ACQITEMIDList refuses as a source.
                                    If dt.Rows(i)("vdid").ToString = "" Then
                                        SelectValue(.cmbDoner, "9999")
                                    Else
                                        SelectValue(.cmbDoner, dt.Rows(i)("vdid").ToString)
                                    End If
                                    If dt.Rows(i)("SGPUBLISHER").ToString = "" Then
                                        SelectValue(.cmbPublisher, "9999")
                                    Else
                                        SelectValue(.cmbPublisher, dt.Rows(i)("SGPUBLISHER").ToString)
                                    End If
                                    SelectValue(.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                    SelectValue(.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                    .txtQuantity.Text = dt.Rows(i)("sgquantity").ToString
                                    .txtReason.Text = dt.Rows(i)("sgREASON").ToString

                                End With
                            End If
                        Next
                    Case "4"

                        ' Outside edit mode, the panel is rebuilt with a new view-mode UcCMPMap
                        ' and the previous instance is disposed. In edit mode, the control already
                        ' in the panel is reused. Errors during the swap are ignored, and the fill
                        ' loop below then works on whatever the panel holds.
                        If editmode = False Then
                            Try
                                pnlDetail.Controls.Clear()
                                If objMap IsNot Nothing Then
                                    objMap.Dispose()
                                End If

                                objMap = New UcCMPMap("view")
                                ' The panel takes the new control's size before docking, so its
                                ' layout fits the control.
                                pnlDetail.Size = objMap.Size
                                pnlDetail.Controls.Add(objMap)
                                objMap.Dock = DockStyle.Fill
                            Catch ex As Exception

                            End Try
                        End If

                        For Each ctrl As Control In pnlDetail.Controls
                            If TypeOf ctrl Is UserControl Then
                                With CType(ctrl, UcCMPMap)
                                    .txtBookTitle.Text = dt.Rows(i)("sgTITLE").ToString
                                    .txtAuthor.Text = dt.Rows(i)("sgAUTHOR").ToString
                                    .txtISBN.Text = dt.Rows(i)("sgISBN").ToString
                                    .txtEdition.Text = dt.Rows(i)("sgEDITION").ToString
                                    .txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                    .txtYear.Text = dt.Rows(i)("sgYEAR").ToString
                                    If dt.Rows(i)("vdid").ToString = "" Then
                                        SelectValue(.cmbDoner, "9999")
                                    Else
                                        SelectValue(.cmbDoner, dt.Rows(i)("vdid").ToString)
                                    End If
                                    If dt.Rows(i)("SGPUBLISHER").ToString = "" Then
                                        SelectValue(.cmbPublisher, "9999")
                                    Else
                                        SelectValue(.cmbPublisher, dt.Rows(i)("SGPUBLISHER").ToString)
                                    End If
                                    SelectValue(.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                    SelectValue(.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                    .txtQuantity.Text = dt.Rows(i)("sgquantity").ToString
                                    .txtReason.Text = dt.Rows(i)("sgREASON").ToString
                                    ' Map and media controls also get systemrequire and mediatype,
                                    ' which the book control does not have.
                                    .txtSystem.Text = dt.Rows(i)("systemrequire").ToString
                                    SelectValue(.cmbType, dt.Rows(i)("mediatype").ToString)

                                End With
                            End If
                        Next

                    ' Types 3, 5, 6 and 7 share the media control and follow the same
                    ' rebuild-or-reuse rule as type 4.
                    Case "3", "5", "6", "7"

                        If editmode = False Then
                            Try
                                pnlDetail.Controls.Clear()
                                If objMedia IsNot Nothing Then
                                    objMedia.Dispose()
                                End If

                                objMedia = New UcCMPMedia("view")
                                pnlDetail.Size = objMedia.Size
                                pnlDetail.Controls.Add(objMedia)
                                objMedia.Dock = DockStyle.Fill
                            Catch ex As Exception

                            End Try
                        End If

                        For Each ctrl As Control In pnlDetail.Controls
                            If TypeOf ctrl Is UserControl Then
                                With CType(ctrl, UcCMPMedia)
                                    .txtBookTitle.Text = dt.Rows(i)("sgTITLE").ToString
                                    .txtAuthor.Text = dt.Rows(i)("sgAUTHOR").ToString
                                    .txtISBN.Text = dt.Rows(i)("sgISBN").ToString
                                    .txtEdition.Text = dt.Rows(i)("sgEDITION").ToString
                                    .txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                    .txtYear.Text = dt.Rows(i)("sgYEAR").ToString
                                    If dt.Rows(i)("vdid").ToString = "" Then
                                        SelectValue(.cmbDoner, "9999")
                                    Else
                                        SelectValue(.cmbDoner, dt.Rows(i)("vdid").ToString)
                                    End If
                                    If dt.Rows(i)("SGPUBLISHER").ToString = "" Then
                                        SelectValue(.cmbPublisher, "9999")
                                    Else
                                        SelectValue(.cmbPublisher, dt.Rows(i)("SGPUBLISHER").ToString)
                                    End If
                                    SelectValue(.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                    SelectValue(.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                    .txtQuantity.Text = dt.Rows(i)("sgquantity").ToString
                                    .txtReason.Text = dt.Rows(i)("sgREASON").ToString
                                    .txtSystem.Text = dt.Rows(i)("systemrequire").ToString
                                    SelectValue(.cmbType, dt.Rows(i)("mediatype").ToString)

                                End With
                            End If
                        Next

                    ' Any other material type fills only the approver, email and date fields.
                    Case Else
                        Exit Select

                End Select
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Updates the LIB_ACQCMPRESOURCE row whose SGID is the shared ACQBIBID and whose SGTYPE
    ''' matches, inside one Oracle transaction. It returns True after a commit and False after a
    ''' rollback or when no connection opens; in that last case no message is shown.
    ''' </summary>
    Private Function Update_Book(ByVal _book As AcqResourceType.Book) As Boolean
        Dim matid As String = cmbMatType.SelectedValue.ToString
        Dim ACQBIDID As String = ""
        Dim empid As String
        If memberid = "" Then
            empid = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Else
            empid = memberid
        End If
        Dim sugdesType As String = "CR"
        Dim matdesid As Integer = 0
        Dim sgid As Integer = 0
        Dim itemcount As Integer = 0
        Dim locationid As String = BelsaVik.Library.LibConfig.LocationID
        Dim userid As Integer = 0
        Dim patronid As String = BelsaVik.Member.Users.UserID
        Dim suggestdate As Integer = 0
        Dim suggesttime As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim acqservertime As String = objClass.GetServerTime
        Dim suggestid As String = objSuggestion._BIBID
        Dim suggestacqid As String = objSuggestion._ACQBIBID
        Dim suggesttypeid As Integer = -1
        Dim req_assign As Boolean = False
        Dim acqdateid As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim arrDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        ' The wait cursor is set before the connection opens. Both the Finally block and the end
        ' of the function restore it.
        Me.Cursor = Cursors.WaitCursor
        Dim ACQYEAR As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim other As Boolean = False
        Dim db As New BelsaVik.Database.DbExecute
        Dim con As New OracleConnection
        If db.OpenConn(con) Then
            Dim cmdO As OracleCommand = con.CreateCommand
            Dim tran As OracleTransaction = con.BeginTransaction
            cmdO.Transaction = tran
            Try
                strSQL = "UPDATE LIB_ACQCMPRESOURCE SET"
                strSQL &= " SGTITLE=:pTitle"
                strSQL &= ",SGAUTHOR=:pAuthor"
                strSQL &= ",SGISBN=:pIsbn"
                strSQL &= ",SGYear=:pYear"
                strSQL &= ",SGEDITION=:pEdition"
                ' MATTYPEID, QUANTITY and PRIOID are written straight into the SQL text, while the
                ' text fields go through bind parameters.
                strSQL &= ",MATTYPEID=" & _book.MATTYPEID
                strSQL &= ",SGPUBLISHER=:pPublisher"
                strSQL &= ",VDID=:pVdid"
                strSQL &= ",SGQUANTITY=" & _book.QUANTITY
                strSQL &= ",LANGCODE=:pLangCode"
                strSQL &= ",PRIOID=" & _book.PRIOID
                strSQL &= ",SGREASON=:pReason"
                strSQL &= ",SUGGESTUSERID=:pPatron"
                strSQL &= ",UNIT=:pUnit"
                strSQL &= " WHERE SGID=:pSgid"
                strSQL &= " and SGTYPE=" & SGTYPE
                cmdO.CommandText = strSQL
                ' BindByName makes Oracle match :pTitle and the other placeholders by name, so the
                ' order of the Parameters.Add calls below does not have to follow the order in the
                ' SQL.
                cmdO.BindByName = True
                ' A Nothing field is sent as an empty string, so the statement always has a value
                ' for every placeholder.
                cmdO.Parameters.Add("pTitle", If(_book.TITLE, ""))
                cmdO.Parameters.Add("pAuthor", If(_book.AUTHOR, ""))
                cmdO.Parameters.Add("pIsbn", If(_book.ISBN, ""))
                cmdO.Parameters.Add("pYear", If(_book.YEAR, ""))
                cmdO.Parameters.Add("pEdition", If(_book.EDITION, ""))
                cmdO.Parameters.Add("pPublisher", If(_book.PUBLISHERID, ""))
                cmdO.Parameters.Add("pVdid", If(_book.VDID, ""))
                cmdO.Parameters.Add("pLangCode", If(_book.LANGCODE, ""))
                cmdO.Parameters.Add("pReason", If(_book.REASON, ""))
                cmdO.Parameters.Add("pPatron", If(_book.PATRONID, ""))
                cmdO.Parameters.Add("pUnit", If(_book.UNIT, ""))
                cmdO.Parameters.Add("pSgid", If(ACQBIBID, ""))
                cmdO.ExecuteNonQuery()
                tran.Commit()

                db.CloseConn(con)
                Return True
            Catch ex As Exception
                ' A failure rolls back the update, so the row keeps all its old values; no column
                ' is half-written.
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn(con)
                Me.Cursor = Cursors.Default
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Function

End Class
