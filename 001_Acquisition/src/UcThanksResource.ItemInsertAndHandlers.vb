Imports OracleClient = Oracle.ManagedDataAccess.Client

Partial Public Class UcThanksResource
    Inherits System.Windows.Forms.UserControl

    Private Function Update_Media(ByVal _book As AcqResourceType.Media) As Boolean
        Dim matid As String = cmbMatType.SelectedValue.ToString
        Dim barcode As String = ""

        Dim officerMemberid As String = ""

        If memberid = "" Then
            officerMemberid = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Else
            officerMemberid = memberid
        End If
        Dim acqtypeid As String = "CR"
        Dim itemstatus As Integer = 0
        Dim newitemflag As Integer = 0
        Dim itemcount As Integer = 0
        Dim locid As String = BelsaVik.Library.LibConfig.LocationID
        Dim acqmotivation As Integer = 0
        Dim officerid As String = BelsaVik.Member.Users.UserID
        Dim processid As Integer = 0
        Dim acqdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim acqtime As String = objClass.GetServerTime
        Dim newbibid As String = objSuggestion._BIBID
        Dim newacqbibid As String = objSuggestion._ACQBIBID
        Dim itemid As Integer = -1
        Dim hasItemid As Boolean = False

        Dim sysdateFULL As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim sysdateYY As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim sysdate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Me.Cursor = Cursors.WaitCursor
        Dim chkupdate As Boolean = False
        Dim db As New BelsaVik.Database.DbExecute
        Dim cn As New OracleClient.OracleConnection '************LIB_ACQITEM
        If db.OpenConn(cn) Then
            Dim cmd As OracleClient.OracleCommand = cn.CreateCommand
            Dim OraTran As OracleClient.OracleTransaction = cn.BeginTransaction()
            cmd.Transaction = OraTran
            Try
                strSQL = "UPDATE LIB_ACQCMPRESOURCE SET"
                strSQL &= " SGTITLE=:pTITLE"
                strSQL &= ",SGAUTHOR=:pAUTHOR"
                strSQL &= ",SGISBN=:pISBN"
                strSQL &= ",SGYear=:pYEAR"
                strSQL &= ",SGEDITION=:pEDITION"
                strSQL &= ",MATTYPEID=" & _book.MATTYPEID
                strSQL &= ",SGPUBLISHER=:pPUBLISHERID"
                strSQL &= ",VDID=:pVDID"
                strSQL &= ",SGQUANTITY=" & _book.QUANTITY
                strSQL &= ",LANGCODE=:pLANGCODE"
                strSQL &= ",PRIOID=" & _book.PRIOID
                strSQL &= ",SGREASON=:pREASON"
                strSQL &= ",SUGGESTUSERID=:pPATRONID"

                strSQL &= ",UNIT=:pUNIT"
                strSQL &= ",MEDIATYPE=" & _book.MEDIATYPE
                strSQL &= ",SYSTEMREQUIRE=:pSYSTEMREQUIRE"

                strSQL &= " WHERE SGID=:pSGID"
                strSQL &= " and SGTYPE=" & SGTYPE
                cmd.CommandText = strSQL
                cmd.BindByName = True
                cmd.Parameters.Add("pTITLE", _book.TITLE)
                cmd.Parameters.Add("pAUTHOR", _book.AUTHOR)
                cmd.Parameters.Add("pISBN", _book.ISBN)
                cmd.Parameters.Add("pYEAR", _book.YEAR)
                cmd.Parameters.Add("pEDITION", _book.EDITION)
                cmd.Parameters.Add("pPUBLISHERID", _book.PUBLISHERID)
                cmd.Parameters.Add("pVDID", _book.VDID)
                cmd.Parameters.Add("pLANGCODE", _book.LANGCODE)
                cmd.Parameters.Add("pREASON", _book.REASON)
                cmd.Parameters.Add("pPATRONID", _book.PATRONID)
                cmd.Parameters.Add("pUNIT", _book.UNIT)
                cmd.Parameters.Add("pSYSTEMREQUIRE", _book.SYSTEMREQUIRE)
                cmd.Parameters.Add("pSGID", ACQBIBID)
                cmd.ExecuteNonQuery()

                OraTran.Commit()
                db.CloseConn(cn)

                Return True
            Catch ex As Exception
                OraTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn(cn)
                Me.Cursor = Cursors.Default
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' ใช้เคลียร์ UserControl ที่โหลดค้างอยู่เดิมออก เมื่อมีการเปลี่ยน cmbMatTypeIDแล้วให้ load เป็น UserControl ใหม่ขึ้นมา
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                Try
                    pnlDetail.Controls.Clear()
                    If objBook Is Nothing = False Then
                        objBook.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objBook = New UcCMPBook("edit")
                        Case GlobalVar.EditMode.[New]
                            objBook = New UcCMPBook("new")
                        Case GlobalVar.EditMode.View
                            objBook = New UcCMPBook("view")
                    End Select
                    pnlDetail.Size = objBook.Size
                    pnlDetail.Controls.Add(objBook)
                    objBook.Dock = System.Windows.Forms.DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 4
                Try
                    pnlDetail.Controls.Clear()
                    If objMap Is Nothing = False Then
                        objMap.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objMap = New UcCMPMap("edit")
                        Case GlobalVar.EditMode.[New]
                            objMap = New UcCMPMap("new")
                        Case GlobalVar.EditMode.View
                            objMap = New UcCMPMap("view")
                    End Select
                    pnlDetail.Size = objMap.Size
                    pnlDetail.Controls.Add(objMap)
                    objMap.Dock = System.Windows.Forms.DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 3, 5, 6, 7
                Try
                    pnlDetail.Controls.Clear()
                    If objMedia Is Nothing = False Then
                        objMedia.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objMedia = New UcCMPMedia("edit")
                        Case GlobalVar.EditMode.[New]
                            objMedia = New UcCMPMedia("new")
                        Case GlobalVar.EditMode.View
                            objMedia = New UcCMPMedia("view")
                    End Select
                    pnlDetail.Size = objMedia.Size
                    pnlDetail.Controls.Add(objMedia)
                    objMedia.Dock = System.Windows.Forms.DockStyle.Fill

                Catch ex As Exception

                End Try

        End Select
    End Sub

    Private Function Insert_AcqItem() As Boolean
        Dim itemid As Integer = -1
        Dim hasItemid As Boolean = False
        Dim sysdateFULL As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim sysdateYY As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim sysdate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Dim newbibid As String = ""
        Dim newacqbibid As String = ""
        Dim matid As String = ""
        Dim code As String = ""
        Dim processid As Integer = 2
        Dim acqitemid As String = ""
        Dim title As String = ""
        Dim author As String = ""
        Dim isbn As String = ""
        Dim year As String = ""
        Dim edit As String = ""
        Dim publisher As String = ""
        Dim langcode As String = ""
        Dim callno As String = ""
        Dim prioid As String = ""
        Dim suggestuserid As String = ""
        Dim unit As String = ""
        Dim suppliername As String = "THK"
        Dim sgid As String = ""
        Dim discountrate As Integer = 0
        Dim copynumber As Integer = 0
        Dim sgprice As String = ""
        Dim locid As String = BelsaVik.Library.LibConfig.LocationID
        Dim price As Integer = 0
        Dim officerid As String = BelsaVik.Member.Users.UserID
        Dim itemstatus As Integer = 8
        Dim acqdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim acqtime As String = objClass.GetServerTime
        Dim amount As Integer = 0
        Dim acqbibid As String = ""
        Dim bibrepeat As String = ""
        Dim repeatnote As String = ""
        Dim reason As String = ""
        Dim Netprice As String = ""
        Dim discount As String = ""
        Dim cmpsgid As String = ""
        Dim indexBibids As New List(Of String)

        Dim cn As New OracleClient.OracleConnection '************LIB_ACQITEM
        Dim db As New BelsaVik.Database.DbExecute
        If db.OpenConn(cn) Then
            Dim cmd As OracleClient.OracleCommand = cn.CreateCommand
            Dim dr As OracleClient.OracleDataReader

            Dim OraTran As OracleClient.OracleTransaction = cn.BeginTransaction()
            cmd.Transaction = OraTran
            Try
                Dim dtQTY As New DataTable

                strSQL = "select * from lib_acqcmpresource where sgid in (" & strCMPLIST & ")"
                Dim da As New OracleClient.OracleDataAdapter(strSQL, db.Conn)
                da.Fill(dtQTY)

                If dtQTY.Rows.Count > 0 Then
                    For ix As Integer = 0 To dtQTY.Rows.Count - 1
                        ''ข้อมูลแนะนำ
                        cmpsgid = dtQTY.Rows(ix).Item("sgid").ToString()
                        amount = CInt(dtQTY.Rows(ix).Item("SGQUANTITY").ToString())
                        matid = dtQTY.Rows(ix).Item("MATTYPEID").ToString()
                        title = dtQTY.Rows(ix).Item("SGTITLE").ToString()
                        author = dtQTY.Rows(ix).Item("SGAUTHOR").ToString()
                        isbn = dtQTY.Rows(ix).Item("SGISBN").ToString()
                        year = dtQTY.Rows(ix).Item("SGYEAR").ToString()
                        edit = dtQTY.Rows(ix).Item("SGEDITION").ToString()
                        'นำไปตรวจสอบทรัพยากรซ้ำอีกครั้ง trnAcqSuggestion
                        objSuggestion.CheckRepeat(objClass.ReTextToInsert(title), objClass.ReTextToInsert(author), objClass.ReTextToInsert(isbn), year, objClass.ReTextToInsert(edit), "")
                        newbibid = objSuggestion._BIBID
                        newacqbibid = objSuggestion._ACQBIBID

                        publisher = dtQTY.Rows(ix).Item("SGPUBLISHER").ToString()
                        langcode = dtQTY.Rows(ix).Item("LANGCODE").ToString()
                        If langcode = "" Then
                            langcode = "tha"
                        End If
                        callno = ""
                        prioid = dtQTY.Rows(ix).Item("PRIOID").ToString()
                        suggestuserid = dtQTY.Rows(ix).Item("SUGGESTUSERID").ToString()
                        sgid = dtQTY.Rows(ix).Item("SGID").ToString()
                        sgprice = dtQTY.Rows(ix).Item("SGPRICE").ToString()
                        unit = dtQTY.Rows(ix).Item("UNIT").ToString()
                        bibrepeat = dtQTY.Rows(ix).Item("SGREPEATFLAG").ToString()
                        repeatnote = dtQTY.Rows(ix).Item("SGREPEATNOTE").ToString()
                        reason = dtQTY.Rows(ix).Item("SGREASON").ToString()
                        Netprice = sgprice ''(ราคาเท่ากัน)
                        If newacqbibid = "" Then
                            strSQL = "INSERT INTO LIB_ACQBIB(TITLE,AUTHOR,ISBN,Year,EDITION,MATTYPEID,PUBLISHERID,BIBID"
                            strSQL &= ",NEWBIBFLAG,LANGCODE,PRIOID,REASON,PATRONID"
                            strSQL &= ",REPEATFLAG,REPEATNOTE)"
                            strSQL &= " VALUES("
                            strSQL &= "'" & objClass.ReTextToInsert(title) & "'"
                            strSQL &= ",'" & objClass.ReTextToInsert(author) & "'"
                            strSQL &= ",'" & objClass.ReTextToInsert(isbn) & "'"
                            strSQL &= ",'" & objClass.ReTextToInsert(year) & "'"
                            strSQL &= ",'" & objClass.ReTextToInsert(edit) & "'"
                            strSQL &= ",:pMATTYPEID"
                            strSQL &= ",:pPUBLISHERID"
                            strSQL &= ",:pBIBID"
                            If newbibid <> "" Then
                                strSQL &= ",1"
                            Else
                                strSQL &= ",0"
                            End If
                            strSQL &= ",:pLANGCODE"
                            strSQL &= ",:pPRIOID"
                            strSQL &= ",'" & objClass.ReTextToInsert(reason) & "'"
                            strSQL &= ",:pPATRONID"

                            If objSuggestion._isRepeat = True Then
                                strSQL &= ",1"
                            Else
                                strSQL &= ",0"
                            End If
                            strSQL &= ",:pREPEATNOTE"

                            strSQL &= ")"
                            strSQL &= " RETURNING ACQBIBID INTO :pNEWACQBIBID"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add("pMATTYPEID", matid)
                            cmd.Parameters.Add("pPUBLISHERID", publisher)
                            cmd.Parameters.Add("pBIBID", newbibid)
                            cmd.Parameters.Add("pLANGCODE", langcode)
                            cmd.Parameters.Add("pPRIOID", prioid)
                            cmd.Parameters.Add("pPATRONID", suggestuserid)
                            cmd.Parameters.Add("pREPEATNOTE", objSuggestion._RepeatNote)
                            Dim pNewAcqBib As New OracleClient.OracleParameter("pNEWACQBIBID", OracleClient.OracleDbType.Varchar2, 64)
                            pNewAcqBib.Direction = System.Data.ParameterDirection.Output
                            cmd.Parameters.Add(pNewAcqBib)
                            cmd.ExecuteNonQuery()
                            ' ต้องใช้ newacqbibid จาก LIB_ACQBIB
                            acqbibid = pNewAcqBib.Value.ToString
                            cmd.Parameters.Clear()
                        Else
                            acqbibid = newacqbibid
                        End If

                        For iy As Integer = 0 To amount - 1
                            strSQL = "INSERT INTO LIB_ACQITEM(ACQBIBID,PRICE,NETPRICE,DISCOUNT,LOCATIONID,PROCESSID,ACQTYPEID,PATRONID"
                            If unit <> "" Then
                                strSQL &= ",UNIT"
                            End If
                            strSQL &= ",ORIGIN"
                            strSQL &= ")"
                            strSQL &= " VALUES("
                            cmd.Parameters.Clear()
                            strSQL &= ":pACQBIBID"
                            cmd.Parameters.Add("pACQBIBID", acqbibid)
                            If sgprice <> "" Then
                                strSQL &= ",:pPRICE"
                                cmd.Parameters.Add("pPRICE", sgprice)
                            Else
                                strSQL &= ",0"
                            End If
                            If Netprice <> "" Then
                                strSQL &= ",:pNETPRICE"
                                cmd.Parameters.Add("pNETPRICE", Netprice)
                            Else
                                strSQL &= ",0"
                            End If
                            If discount <> "" Then
                                strSQL &= "," & discount
                            Else
                                strSQL &= ",0"
                            End If
                            strSQL &= "," & locid
                            strSQL &= "," & processid & ",0"
                            strSQL &= " ,:pPATRONID"
                            cmd.Parameters.Add("pPATRONID", suggestuserid)
                            If unit <> "" Then
                                strSQL &= ",:pUNIT"
                                cmd.Parameters.Add("pUNIT", unit)
                            End If
                            strSQL &= ",'" & suppliername & "'"
                            strSQL &= ")"
                            strSQL &= " RETURNING ACQITEMID INTO :pNEWACQITEMID"
                            Dim pNewAcqItem As New OracleClient.OracleParameter("pNEWACQITEMID", OracleClient.OracleDbType.Varchar2, 64)
                            pNewAcqItem.Direction = System.Data.ParameterDirection.Output
                            cmd.Parameters.Add(pNewAcqItem)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                            acqitemid = pNewAcqItem.Value.ToString
                            cmd.Parameters.Clear()

                            'บันทึก ประวัติ
                            strSQL = objResource.Insert_ResourceHistory(acqitemid, itemstatus, cmpsgid)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()

                            Dim BARCODE As String = ""
                            Dim newcallno As String = ""
                            'check ด้วย and add item ด้วย
                            If objItem.addItem(acqitemid, newbibid, BARCODE, newcallno, cmd, hasItemid, sysdateFULL, sysdateYY, sysdate(0), sysdate(1), langcode, "") = True Then
                                strSQL = "update lib_acqitem set itemid=:pITEMID"
                                strSQL &= " ,ITEMSTATUS=15"
                                strSQL &= " ,PROCESSID=801"
                                strSQL &= " where acqitemid=:pACQITEMID"
                                cmd.CommandText = strSQL
                                cmd.Parameters.Clear()
                                cmd.Parameters.Add("pITEMID", BARCODE)
                                cmd.Parameters.Add("pACQITEMID", acqitemid)
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                                strSQL = "update lib_acqbib set bibid=:pBIBID"

                                If objSuggestion._isRepeat = True Then
                                    strSQL &= " ,REPEATFLAG= 1"
                                Else
                                    strSQL &= ",REPEATFLAG=0"
                                End If
                                strSQL &= " ,REPEATNOTE=:pREPEATNOTE"

                                strSQL &= " where acqbibid=:pACQBIBID"
                                cmd.CommandText = strSQL
                                cmd.Parameters.Clear()
                                cmd.Parameters.Add("pBIBID", newbibid)
                                cmd.Parameters.Add("pREPEATNOTE", objSuggestion._RepeatNote)
                                cmd.Parameters.Add("pACQBIBID", acqbibid)
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()

                            End If
                        Next
                        If Not indexBibids.Contains(newbibid) Then indexBibids.Add(newbibid)
                    Next

                End If

                OraTran.Commit()
                db.CloseConn(cn)


                For Each idxBibid As String In indexBibids
                    objItem.Add_Index(idxBibid)
                Next
                Return True
            Catch ex As Exception
                OraTran.Rollback()

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 11, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn(cn)
            End Try
        End If
    End Function

    Private Sub tsbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click
        Dim frm As New DlgAddCompliment(DlgAddCompliment.CMPTYPE.thk)
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then
            Query_CMP(status, SGTYPE, "", "9999", "9999", 999, "")
            Load_ComplimentItem(pageNo)
        End If
    End Sub

    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        If dgvSuggestion.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked Then
                    For ix As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(ix).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For ix As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(ix).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub
    Private Sub dgvSuggestion_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvSuggestion.CellFormatting
        Dim p As Point = Me.PointToClient(MousePosition)

        If dgvSuggestion.Columns(e.ColumnIndex).Name = "ColPic" Then
            If dgvSuggestion.Rows(e.RowIndex).Cells("ColComplete").Value.ToString = "No" Then
                ToolTip1.Show("ข้อมูลทรัพยากรไม่สมบูรณ์" & vbNewLine & dgvSuggestion.Rows(e.RowIndex).Cells("ColCompleteComment").Value.ToString, Me, p, 1000)
            ElseIf dgvSuggestion.Rows(e.RowIndex).Cells("ColComplete").Value.ToString = "Yes" Then
                ToolTip1.Show("ข้อมูลทรัพยากรสมบูรณ์" & vbNewLine & dgvSuggestion.Rows(e.RowIndex).Cells("ColCompleteComment").Value.ToString, Me, p, 1000)
            End If
        End If
    End Sub

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.Click
        Dim pt As Point = dgvSuggestion.PointToClient(Control.MousePosition)
        If dgvSuggestion.RowCount > 0 AndAlso dgvSuggestion.HitTest(pt.X, pt.Y).Type = DataGridViewHitTestType.Cell Then
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = (False)
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    Private Sub btnCompliment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTHK.Click
        If Select_ACQITEMIDList() = True Then
            Me.Cursor = Cursors.WaitCursor
            Dim frm As New FrmCreateThanksDoc(SGIDList, List, dgvSuggestion.CurrentRow.Cells("ColPUBLISHERID").Value.ToString) '*** ใบขอบคุณต้องนำค่ายสือ่มาแสดง ***
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Query_CMP(status, SGTYPE, "", "9999", "9999", 999, "")
                Load_ComplimentItem(pageNo)
            End If
            Me.Cursor = Cursors.Default
        End If

    End Sub
    Private Sub ckbVendor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbVendor.Click
        If dgvSuggestion.RowCount > 0 Then
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To dgvSuggestion.RowCount - 1
                If CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                    SelectDoner = dgvSuggestion.Rows(i).Cells("ColPUBLISHERID").Value.ToString()
                    Exit For
                End If
            Next
            If ckbVendor.Checked Then
                For ix As Integer = 0 To dgvSuggestion.RowCount - 1
                    If dgvSuggestion.Rows(ix).Cells("ColPUBLISHERID").Value.ToString = SelectDoner Then
                        dgvSuggestion.Rows(ix).Cells(0).Value = True
                        Application.DoEvents()
                    End If
                Next
            End If
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub lblSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSplit.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            If editmode Then
                If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "คุณยังไม่ได้บันทึกการแก้ไขข้อมูล ต้องการกลับไปบันทึกก่อนหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Me.Cursor = Cursors.Default
                ClearControl(GlobalVar.EditMode.Edit)

                If SplitContainer1.Panel2Collapsed = False Then
                    SplitContainer1.Panel2Collapsed = True
                    lblSplit.ImageIndex = 1
                Else
                    SplitContainer1.Panel2Collapsed = False
                    lblSplit.ImageIndex = 0
                End If
                editmode = False
            Else
                ClearControl(GlobalVar.EditMode.View)
                If SplitContainer1.Panel2Collapsed = False Then
                    SplitContainer1.Panel2Collapsed = True
                    lblSplit.ImageIndex = 1
                Else
                    SplitContainer1.Panel2Collapsed = False
                    lblSplit.ImageIndex = 0
                End If
            End If
            Load_Detail()
            Me.Cursor = Cursors.Default
        Catch ex As Exception

        End Try

    End Sub

End Class
