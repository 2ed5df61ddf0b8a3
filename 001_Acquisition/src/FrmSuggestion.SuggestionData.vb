' Turns selected suggestions into acquisition records, and lists suggestions in a paged grid.
' Insert_AcqItem reads each suggestion in SGIDList inside one Oracle transaction. For each one it
' reuses or creates a LIB_ACQBIB row, then inserts one LIB_ACQITEM row per suggested copy, along
' with a resource history row and a linked item, and it indexes the collected BibIDs after commit.
' Update_ResourceItem writes a new status to the same SGIDList rows, then refreshes the view by
' calling Query_Suggestion and then Load_Suggestion. Query_Suggestion fills the shared SGDT table
' and rowCount, which Load_Suggestion reads to fill dgvSuggestion one page at a time and to set
' the paging controls.
Imports System.Data
Imports System.Collections.Generic
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports Acquisition.BelsaVikCommon
Imports Oracle.ManagedDataAccess.Client
Partial Public Class FrmSuggestion
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Returns True only after commit and False after a rollback. It also returns False when the
    ''' connection cannot be opened, because a Function that reaches its end without Return gives
    ''' the default Boolean.
    ''' </summary>
    Private Function Insert_AcqItem() As Boolean
        Dim retvalue As Integer = -1
        Dim showmessage As Boolean = False

        ' Three server time strings are taken once before the loop, so every addItem call in this
        ' run receives the same stamp values. Date_Time splits "yyyyMMdd hh24miss" on its space
        ' into the date part (index 0) and the time part (index 1).
        Dim DateTimeStampItem As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim DateRegister As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim Date_Time() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(CType(" ", Char))

        Dim BibID As String = ""
        Dim AcqBibID As String = ""
        Dim mattypeid As String = ""
        Dim upid As String = ""
        Dim defaultAcqtype As Integer = 2
        Dim acqitemid As String = ""
        Dim title As String = ""
        Dim author As String = ""
        Dim isbn As String = ""
        Dim sgyear As String = ""
        Dim sgedition As String = ""
        Dim sgpublisher As String = ""
        Dim langcode As String = ""
        Dim othercode As String = ""
        Dim prioid As String = ""
        Dim sguser As String = ""
        Dim unit As String = ""
        Dim acqstype As String = "SG"
        Dim sgidValue As String = ""
        Dim acqitemFlag As Integer = 0
        Dim acqbibFlag As Integer = 0
        Dim PriceNotVat As String = ""
        ' Starts as the configured location, but each suggestion row overwrites it with its own
        ' locationid before it is bound.
        Dim locationid As String = BelsaVik.Library.LibConfig.LocationID
        Dim TempID As Integer = 0
        Dim UserID As String = BelsaVik.Member.Users.UserID
        Dim itemstatus As Integer = 1
        Dim Acqdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim acqtime As String = objClass.GetServerTime

        Dim sgQuantity As Integer = 0

        Dim newAcqBibID As String = ""
        Dim repeatflag As String = ""
        Dim repeatnote As String = ""
        Dim sgreason As String = ""
        Dim PriceVat As String = ""
        Dim Discount As String = ""
        Dim suggestionID As String = ""

        Dim mediaint As Integer = 0
        Dim sugpatcode As String = ""

        Dim cnAcq As New OracleConnection
        Dim dbAcq As New DbExecute
        Dim com As OracleCommand
        Dim tran As OracleTransaction
        Dim drRegisterItem As OracleDataReader
        Dim itemid As String = ""
        Dim preitemgroupid As String = ""
        Dim indexBibIDs As New List(Of String)
        ' The command and transaction are set up once and shared by every insert and update below,
        ' so all of them commit or roll back together.
        If dbAcq.OpenConn(cnAcq) Then
            com = cnAcq.CreateCommand
            tran = cnAcq.BeginTransaction()
            com.Transaction = tran
            Try
                Dim dtSGID As New DataTable
                ' SGIDList is placed directly inside the IN list, so it must already be a
                ' comma-separated list of suggestion ids.
                strSQL = "select * from lib_acqsuggestion where sgid in (" & SGIDList & ")"
                Dim sda As New OracleDataAdapter(strSQL, cnAcq)
                sda.Fill(dtSGID)
                If dtSGID.Rows.Count > 0 Then
                    For i As Integer = 0 To dtSGID.Rows.Count - 1
                        suggestionID = dtSGID.Rows(i)("sgid").ToString
                        ' An empty or non-numeric SGQUANTITY makes this conversion throw, which
                        ' rolls back every suggestion already handled in this call.
                        sgQuantity = CType(dtSGID.Rows(i)("SGQUANTITY").ToString, Integer)

                        mattypeid = dtSGID.Rows(i)("MATTYPEID").ToString
                        upid = dtSGID.Rows(i)("UPID").ToString
                        title = dtSGID.Rows(i)("SGTITLE").ToString
                        author = dtSGID.Rows(i)("SGAUTHOR").ToString
                        isbn = dtSGID.Rows(i)("SGISBN").ToString
                        locationid = dtSGID.Rows(i)("locationid").ToString
                        sgyear = dtSGID.Rows(i)("SGYEAR").ToString
                        sgedition = dtSGID.Rows(i)("SGEDITION").ToString
                        ' CheckRepeat matches on these fields and the suggestion id; its results
                        ' are read back through _BIBID, _ACQBIBID, _isRepeat and _RepeatNote, both
                        ' here and later for the inserts and updates of this suggestion.
                        objSuggestion.CheckRepeat(objClass.ReTextToInsert(title), objClass.ReTextToInsert(author), objClass.ReTextToInsert(isbn), sgyear, objClass.ReTextToInsert(sgedition), suggestionID)

                        BibID = objSuggestion._BIBID
                        AcqBibID = objSuggestion._ACQBIBID
                        ' Only material types 3 and 6 read MEDIATYPE, with the string converted
                        ' implicitly to Integer. mediaint keeps its last value on other rows but
                        ' is bound only for these two types.
                        If mattypeid = "3" OrElse mattypeid = "6" Then
                            mediaint = dtSGID.Rows(i)("MEDIATYPE").ToString
                        End If

                        sugpatcode = dtSGID.Rows(i)("SYSTEMREQUIRE").ToString
                        sgpublisher = dtSGID.Rows(i)("SGPUBLISHER").ToString
                        langcode = dtSGID.Rows(i)("LANGCODE").ToString
                        ' An empty language falls back to "tha", which is used both in the bib row
                        ' and in addItem.
                        If langcode = "" Then langcode = "tha"
                        othercode = ""
                        prioid = dtSGID.Rows(i)("PRIOID").ToString
                        sguser = objClass.GetMemberidbyUserID(dtSGID.Rows(i)("SUGGESTUSERID").ToString)
                        sgidValue = dtSGID.Rows(i)("SGID").ToString
                        PriceNotVat = dtSGID.Rows(i)("SGPRICE").ToString
                        unit = dtSGID.Rows(i)("UNIT").ToString
                        repeatflag = dtSGID.Rows(i)("SGREPEATFLAG").ToString
                        repeatnote = dtSGID.Rows(i)("SGREPEATNOTE").ToString
                        sgreason = dtSGID.Rows(i)("SGREASON").ToString

                        ' NetPrice is taken equal to the price, so whenever both are nonzero the
                        ' formula gives zero: a price of 250 gives (250 - 250) / 250 * 100,
                        ' formatted "0.00". A zero or empty price skips the division and sets
                        ' Discount to "0".
                        PriceVat = PriceNotVat
                        If PriceNotVat = "" Then PriceNotVat = "0"
                        If PriceVat = "" Then PriceVat = "0"
                        If PriceNotVat <> "0" And PriceVat <> "0" Then
                            Discount = (((CType(PriceNotVat, Double) - CType(PriceVat, Double)) / CType(PriceNotVat, Double)) * 100).ToString("###0.00")
                        Else
                            Discount = "0"
                        End If

                        ' An empty AcqBibID from CheckRepeat means a new LIB_ACQBIB row is
                        ' inserted. Otherwise every copy of this suggestion is attached to the
                        ' existing AcqBibID.
                        If AcqBibID = "" Then
                            com.Parameters.Clear()
                            ' Each optional column is added to the column list and to the VALUES
                            ' list under the same condition, so the two lists stay aligned.
                            ' Changing one condition without the other would shift values into the
                            ' wrong columns.
                            strSQL = "INSERT INTO LIB_ACQBIB(ACQBIBID,TITLE,AUTHOR,ISBN,Year,EDITION,MATTYPEID,PUBLISHERID,BIBID"
                            strSQL &= ",NEWBIBFLAG,LANGCODE,PRIOID,REASON"
                            If mattypeid = "3" OrElse mattypeid = "6" Then
                                strSQL &= ",MEDIATYPE,SYSTEMREQUIRE"
                            End If
                            If sguser <> "" Then
                                strSQL &= ",PATRONID"
                            End If
                            strSQL &= ",REPEATFLAG,REPEATNOTE)"
                            strSQL &= " VALUES("
                            strSQL &= " LIB_ACQBIB_SEQ.nextval"
                            strSQL &= ",:pTitle"
                            com.Parameters.Add(":pTitle", OracleDbType.Varchar2).Value = title
                            strSQL &= ",:pAuthor"
                            com.Parameters.Add(":pAuthor", OracleDbType.Varchar2).Value = author
                            strSQL &= ",:pIsbn"
                            com.Parameters.Add(":pIsbn", OracleDbType.Varchar2).Value = isbn
                            strSQL &= ",:pSgYear"
                            com.Parameters.Add(":pSgYear", OracleDbType.Varchar2).Value = sgyear
                            strSQL &= ",:pEdition"
                            com.Parameters.Add(":pEdition", OracleDbType.Varchar2).Value = sgedition
                            strSQL &= ",:pMatTypeID"
                            com.Parameters.Add(":pMatTypeID", OracleDbType.Varchar2).Value = mattypeid
                            strSQL &= ",:pPublisherID"
                            com.Parameters.Add(":pPublisherID", OracleDbType.Varchar2).Value = sgpublisher
                            strSQL &= ",:pBibID"
                            com.Parameters.Add(":pBibID", OracleDbType.Varchar2).Value = BibID
                            ' This literal fills NEWBIBFLAG: 1 when CheckRepeat returned a BibID,
                            ' 0 when it returned an empty one.
                            If BibID <> "" Then
                                strSQL &= ",1"
                            Else
                                strSQL &= ",0"
                            End If
                            strSQL &= ",:pLangCode"
                            com.Parameters.Add(":pLangCode", OracleDbType.Varchar2).Value = langcode
                            strSQL &= ",:pPrioID"
                            com.Parameters.Add(":pPrioID", OracleDbType.Varchar2).Value = prioid
                            strSQL &= ",:pReason"
                            com.Parameters.Add(":pReason", OracleDbType.Varchar2).Value = sgreason
                            If mattypeid = "3" OrElse mattypeid = "6" Then
                                'mediatype,systemrequire
                                strSQL &= ",:pMediaType"
                                com.Parameters.Add(":pMediaType", OracleDbType.Int32).Value = mediaint
                                strSQL &= ",:pSystemRequire"
                                com.Parameters.Add(":pSystemRequire", OracleDbType.Varchar2).Value = sugpatcode
                            End If
                            If sguser <> "" Then
                                strSQL &= ",:pPatronID"
                                com.Parameters.Add(":pPatronID", OracleDbType.Varchar2).Value = sguser
                            End If
                            ' This literal fills REPEATFLAG from CheckRepeat's _isRepeat result.
                            If objSuggestion._isRepeat = True Then
                                strSQL &= ",1"
                            Else
                                strSQL &= ",0"
                            End If
                            strSQL &= ",:pRepeatNote"
                            com.Parameters.Add(":pRepeatNote", OracleDbType.Varchar2).Value = objSuggestion._RepeatNote
                            ' The key produced by LIB_ACQBIB_SEQ comes back through the :TEMPID
                            ' return parameter and is read after execution into newAcqBibID.
                            strSQL &= ") RETURNING ACQBIBID INTO :TEMPID"
                            com.Parameters.Add(":TEMPID", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                            com.CommandText = strSQL
                            com.ExecuteNonQuery()
                            newAcqBibID = com.Parameters(":TEMPID").Value.ToString
                        Else
                            newAcqBibID = AcqBibID
                        End If

                        ' One LIB_ACQITEM row is made per copy: a quantity of 3 gives three item
                        ' rows sharing newAcqBibID. A quantity of 0 gives no item rows, but the
                        ' bib insert and the index entry still happen.
                        For itemNo As Integer = 0 To sgQuantity - 1
                            com.Parameters.Clear()
                            ' Uses the same aligned column and value building as the bib insert.
                            ' PROCESSID and ACQTYPEID are filled by literals further down.
                            strSQL = "INSERT INTO LIB_ACQITEM(ACQITEMID,ACQBIBID,PRICE,NETPRICE,DISCOUNT,LOCATIONID,PROCESSID,ACQTYPEID"
                            If sguser <> "" Then
                                strSQL &= ",PATRONID"
                            End If
                            If unit <> "" Then
                                strSQL &= ",UNIT"
                            End If
                            strSQL &= ",ORIGIN,ORIGINID"
                            If upid <> "" Then
                                strSQL &= ",UPID"
                            End If
                            strSQL &= ",ISBOOKFAIR)"
                            strSQL &= " VALUES("
                            strSQL &= " LIB_ACQITEM_SEQ.nextval"
                            strSQL &= ",:pAcqBibID"
                            com.Parameters.Add(":pAcqBibID", OracleDbType.Varchar2).Value = newAcqBibID
                            If PriceNotVat <> "" Then
                                strSQL &= ",:pPrice"
                                com.Parameters.Add(":pPrice", OracleDbType.Varchar2).Value = PriceNotVat
                            Else
                                strSQL &= ",0"
                            End If
                            If PriceVat <> "" Then
                                strSQL &= ",:pNetPrice"
                                com.Parameters.Add(":pNetPrice", OracleDbType.Varchar2).Value = PriceVat
                            Else
                                strSQL &= ",0"
                            End If
                            If Discount <> "" Then
                                strSQL &= ",:pDiscount"
                                com.Parameters.Add(":pDiscount", OracleDbType.Varchar2).Value = Discount
                            Else
                                strSQL &= ",0"
                            End If

                            strSQL &= ",:pLocationID"
                            com.Parameters.Add(":pLocationID", OracleDbType.Varchar2).Value = locationid
                            ' The literals fill PROCESSID with defaultAcqtype (2, waiting for
                            ' selection) and ACQTYPEID with 0, in the order of the column list.
                            strSQL &= "," & defaultAcqtype & ",0"
                            If sguser <> "" Then
                                strSQL &= ",:pPatronID"
                                com.Parameters.Add(":pPatronID", OracleDbType.Varchar2).Value = sguser
                            End If
                            If unit <> "" Then
                                strSQL &= ",:pUnit"
                                com.Parameters.Add(":pUnit", OracleDbType.Varchar2).Value = unit
                            End If
                            ' ORIGIN gets the acqstype literal "SG", and ORIGINID gets the
                            ' suggestion id, which ties each item row back to its suggestion.
                            strSQL &= ",'" & acqstype & "'" 'ORIGIN
                            strSQL &= ",:pOriginID" 'ORIGINID
                            com.Parameters.Add(":pOriginID", OracleDbType.Varchar2).Value = suggestionID
                            If upid <> "" Then
                                strSQL &= ",:pUpID"
                                com.Parameters.Add(":pUpID", OracleDbType.Varchar2).Value = upid
                            End If
                            ' The trailing 0 fills ISBOOKFAIR. The new ACQITEMID comes back
                            ' through :TEMPID, as in the bib insert.
                            strSQL &= ",0) RETURNING ACQITEMID INTO :TEMPID"

                            com.Parameters.Add(":TEMPID", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                            com.CommandText = strSQL
                            com.ExecuteNonQuery()
                            acqitemid = com.Parameters(":TEMPID").Value.ToString
                            ' The history statement comes back from Insert_ResourceHistory as SQL
                            ' text and runs on the same transactional command, recording
                            ' itemstatus 1 with the suggestion id.
                            com.Parameters.Clear()

                            strSQL = objResource.Insert_ResourceHistory(acqitemid, itemstatus, suggestionID)
                            com.CommandText = strSQL
                            com.ExecuteNonQuery()

                            'itemid,preitemgroupid
                            itemid = ""
                            ' Both values are reset before each addItem call, so nothing left from
                            ' the previous copy is passed in.
                            preitemgroupid = ""

                            ' addItem receives the shared command. When it returns True, the item
                            ' row gets the itemid and ITEMSTATUS 200, and the bib row gets BibID
                            ' and the repeat data. When it returns False, the item keeps only the
                            ' fields set at insert.
                            If Me.objItem.addItem(acqitemid, BibID, itemid, preitemgroupid, com, showmessage, DateTimeStampItem, DateRegister, Date_Time(0), Date_Time(1), langcode, "") Then
                                com.Parameters.Clear()
                                strSQL = "update lib_acqitem set itemid=:pItemID"
                                com.Parameters.Add(":pItemID", OracleDbType.Varchar2).Value = itemid
                                strSQL &= " ,ITEMSTATUS=200"
                                strSQL &= " where acqitemid=:pAcqItemID"
                                com.Parameters.Add(":pAcqItemID", OracleDbType.Varchar2).Value = acqitemid
                                com.CommandText = strSQL
                                com.ExecuteNonQuery()

                                com.Parameters.Clear()
                                ' This runs once per copy and rewrites the same bib row each time
                                ' with this suggestion's CheckRepeat results.
                                strSQL = "update lib_acqbib set bibid=:pBibID"
                                com.Parameters.Add(":pBibID", OracleDbType.Varchar2).Value = BibID
                                If objSuggestion._isRepeat = True Then
                                    strSQL &= " ,REPEATFLAG= 1"
                                Else
                                    strSQL &= ",REPEATFLAG=0"
                                End If
                                strSQL &= " ,REPEATNOTE=:pRepeatNote"
                                com.Parameters.Add(":pRepeatNote", OracleDbType.Varchar2).Value = objSuggestion._RepeatNote
                                strSQL &= " where acqbibid=:pAcqBibID"
                                com.Parameters.Add(":pAcqBibID", OracleDbType.Varchar2).Value = newAcqBibID
                                com.CommandText = strSQL
                                com.ExecuteNonQuery()
                                com.Parameters.Clear()
                            End If
                        Next
                        ' BibIDs are collected without duplicates, so Add_Index runs once per
                        ' distinct BibID. An empty BibID is added like any other value.
                        If Not indexBibIDs.Contains(BibID) Then indexBibIDs.Add(BibID)
                    Next
                End If
                ' Commit only after every suggestion and every copy succeeds. Add_Index then runs
                ' outside the transaction, once for the BibID of each suggestion
                ' processed.
                tran.Commit()
                dbAcq.CloseConn(cnAcq)
                For Each indexBibID As String In indexBibIDs
                    objItem.Add_Index(indexBibID)
                Next
                Return True
            Catch ex As Exception
                ' Any exception undoes every row inserted in this call. The message shows code
                ' 06.formID.7.1 followed by the exception text.
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                dbAcq.CloseConn(cnAcq)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Writes acqtype as the SGSTATUS of every suggestion in SGIDList in one statement. The form is
    ''' refreshed only when Execute reports success.
    ''' </summary>
    Private Sub Update_ResourceItem(ByVal acqtype As Integer)
        Dim dbAcq As New DbExecute
        Try
            strSQL = "UPDATE LIB_ACQSUGGESTION SET"
            strSQL &= " SGSTATUS=" & acqtype
            ' SGIDList needs the same comma-separated id format as in Insert_AcqItem.
            strSQL &= " WHERE SGID in (" & SGIDList & ")"
            result = dbAcq.Execute(strSQL)
            If result Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Requeries status 1 filtered by the officer's location, then shows page 0. The
                ' query must run first, because Load_Suggestion reads the SGDT and rowCount it
                ' sets.
                Query_Suggestion(1, , , , objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
                Load_Suggestion(0)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            dbAcq.CloseConn(Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shared SGDT and rowCount that Load_Suggestion pages through. Every filter left
    ''' unset is passed as its default, "9999" or an empty string.
    ''' </summary>
    Private Sub Query_Suggestion(ByVal status As Integer, Optional ByVal suggestionID As String = "", Optional ByVal searchtype As Integer = 0, Optional ByVal keyword As String = "", Optional ByVal locationid As String = "9999", Optional ByVal budgetid As String = "9999", Optional ByVal cycle As String = "9999", Optional ByVal patron As String = "9999", Optional ByVal datefrom As String = "", Optional ByVal dateto As String = "", Optional ByVal prio As String = "9999")
        Try
            ' When SGIDFlag is 0 the locationid argument is ignored and "9999" is passed, the same
            ' as its default.
            If SGIDFlag = 0 Then
                SGDT = objResource.QuerySuggestion(status, suggestionID, searchtype, keyword, "9999", budgetid, cycle, patron, datefrom, dateto, prio, _order)
            Else
                SGDT = objResource.QuerySuggestion(status, suggestionID, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio, _order)
            End If

            ' Nothing or an empty result sets rowCount to 0, so Load_Suggestion clears the grid
            ' and the group box shows a count of 0.
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = getMessage("รายการแนะนำทรัพยากรผ่านเว็บไซต์ ({0})", rowCount)
            Else
                ' The added sgrepeat column starts empty and is filled by Load_Suggestion, only
                ' for the rows it displays. It is added only when rows came back.
                SGDT.Columns.Add("sgrepeat", GetType(System.String))

                rowCount = SGDT.Rows.Count
                grbDgv.Text = getMessage("รายการแนะนำทรัพยากรผ่านเว็บไซต์ ({0})", rowCount)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' page is zero-based. pageRow comes from cmbListNum, and pageCount = ceiling(rowCount /
    ''' pageRow): 23 rows at 10 per page give 3 pages.
    ''' </summary>
    Private Sub Load_Suggestion(ByVal page As Integer)
        Try
            pageNo = page
            pageRow = CType(cmbListNum.SelectedItem, Integer)
            pageCount = CType(System.Math.Ceiling(CType(rowCount, Double) / CType(pageRow, Double)), Integer)
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                With SGDT

                    ' Shows a full page when its last index is below rowCount. With 23 rows at 10
                    ' per page, page 1 checks index 19 < 23 and shows rows 10 to 19. Page 2 checks
                    ' 29, so it falls to the else branch and shows rows 20 to 22.
                    If ((pageRow * (pageNo + 1)) - 1) < rowCount Then
                        For i As Integer = (pageRow * pageNo) To ((pageRow * (pageNo + 1)) - 1)
                            ' Flag values other than "0" and "1" leave sgrepeat unset, so the cell
                            ' shows empty. The label is written into SGDT itself, so it stays
                            ' there for later page loads.
                            If .Rows(i)("sgrepeatflag").ToString = "0" Then
                                .Rows(i)("sgrepeat") = getMessage("ไม่ซ้ำ")
                            ElseIf .Rows(i)("sgrepeatflag").ToString = "1" Then
                                .Rows(i)("sgrepeat") = getMessage("ซ้ำ")
                            End If
                            ' Empty prices are replaced with "0" in SGDT so the Double conversion
                            ' below succeeds. A price of 1234.5 displays as "1,234.50".
                            If .Rows(i)("sgprice").ToString = "" Then
                                .Rows(i)("sgprice") = "0"
                            End If
                            ' The first cell is the unchecked selection value. The second is the
                            ' 1-based number across all pages, so index 20 on page 2 shows 21. The
                            ' cell order must match dgvSuggestion's column order.
                            dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString,
                                 .Rows(i)("PRIONAME").ToString, .Rows(i)("sgid").ToString,
                                .Rows(i)("complete"), .Rows(i)("sgrepeat").ToString, .Rows(i)("ToolTip").ToString, .Rows(i)("CompleteComment").ToString, .Rows(i)("sglist").ToString,
                              .Rows(i)("sgISBN").ToString, .Rows(i)("PUBLISHER").ToString, .Rows(i)("sgyear").ToString, .Rows(i)("sgedition").ToString, .Rows(i)("sgquantity").ToString, CType(.Rows(i)("sgprice").ToString, Double).ToString("#,##0.00"),
                                .Rows(i)("unitname").ToString, .Rows(i)("upid").ToString, .Rows(i)("SUGGESTUSERID").ToString, .Rows(i)("langcode").ToString, .Rows(i)("usersuggest").ToString)
                        Next
                    Else
                        ' A partial last page runs from the page start to the final row, applying
                        ' the same label, price and cell rules as a full page.
                        For i As Integer = (pageRow * pageNo) To (rowCount - 1)
                            If .Rows(i)("sgrepeatflag").ToString = "0" Then
                                .Rows(i)("sgrepeat") = getMessage("ไม่ซ้ำ")
                            ElseIf .Rows(i)("sgrepeatflag").ToString = "1" Then
                                .Rows(i)("sgrepeat") = getMessage("ซ้ำ")
                            End If
                            If .Rows(i)("sgprice").ToString = "" Then
                                .Rows(i)("sgprice") = "0"
                            End If
                            dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString,
                                  .Rows(i)("PRIONAME").ToString, .Rows(i)("sgid").ToString,
                                  .Rows(i)("complete"), .Rows(i)("sgrepeat").ToString, .Rows(i)("ToolTip").ToString, .Rows(i)("CompleteComment").ToString, .Rows(i)("sglist").ToString,
                              .Rows(i)("sgISBN").ToString, .Rows(i)("PUBLISHER").ToString, .Rows(i)("sgyear").ToString, .Rows(i)("sgedition").ToString, .Rows(i)("sgquantity").ToString, CType(.Rows(i)("sgprice").ToString, Double).ToString("#,##0.00"),
                                  .Rows(i)("unitname").ToString, .Rows(i)("upid").ToString, .Rows(i)("SUGGESTUSERID").ToString, .Rows(i)("langcode").ToString, .Rows(i)("usersuggest").ToString)

                        Next
                    End If
                End With

            End If
            ' With no rows, pageCount is 0, so the label reads "/0" while the page box shows 1 and
            ' is disabled.
            lblAllpage.Text = "/" & pageCount
            If pageCount > 1 Then
                Me.txtPage.Text = CType(pageNo + 1, String)
                Me.txtPage.Enabled = True
            Else
                Me.txtPage.Text = CType(pageNo + 1, String)
                Me.txtPage.Enabled = False
            End If
            ' First and Previous are enabled only after page 0.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay on only while rows remain past this page. On page 2 of 23 rows,
            ' 10 * 3 = 30 is not below 23, so both turn off.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            ' Code 10 marks this method in the message, while 7, 8 and 9 mark the other three
            ' methods in this class.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 10, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


End Class
