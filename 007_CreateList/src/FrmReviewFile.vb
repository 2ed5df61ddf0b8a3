' Shows a stored review file in a grid and lets the user remove rows, open a row's record in
' another module's editor, save the rows back, or export them. The constructor's getReviewFile
' reads the file's metadata, then, through Loading.Show, its overload reads the header string and
' one string per record, splits each on ChrW(18) into dtReview and binds that table to dgvRecord.
' Save (rvfUpdate) and Save As (rvfSave) run the reverse path, each in one transaction, joining
' dtReview's column names and cells with the same separator. Export copies the bound table to
' dtoutput, drops the columns the user deselects and writes it with EPPlus or as delimited text.
' dtReview, _rvfid and the shared strSQL field link these steps.
Imports System.Text
Imports System.IO
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Member
Imports BelsaVik.Database
Imports OfficeOpenXml
Imports OracleClient = Oracle.ManagedDataAccess.Client
Public NotInheritable Class FrmReviewFile
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 5
    ''' <summary>
    ''' Shared by every query method; each one overwrites it before use, so its value only means
    ''' something inside the method that just set it.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' _rvfid is the key of the file being edited; when it is empty, Save behaves as Save As.
    ''' _crlid is read with the file and written again by Save As, so a copy stays linked to the
    ''' same lib_crl row.
    ''' </summary>
    Private _rvfid As String, _crlid As String
    ''' <summary>
    ''' Shared between btnExport_Click and ExportCSVFile, and kept for the life of the form, so a
    ''' later CSV export reuses the last chosen delimiter.
    ''' </summary>
    Private rvfExpDelimitChar As String = ControlChars.Tab
    Private picPath As String
    Private userpermission As Boolean
    Private csvExportOK As Boolean
    ''' <summary>
    ''' dtReview holds the review rows as strings, one column per header name, and is the table Save
    ''' and Save As write; dtoutput is a fresh copy for each export, trimmed to the chosen columns.
    ''' </summary>
    Private dtReview As DataTable, dtoutput As DataTable

    ''' <summary>
    ''' With an empty id nothing is loaded and dtReview stays Nothing; otherwise the file's metadata
    ''' and rows are loaded before the form is shown.
    ''' </summary>
    Sub New(ByVal rvfid As String)

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _rvfid = rvfid
        If _rvfid <> "" Then
            getReviewFile(rvfid)
        End If
    End Sub

    ''' <summary>
    ''' Fills the name, description, privacy and list type from the file's row and its joined list
    ''' and type rows, then loads the records through the Loading overload and binds them to the
    ''' grid.
    ''' </summary>
    Private Sub getReviewFile(ByVal rvfid As String)
        ' Left joins keep the file's row even when its list or type row is absent, in which case
        ' typename, typeid and crlid come back empty.
        strSQL = "select rvfname, rvfprivacy, rvfdescription,lib_crltype.typeid,lib_crltype.typename,lib_crl.crlid from lib_crlreviewfile "
        strSQL &= " left join lib_crl  on lib_crlreviewfile.crlid =lib_crl.crlid"
        strSQL &= " left join lib_crltype on lib_crl.typeid = lib_crltype.typeid"
        strSQL &= " where lib_crlreviewfile.rvfid = :RvfID"
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam() {
                                         New SQLParam(":RvfID", rvfid, OracleClient.OracleDbType.Varchar2, 100)})
        ' A Nothing table means the query failed; the error is shown only when the database layer
        ' reports text, and the method goes on to load the records either way.
        If dt Is Nothing Then
            Dim ex As String = db.GetError
            If ex <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbNewLine & ex, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        ' Only the first row is read; when no row matches, the text boxes keep their current
        ' values.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            With dt.Rows(0)
                txtRvfName.Text = .Item("rvfname").ToString
                txtRvfDesc.Text = .Item("rvfdescription").ToString
                ' The box is ticked when rvfprivacy is "0"; both save methods write 0 for a ticked
                ' box and 1 otherwise, so the value round-trips.
                chkRvfPrivacy.Checked = (.Item("rvfprivacy").ToString = "0")
                txtRvftype.Text = .Item("typename").ToString
                ' The type id is kept in the Tag because ViewData picks the editor from it when a
                ' View cell is clicked.
                txtRvftype.Tag = .Item("typeid").ToString
                _crlid = .Item("crlid").ToString
            End With
        End If
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim r As Object = Loading.Show(AddressOf getReviewFile, "Load a review file ...", rvfid)

        ' dtReview is still Nothing when the loader stopped before building it, so the count falls
        ' back to zero.
        If Not dtReview Is Nothing Then
            lblTotal.Text = "Total " & dtReview.Rows.Count.ToString("#,##0") & " record(s)"
        Else
            lblTotal.Text = "Total 0 record"
        End If
        dgvRecord.DataSource = dtReview
        ' Column index 3 holds the record id that CellClick passes to ViewData; it is hidden
        ' rather than removed so its value stays readable, and the count check skips grids with
        ' fewer columns.
        If dgvRecord.Columns.Count > 3 Then
            dgvRecord.Columns(3).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Runs inside the Loading window: the id given to Loading.Show arrives as the first element of
    ''' e.Arguments, and the outcome goes back through e.Result.
    ''' </summary>
    Private Sub getReviewFile(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Marquee
        Dim ID As String = CType(CType(e.Arguments, List(Of Object))(0), String)

        ' The union returns the header string and all record strings in one column, named data by
        ' the alias on the first select, and the code treats the first row as the header.
        strSQL = "select rvfheader data from lib_crlreviewfile where rvfid=:RvfID1 "
        strSQL += "union all "
        strSQL += "select rvfrecdata from lib_crlreviewfilerec where rvfid=:RvfID2 "
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam() {
                                         New SQLParam(":RvfID1", ID, OracleClient.OracleDbType.Varchar2, 100),
                                         New SQLParam(":RvfID2", ID, OracleClient.OracleDbType.Varchar2, 100)})
        ' A failed query with error text ends here; an empty result means there is no such file,
        ' and in both cases Result stays False.
        If dt Is Nothing Then
            Dim ex As String = db.GetError
            If ex <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") & vbNewLine & ex, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Result = False
                Exit Sub
            End If
        Else
            If dt.Rows.Count = 0 Then
                e.Result = False
                Exit Sub
            End If
        End If


        ' Each ChrW(18)-separated field of the header becomes a column, in order; for example, a
        ' header "A{18}B" gives columns A and B. A repeated name makes Columns.Add throw.
        dtReview = New DataTable
        For Each col As String In dt.Rows(0).Item("data").ToString.Split(ChrW(18))
            dtReview.Columns.Add(col)
        Next
        ' The header row is dropped so the loop below sees only record rows.
        dt.Rows.RemoveAt(0)
        For Each r As DataRow In dt.Rows
            ' Each record string is split the same way and its fields fill the columns from left
            ' to right; a string with fewer fields than columns leaves the remaining cells at
            ' their default.
            dtReview.Rows.Add(r.Item("data").ToString.Split(ChrW(18)))
        Next
        e.Result = True
    End Sub
    ''' <summary>
    ''' Opens record rid in the editor for the file's type: "1" bibliographic, "2" item, "4" patron,
    ''' each only when the user holds the matching privilege; "3" and any other value do nothing.
    ''' </summary>
    Private Sub ViewData(ByVal rvftype As String, ByVal rid As String)
        Select Case rvftype
            Case "1" '*** View Bib ***'
                If UserPrivilege.Permission("EDITBIBPRIVFLAG") = False Then
                    MessageBox.Show("ท่านไม่มีสิทธิ์ในการแก้ไขระเบียนบรรณานุกรม")
                    Exit Sub
                Else
                    LoadBibData(rid)
                End If
            Case "2" '*** View Item ***'
                If UserPrivilege.Permission("EDITITEMPRIVFLAG") = False Then
                    MessageBox.Show("ท่านไม่มีสิทธิ์ในการแก้ไขรายการทรัพยากร")
                    Exit Sub
                Else
                    LoadItemData(rid)
                End If
            Case "3" '*** View Serial ***'
            Case "4" '*** View Patron ***'
                If UserPrivilege.Permission("MODIFYPATRONPRIVFLAG") = False Then
                    MessageBox.Show("ท่านไม่มีสิทธิ์ในการแก้ไขข้อมูลสมาชิก")
                    Exit Sub
                Else
                    LoadPatronData(rid)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Loads Patron.exe from the Patron folder under the application directory, creates its
    ''' FrmPTMember form by reflection and opens the member in edit mode as a modal dialog. The
    ''' dialog's result is not used, and the id is returned unchanged.
    ''' </summary>
    Private Function LoadPatronData(Optional ByVal memberid As String = "") As String
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim ass As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim t As Type = ass.GetType(ass.GetName.Name + ".FrmPTMember")
            ' IsAssignableFrom returns False when the type is not found, so in that case nothing
            ' opens and no message is shown.
            Dim isfrm As Boolean = GetType(BelsaVik.ItfPatronUser).IsAssignableFrom(t)
            If isfrm Then
                Dim frm As BelsaVik.ItfPatronMember = CType(Activator.CreateInstance(t), BelsaVik.ItfPatronMember)
                Try
                    Dim _newfrm As Form = frm.getForm(openMode.Edit, "", memberid)
                    If _newfrm.ShowDialog = DialogResult.OK Then
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 4, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบโมดูลงานจัดการสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return memberid
    End Function
    ''' <summary>
    ''' Same pattern as LoadPatronData, using FrmMarcEditor from Cataloging.exe opened in edit-bib
    ''' mode; failures show code 11.5.5.1.
    ''' </summary>
    Private Function LoadBibData(Optional ByVal bibid As String = "") As String
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") Then
            Dim ass As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
            Dim t As Type = ass.GetType(ass.GetName.Name + ".FrmMarcEditor")
            Dim isfrm As Boolean = GetType(BelsaVik.ItfMarcEditor).IsAssignableFrom(t)
            If isfrm Then
                Dim frm As BelsaVik.ItfMarcEditor = CType(Activator.CreateInstance(t), BelsaVik.ItfMarcEditor)
                Try
                    Dim _newfrm As Form = frm.getForm(bibid, BelsaVik.OpenBibMode.EditBib)
                    If _newfrm.ShowDialog = DialogResult.OK Then
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบโมดูลงานจัดทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return bibid
    End Function
    ''' <summary>
    ''' Same pattern again, using FrmItem from Cataloging.exe in edit mode; failures show code
    ''' 11.5.6.1.
    ''' </summary>
    Private Function LoadItemData(Optional ByVal itemid As String = "") As String
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") Then
            Dim ass As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
            Dim t As Type = ass.GetType(ass.GetName.Name + ".FrmItem")
            Dim isfrm As Boolean = GetType(BelsaVik.ItfItem).IsAssignableFrom(t)
            If isfrm Then
                Dim frm As BelsaVik.ItfItem = CType(Activator.CreateInstance(t), BelsaVik.ItfItem)
                Try
                    Dim _newfrm As Form = frm.getForm(itemid, openMode.Edit)
                    If _newfrm.ShowDialog = DialogResult.OK Then
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบโมดูลงานจัดทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return itemid
    End Function
    ''' <summary>
    ''' Creates a new file from dtReview: checks the name, checks the total record limit, inserts
    ''' the file row, one row per record and a history entry, then commits. The header list given to
    ''' Loading.Show arrives as the first argument.
    ''' </summary>
    Private Sub rvfSave(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Blocks

        Dim rvfHeader As List(Of String) = CType(CType(e.Arguments, List(Of Object))(0), List(Of String))

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim maxRec As String = BelsaVik.Parameters.getParam("MaxReviewRecord")
        Dim db As New BelsaVik.Database.DbExecute
        With db
            Dim cn As OracleClient.OracleConnection = Nothing, cm As OracleClient.OracleCommand
            Dim rvfID As String, tran As OracleClient.OracleTransaction
            If db.OpenConn(cn) Then
                cm = db.Conn.CreateCommand
                ' Every statement below joins this transaction, so the file row, its records and
                ' the history entry are committed together or not at all.
                tran = db.Conn.BeginTransaction
                cm.Transaction = tran

                Try
                    '****** Check Name is Duplicate ******'
                    strSQL = "select count(rvfid) from lib_crlreviewfile where lower(rvfname)=:Name and rvfstatus=:Status"
                    cm.CommandText = strSQL
                    cm.CommandType = CommandType.Text
                    cm.Parameters.Clear()
                    ' Names are compared in lower case against files with status "1", so "Books"
                    ' clashes with "books". Leaving here closes the connection without a commit,
                    ' after only queries have run.
                    cm.Parameters.Add(":Name", txtRvfName.Text.Trim.ToLower)
                    cm.Parameters.Add(":Status", "1")
                    Dim rvfno As Integer = CType(cm.ExecuteScalar, Integer)
                    If rvfno > 0 Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 10, "3") & vbNewLine & "ชื่อ Review file ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        db.CloseConn(cn)
                        e.Result = False
                        Exit Sub
                    End If

                    ' Adds up the stored record counts of all status-1 files; nvl turns an empty
                    ' set into 0.
                    strSQL = "select nvl(sum(rvfsumrecord),0) from lib_crlreviewfile where rvfstatus=:Status"
                    cm.CommandText = strSQL
                    cm.CommandType = CommandType.Text
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":Status", "1")
                    Dim currecord As Integer = CType(cm.ExecuteScalar, Integer)
                    ' Exceeding MaxReviewRecord only asks for confirmation: for example, 900
                    ' stored plus 200 new against a limit of 1000 gives 1100 > 1000, and answering
                    ' No abandons the save before any insert.
                    If currecord + dtReview.Rows.Count > maxRec Then
                        If MessageBox.Show("จำนวนระเบียนเกินกว่าค่าที่ตั้งไว้ ท่านต้องการบันทึกหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            db.CloseConn(cn)
                            e.Result = False
                            Exit Sub
                        End If
                    End If

                    strSQL = "insert into lib_crlreviewfile(rvfname, rvfheader, rvfsumrecord, rvfprivacy, rvfdescription, crlid, officerid) "
                    strSQL += "values(:Name, :Header, :SumRec, :Privacy, :Description, :CrlID, :OfficerID) "
                    ' The returning clause hands back the key the database assigns; it is read
                    ' from the parameter after execution and used for every record row and for the
                    ' history entry.
                    strSQL += "returning rvfid into :RvfID"
                    cm.CommandText = strSQL
                    cm.CommandType = CommandType.Text
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":Name", txtRvfName.Text.Trim)
                    ' Joined with ChrW(18), the separator the loader splits on, so the column
                    ' names round-trip as long as none of them contains that character.
                    cm.Parameters.Add(":Header", String.Join(ChrW(18), rvfHeader.ToArray))
                    ' rvfsumrecord stores the row count that later limit checks add up.
                    cm.Parameters.Add(":SumRec", dtReview.Rows.Count.ToString)
                    cm.Parameters.Add(":Privacy", If(chkRvfPrivacy.Checked, 0, 1))
                    cm.Parameters.Add(":Description", txtRvfDesc.Text.Trim)
                    ' The list of the file this form was opened on; it is empty for a form opened
                    ' without an id.
                    cm.Parameters.Add(":CrlID", _crlid)
                    cm.Parameters.Add(":OfficerID", UserID)
                    cm.Parameters.Add(":RvfID", OracleClient.OracleDbType.Varchar2, ParameterDirection.ReturnValue)
                    cm.ExecuteNonQuery()

                    rvfID = cm.Parameters(":RvfID").Value.ToString

                    ' Each record is rebuilt as one string: every cell in column order, each
                    ' followed by ChrW(18), with the trailing separators then trimmed.
                    For i As Integer = 0 To dtReview.Rows.Count - 1
                        Dim rvfRowValue As String = ""
                        For Each col As DataColumn In dtReview.Columns
                            rvfRowValue += dtReview.Rows(i).Item(col).ToString & ChrW(18)
                        Next
                        rvfRowValue = rvfRowValue.TrimEnd(ChrW(18))
                        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(rvfRowValue)
                        ' Rows over 4000 UTF-8 bytes keep at most their first 3997 bytes, cut at a
                        ' character boundary, and get "..." appended. A 5000-byte row is stored as
                        ' at most 3997 bytes plus the three dots.
                        If data.Length > 4000 Then
                            rvfRowValue = GlobalFunction.Utf8Head(data, 3997) & "..."
                        End If

                        strSQL = "insert into lib_crlreviewfilerec(rvfrecdata, rvfid) values(:RecData, :RvfID) "
                        cm.CommandText = strSQL
                        cm.CommandType = CommandType.Text
                        cm.Parameters.Clear()
                        cm.Parameters.Add(":RecData", rvfRowValue)
                        cm.Parameters.Add(":RvfID", rvfID)
                        cm.ExecuteNonQuery()
                        ' Progress is the share of rows written; for example, 3 of 8 rows gives
                        ' 37.5, which CInt rounds to 38.
                        e.Window.Progress = CInt(((i + 1) / dtReview.Rows.Count) * 100)

                    Next

                    ' The history row ties the new file to the officer in UserID; rvfUpdate writes
                    ' its own action id for later saves.
                    strSQL = "insert into lib_crlrvfhistory(rvfid, officerid, crlactionid) "
                    strSQL += "values(:RvfID, :OfficerID, :ActID)"
                    cm.CommandText = strSQL
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":RvfID", rvfID)
                    cm.Parameters.Add(":OfficerID", UserID)
                    cm.Parameters.Add(":ActID", "4") '*** Create Review file ***'
                    cm.ExecuteNonQuery()

                    tran.Commit()
                    db.CloseConn(cn)
                Catch ex As Exception
                    ' Any failure after BeginTransaction, including one partway through the record
                    ' inserts, rolls back the file row and every record written so far, and shows
                    ' code 11.5.10.2.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 10, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tran.Rollback()
                    db.CloseConn(cn)
                    e.Result = False
                    Exit Sub
                End Try
            Else
                ' Reached when no connection could be opened; nothing has been written and the
                ' database error is shown as 11.5.10.1.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 10, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Result = False
                Exit Sub
            End If
        End With

        ' Result becomes True only after the commit; every other path leaves it False.
        e.Result = True
    End Sub
    ''' <summary>
    ''' Rewrites the open file (_rvfid) in one transaction. It runs the same name and limit checks
    ''' as rvfSave but leaves this file out of them, updates the file row, deletes all stored
    ''' records and inserts the current ones, then adds a history entry, so the stored set matches
    ''' dtReview after a commit.
    ''' </summary>
    Private Sub rvfUpdate(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Blocks

        Dim rvfHeader As List(Of String) = CType(CType(e.Arguments, List(Of Object))(0), List(Of String))

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim maxRec As String = BelsaVik.Parameters.getParam("MaxReviewRecord")
        Dim db As New BelsaVik.Database.DbExecute
        With db
            Dim cn As OracleClient.OracleConnection = Nothing, cm As OracleClient.OracleCommand
            Dim tran As OracleClient.OracleTransaction
            If db.OpenConn(cn) Then
                cm = db.Conn.CreateCommand
                tran = db.Conn.BeginTransaction
                cm.Transaction = tran

                Try
                    '****** Check name is Duplicate ******'
                    strSQL = "select count(rvfid) from lib_crlreviewfile where lower(rvfname)=:Name and rvfstatus=:Status and rvfid<>:RvfID "
                    cm.CommandText = strSQL
                    cm.CommandType = CommandType.Text
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":Name", txtRvfName.Text.Trim.ToLower)
                    cm.Parameters.Add(":Status", "1")
                    cm.Parameters.Add(":RvfID", _rvfid)
                    Dim rvfno As Integer = CType(cm.ExecuteScalar, Integer)
                    If rvfno > 0 Then
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 11, "3") & vbNewLine & "ชื่อ Review file ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        db.CloseConn(cn)
                        e.Result = False
                        Exit Sub
                    End If

                    ' The file's own stored count is left out so its old rows are not counted next
                    ' to their replacements; for example, with 1000 in total of which 300 belong
                    ' to this file, saving 250 rows checks 700 + 250 = 950.
                    strSQL = "select nvl(sum(rvfsumrecord),0) from lib_crlreviewfile where rvfstatus=:Status and rvfid<>:RvfID"
                    cm.CommandText = strSQL
                    cm.CommandType = CommandType.Text
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":Status", "1")
                    cm.Parameters.Add(":RvfID", _rvfid)
                    Dim currecord As Integer = CType(cm.ExecuteScalar, Integer)
                    If currecord + dtReview.Rows.Count > maxRec Then
                        If MessageBox.Show("จำนวนระเบียนเกินกว่าค่าที่ตั้งไว้ ท่านต้องการบันทึกหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            Me.Cursor = Cursors.Default
                            db.CloseConn(cn)
                            e.Result = False
                            Exit Sub
                        End If
                    End If

                    ' crlid and officerid stay as they are; an update changes only the name,
                    ' header, count, privacy and description.
                    strSQL = "update lib_crlreviewfile set rvfname=:Name, rvfheader=:Header, rvfsumrecord=:SumRec, rvfprivacy=:Privacy, rvfdescription=:Description "
                    strSQL += "where rvfid=:RvfID "
                    cm.CommandText = strSQL
                    cm.CommandType = CommandType.Text
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":Name", txtRvfName.Text.Trim)
                    cm.Parameters.Add(":Header", String.Join(ChrW(18), rvfHeader.ToArray))
                    cm.Parameters.Add(":SumRec", dtReview.Rows.Count.ToString)
                    cm.Parameters.Add(":Privacy", If(chkRvfPrivacy.Checked, 0, 1))
                    cm.Parameters.Add(":Description", txtRvfDesc.Text.Trim)
                    cm.Parameters.Add(":RvfID", _rvfid)
                    cm.ExecuteNonQuery()

                    ' All stored records are removed before the current rows go in; because this
                    ' runs inside the transaction, a later failure restores them on rollback.
                    strSQL = "delete from lib_crlreviewfilerec where rvfid=:RvfID "
                    cm.CommandText = strSQL
                    cm.CommandType = CommandType.Text
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":RvfID", _rvfid)
                    cm.ExecuteNonQuery()

                    For i As Integer = 0 To dtReview.Rows.Count - 1
                        Dim rvfRowValue As String = ""
                        For Each col As DataColumn In dtReview.Columns
                            rvfRowValue += dtReview.Rows(i).Item(col).ToString & ChrW(18)
                        Next
                        ' TrimEnd drops only trailing empty fields, so leading empty fields keep
                        ' their columns.
                        rvfRowValue = rvfRowValue.TrimEnd(ChrW(18))
                        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(rvfRowValue)
                        If data.Length > 4000 Then
                            rvfRowValue = GlobalFunction.Utf8Head(data, 3997) & "..."
                        End If

                        strSQL = "insert into lib_crlreviewfilerec(rvfrecdata, rvfid) values(:RecData, :RvfID) "
                        cm.CommandText = strSQL
                        cm.CommandType = CommandType.Text
                        cm.Parameters.Clear()
                        cm.Parameters.Add(":RecData", rvfRowValue)
                        cm.Parameters.Add(":RvfID", _rvfid)
                        cm.ExecuteNonQuery()
                        e.Window.Progress = CInt(((i + 1) / dtReview.Rows.Count) * 100)
                    Next

                    strSQL = "insert into lib_crlrvfhistory(rvfid, officerid, crlactionid) "
                    strSQL += "values(:RvfID, :OfficerID, :ActID)"
                    cm.CommandText = strSQL
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":RvfID", _rvfid)
                    cm.Parameters.Add(":OfficerID", UserID)
                    cm.Parameters.Add(":ActID", "6") '*** Save Review file ***'
                    cm.ExecuteNonQuery()

                    tran.Commit()
                    db.CloseConn(cn)
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 11, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tran.Rollback()
                    db.CloseConn(cn)
                    e.Result = False
                    Exit Sub
                End Try
            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 11, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Result = False
                Exit Sub
            End If
        End With

        e.Result = True
    End Sub
    ''' <summary>
    ''' The user picks the columns first, then a file name and type; the chosen handler runs in a
    ''' Loading window.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        Dim ret As Object = Nothing
        Dim objSFD As New SaveFileDialog
        objSFD.Filter = "Excel workbook|*.xlsx|Excel 97-2003 workbook|*.xls|CSV|*.csv"

        objSFD.Title = "Save a Review File"
        Dim expFilename As String = ""
        Dim allColumn As New List(Of String)
        Dim selColumn As New List(Of String)
        dtoutput = New DataTable
        ' A copy is taken so that removing columns for the export leaves dtReview and the grid
        ' untouched.
        dtoutput = CType(dgvRecord.DataSource, DataTable).Copy
        '*******************************************

        For i As Integer = 0 To dtoutput.Columns.Count - 1
            allColumn.Add(dtoutput.Columns(i).ColumnName.ToString)
        Next
        Dim expFrm As New FrmRvfExportCol(allColumn)
        ' Cancelling the column choice ends the export before the save dialog opens.
        If expFrm.ShowDialog() = DialogResult.OK Then
            selColumn = expFrm.expColList
        Else
            Exit Sub
        End If

        ' Unselected columns are collected first and removed afterwards, because removing from
        ' Columns while a For Each walks it would throw.
        Dim removeColumn As New List(Of String)
        For Each col As DataColumn In dtoutput.Columns
            If Not selColumn.Contains(col.ColumnName) Then
                removeColumn.Add(col.ColumnName)
            End If
        Next
        For Each v As String In removeColumn
            dtoutput.Columns.Remove(v)
        Next

        If objSFD.ShowDialog() = DialogResult.OK Then
            expFilename = objSFD.FileName
            ' FilterIndex is 1-based and follows the filter order: 1 .xlsx, 2 .xls, 3 .csv; both
            ' workbook types go through ExportEXCEL.
            Select Case objSFD.FilterIndex
                Case 1, 2
                    ret = Loading.Show(AddressOf ExportEXCEL, "Export to Excel File ...", expFilename)

                Case 3 'CSV
                    Dim expChartFrm As New FrmRvfSetCharExp
                    ' If the delimiter dialog is cancelled, the previous delimiter is used, which
                    ' is a tab the first time.
                    If expChartFrm.ShowDialog() = DialogResult.OK Then
                        rvfExpDelimitChar = expChartFrm.DelimitChar
                    End If
                    ret = Loading.Show(AddressOf ExportCSV, "Export to CSV File ...", expFilename)

                Case Else
            End Select

        End If

        ' ret stays Nothing when the save dialog is cancelled, which converts to False so no
        ' success message appears; otherwise it holds the handler's Result.
        If ret Then
            Select Case objSFD.FilterIndex
                Case 1, 2
                    MsgBox("ส่งออกไฟล์ Excel เสร็จสมบูรณ์", vbInformation)
                Case 3
                    MsgBox("ส่งออกไฟล์ CSV เสร็จสมบูรณ์", vbInformation)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Saves over the open file through rvfUpdate; a form without a file id is sent to Save As
    ''' instead, so a new list is inserted rather than updated.
    ''' </summary>
    Private Sub btnRvfSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRvfSave.Click
        If _rvfid = "" Then
            btnRvfSaveAs_Click(Nothing, EventArgs.Empty)
            Exit Sub
        End If

        ' The name must not be blank and the grid must have rows before anything is written.
        If txtRvfName.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุชื่อ Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If dgvRecord.Rows.Count = 0 Then
            MessageBox.Show("ไม่พบข้อมูลที่ต้องการสร้าง Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '*** Get Review file Header(column name) ***'
        Dim rvfHeader As New List(Of String)
        ' Column names come from the table bound to the grid, in column order; they become the
        ' stored header that the loader splits back into columns.
        Dim dt As DataTable = CType(dgvRecord.DataSource, DataTable)
        For i As Integer = 0 To dt.Columns.Count - 1
            rvfHeader.Add(dt.Columns(i).ColumnName.ToString)
        Next

        '''''''''''''''''''''''''''''''''''''''''''
        Dim r As Object = Loading.Show(AddressOf rvfUpdate, "Save a review file ...", rvfHeader)
        ' r is the Result set by rvfUpdate; setting DialogResult closes a modally shown form and
        ' tells the caller that the save succeeded.
        If CBool(r) Then
            MessageBox.Show("บันทึก Review file เรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Uses the same checks and header collection as Save, but inserts a new file through rvfSave,
    ''' so the file the form was opened on keeps its stored rows.
    ''' </summary>
    Private Sub btnRvfSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRvfSaveAs.Click
        If txtRvfName.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุชื่อ Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If dgvRecord.Rows.Count = 0 Then
            MessageBox.Show("ไม่พบข้อมูลที่ต้องการสร้าง Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '*** Get Review file Header(column name) ***'
        Dim rvfHeader As New List(Of String)
        Dim dt As DataTable = CType(dgvRecord.DataSource, DataTable)
        For i As Integer = 0 To dt.Columns.Count - 1
            rvfHeader.Add(dt.Columns(i).ColumnName.ToString)
        Next

        '''''''''''''''''''''''''''''''''''''''''''
        Dim r As Object = Loading.Show(AddressOf rvfSave, "Save as a review file ...", rvfHeader)
        If CBool(r) Then
            MessageBox.Show("บันทึก Review file เรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub dgvRecord_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvRecord.RowPrePaint
        ' Keeps ColNo showing each row's 1-based position as it paints, so the numbers close up
        ' after a delete; the cell is written only when its value differs, which avoids a change
        ' on every repaint.
        If Not Equals(dgvRecord.Rows(e.RowIndex).Cells("ColNo").Value, e.RowIndex + 1) Then dgvRecord.Rows(e.RowIndex).Cells("ColNo").Value = e.RowIndex + 1
    End Sub

    Private Sub dgvRecord_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRecord.CellClick
        ' Ignores clicks on the header row (index -1) and on grids that lack the hidden id column
        ' at index 3.
        If dgvRecord.Columns.Count <= 3 OrElse e.RowIndex < 0 Then
            Exit Sub
        End If
        ' The record id is read from hidden column 3 before the clicked button column is checked.
        Dim rid As String = dgvRecord.Rows(e.RowIndex).Cells(3).Value.ToString
        Select Case e.ColumnIndex
            Case coldel.Index
                ' The row is deleted from dtReview, the table that Save and Save As write, through
                ' its DataRowView (Mono's Rows.RemoveAt takes a bound row out of the grid alone).
                ' Nothing changes in the database until a save.
                CType(dgvRecord.Rows(e.RowIndex).DataBoundItem, DataRowView).Delete()
                ' The label counts the grid rows left after the delete.
                lblTotal.Text = "Total " & dgvRecord.Rows.Count.ToString("#,##0") & " record(s)"
            Case colview.Index
                ' The wait cursor covers loading the external editor; ViewData returns only after
                ' that editor's modal dialog closes.
                Me.Cursor = Cursors.WaitCursor
                ViewData(txtRvftype.Tag.ToString, rid)
                Me.Cursor = Cursors.Default
        End Select

    End Sub

    ''' <summary>
    ''' Loading handler for both workbook types; the file name is the first argument, and
    ''' ExportEXCELFile's return value becomes the Result.
    ''' </summary>
    Private Sub ExportEXCEL(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Marquee
        e.Result = ExportEXCELFile(CType(e.Arguments, List(Of Object))(0).ToString)
    End Sub
    Private Sub ExportCSV(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Marquee
        ' ExportCSVFile shows its own error messages and returns nothing, so Result is taken
        ' from csvExportOK, which its error handlers clear.
        csvExportOK = True
        ExportCSVFile(CType(e.Arguments, List(Of Object))(0).ToString)
        e.Result = csvExportOK
    End Sub

    Public Function ExportEXCELFile(ByVal expFilename As String) As Boolean
        Try
            Using pack As New OfficeOpenXml.ExcelPackage
                Dim ws As ExcelWorksheet = pack.Workbook.Worksheets.Add("Export")
                ws.Cells(1, 1).Value = "Review File:" & txtRvfName.Text & ""
                ' The server date is fetched, converted to a short date and written as day,
                ' abbreviated month and year.
                ws.Cells(2, 1).Value = "วันที่พิมพ์:" & CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyymmdd", True))).ToString("dd MMM yyyy") & ""
                ws.Cells(3, 1).Value = "รวมทั้งหมด : " & CStr(dtoutput.Rows.Count) & " รายการ "
                ' The title styling covers rows 1 to 4 across as many columns as are being
                ' exported.
                Using rangeTitle As ExcelRange = ws.Cells(1, 1, 4, dtoutput.Columns.Count)
                    rangeTitle.Style.Font.Name = "Angsana New"
                    rangeTitle.Style.Font.Size = 20
                End Using
                Dim rCol As ExcelRange = ws.Cells(5, 1)
                Dim lieadersArray As List(Of Object()) = New List(Of Object())()
                ' The column names are passed as a one-element list of arrays, so LoadFromArrays
                ' writes a single row starting at A5.
                lieadersArray.Add(dtoutput.Columns.Cast(Of DataColumn)().[Select](Function(o) o.ColumnName).ToArray())
                rCol.LoadFromArrays(lieadersArray)
                Using rangeCol As ExcelRange = ws.Cells(5, 1, 5, dtoutput.Columns.Count)
                    rangeCol.Style.Font.Name = "Angsana New"
                    rangeCol.Style.Font.Size = 18
                    rangeCol.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    rangeCol.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Silver)
                End Using
                '''''writing data'''''
                ws.Cells(6, 1).LoadFromDataTable(dtoutput, False)
                ' LoadFromDataTable was called with False so it writes no header of its own, since
                ' row 5 already has one; Dimension.End.Row is the last used row, so this range
                ' ends at the last record.
                Using rangeData As ExcelRange = ws.Cells(6, 1, ws.Dimension.End.Row, dtoutput.Columns.Count)
                    rangeData.Style.Font.Name = "Angsana New"
                    rangeData.Style.Font.Size = 16
                End Using

                ' Thin borders go on every cell from the header row to the last record.
                Using rangeAll As ExcelRange = ws.Cells(5, 1, ws.Dimension.End.Row, dtoutput.Columns.Count)
                    rangeAll.Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                    rangeAll.Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin
                    rangeAll.Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                    rangeAll.Style.Border.Right.Style = Style.ExcelBorderStyle.Thin
                End Using
                ' Any existing file is deleted first so that SaveAs writes a new one.
                If IO.File.Exists(expFilename) Then
                    IO.File.Delete(expFilename)
                End If
                pack.SaveAs(New IO.FileInfo(expFilename))
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 12, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes dtoutput as delimited text: three title lines, a line of column names, then one line
    ''' per row with the fields joined by rvfExpDelimitChar. Errors are shown with codes 11.5.13.x
    ''' rather than thrown.
    ''' </summary>
    Public Sub ExportCSVFile(ByVal expFilename As String)
        Try
            ' Append is False, so an existing file is overwritten; Encoding.Unicode writes UTF-16
            ' text.
            Using sw As New StreamWriter(expFilename, False, Encoding.Unicode) 'For Excel
                Dim winEncoding As Encoding = Encoding.GetEncoding("Windows-1252")

                ' The three title lines go out in a single WriteLine, separated by vbNewLine.
                sw.WriteLine("Review File :" & txtRvfName.Text & vbNewLine & "วันที่พิมพ์:" & CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyymmdd", True))).ToString("dd MMM yyyy") & vbNewLine & " รวมทั้งหมด : " & CStr(dtoutput.Rows.Count) & " รายการ ")
                For i As Integer = 0 To dtoutput.Columns.Count - 1
                    ' Every column name, the last one included, is followed by the delimiter.
                    sw.Write(dtoutput.Columns(i).ColumnName.ToString & rvfExpDelimitChar)
                Next
                sw.WriteLine()

                ' write the data
                Dim rowCount As Integer = 0
                For Each row As DataRow In dtoutput.Rows
                    rowCount += 1
                    If Not row Is dtoutput.NewRow Then
                        Dim line As String = String.Empty
                        For i As Integer = 0 To dtoutput.Columns.Count - 1
                            line &= row(i).ToString & rvfExpDelimitChar
                        Next
                        ' Removes the last character, which is the delimiter after the final
                        ' field; this relies on the delimiter being one character long.
                        line = line.Remove(line.Length - 1, 1)
                        sw.WriteLine(line)
                    End If
                Next
                Try
                    sw.Flush()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 13, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    csvExportOK = False
                Finally
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 13, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            csvExportOK = False
        End Try
    End Sub
End Class
