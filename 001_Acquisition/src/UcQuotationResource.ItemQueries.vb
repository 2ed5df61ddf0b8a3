' Loads the location and material-type combo boxes and fetches acquisition items for one status
' into the shared table SGDT. It then shows that table one page at a time in dgvSuggestion. It
' also collects item IDs and prices from checked grid rows, updates item process and type, and
' marks the current item with PROCESSID=100 while writing a history row. Query_AcqItem must run
' before Load_ACQITEM, because paging reads SGDT and rowCount, which only the query sets. Several
' methods also share the strSQL, pageNo, pageRow, pageCount, List, PriceList and ItemUPID fields.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.Dates
Imports BelsaVik.Strings
Imports LoadingForm
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcQuotationResource
    Inherits System.Windows.Forms.UserControl

    '============= Load ==========
    Private Sub Load_location()
        Dim dt As DataTable
        Try
            dt = New DataTable
            Dim db As DbExecute = New DbExecute
            ' The SQL text comes from objPolicy.Location and passes through the shared strSQL
            ' field, which later methods overwrite.
            strSQL = objPolicy.Location
            dt = db.GetRows(strSQL)
            ' When the query returns no rows, the combo stays unbound and no extra row is added.
            If dt.Rows.Count > 0 Then
                ' Appends one extra row with ID "9999" at the end of the list. That is the same
                ' value Query_AcqItem uses as the default for locationid.
                Dim dr As DataRow = dt.NewRow
                dr.Item("LOCATIONID") = "9999"
                dr.Item("LOCATIONNAME") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)

                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Preselects the officer's own location. This runs after the DataSource and
                ' ValueMember are set, because selecting by value needs the ValueMember.
                SelectValue(cmblocation, objClass.GetOfficerLocation(Users.UserID))
            End If
        Catch ex As Exception
            ' Each method shows a different third segment in this code ("2" to "7"), so the
            ' message tells which method failed.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, "2", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_MaterialType()
        Dim dt As New DataTable
        Try
            dt = objResource.MatType
            ' An empty result leaves the combo unbound. Otherwise the first material type is
            ' selected.
            If dt.Rows.Count > 0 Then
                cmbMatType.DataSource = dt
                cmbMatType.DisplayMember = dt.Columns("MATTYPENAME").ToString
                cmbMatType.ValueMember = dt.Columns("MATTYPEID").ToString
                cmbMatType.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, "3", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds PriceList from checked rows that have an item ID. The prices are the grid's
    ''' formatted text, for example "1,250.00", not numbers.
    ''' </summary>
    Private Sub Select_ACQITEMIDPriceList()
        PriceList = New ArrayList
        For Each r As DataGridViewRow In dgvSuggestion.Rows
            ' Cell 0 holds the check state. Load_ACQITEM fills it with CStr(False), the text
            ' "False", which CBool parses back to False.
            If (CBool(r.Cells(0).Value) And (r.Cells("ColACQITEMID").Value.ToString.Length > 0)) Then
                PriceList.Add(r.Cells("ColPRICE").Value.ToString)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds List from checked rows. A row with an item ID adds that ID directly. A row with no
    ''' ID adds every acqitemid that QueryAcqItemIDFromAcqBibID returns for its bib ID and upid.
    ''' </summary>
    Private Sub Select_ACQITEMIDList()
        ''เก็บค่าใน ArrayList เพื่อนำไป update ใน DB
        List = New ArrayList
        Dim bibid As String = ""
        Dim dt As New DataTable
        For Each r As DataGridViewRow In dgvSuggestion.Rows
            If (CBool(r.Cells(0).Value) And (r.Cells("ColACQITEMID").Value.ToString <> "")) Then
                List.Add(r.Cells("ColACQITEMID").Value.ToString)
            End If
            If (CBool(r.Cells(0).Value) AndAlso r.Cells("ColACQITEMID").Value.ToString = "" AndAlso r.Cells("Colexpand").Value.ToString = "1") Then
                bibid = r.Cells("ColACQBIBID").Value.ToString
                ItemUPID = r.Cells("Colupid").Value.ToString
                ' ItemUPID becomes an SQL condition fragment handed to the query: an empty upid
                ' gives " is null", and upid 15 gives "=15".
                If ItemUPID = "" Then
                    ItemUPID = " is null"
                Else
                    ItemUPID = "=" + ItemUPID
                End If

                dt = objResource.QueryAcqItemIDFromAcqBibID("4", bibid, "", ItemUPID, "")

                For i As Integer = 0 To dt.Rows.Count - 1
                    List.Add(dt.Rows(i).Item("acqitemid").ToString)
                Next

            End If

            ' This branch makes the same lookup as the expand "1" branch. An ID-less checked row
            ' whose Colexpand is neither "1" nor "0" adds nothing.
            If (CBool(r.Cells(0).Value) AndAlso r.Cells("ColACQITEMID").Value.ToString = "" AndAlso r.Cells("Colexpand").Value.ToString = "0") Then
                bibid = r.Cells("ColACQBIBID").Value.ToString
                ItemUPID = r.Cells("Colupid").Value.ToString
                If ItemUPID = "" Then
                    ItemUPID = " is null"
                Else
                    ItemUPID = "=" + ItemUPID
                End If
                dt = objResource.QueryAcqItemIDFromAcqBibID("4", bibid, "", ItemUPID, "")
                For i As Integer = 0 To dt.Rows.Count - 1
                    List.Add(dt.Rows(i).Item("acqitemid").ToString)
                Next
            End If

        Next
    End Sub
    ''' <summary>
    ''' Builds the statement by concatenation. For example, pcs=3, acqtype=2 and SGIDList "10,11"
    ''' give "UPDATE LIB_ACQITEM SET PROCESSID=3,ACQTYPEID=2 WHERE ACQITEMID in (10,11)". SGIDList
    ''' is not set in this file.
    ''' </summary>
    Private Sub Update_ResourceItem(ByVal pcs As Integer, ByVal acqtype As Integer)
        Dim db As New DbExecute
        Try
            strSQL = "UPDATE LIB_ACQITEM SET"
            strSQL &= " PROCESSID=" & pcs
            strSQL &= ",ACQTYPEID=" & acqtype
            strSQL &= " WHERE ACQITEMID in (" & SGIDList & ")"
            result = db.Execute(strSQL)
            ' When no rows change, nothing is shown and the grid is not refreshed.
            If result <> 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Requeries status "2" with every other filter at its default, then redraws the
                ' same page number.
                Call Query_AcqItem("2")
                Call Load_ACQITEM(pageNo)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, "4", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Closes the connection in Finally, so it is closed on both success and error.
            db.CloseConn()
        End Try
    End Sub

    '=========== Search ==========
    Public Function Query_AcqItem(ByVal status As String, Optional ByVal acqbibid As String = "", Optional ByVal searchtype As Integer = 0, Optional ByVal keyword As String = "", Optional ByVal locationid As String = "9999", Optional ByVal budgetid As String = "9999", Optional ByVal cycle As String = "9999", Optional ByVal patron As String = "9999", Optional ByVal datefrom As String = "", Optional ByVal dateto As String = "", Optional ByVal prio As String = "9999") As DataTable
        Try
            SGDT = New DataTable
            SGDT = objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio, "9999", False, "", acqSort.Defaultvalue)
            ' A Nothing or empty result sets rowCount to 0 and disables the edit and export
            ' buttons.
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType(), "รายการทรัพยากรรอตกลงราคา ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False
            Else
                ' These two columns start empty on each new SGDT. Load_ACQITEM fills them row by
                ' row as pages are shown.
                SGDT.Columns.Add("repeat", GetType(System.String))
                SGDT.Columns.Add("expand", GetType(System.String))
                rowCount = SGDT.Rows.Count
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType(), "รายการทรัพยากรรอตกลงราคา ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, "5", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' The page number is zero-based. For example, with 45 rows and 20 per page, pageCount =
    ''' Ceiling(45/20) = 3. Page 0 shows rows 0–19, and page 2 shows rows 40–44.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        Try
            pageNo = page
            ' The selected list size is converted implicitly to an Integer, so cmbListNum must
            ' hold numeric items.
            pageRow = cmbListNum.SelectedItem
            ' With rowCount 0 this gives pageCount 0, so the label reads "/0" while txtPage shows
            ' "1".
            pageCount = Math.Ceiling(rowCount / pageRow)

            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                Dim dt As DataTable = SGDT
                ' Picks a full page when its last index, pageRow*(pageNo+1)-1, is below rowCount,
                ' and otherwise stops at rowCount-1. Both loops fill rows the same way.
                If (pageRow * (pageNo + 1) - 1) < rowCount Then
                    For i = pageRow * pageNo To (pageRow * (pageNo + 1) - 1)
                        'เพิ่มรายการทรัพยากร
                        If dt.Rows(i).Item("repeatflag").ToString = "0" Then
                            dt.Rows(i).Item("repeat") = Messagelanguage.getMessage(Me.GetType(), "ไม่ซ้ำ")
                        ElseIf dt.Rows(i).Item("repeatflag").ToString = "1" Then
                            dt.Rows(i).Item("repeat") = MessageLanguage.getMessage(Me.GetType(), "ซ้ำ")
                        End If
                        ' Expand becomes "1" only when quantity is above 1. Select_ACQITEMIDList
                        ' reads it back through Colexpand. An empty or non-numeric quantity makes
                        ' CInt throw, which ends the loop and shows the error.
                        If (CInt(dt.Rows(i).Item("quantity").ToString) > 1) Then
                            dt.Rows(i).Item("expand") = "1"
                        Else
                            dt.Rows(i).Item("expand") = "0"
                        End If

                        ' Blank amounts are written back to SGDT as "0" so the CDbl calls below
                        ' don't throw. The change stays in SGDT for later redraws.
                        If (dt.Rows(i).Item("price").ToString = "") Then
                            dt.Rows(i).Item("price") = "0"
                        End If

                        If (dt.Rows(i).Item("netprice").ToString = "") Then
                            dt.Rows(i).Item("netprice") = "0"
                        End If

                        If (dt.Rows(i).Item("discount").ToString = "") Then
                            dt.Rows(i).Item("discount") = "0"
                        End If

                        ' The values must follow the grid's column order. The second value is the
                        ' 1-based row number across all pages, so i=40 shows "41". Amounts are
                        ' formatted "#,##0.00", so 1250 shows "1,250.00".
                        dgvSuggestion.Rows.Add( _
                                                    CStr(False), _
                                                    (i + 1).ToString, _
                                                    dt.Rows(i).Item("PRIONAME").ToString, _
                                                    dt.Rows(i).Item("acqbibid").ToString, _
                                                    "", _
                                                    dt.Rows(i).Item("complete"), _
                                                    dt.Rows(i).Item("repeat").ToString, _
                                                    dt.Rows(i).Item("ToolTip").ToString, _
                                                    dt.Rows(i).Item("CompleteComment").ToString, _
                                                    dt.Rows(i).Item("itemTitle").ToString, _
                                                    dt.Rows(i).Item("ISBN").ToString, _
                                                    dt.Rows(i).Item("PUBLISHER").ToString, _
                                                    dt.Rows(i).Item("year").ToString, _
                                                    dt.Rows(i).Item("edition").ToString, _
                                                    dt.Rows(i).Item("quantity").ToString, _
                                                    CDbl(dt.Rows(i).Item("price").ToString).ToString("#,##0.00"), _
                                                    CDbl(dt.Rows(i).Item("discount").ToString).ToString("#,##0.00"), _
                                                    CDbl(dt.Rows(i).Item("netprice").ToString).ToString("#,##0.00"), _
                                                    dt.Rows(i).Item("unitname").ToString, _
                                                    dt.Rows(i).Item("expand").ToString, _
                                                    dt.Rows(i).Item("upid").ToString)
                    Next
                Else
                    ' On the last page this loop runs from the first row of the page to
                    ' rowCount-1. With 45 rows and 20 per page, page 2 covers i=40 to 44.
                    For i = pageRow * pageNo To rowCount - 1
                        If dt.Rows(i).Item("repeatflag").ToString = "0" Then
                            dt.Rows(i).Item("repeat") = Messagelanguage.getMessage(Me.GetType(), "ไม่ซ้ำ")
                        ElseIf dt.Rows(i).Item("repeatflag").ToString = "1" Then
                            dt.Rows(i).Item("repeat") = MessageLanguage.getMessage(Me.GetType(), "ซ้ำ")
                        End If
                        If (CInt(dt.Rows(i).Item("quantity").ToString) > 1) Then
                            dt.Rows(i).Item("expand") = "1"
                        Else
                            dt.Rows(i).Item("expand") = "0"
                        End If

                        If (dt.Rows(i).Item("price").ToString = "") Then
                            dt.Rows(i).Item("price") = "0"
                        End If

                        If (dt.Rows(i).Item("netprice").ToString = "") Then
                            dt.Rows(i).Item("netprice") = "0"
                        End If

                        If (dt.Rows(i).Item("discount").ToString = "") Then
                            dt.Rows(i).Item("discount") = "0"
                        End If

                        dgvSuggestion.Rows.Add( _
                                                CStr(False), _
                                                (i + 1).ToString, _
                                                dt.Rows(i).Item("PRIONAME").ToString, _
                                                dt.Rows(i).Item("acqbibid").ToString, _
                                                "", _
                                                dt.Rows(i).Item("complete"), _
                                                dt.Rows(i).Item("repeat").ToString, _
                                                dt.Rows(i).Item("ToolTip").ToString, _
                                                dt.Rows(i).Item("CompleteComment").ToString, _
                                                dt.Rows(i).Item("itemTitle").ToString, _
                                                dt.Rows(i).Item("ISBN").ToString, _
                                                dt.Rows(i).Item("PUBLISHER").ToString, _
                                                dt.Rows(i).Item("year").ToString, _
                                                dt.Rows(i).Item("edition").ToString, _
                                                dt.Rows(i).Item("quantity").ToString, _
                                                CDbl(dt.Rows(i).Item("price").ToString).ToString("#,##0.00"), _
                                                CDbl(dt.Rows(i).Item("discount").ToString).ToString("#,##0.00"), _
                                                CDbl(dt.Rows(i).Item("netprice").ToString).ToString("#,##0.00"), _
                                                dt.Rows(i).Item("unitname").ToString, _
                                                dt.Rows(i).Item("expand").ToString, _
                                                dt.Rows(i).Item("upid").ToString)
                    Next
                End If
                ' This clears only the local reference; SGDT still holds the table.
                dt = Nothing
            End If
            lblAllpage.Text = "/" & pageCount
            ' The page box can be edited only when there is more than one page.
            If pageCount > 1 Then
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If
            ' First and Previous are disabled on page 0.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay enabled while rows remain after this page. With 45 rows and 20
            ' per page, page 1 gives 40<45 and they are enabled; page 2 gives 60<45 and they are
            ' disabled.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, "6", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Works on dgvSuggestion.CurrentRow. In one transaction it sets PROCESSID=100 and inserts a
    ''' history row with CRTYPEID 4. Returns True only after Commit; if OpenConn fails it returns
    ''' False with no message.
    ''' </summary>
    Private Function Del_ACQITEM() As Boolean
        Dim result As Boolean = False
        Dim officer As String = Users.UserID
        Dim crType As Integer = 4
        ' The server date ("yyyyMMdd") and time are read before the connection opens, so both
        ' statements use the same stamp.
        Dim crDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim crTime As String = objClass.GetServerTime
        Dim itemID As String = ""
        Dim bibid As String = ""
        Dim upid As String = ""
        Dim db As New DbExecute
        If db.OpenConn Then
            Dim com As OracleCommand = db.Conn.CreateCommand
            Dim sTran As OracleTransaction = db.Conn.BeginTransaction
            ' Both statements run on this one command and transaction. On an exception the Commit
            ' is never reached.
            com.Transaction = sTran
            Try
                '**update in acqitem PROCESSID = 100**
                strSQL = "UPDATE LIB_ACQITEM "
                strSQL &= " SET  PROCESSID=100"
                strSQL &= " WHERE ACQITEMID=:ACQITEMID"
                com.CommandText = strSQL
                ' ODP.NET binds parameters by position unless BindByName is set, so the Add order
                ' must follow the placeholder order.
                com.Parameters.Add("ACQITEMID", dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString & "")
                com.ExecuteNonQuery()
                ' Clears the parameters so the UPDATE's parameter does not come before the five
                ' INSERT parameters.
                com.Parameters.Clear()
                '**insert create history, CRTYPEID = 4**
                strSQL = "INSERT INTO LIB_ACQCREATEHISTORY(ACQITEMID,OFFICERID,"
                strSQL &= "CRTYPEID,CREATEDATE,CREATETIME)"
                strSQL &= " VALUES("
                strSQL &= ":ACQITEMID"
                strSQL &= ",:OFFICERID"
                strSQL &= ",:CRTYPEID"
                strSQL &= ",:CREATEDATE"
                strSQL &= ",:CREATETIME"
                strSQL &= ")"
                com.CommandText = strSQL
                com.Parameters.Add("ACQITEMID", dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString & "")
                com.Parameters.Add("OFFICERID", officer)
                com.Parameters.Add("CRTYPEID", crType)
                com.Parameters.Add("CREATEDATE", crDate)
                com.Parameters.Add("CREATETIME", crTime)
                com.ExecuteNonQuery()
                ' Commit covers both the UPDATE and the INSERT together.
                sTran.Commit()
                db.CloseConn()
                result = True
            Catch ex As Exception
                result = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, "7", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                db.CloseConn()
            End Try
        End If
        Return result
    End Function

End Class
