' Merges several purchase suggestions into new ones. The constructor loads the chosen suggestions
' into two grids, and the field sumQty records their total quantity. Picking a row in the detail
' grid copies its values into the combo boxes and hidden labels. Those controls then give the
' shared title, author, price and ids when saving. Save runs in one Oracle transaction: it records
' a merge history id, tags each loaded suggestion with it, and inserts one new suggestion per
' allocation row.
Imports Oracle.ManagedDataAccess.Client

Public Class DlgMerge
    ''' <summary>
    ''' Used only as the second part of the error codes shown in message boxes.
    ''' </summary>
    Dim formID As Integer = GlobalVar._DlgMerge
    ''' <summary>
    ''' Holds the loaded suggestions, including the extra sgrepeat display column added in
    ''' Load_Data.
    ''' </summary>
    Dim SGDT As DataTable
    Dim objResource As New Resource
    Dim objClass As New AcqClass
    Dim objSuggestion As New AcqSuggestionClass

    ''' <summary>
    ''' Shared SQL buffer, rewritten before each statement in btnSave_Click.
    ''' </summary>
    Dim strSQL As String = ""

    ''' <summary>
    ''' Total of the loaded quantities and the upper limit for all allocations together at save.
    ''' Load_Data adds to it and never resets it.
    ''' </summary>
    Dim sumQty As Integer = 0
    ''' <summary>
    ''' Loading runs right after InitializeComponent because it fills controls that must already
    ''' exist.
    ''' </summary>
    Public Sub New(list As String, ByVal status As String)
        InitializeComponent()
        Load_Data(list, status)
    End Sub
#Region "Event"
    ''' <summary>
    ''' sgid is passed to QuerySuggestion together with status; the other arguments are fixed filter
    ''' values. Empty or Nothing results clear only dgvSuggestion and leave the combos untouched.
    ''' </summary>
    Private Sub Load_Data(sgid As String, ByVal status As String)
        Dim dt As DataTable
        Try

            SGDT = New DataTable
            SGDT = objResource.QuerySuggestion(status, sgid, 99, "", "9999", "9999", "9999", "9999", "", "", "9999", acqSort.Defaultvalue)

            If SGDT Is Nothing Then
                dgvSuggestion.Rows.Clear()
                GoTo line_exit
            End If
            If SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
                GoTo line_exit
            End If

            ' Adds a column for the repeat text. Rows whose sgrepeatflag is neither "0" nor "1"
            ' keep DBNull there, so the grid shows an empty string.
            SGDT.Columns.Add("sgrepeat", GetType(String))

            dgvSuggestion.Rows.Clear()
            dgvEditMerge.Rows.Clear()

            With SGDT
                For row As Integer = 0 To SGDT.Rows.Count - 1

                    ' A quantity that is not an integer throws here. The Catch then reports error
                    ' 06.formID.1.1.
                    sumQty += CInt(.Rows(row).Item("sgquantity").ToString)

                    ' Row numbers are 1-based. The trailing 1 is the starting value of this grid's
                    ' last column.
                    dgvEditMerge.Rows.Add((row + 1).ToString, .Rows(row).Item("sgid").ToString,
                                         .Rows(row).Item("SUGGESTUSERID").ToString(), objClass.GetUserNameByMemberid(.Rows(row).Item("SUGGESTUSERID").ToString()),
                                         objClass.ConvertShortDate(.Rows(row).Item("sgdate").ToString()),
                                       .Rows(row).Item("sgquantity").ToString(), 1)

                    If .Rows(row).Item("sgrepeatflag").ToString = "0" Then
                        .Rows(row).Item("sgrepeat") = getMessage("ไม่ซ้ำ")
                    ElseIf .Rows(row).Item("sgrepeatflag").ToString = "1" Then
                        .Rows(row).Item("sgrepeat") = getMessage("ซ้ำ")
                    End If
                    ' An empty price becomes "0" so the Double conversions below do not throw. For
                    ' example, "" gives "0.00" and "1234.5" gives "1,234.50".
                    If .Rows(row).Item("sgprice").ToString = "" Then
                        .Rows(row).Item("sgprice") = "0"
                    End If

                    ' The first cell gets the string "False".
                    dgvSuggestion.Rows.Add(CStr(False), (row + 1).ToString, .Rows(row).Item("PRIONAME").ToString,
                                           .Rows(row).Item("sgid").ToString,
                                           .Rows(row).Item("complete"), .Rows(row).Item("sgrepeat").ToString,
                                           .Rows(row).Item("ToolTip").ToString,
                                           .Rows(row).Item("CompleteComment").ToString,
                                           .Rows(row).Item("sglist").ToString,
                                           .Rows(row).Item("sgISBN").ToString,
                                           .Rows(row).Item("PUBLISHER").ToString,
                                           .Rows(row).Item("sgyear").ToString,
                                           .Rows(row).Item("sgedition").ToString,
                                           .Rows(row).Item("sgquantity").ToString,
                                         CType(.Rows(row).Item("sgprice").ToString, Double).ToString("#,##0.00"),
                                           .Rows(row).Item("unitname").ToString,
                                           .Rows(row).Item("upid").ToString,
                                           .Rows(row).Item("SUGGESTUSERID").ToString,
                                           .Rows(row).Item("langcode").ToString,
                                           .Rows(row).Item("sgtitle").ToString,
                                           .Rows(row).Item("sgauthor").ToString,
                                           .Rows(row).Item("SGPUBLISHER").ToString,
                                           .Rows(row).Item("PRIOID").ToString(),
                                           .Rows(row).Item("MATTYPEID").ToString(),
                                           .Rows(row).Item("LOCATIONID").ToString())
                Next
            End With

            ' Each combo gets one entry per loaded row, in row order. Repeated values stay as
            ' repeated entries.
            cmbTitle.Items.Clear()
            cmbAuthor.Items.Clear()
            cmbISBN.Items.Clear()
            cmbEdition.Items.Clear()
            cmbYear.Items.Clear()
            cmbPrice.Items.Clear()
            cmbPublisher.Items.Clear()

            ' Publisher pairs are kept as a table so the combo shows PUBLISHER names while
            ' SelectedValue returns the SGPUBLISHER id used at save.
            dt = New DataTable
            dt.Columns.Add("vdid", GetType(String))
            dt.Columns.Add("vdname", GetType(String))
            For Each dr As DataRow In SGDT.Rows
                cmbTitle.Items.Add(dr.Item("SGTITLE").ToString)
                cmbAuthor.Items.Add(dr.Item("SGAUTHOR").ToString)
                cmbISBN.Items.Add(dr.Item("SGISBN").ToString)
                cmbEdition.Items.Add(dr.Item("SGEDITION").ToString)
                cmbYear.Items.Add(dr.Item("SGYEAR").ToString)
                cmbPrice.Items.Add(CType(dr.Item("SGPRICE").ToString, Double).ToString("#,##0.00"))
                dt.Rows.Add(dr.Item("SGPUBLISHER").ToString, dr.Item("PUBLISHER").ToString)
            Next

            cmbPublisher.DataSource = dt
            cmbPublisher.DisplayMember = dt.Columns("vdname").ToString
            cmbPublisher.ValueMember = dt.Columns("vdid").ToString

line_exit:

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row into the combos and labels so the merged record starts from that
    ''' suggestion. Price is matched as text, and the grid and the combo both use the "#,##0.00"
    ''' format. Any exception, such as when there is no current row, is ignored and leaves the
    ''' controls as they were.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(sender As Object, e As EventArgs) Handles dgvSuggestion.SelectionChanged

        Try
            cmbTitle.SelectedItem = dgvSuggestion.CurrentRow.Cells("Coltitle").Value.ToString()
            cmbAuthor.SelectedItem = dgvSuggestion.CurrentRow.Cells("Colauthor").Value.ToString()
            cmbISBN.SelectedItem = dgvSuggestion.CurrentRow.Cells("ColISBN").Value.ToString()
            cmbEdition.SelectedItem = dgvSuggestion.CurrentRow.Cells("ColEDITION").Value.ToString()
            cmbYear.SelectedItem = dgvSuggestion.CurrentRow.Cells("ColYEAR").Value.ToString()
            cmbPrice.SelectedItem = dgvSuggestion.CurrentRow.Cells("ColPRICE").Value.ToString
            SelectValue(cmbPublisher, dgvSuggestion.CurrentRow.Cells("ColSGPUBLISHER").Value.ToString())

            ' These labels hold the UPID, material type, priority and location ids that
            ' btnSave_Click writes into every new suggestion.
            lblUpid.Text = dgvSuggestion.CurrentRow.Cells("Colupid").Value.ToString()

            lblmattype.Text = dgvSuggestion.CurrentRow.Cells("Colmattype").Value.ToString()
            lblprio.Text = dgvSuggestion.CurrentRow.Cells("Colprioid").Value.ToString()
            lbllocation.Text = dgvSuggestion.CurrentRow.Cells("Collocation").Value.ToString()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Validates allocations first; the first bad row stops the save with a warning. Only then does
    ''' it open a transaction for all database work.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim StrCheckRepeat As String
        Dim totalOrder As Integer = 0

        For i As Integer = 0 To dgvEditMerge.RowCount - 1

            ' Each allocation must be numeric before it is added to the running total.
            If Not IsNumeric(dgvEditMerge.Rows(i).Cells("ColQTYORDER").Value.ToString()) Then
                MessageBox.Show(getMessage("รายการที่ ") + dgvEditMerge.Rows(i).Cells("ColNO2").Value.ToString() + getMessage("โปรดระบุจำนวนเป็นตัวเลข"),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The running total of all rows so far is compared with the total of all loaded
            ' quantities. For example, loaded quantities 3 and 2 give sumQty 5, so all rows together may hold up to 5.
            totalOrder += CInt(dgvEditMerge.Rows(i).Cells("ColQTYORDER").Value.ToString())
            If totalOrder > sumQty Then
                MessageBox.Show(getMessage("รายการที่ ") + dgvEditMerge.Rows(i).Cells("ColNO2").Value.ToString() + getMessage("จำนวนที่จัดสรรต้องไม่เกินจำนวนที่เสนอซื้อ"),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
        ' Repeat status comes from objSuggestion._isRepeat after this call, using the edited combo
        ' texts. It becomes the flag 1 or 0 and its matching note.
        StrCheckRepeat = objSuggestion.CheckRepeat(cmbTitle.Text, cmbAuthor.Text, cmbISBN.Text, cmbYear.Text, cmbEdition.Text, "")
        Dim _isrepeatFlag As Integer = 0
        Dim _isrepeatNote As String = ""
        If objSuggestion._isRepeat Then
            _isrepeatFlag = 1
            _isrepeatNote = "ซ้ำ"
        Else
            _isrepeatFlag = 0
            _isrepeatNote = "ไม่ซ้ำ"
        End If

        ' Date and time are read once, so every history row and new suggestion in this save gets
        ' the same stamp.
        Dim _date As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim _time As String = objClass.GetServerTime()

        Dim db As New BelsaVik.Database.DbExecute
        Dim conn As New OracleConnection
        ' When the connection cannot be opened, the method ends without a message.
        If db.OpenConn(conn) Then

            Dim cmd As OracleCommand = conn.CreateCommand
            ' History rows, mergeid updates and new suggestions share this transaction, so they
            ' are committed or rolled back together.
            Dim trans As OracleTransaction = conn.BeginTransaction
            cmd.Transaction = trans
            Try
                Dim hisID As String = ""
                ' The exclusive lock lasts until commit or rollback. Two saves therefore cannot
                ' both read the same max id. For example, a max id of 41 gives 42, and an empty
                ' table gives nvl(0)+1 = 1.
                cmd.CommandText = "LOCK TABLE lib_acqmergehistory IN EXCLUSIVE MODE"
                cmd.ExecuteNonQuery()
                strSQL = "SELECT nvl(max(id),0)+1 as id FROM lib_acqmergehistory"
                cmd.CommandText = strSQL
                Dim dr As OracleDataReader = cmd.ExecuteReader()
                If dr.HasRows Then
                    dr.Read()
                    hisID = dr.Item("id").ToString
                End If
                dr.Close()

                ' Every loaded suggestion is recorded under the same history id and gets that id
                ' as its mergeid.
                For Each rowSug As DataGridViewRow In dgvSuggestion.Rows
                    strSQL = "insert into lib_acqmergehistory(id,sgid,CREATEDATE,CREATETIME)"
                    strSQL &= " values("
                    strSQL &= ":HISID, :SGID"
                    strSQL &= ",:CREATEDATE,:CREATETIME"
                    strSQL &= ")"
                    ' Parameters are cleared before each statement because the same command object
                    ' is reused.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":HISID", OracleDbType.Varchar2).Value = hisID
                    cmd.Parameters.Add(":SGID", OracleDbType.Varchar2).Value = rowSug.Cells("ColSGID").Value.ToString
                    cmd.Parameters.Add(":CREATEDATE", OracleDbType.Varchar2).Value = _date
                    cmd.Parameters.Add(":CREATETIME", OracleDbType.Varchar2).Value = _time
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "update lib_acqsuggestion set mergeid=:MERGEID"
                    strSQL &= " where sgid=:SGID"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":MERGEID", OracleDbType.Varchar2).Value = hisID
                    cmd.Parameters.Add(":SGID", OracleDbType.Varchar2).Value = rowSug.Cells("ColSGID").Value.ToString()
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Next

                ' One new suggestion is inserted per allocation row whose text is not exactly "0".
                ' So "0" is skipped, while "3" inserts a suggestion with quantity 3.
                For Each rsmerge As DataGridViewRow In dgvEditMerge.Rows

                    If rsmerge.Cells("ColQTYORDER").Value.ToString() <> "0" Then
                        ' The literal 1 after SGREPEATNOTE fills SGSTATUS, and the 1 after PRIOID
                        ' fills CONFIRMFLAG. SGREASON is a fixed text with its quotes doubled.
                        strSQL = "insert into lib_acqsuggestion(SGTITLE,SGAUTHOR,SGISBN,SGYEAR,SGEDITION,SGPUBLISHER,"
                        strSQL &= "SGPRICE,SGQUANTITY,SGDATE,SGTIME,SGREPEATFLAG,SGREPEATNOTE,SGSTATUS,SUGGESTUSERID,UPID,MATTYPEID,SGREASON,PRIOID,CONFIRMFLAG,LOCATIONID)"
                        strSQL &= " values(:SGTITLE,:SGAUTHOR,:SGISBN,"
                        strSQL &= ":SGYEAR,:SGEDITION," &
                                    ":SGPUBLISHER,:PRICE"
                        strSQL &= ",:SGQUANTITY" &
                                    ",:SGDATE,:SGTIME,:SGREPEATFLAG,:SGREPEATNOTE,1"
                        strSQL &= ",:SUGGESTUSERID" &
                                    ",:UPID,:MATTYPEID,'" & Replace("ใช้ประกอบการศึกษา", "'", "''") & "'"
                        strSQL &= ",:PRIOID,1,:LOCATIONID"

                        ' RETURNING hands the generated SGID back through :TEMPID, which is read
                        ' after execution.
                        strSQL &= ") RETURNING SGID INTO :TEMPID"
                        Dim sgid As String = ""
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":SGTITLE", OracleDbType.Varchar2).Value = cmbTitle.Text
                        cmd.Parameters.Add(":SGAUTHOR", OracleDbType.Varchar2).Value = cmbAuthor.Text
                        cmd.Parameters.Add(":SGISBN", OracleDbType.Varchar2).Value = cmbISBN.Text
                        cmd.Parameters.Add(":SGYEAR", OracleDbType.Varchar2).Value = cmbYear.Text
                        cmd.Parameters.Add(":SGEDITION", OracleDbType.Varchar2).Value = cmbEdition.Text
                        ' Uses the publisher id bound in Load_Data, not the displayed name.
                        cmd.Parameters.Add(":SGPUBLISHER", OracleDbType.Varchar2).Value = cmbPublisher.SelectedValue.ToString()
                        ' CDec turns the formatted price back into a number; for example,
                        ' "1,234.50" gives 1234.50. Text that does not parse throws and rolls the
                        ' whole save back.
                        cmd.Parameters.Add(":PRICE", OracleDbType.Decimal).Value = CDec(cmbPrice.Text)
                        cmd.Parameters.Add(":SGQUANTITY", OracleDbType.Varchar2).Value = rsmerge.Cells("ColQTYORDER").Value.ToString()
                        cmd.Parameters.Add(":SGDATE", OracleDbType.Varchar2).Value = _date
                        cmd.Parameters.Add(":SGTIME", OracleDbType.Varchar2).Value = _time
                        cmd.Parameters.Add(":SGREPEATFLAG", OracleDbType.Int32).Value = _isrepeatFlag
                        cmd.Parameters.Add(":SGREPEATNOTE", OracleDbType.Varchar2).Value = _isrepeatNote
                        ' Each new suggestion keeps the suggesting user of its allocation row,
                        ' while the other fields come from the shared combos and labels.
                        cmd.Parameters.Add(":SUGGESTUSERID", OracleDbType.Varchar2).Value = rsmerge.Cells("Coluserid").Value.ToString()
                        cmd.Parameters.Add(":UPID", OracleDbType.Varchar2).Value = lblUpid.Text
                        cmd.Parameters.Add(":MATTYPEID", OracleDbType.Varchar2).Value = lblmattype.Text
                        cmd.Parameters.Add(":PRIOID", OracleDbType.Varchar2).Value = lblprio.Text
                        cmd.Parameters.Add(":LOCATIONID", OracleDbType.Varchar2).Value = lbllocation.Text
                        cmd.Parameters.Add(":TEMPID", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()

                        sgid = cmd.Parameters.Item(":TEMPID").Value.ToString

                        cmd.Parameters.Clear()
                        ' The history statement text comes from Insert_ResourceHistory for the new
                        ' SGID and runs inside the same transaction.
                        strSQL = objResource.Insert_ResourceHistory("", 9, sgid)
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If

                Next
                trans.Commit()
                db.CloseConn(conn)


                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' OK tells the caller the merge was saved.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Catch ex As Exception
                ' Undoes every insert and update of this save and releases the table lock. Then it
                ' reports error 06.formID.2.1.
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) +
                            vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                ' Runs on both success and failure.
                db.CloseConn(conn)
            End Try
        End If
    End Sub
#End Region

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes a modal dialog. The caller gets Retry here rather than
        ' Cancel.
        Me.DialogResult = DialogResult.Retry
    End Sub
End Class
