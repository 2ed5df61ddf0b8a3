' Builds and saves a report document addressed to one member about a set of acquisition items,
' then passes it to a print or email preview. The constructor fills in a generated document id,
' the recipient's name, a subject and body template chosen by culture, and a grid of items for the
' given process. On save, Insert_Doc writes a header row and one row per entry in itemList in a
' single Oracle transaction. Only after that commit does btnSave_Click render the document and
' store the preview's print or send status under the same document id.
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Member
Imports BelsaVik
Imports acqControl = Acquisition.AcqControl.AcqControl
Imports wuTitleStyle = BelsaVik.Tools.TextLabel.ColorStyle

Public Class FrmCreateDocForUser
    Inherits _inheritForm
    ''' <summary>
    ''' Passed as the second field of every error code shown by this form, so the user's message
    ''' shows which form failed.
    ''' </summary>
    Private formId As Integer = GlobalVar._FrmCreateDocForUser
    ''' <summary>
    ''' Shared by every method that builds SQL; each one overwrites it before use, so nothing
    ''' carries over between calls.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objDocclass As New AcqDocumentClass
    ''' <summary>
    ''' Process id from the constructor; Load_Resource uses it to filter the grid, but the saved
    ''' item rows take their processid from the per-item lookup in Insert_Doc instead.
    ''' </summary>
    Dim PCSID As String
    ''' <summary>
    ''' Acquisition item ids to attach to the document; Insert_Doc writes one lib_acqreportdocitem
    ''' row for each entry, duplicates included.
    ''' </summary>
    Dim itemList As New ArrayList
    ''' <summary>
    ''' Member id of the recipient; it is what Insert_Doc stores as memberid, while txtTo only shows
    ''' the resolved name.
    ''' </summary>
    Dim usersuggest As String = ""
    ''' <summary>
    ''' InitializeComponent must run first because every later step writes to controls; PCSID must
    ''' be set before Load_Resource, which reads it.
    ''' </summary>
    Public Sub New(ByVal acqitemid As String, ByVal processid As String, ByVal list As ArrayList, ByVal member As String)
        InitializeComponent()
        PCSID = processid
        itemList = list
        usersuggest = member
        ' This id becomes docid in the header insert, in each item insert and in the later flag
        ' update, so it must stay unchanged until saving ends.
        txtDocid.Text = objResource.Gen_REPORTDOCID
        txtTo.Text = objClass.GetUserNameByMemberid(usersuggest)
        Load_Detail()
        Load_Resource(acqitemid)
    End Sub
#Region "Load data"
    ''' <summary>
    ''' Pre-fills subject and body from a template row, so the user edits a draft rather than
    ''' starting empty.
    ''' </summary>
    Private Sub Load_Detail()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            ' English culture reads one template row and any other culture reads the other; only
            ' the docid in the query differs.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select * from lib_acqdocumenttemplate where docid=201"
            Else
                strSQL = "select * from lib_acqdocumenttemplate where docid=101"
            End If
            dt = db.GetRows(strSQL)
            ' If the query returns no rows, Rows(0) throws and the Catch below shows the error
            ' instead of filling the boxes.
            If db.GetError = "" Then
                txtSubject.Text = dt.Rows(0).Item("subject").ToString
                txtBody.Text = dt.Rows(0).Item("body").ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Fills dgvResource with one row per item the query returns for PCSID and acqitemid; an empty
    ''' or Nothing result leaves the grid cleared.
    ''' </summary>
    Private Sub Load_Resource(ByVal acqitemid As String)
        Try
            Dim dt As New DataTable
            dt = objResource.QueryAcqItemByACQITEMIDCount(PCSID, acqitemid)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvResource.Rows.Clear()
            Else
                With dt
                    For i As Integer = 0 To .Rows.Count - 1
                        ' An empty netprice would make CDbl throw, so it is set to "0.00" first;
                        ' for example 1234.5 is then shown as "1,234.50".
                        If .Rows(i).Item("netprice").ToString = "" Then .Rows(i).Item("netprice") = "0.00"
                        ' The first column is a running number starting at 1, not a value from the
                        ' database.
                        dgvResource.Rows.Add((i + 1).ToString, _
                                             .Rows(i).Item("acqbibid").ToString, _
                                             .Rows(i).Item("itemTitle").ToString, _
                                             .Rows(i).Item("ISBN").ToString, _
                                             .Rows(i).Item("VDNAME").ToString, _
                                             .Rows(i).Item("year").ToString, _
                                             .Rows(i).Item("edition").ToString, _
                                             CDbl(.Rows(i).Item("netprice").ToString).ToString("#,##0.00"), _
                                             .Rows(i).Item("qty").ToString, _
                                             .Rows(i).Item("pcsdetailthai").ToString)
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
#Region "Real Action"

    ''' <summary>
    ''' Returns SQL with the named bind :acqitemid; the caller must add a parameter with that name,
    ''' which BindByName makes match by name.
    ''' </summary>
    Private Function QueryPCSID(acqitemid As String) As String
        strSQL = "select processid from lib_acqitem"
        strSQL &= " where acqitemid= :acqitemid"
        Return strSQL
    End Function
    ''' <summary>
    ''' Returns True only after the commit. If OpenConn fails, nothing is written and the function
    ''' falls through to its default False.
    ''' </summary>
    Private Function Insert_Doc() As Boolean
        Dim curDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim curTime As String = objClass.GetServerTime
        Dim db As New DbExecute
        If db.OpenConn(Nothing) Then
            Dim command As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
            Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction
            trans = db.Conn.BeginTransaction()
            command.Transaction = trans
            ' With BindByName, parameters bind by name rather than position, so the order of the
            ' Add calls does not matter.
            command.BindByName = True
            Try
                strSQL = "insert into lib_acqreportdoc(docid,createdate,createtime,printflag,sendmailflag,createofficer,memberid,subject,body)"
                strSQL &= " values("
                strSQL &= " :docid"
                strSQL &= ",:createdate"
                strSQL &= ",:createtime"
                ' printflag and sendmailflag start at 0; btnSave_Click updates one of them after
                ' the preview dialog.
                strSQL &= ",0"
                strSQL &= ",0"
                strSQL &= ",:createofficer"
                strSQL &= ",:memberid"
                strSQL &= ",:subject"
                strSQL &= ",:body"
                strSQL &= ")"
                command.CommandText = strSQL
                ' The same command object is reused for every statement, so its parameters are
                ' cleared before each new set is bound.
                command.Parameters.Clear()
                command.Parameters.Add("docid", txtDocid.Text)
                command.Parameters.Add("createdate", curDate)
                command.Parameters.Add("createtime", curTime)
                command.Parameters.Add("createofficer", Users.UserID)
                command.Parameters.Add("memberid", usersuggest)
                command.Parameters.Add("subject", txtSubject.Text)
                command.Parameters.Add("body", txtBody.Text)
                command.ExecuteNonQuery()
                ' Each item costs one lookup and one insert on the same transaction; any failure
                ' rolls back the header and all item rows together.
                For Each acqitem As String In itemList
                    Dim dr As Oracle.ManagedDataAccess.Client.OracleDataReader
                    Dim itemProcessId As String = ""
                    strSQL = QueryPCSID(acqitem.ToString)
                    command.CommandText = strSQL
                    command.Parameters.Clear()
                    command.Parameters.Add("acqitemid", acqitem.ToString)
                    dr = command.ExecuteReader
                    ' An item with no lib_acqitem row is still inserted, with an empty processid.
                    If dr.HasRows Then
                        dr.Read()
                        itemProcessId = dr.Item("processid").ToString
                    End If
                    ' The reader is closed before the command is reused for the insert.
                    dr.Close()

                    strSQL = "insert into lib_acqreportdocitem(docid,acqitemid,processid)"
                    strSQL &= " values("
                    strSQL &= " :docid"
                    strSQL &= " ,:acqitemid"
                    strSQL &= " ,:processid"
                    strSQL &= ")"
                    command.CommandText = strSQL
                    command.Parameters.Clear()
                    command.Parameters.Add("docid", txtDocid.Text)
                    command.Parameters.Add("acqitemid", acqitem.ToString)
                    command.Parameters.Add("processid", itemProcessId)
                    command.ExecuteNonQuery()
                Next
                trans.Commit()
                db.CloseConn(Nothing)
                Return True
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn(Nothing)
            End Try
        End If
    End Function
#End Region
#Region "Button Events"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Retry, not Cancel, gives the caller a result that differs from the OK set after a
        ' completed save.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The first empty field, checked in the order subject, recipient, body, gets the message
        ' and the focus, and nothing is saved.
        If txtSubject.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSubject.Select()
        ElseIf txtTo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุชื่อผู้ติดต่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtTo.Select()
        ElseIf txtBody.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเนื้อความในเอกสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtBody.Select()
        Else
            Try
                ' Printing or mailing starts only after a successful insert, because GetDocument
                ' loads the document by docIDExported.
                If Insert_Doc() Then
                    Dim db As New DbExecute
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim docIDExported As String = ""
                    docIDExported = txtDocid.Text
                    If db.GetError = "" Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim dt As New DataTable
                        ' Both branches call GetDocument with the same arguments except the
                        ' Boolean flag, True for print and False for email; the template name
                        ' depends on culture.
                        If rdbDoc.Checked Then
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                dt = objDocclass.GetDocument("resourcestatus", "resourcestatus-EN", True, docIDExported, "", 0, "", acqSort.Defaultvalue)
                            Else
                                dt = objDocclass.GetDocument("resourcestatus", "resourcestatus-TH", True, docIDExported, "", 0, "", acqSort.Defaultvalue)
                            End If
                            Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.foruser)
                            ' If the dialog is not OK, the saved document remains in the database
                            ' and this form stays open with its flags still 0.
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Try
                                    strSQL = "update lib_acqreportdoc set"
                                    ' The preview form's print status is written into printflag
                                    ' for this document only; the form then closes with OK.
                                    strSQL &= " printflag=" & frm._PrintStatus
                                    strSQL &= " where docid='" & docIDExported & "'"
                                    db.Execute(strSQL)
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                Catch ex As Exception
                                    MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If
                        ElseIf rdbEmail.Checked Then
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                dt = objDocclass.GetDocument("resourcestatus", "resourcestatus-EN", False, docIDExported, "", 0, "", acqSort.Defaultvalue)
                            Else
                                dt = objDocclass.GetDocument("resourcestatus", "resourcestatus-TH", False, docIDExported, "", 0, "", acqSort.Defaultvalue)
                            End If
                            Dim frm As New FrmShowEmail(dt, FrmShowEmail.EmailType.foruser)
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Try
                                    strSQL = "update lib_acqreportdoc set"
                                    ' Same as the print branch, but the email preview's send
                                    ' status goes into SENDMAILFLAG.
                                    strSQL &= " SENDMAILFLAG=" & frm._SendStatus
                                    strSQL &= " where docid='" & docIDExported & "'"
                                    db.Execute(strSQL)
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                Catch ex As Exception
                                    MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If
                        End If
                        Me.Cursor = Cursors.Default
                    End If
                End If
            Catch ex As Exception
                ' Resets the cursor, since an exception skips the reset after the preview
                ' branches.
                Me.Cursor = Cursors.Default
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub
#End Region
End Class
