' Handles the grid and detail panel of the compliment resource screen against an Oracle database.
' Select_ACQITEMIDList checks the ticked rows of dgvSuggestion and requires them to share one
' publisher ID, then stores their ACQBIBID values in List and in the comma-joined SGIDList.
' Del_ACQITEM changes the process ID of the grid's current item and logs a history row in one
' transaction. Load_Detail reads one record through objCompliment and copies it into the header
' text boxes and into the book, map or media control in pnlDetail, chosen by cmbMatType.
' Update_Book and Update_Media write edited values back to LIB_ACQCMPRESOURCE, keyed by the shared
' ACQBIBID and SGType fields, and every statement is built in the shared strSQL field.
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcComplimentResource
    Inherits System.Windows.Forms.UserControl

    'รหัสทรัพยากร

    'ชื่อฟิล กับ ชื่อตาราง 

    'เลขทะเบียนสมาชิก

    'ประเภทที่ประกาศอภินันทนาการ

    Private Function Del_ACQITEM() As Boolean

        Dim LIBID As String = BelsaVik.Member.Users.UserID
        ' PROCESSID is the value handed to Insert_ResourceHistory below, and is separate from the
        ' PROCESSID value that the UPDATE writes into LIB_ACQITEM.
        Dim PROCESSID As Integer = 4
        Dim Adddate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim Addtime As String = objClass.GetServerTime
        Dim ErrorMsg As String = ""
        Dim ErrorNumber As String = ""
        Dim ErrorSource As String = ""

        ' Returns False at once if the connection cannot be opened, so in that case no transaction
        ' exists and nothing is written.
        Dim db As New BelsaVik.Database.DbExecute
        Dim connet As New OracleConnection
        If db.OpenConn(connet) = False Then Return False
        Dim func As OracleCommand = connet.CreateCommand
        ' The status update and the history insert share this transaction, so either both are
        ' committed or, on any exception, both are rolled back.
        Dim trans As OracleTransaction = connet.BeginTransaction
        func.Transaction = trans
        Try
            strSQL = "UPDATE LIB_ACQITEM "
            strSQL &= " SET  PROCESSID=100"
            ' The item comes from the grid's current row, not from the ticked rows. If there is no
            ' current row, the exception is caught below and the method returns False.
            strSQL &= " WHERE ACQITEMID=" & (dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString)
            func.CommandText = strSQL
            func.ExecuteNonQuery()

            ' Insert_ResourceHistory only returns SQL text here. That text runs on the same
            ' command and transaction, after the update.
            strSQL = objResource.Insert_ResourceHistory(dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString, PROCESSID, "")
            func.CommandText = strSQL
            func.ExecuteNonQuery()
            trans.Commit()
            Return True
        Catch ex As Exception
            ' Errors are not shown to the user; the caller only sees False.
            trans.Rollback()
            Return False
        Finally
            ' The connection is closed on every path that got past OpenConn, including after a
            ' commit.
            db.CloseConn(connet)
        End Try
    End Function

    ''' <summary>
    ''' Validates the ticked rows of dgvSuggestion and, on success, fills List with their ACQBIBID
    ''' values and SGIDList with the same values joined by commas. It shows a warning and returns
    ''' False when nothing usable is ticked or the ticks span more than one publisher.
    ''' </summary>
    Private Function Select_ACQITEMIDList() As Boolean
        Dim Publisher As String
        Dim tmpPub As String
        Dim Count As Integer

        ' List is replaced on every call, so IDs from an earlier call never carry over. After a
        ' failed check it may hold only part of the ticked IDs.
        List = New ArrayList
        tmpPub = ""
        Publisher = ""
        Count = 0

        For Each row As DataGridViewRow In dgvSuggestion.Rows
            ' Publisher is set only while it is still empty, so it ends as the first non-empty
            ' publisher ID among the ticked rows. A ticked row with an empty ID leaves it empty,
            ' and the next ticked row is tried. Example: ticked rows with IDs "", "7" and "9" give
            ' Count 2 and Publisher "7".
            If CBool(row.Cells(0).Value) = True And Publisher = "" Then
                Count += 1
                'set ค่า Publisher เปรียบเทียบ ถ้ามาตัวถัดไปไม่ตรง อาจเป็น vendor ของอภินันภาพไม่ตรงกัน
                Publisher = row.Cells("ColPUBLISHERID").Value.ToString
                tmpPub = row.Cells("ColPUBLISHERID").Value.ToString
            End If

            ' With ckbVendor ticked and a real publisher found, each row reached from then on that
            ' has the same publisher ID is ticked too. The second loop then picks those rows up.
            If ckbVendor.Checked = True And Publisher <> "0" And Publisher <> "" Then
                If row.Cells("ColPUBLISHERID").Value.ToString = Publisher Then
                    row.Cells(0).Value = True
                End If
            End If
        Next

        ' Count stays 0 only when no row was ticked at all.
        If Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรทีต้องการจัดทำหนังสือขอรับอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return False
        ElseIf Publisher = "" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ระบุแหล่งอภินันทนาการของทรัพยากรที่เลือก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            ckbAll.Checked = False
            For Each row As DataGridViewRow In dgvSuggestion.Rows
                row.Cells("ColCheck").Value = False
            Next
            Return False
        ElseIf Publisher = "0" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ระบุแหล่งอภินันทนาการของทรัพยากรที่เลือก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            ckbAll.Checked = False
            For Each row As DataGridViewRow In dgvSuggestion.Rows
                row.Cells("ColCheck").Value = False
            Next
            Return False
        End If

        Dim acqItemIDs As String = ""
        Dim dt As New DataTable

        ' Second pass: collects the ACQBIBID of each ticked row and compares its publisher with
        ' Publisher. tmpPub keeps the last ticked row's ID, so an unticked row repeats the
        ' previous comparison instead of testing its own value.
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells(0).Value) Then
                List.Add(row.Cells("ColACQBIBID").Value.ToString)
                tmpPub = row.Cells("ColPUBLISHERID").Value.ToString
            End If

            ' The first mismatch clears all ticks and returns, leaving SGIDList as it was before
            ' this call.
            If Publisher <> tmpPub Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ทรัพยากรที่เลือกต้องเป็นแหล่งอภินันทนาการเดียวกัน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                ckbAll.Checked = False
                For Each row1 As DataGridViewRow In dgvSuggestion.Rows
                    row1.Cells("ColCheck").Value = False
                Next
                Return False
            End If
        Next
        ' Joins the IDs with a trailing comma and then cuts off the last character: List {"12",
        ' "15"} gives "12,15," and then "12,15". List cannot be empty here, since Count > 0 means
        ' at least one ticked row was seen and added.
        SGIDList = ""
        For Each Item As String In List
            SGIDList &= Item.ToString & ","
        Next
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
        Return True
    End Function

    ''' <summary>
    ''' Loads the record identified by status, SGType and ACQBIBID and shows it. Any exception,
    ''' including a failed cast of the hosted control, ends the load with a coded error message.
    ''' </summary>
    Private Sub Load_Detail()

        Try
            Dim dt As New DataTable
            ' The query is keyed by the status, SGType and ACQBIBID fields, so these must be set
            ' before this method is called.
            dt = objCompliment.QueryCompliment(status, SGType, ACQBIBID, "9999", "9999", 999, "")

            ' With no data, every field keeps what it showed before.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Each row overwrites the same controls, so when the query returns several rows, the
            ' last one is what stays on screen.
            For i As Integer = 0 To (dt.Rows.Count - 1)
                ' The approver name and the email are both looked up from the same SUGGESTUSERID.
                txtApprover.Text = objClass.GetUserNameByMemberid(dt.Rows(i)("SUGGESTUSERID").ToString)
                txtEmail.Text = objClass.GetUserEmailbyMemberid(dt.Rows(i)("SUGGESTUSERID").ToString)
                txtSuggestDate.Text = objClass.ConvertLongDate(dt.Rows(i)("SGDATE").ToString)

                ' cmbMatType decides which detail control is filled. A value other than 1, 3, 4,
                ' 5, 6 or 7 fills only the header fields above.
                Select Case cmbMatType.SelectedValue.ToString
                    Case "1" 'หนังสือ

                        ' The book case creates no control. It fills whatever UserControl already
                        ' sits in pnlDetail, and DirectCast throws if that control is not a
                        ' UcCMPBook.
                        For Each ctrl As Control In pnlDetail.Controls
                            If TypeOf ctrl Is UserControl Then
                                Dim obj As UcCMPBook = DirectCast(ctrl, UserControl)
                                obj.txtBookTitle.Text = dt.Rows(i)("sgTITLE").ToString
                                obj.txtAuthor.Text = dt.Rows(i)("sgAUTHOR").ToString
                                obj.txtISBN.Text = dt.Rows(i)("sgISBN").ToString
                                obj.txtEdition.Text = dt.Rows(i)("sgEDITION").ToString
                                obj.txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                obj.txtYear.Text = dt.Rows(i)("sgYEAR").ToString
                                ' An empty donor ID selects the combo item whose value is 9999
                                ' instead of keeping the previous selection; the publisher combo
                                ' below follows the same rule.
                                If dt.Rows(i)("vdid").ToString = "" Then
                                    SelectValue(obj.cmbDoner, "9999")
                                Else
                                    SelectValue(obj.cmbDoner, dt.Rows(i)("vdid").ToString)
                                End If

                                If dt.Rows(i)("SGPUBLISHER").ToString = "" Then
                                    SelectValue(obj.cmbPublisher, "9999")
                                Else
                                    SelectValue(obj.cmbPublisher, dt.Rows(i)("SGPUBLISHER").ToString)
                                End If

                                ' Language and priority are selected as given, with no special
                                ' case for empty values.
                                SelectValue(obj.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                SelectValue(obj.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                obj.txtQuantity.Text = dt.Rows(i)("sgquantity").ToString
                                obj.txtReason.Text = dt.Rows(i)("sgREASON").ToString
                            End If
                        Next
                    Case "4"  'แผนที่
                        ' Outside edit mode, the panel is emptied and a fresh map control in
                        ' "view" mode is built, after disposing the one previously held in objMap.
                        ' In edit mode, the control already in the panel is reused.
                        If editmode = False Then
                            Try
                                pnlDetail.Controls.Clear()
                                If objMap IsNot Nothing Then
                                    objMap.Dispose()
                                End If
                                objMap = New UcCMPMap("view")
                                pnlDetail.Size = objMap.Size
                                pnlDetail.Controls.Add(objMap)
                                objMap.Dock = DockStyle.Fill
                            Catch ex As Exception

                            End Try
                        End If


                        ' Map records carry two more fields than books, systemrequire and
                        ' mediatype.
                        For Each ctrl As Control In pnlDetail.Controls
                            If TypeOf ctrl Is UserControl Then
                                ' Inside this loop, the name objMap refers to this local, the
                                ' control found in the panel, not to the field assigned above.
                                Dim objMap As UcCMPMap = DirectCast(ctrl, UserControl)

                                objMap.txtBookTitle.Text = dt.Rows(i)("sgTITLE").ToString
                                objMap.txtAuthor.Text = dt.Rows(i)("sgAUTHOR").ToString
                                objMap.txtISBN.Text = dt.Rows(i)("sgISBN").ToString
                                objMap.txtEdition.Text = dt.Rows(i)("sgEDITION").ToString
                                objMap.txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                objMap.txtYear.Text = dt.Rows(i)("sgYEAR").ToString

                                If dt.Rows(i)("vdid").ToString = "" Then
                                    SelectValue(objMap.cmbDoner, "9999")
                                Else
                                    SelectValue(objMap.cmbDoner, dt.Rows(i)("vdid").ToString)
                                End If

                                If dt.Rows(i)("SGPUBLISHER").ToString = "" Then
                                    SelectValue(objMap.cmbPublisher, "9999")
                                Else
                                    SelectValue(objMap.cmbPublisher, dt.Rows(i)("SGPUBLISHER").ToString)
                                End If

                                SelectValue(objMap.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                SelectValue(objMap.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                objMap.txtQuantity.Text = dt.Rows(i)("sgquantity").ToString
                                objMap.txtReason.Text = dt.Rows(i)("sgREASON").ToString
                                objMap.txtSystem.Text = dt.Rows(i)("systemrequire").ToString
                                SelectValue(objMap.cmbType, dt.Rows(i)("mediatype").ToString)

                            End If
                        Next
                    ' These four material types share the media control.
                    Case "3", "5", "6", "7"
                        If editmode = False Then
                            Try

                                ' The panel is cleared before the media control is added, so no
                                ' other control stays in the panel.
                                pnlDetail.Controls.Clear()
                                If objMedia IsNot Nothing Then
                                    objMedia.Dispose()
                                End If
                                ' The panel is sized to the new control before the control is
                                ' docked to fill it.
                                objMedia = New UcCMPMedia("view")
                                pnlDetail.Size = objMedia.Size
                                pnlDetail.Controls.Add(objMedia)
                                objMedia.Dock = DockStyle.Fill
                            Catch ex As Exception

                            End Try

                        End If

                        For Each ctrl As Control In pnlDetail.Controls
                            If TypeOf ctrl Is UserControl Then
                                ' As in the book case, DirectCast throws if the hosted control is
                                ' not a UcCMPMedia, and the outer Catch reports it.
                                Dim obj As UcCMPMedia = DirectCast(ctrl, UserControl)
                                obj.txtBookTitle.Text = dt.Rows(i)("sgTITLE").ToString
                                obj.txtAuthor.Text = dt.Rows(i)("sgAUTHOR").ToString
                                obj.txtISBN.Text = dt.Rows(i)("sgISBN").ToString
                                obj.txtEdition.Text = dt.Rows(i)("sgEDITION").ToString
                                obj.txtUnit.Text = dt.Rows(i)("UNIT").ToString
                                obj.txtYear.Text = dt.Rows(i)("sgYEAR").ToString
                                If dt.Rows(i)("vdid").ToString = "" Then
                                    SelectValue(obj.cmbDoner, "9999")
                                Else
                                    SelectValue(obj.cmbDoner, dt.Rows(i)("vdid").ToString)
                                End If
                                If dt.Rows(i)("SGPUBLISHER").ToString = "" Then
                                    SelectValue(obj.cmbPublisher, "9999")
                                Else
                                    SelectValue(obj.cmbPublisher, dt.Rows(i)("SGPUBLISHER").ToString)
                                End If
                                SelectValue(obj.cmbLanguage, dt.Rows(i)("langcode").ToString)
                                SelectValue(obj.cmbPriority, dt.Rows(i)("PRIOID").ToString)
                                obj.txtQuantity.Text = dt.Rows(i)("sgquantity").ToString
                                obj.txtReason.Text = dt.Rows(i)("sgREASON").ToString
                                obj.txtSystem.Text = dt.Rows(i)("systemrequire").ToString
                                SelectValue(obj.cmbType, dt.Rows(i)("mediatype").ToString)
                            End If
                        Next
                End Select

            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the edited book values to the LIB_ACQCMPRESOURCE row whose SGID is ACQBIBID and whose
    ''' SGTYPE is SGType. Returns True after the commit. It yields False on failure, and also when
    ''' the connection does not open, since the Function then ends with Boolean's default value.
    ''' </summary>
    Private Function Update_Book(ByVal _book As AcqResourceType.Book) As Boolean
        Dim matid = cmbMatType.SelectedValue.ToString
        Dim newcallnumber As String = ""
        Dim userid = ""
        If memberid = "" Then
            userid = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Else
            userid = memberid
        End If

        Dim operationid As String = "CR"
        Dim POTYPEID As Integer = 0
        Dim ORDERNO As Integer = 0
        Dim POITEMID As Integer = 0
        Dim LIBID As String = BelsaVik.Library.LibConfig.LocationID '0001
        Dim BIBID As Integer = 0
        Dim USERCODE As String = BelsaVik.Member.Users.UserID
        Dim UserKey As Integer = 0
        Dim AcqDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim AcqTime As String = objClass.GetServerTime
        Dim SYSNO As String = objSuggestion._BIBID
        Dim BibID1 As String = objSuggestion._ACQBIBID
        Dim whatDoing As Integer = -1
        Dim IsImport As Boolean = False
        Dim _AcqNo As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim _AcqNo1 As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", True)
        Dim temp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        ' The wait cursor is reset in the Finally block and again after the If, so it is restored
        ' whether or not the connection opened.
        Cursor = Cursors.WaitCursor

        Dim errTrans As Boolean = False
        Dim db As New BelsaVik.Database.DbExecute
        Dim connet As New OracleConnection

        If db.OpenConn(connet) = True Then
            Dim func As OracleCommand = connet.CreateCommand
            Dim trans As OracleTransaction = connet.BeginTransaction
            func.Transaction = trans
            ' BindByName makes Oracle match parameters to the names in the SQL text; without it
            ' they would be bound by position, in the order they are added.
            func.BindByName = True
            Try
                ' Every value goes in as a bind parameter, so text such as a title containing
                ' quotes needs no escaping.
                strSQL = "UPDATE LIB_ACQCMPRESOURCE SET"
                strSQL &= " SGTITLE=:pTITLE"
                strSQL &= ",SGAUTHOR=:pAUTHOR"
                strSQL &= ",SGISBN=:pISBN"
                strSQL &= ",SGYear=:pYEAR"
                strSQL &= ",SGEDITION=:pEDITION"
                strSQL &= ",MATTYPEID=:pMATTYPEID"
                strSQL &= ",SGPUBLISHER=:pPUBLISHERID"
                strSQL &= ",VDID=:pVDID"
                strSQL &= ",SGQUANTITY=:pQUANTITY"
                strSQL &= ",LANGCODE=:pLANGCODE"
                strSQL &= ",PRIOID=:pPRIOID"
                strSQL &= ",SGREASON=:pREASON"
                strSQL &= ",SUGGESTUSERID=:pPATRONID"
                strSQL &= ",UNIT=:pUNIT"
                strSQL &= " WHERE SGID=:pSGID"
                strSQL &= " and SGTYPE=:pSGTYPE"
                func.CommandText = strSQL
                func.Parameters.Add(New OracleParameter("pTITLE", _book.TITLE))
                func.Parameters.Add(New OracleParameter("pAUTHOR", _book.AUTHOR))
                func.Parameters.Add(New OracleParameter("pISBN", _book.ISBN))
                func.Parameters.Add(New OracleParameter("pYEAR", _book.YEAR))
                func.Parameters.Add(New OracleParameter("pEDITION", _book.EDITION))
                func.Parameters.Add(New OracleParameter("pMATTYPEID", _book.MATTYPEID))
                func.Parameters.Add(New OracleParameter("pPUBLISHERID", _book.PUBLISHERID))
                func.Parameters.Add(New OracleParameter("pVDID", _book.VDID))
                func.Parameters.Add(New OracleParameter("pQUANTITY", _book.QUANTITY))
                func.Parameters.Add(New OracleParameter("pLANGCODE", _book.LANGCODE))
                func.Parameters.Add(New OracleParameter("pPRIOID", _book.PRIOID))
                func.Parameters.Add(New OracleParameter("pREASON", _book.REASON))
                func.Parameters.Add(New OracleParameter("pPATRONID", _book.PATRONID))
                func.Parameters.Add(New OracleParameter("pUNIT", _book.UNIT))
                ' The row key comes from the control's ACQBIBID and SGType fields, not from the
                ' _book argument.
                func.Parameters.Add(New OracleParameter("pSGID", ACQBIBID))
                func.Parameters.Add(New OracleParameter("pSGTYPE", SGType))
                func.ExecuteNonQuery()
                trans.Commit()
                db.CloseConn(connet)
                Return True
            Catch exc As Exception
                ' On failure, the update is rolled back and the user sees code 06.formID.8.1 with
                ' the exception text.
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) + vbCrLf + exc.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn(connet)
                Cursor = Cursors.Default
            End Try
        End If
        Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Does the same update as Update_Book for the map and media forms, and also writes MEDIATYPE
    ''' and SYSTEMREQUIRE.
    ''' </summary>
    Private Function Update_Media(ByVal _book As AcqResourceType.Media) As Boolean
        Dim matid = cmbMatType.SelectedValue.ToString
        Dim newcallnumber As String = ""
        Dim userid = ""
        If memberid = "" Then
            userid = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Else
            userid = memberid
        End If

        Dim operationid As String = "CR"
        Dim POTYPEID As Integer = 0
        Dim ORDERNO As Integer = 0
        Dim POITEMID As Integer = 0
        Dim LIBID As String = BelsaVik.Library.LibConfig.LocationID '0001
        Dim BIBID As Integer = 0
        Dim USERCODE As String = BelsaVik.Member.Users.UserID
        Dim UserKey As Integer = 0
        Dim AcqDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim AcqTime As String = objClass.GetServerTime
        Dim SYSNO As String = objSuggestion._BIBID
        Dim BibID1 As String = objSuggestion._ACQBIBID
        Dim whatDoing As Integer = -1
        Dim IsImport As Boolean = False
        Dim _AcqNo As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim _AcqNo1 As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", True)
        Dim temp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Cursor = Cursors.WaitCursor

        Dim errTrans As Boolean = False
        Dim db As New BelsaVik.Database.DbExecute
        Dim connet As New OracleConnection

        If db.OpenConn(connet) = True Then
            Dim func As OracleCommand = connet.CreateCommand
            Dim trans As OracleTransaction = connet.BeginTransaction
            func.Transaction = trans
            ' As in Update_Book, parameters are bound by name, so their order below does not have
            ' to follow the SQL text.
            func.BindByName = True
            Try
                strSQL = "UPDATE LIB_ACQCMPRESOURCE SET"
                strSQL &= " SGTITLE=:pTITLE"
                strSQL &= ",SGAUTHOR=:pAUTHOR"
                strSQL &= ",SGISBN=:pISBN"
                strSQL &= ",SGYear=:pYEAR"
                strSQL &= ",SGEDITION=:pEDITION"
                strSQL &= ",MATTYPEID=:pMATTYPEID"
                strSQL &= ",SGPUBLISHER=:pPUBLISHERID"
                strSQL &= ",VDID=:pVDID"
                strSQL &= ",SGQUANTITY=:pQUANTITY"
                strSQL &= ",LANGCODE=:pLANGCODE"
                strSQL &= ",PRIOID=:pPRIOID"
                strSQL &= ",SGREASON=:pREASON"
                strSQL &= ",SUGGESTUSERID=:pPATRONID"
                strSQL &= ",UNIT=:pUNIT"
                ' The two extra columns take their values from the Media object's MEDIATYPE and
                ' SYSTEMREQUIRE properties.
                strSQL &= ",MEDIATYPE=:pMEDIATYPE"
                strSQL &= ",SYSTEMREQUIRE=:pSYSTEMREQUIRE"
                strSQL &= " WHERE SGID=:pSGID"
                strSQL &= " and SGTYPE=:pSGTYPE"
                func.CommandText = strSQL
                func.Parameters.Add(New OracleParameter("pTITLE", _book.TITLE))
                func.Parameters.Add(New OracleParameter("pAUTHOR", _book.AUTHOR))
                func.Parameters.Add(New OracleParameter("pISBN", _book.ISBN))
                func.Parameters.Add(New OracleParameter("pYEAR", _book.YEAR))
                func.Parameters.Add(New OracleParameter("pEDITION", _book.EDITION))
                func.Parameters.Add(New OracleParameter("pMATTYPEID", _book.MATTYPEID))
                func.Parameters.Add(New OracleParameter("pPUBLISHERID", _book.PUBLISHERID))
                func.Parameters.Add(New OracleParameter("pVDID", _book.VDID))
                func.Parameters.Add(New OracleParameter("pQUANTITY", _book.QUANTITY))
                func.Parameters.Add(New OracleParameter("pLANGCODE", _book.LANGCODE))
                func.Parameters.Add(New OracleParameter("pPRIOID", _book.PRIOID))
                func.Parameters.Add(New OracleParameter("pREASON", _book.REASON))
                func.Parameters.Add(New OracleParameter("pPATRONID", _book.PATRONID))
                func.Parameters.Add(New OracleParameter("pUNIT", _book.UNIT))
                func.Parameters.Add(New OracleParameter("pMEDIATYPE", _book.MEDIATYPE))
                func.Parameters.Add(New OracleParameter("pSYSTEMREQUIRE", _book.SYSTEMREQUIRE))
                func.Parameters.Add(New OracleParameter("pSGID", ACQBIBID))
                func.Parameters.Add(New OracleParameter("pSGTYPE", SGType))
                func.ExecuteNonQuery()
                trans.Commit()
                db.CloseConn(connet)
                Return True
            Catch exc As Exception
                trans.Rollback()
                ' Failures are reported with code 06.formID.9.1, so they can be told apart from
                ' Update_Book's 8 and Load_Detail's 7.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) + vbCrLf + exc.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn(connet)
                Cursor = Cursors.Default
            End Try
        End If
        Cursor = Cursors.Default
        ' Reached only when OpenConn fails, in which case nothing is written.
        Return False
    End Function

End Class
