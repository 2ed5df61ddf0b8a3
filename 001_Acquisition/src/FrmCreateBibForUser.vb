' Builds a report document addressed to one member about a set of acquisition items, saves it, and
' then passes it to a print preview or an email form. The constructor fills in a new document id,
' the recipient's name, a subject and body taken from a template chosen by culture, and a grid of
' items. Saving first checks the required fields. It then writes the document header, plus one
' detail row for each entry in the item list, inside a single Oracle transaction. After that it
' fetches the document data for the selected output and records the print or send status the
' preview returns. The shared strSQL field is overwritten by each method before use, so no method
' depends on another's leftover text.
Imports BelsaVik.Database
Imports System.Data.OleDb
Imports BelsaVik
Imports BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client
Imports System.Resources

Public Class FrmCreateBibForUser
    ''' <summary>
    ''' Used only as the second part of the "06.formId.step.1" codes shown in warning boxes; for
    ''' example, a failed load in Load_Resource shows 06.&lt;formId&gt;.2.1.
    ''' </summary>
    Private formId As Integer = GlobalVar._FrmCreateBibForUser
    Private strSQL As String = ""
    Private objClass As New AcqClass
    Private objResource As New Resource
    Private objDocclass As New AcqDocumentClass
    Private PCSID As String
    ''' <summary>
    ''' Holds acquisition item ids as strings; Insert_Doc writes one detail row for each entry,
    ''' whatever the grid shows.
    ''' </summary>
    Private itemList As New ArrayList
    ''' <summary>
    ''' Member id of the recipient; it resolves the name in txtTo and is stored as memberid on the
    ''' saved document.
    ''' </summary>
    Private usersuggest As String = ""
    ''' <summary>
    ''' The grid is filled from acqitemid while the saved detail rows come from list; the caller
    ''' passes the two separately.
    ''' </summary>
    Sub New(ByVal acqitemid As String, ByVal member As String, ByVal list As ArrayList)
        InitializeComponent()
        itemList = list
        usersuggest = member

        ' The id is generated before the form shows, so Insert_Doc and both status updates all use
        ' this same text value as the document key.
        txtDocid.Text = objResource.Gen_REPORTDOCID()
        txtTo.Text = objClass.GetUserNameByMemberid(usersuggest)
        Load_Detail()
        Load_Resource(acqitemid)

    End Sub
    Private Sub Load_Detail()
        Try
            Dim dt As New DataTable
            ' Any culture other than "en" falls through to the Thai template.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select * from lib_acqdocumenttemplate " & _
                                        "where docid=213" '213 = foruserbib-en
            Else
                strSQL = "select * from lib_acqdocumenttemplate " & _
                                        "where docid=113" '113 = foruserbib-th
            End If


            Dim db As New DbExecute
            dt = db.GetRows(strSQL)

            ' If the template row is missing, dt.Rows(0) throws, and the catch shows code
            ' 06.formId.1.1 with the subject and body left empty.
            If db.GetError = "" Then
                txtSubject.Text = dt.Rows(0).Item("subject").ToString
                txtBody.Text = dt.Rows(0).Item("body").ToString
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' acqitemid is spliced directly into an IN list, so it must already be a comma-separated id
    ''' list such as "12,15".
    ''' </summary>
    Private Sub Load_Resource(ByVal acqitemid As String)
        Dim dt As New DataTable
        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' English names fall back to the Thai column through nvl, so a member with no
                ' English first name still shows a Thai one.
                strSQL = "select bib.bibid,count(i.itemid) as qty,i.itemid, i.callno,i.barcode,i.unit,i.copy,bib.title || ' / ' || bib.author as lists,bib.edition,bib.pubbeyear,isbn.isbnissn"
                strSQL += "   ,b.patronid ,nvl(PT.FNAMEENG,PT.FNAMETHAI) || ' ' || nvl(pt.LNAMEENG,pt.LNAMETHAI) AS USERSUGGEST,ai.acqitemid,st.ITEMSTATUSNAME"
                strSQL += " from lib_bibinfo bib,lib_acqbib b,lib_bibisbn isbn,lib_item i,lib_itemstatus st"
                strSQL += ",lib_ptmember pt,lib_ptuser u,lib_acqitem ai"
                strSQL += " where b.bibid = bib.bibid"
                ' The inner join on lib_bibisbn means a title with no ISBN row is dropped, and a
                ' title with two ISBN rows yields two grid rows per item.
                strSQL += " and b.bibid=isbn.bibid"
                strSQL += " and i.bibid=bib.bibid"
                strSQL += " and i.barcode is not null"
                strSQL += " and b.patronid=pt.memberid and u.memberid=pt.memberid"
                strSQL += " and ai.itemid=i.itemid"
                strSQL += " and ai.acqitemid in(" & acqitemid & ")"
                strSQL += " and i.itemstatusid=st.itemstatusid"
                strSQL += " group by bib.bibid,i.itemid,i.callno ,i.barcode,i.unit,i.copy,bib.title || ' / ' || bib.author ,bib.edition,bib.pubbeyear,isbn.isbnissn"
                strSQL += "   ,b.patronid ,nvl(PT.FNAMEENG,PT.FNAMETHAI) || ' ' || nvl(pt.LNAMEENG,pt.LNAMETHAI) ,ai.acqitemid,st.ITEMSTATUSNAME"
                strSQL += " order by bib.title || ' / ' || bib.author,i.callno"
            Else
                strSQL = "select bib.bibid,count(i.itemid) as qty,i.itemid, i.callno,i.barcode,i.unit,i.copy,bib.title || ' / ' || bib.author as lists,bib.edition,bib.pubbeyear,isbn.isbnissn"
                ' The Thai branch aliases ITEMSTATUSDESC to ITEMSTATUSNAME, so the grid-filling
                ' code below reads one column name for both cultures.
                strSQL += "   ,b.patronid ,PT.FNAMETHAI || ' ' || pt.LNAMETHAI AS USERSUGGEST,ai.acqitemid,st.ITEMSTATUSDESC as ITEMSTATUSNAME"
                strSQL += " from lib_bibinfo bib,lib_acqbib b,lib_bibisbn isbn,lib_item i,lib_itemstatus st"
                strSQL += ",lib_ptmember pt,lib_ptuser u,lib_acqitem ai"
                strSQL += " where b.bibid = bib.bibid"
                strSQL += " and b.bibid=isbn.bibid"
                strSQL += " and i.bibid=bib.bibid"
                strSQL += " and i.barcode is not null"
                strSQL += " and b.patronid=pt.memberid and u.memberid=pt.memberid"
                strSQL += " and ai.itemid=i.itemid"
                strSQL += " and ai.acqitemid in(" & acqitemid & ")"
                strSQL += " and i.itemstatusid=st.itemstatusid"
                strSQL += " group by bib.bibid,i.itemid,i.callno ,i.barcode,i.unit,i.copy,bib.title || ' / ' || bib.author ,bib.edition,bib.pubbeyear,isbn.isbnissn"
                strSQL += "   ,b.patronid ,PT.FNAMETHAI || ' ' || pt.LNAMETHAI ,ai.acqitemid,st.ITEMSTATUSDESC"
                strSQL += " order by bib.title || ' / ' || bib.author,i.callno"
            End If

            Dim db As New DbExecute
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                ' An empty or missing result clears the grid instead of leaving rows from an
                ' earlier load.
                dgvSearch.Rows.Clear()
            Else
                With dt
                    For i As Integer = 0 To .Rows.Count - 1
                        ' The first cell is a 1-based running number, so the third row shows "3";
                        ' the qty column is selected but not put in the grid.
                        dgvSearch.Rows.Add(New Object() {(i + 1).ToString, .Rows(i).Item("lists").ToString, .Rows(i).Item("isbnissn").ToString, .Rows(i).Item("edition").ToString, .Rows(i).Item("pubbeyear").ToString, .Rows(i).Item("copy").ToString, .Rows(i).Item("callno").ToString, .Rows(i).Item("barcode").ToString, .Rows(i).Item("bibid").ToString, .Rows(i).Item("itemid").ToString, .Rows(i).Item("patronid").ToString, .Rows(i).Item("acqitemid").ToString, .Rows(i).Item("ITEMSTATUSNAME").ToString})
                    Next
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Only builds the lookup text and stores it in strSQL; it does not run it, and Insert_Doc
    ''' issues its own bound version.
    ''' </summary>
    Private Function QueryPCSID(ByVal acqitemid As String) As String
        strSQL = "select processid from lib_acqitem"
        strSQL += " where acqitemid= " & acqitemid
        Return strSQL
    End Function
    Private Function Insert_Doc() As Boolean
        ' The date and time come from the server rather than the local clock, so createdate and
        ' createtime follow the database host.
        Dim sysdate As String = DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim systime As String = objClass.GetServerTime()
        Dim db As New DbExecute
        With db
            Dim odr As OracleConnection = Nothing
            ' If the connection cannot be opened, the function reaches its end without a Return
            ' and so yields False, the Boolean default, with no message.
            If .OpenConn(odr) Then
                Dim ostm As OracleCommand = .Conn.CreateCommand
                Dim otx As OracleTransaction = .Conn.BeginTransaction
                ostm.Transaction = otx

                Try
                    'insert doc
                    strSQL = "insert into lib_acqreportdoc(docid,createdate,createtime,printflag,sendmailflag,createofficer,memberid,subject,body,doctype)"
                    strSQL += " values("
                    strSQL += " :docid"
                    strSQL += ",:createdate"
                    strSQL += ",:createtime"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",:createofficer"
                    strSQL += ",:memberid"
                    strSQL += ",:subject"
                    strSQL += ",:body"
                    strSQL += ",1)"
                    ' One command object is reused for every statement, so binding by name stays
                    ' on and Parameters.Clear runs before each new set.
                    ostm.BindByName = True
                    ostm.CommandText = strSQL
                    ostm.Parameters.Clear()
                    ostm.Parameters.Add("docid", txtDocid.Text)
                    ostm.Parameters.Add("createdate", sysdate)
                    ostm.Parameters.Add("createtime", systime)
                    ostm.Parameters.Add("createofficer", Member.Users.UserID)
                    ostm.Parameters.Add("memberid", usersuggest)
                    ostm.Parameters.Add("subject", Me.txtSubject.Text)
                    ostm.Parameters.Add("body", Me.txtBody.Text)
                    ostm.ExecuteNonQuery()

                    'insert doc item
                    For Each item As String In itemList
                        ' Reset for each item, so an id with no lib_acqitem row is saved with an
                        ' empty processid instead of the previous item's value.
                        PCSID = ""
                        strSQL = "select processid from lib_acqitem"
                        strSQL += " where acqitemid= :acqitemid"
                        Dim objECR As OracleDataReader = Nothing
                        ostm.CommandText = strSQL
                        ostm.Parameters.Clear()
                        ostm.Parameters.Add("acqitemid", item.ToString)
                        objECR = ostm.ExecuteReader
                        If objECR.HasRows Then
                            objECR.Read()
                            PCSID = objECR("processid").ToString
                        End If
                        ' The reader is closed before the same command runs the insert below.
                        objECR.Close()


                        strSQL = "insert into lib_acqreportdocitem(docid,acqitemid,processid)"
                        strSQL += " values("
                        strSQL += " :docid"
                        strSQL += " ,:acqitemid"
                        strSQL += " ,:processid"
                        strSQL += ")"
                        ostm.CommandText = strSQL
                        ostm.Parameters.Clear()
                        ostm.Parameters.Add("docid", txtDocid.Text)
                        ostm.Parameters.Add("acqitemid", item.ToString)
                        ostm.Parameters.Add("processid", PCSID)
                        ostm.ExecuteNonQuery()
                    Next
                    ' Header and all detail rows commit together; an exception on any item rolls
                    ' back the header too, so no partial document remains.
                    otx.Commit()
                    .CloseConn(Nothing)

                    Return True


                Catch exp As Exception
                    otx.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & exp.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False

                Finally
                    .CloseConn(Nothing)
                End Try
            End If
        End With
    End Function
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry rather than Cancel, which lets the caller tell this button apart
        ' from the window being closed.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Checks run in order subject, recipient, body; only the first empty field is reported and
        ' focused, and nothing is saved.
        If txtSubject.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtSubject.Select()

        ElseIf txtTo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุชื่อผู้ติดต่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtTo.Select()

        ElseIf txtBody.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเนื้อความในเอกสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtBody.Select()

        Else
            Try
                ' Nothing below runs unless the header and every detail row have committed.
                If Insert_Doc() Then
                    Dim db As New DbExecute
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim docid As String = ""
                    'Use the docid just inserted
                    docid = txtDocid.Text
                    ' db is a fresh DbExecute that has run nothing yet, so this check reads its
                    ' error state before any call.
                    If db.GetError = "" Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim dt As New DataTable
                        ' If neither radio button is checked, the record stays saved but no output
                        ' form opens and this form stays open.
                        If rdbDoc.Checked = True Then
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                ' True here and False in the email branch is the only argument
                                ' that differs between the two GetDocument calls, apart from the
                                ' culture template name.
                                dt = objDocclass.GetDocument("resourcecat", "resourcecat-EN", True, docid, "", 0, "", acqSort.Defaultvalue)
                            Else
                                dt = objDocclass.GetDocument("resourcecat", "resourcecat-TH", True, docid, "", 0, "", acqSort.Defaultvalue)
                            End If
                            Dim shDoc As New FrmShowDocument(dt, FrmShowDocument.Doc.foruserbib)
                            ' Any result other than OK leaves printflag at 0 and keeps this form
                            ' open, with the cursor restored below.
                            If shDoc.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Try
                                    'Update Statux PrintFlag
                                    strSQL = "update lib_acqreportdoc set"
                                    ' _PrintStatus is appended unquoted, so it must render as a
                                    ' number; docid is quoted because it is kept as text.
                                    strSQL += " printflag=" & shDoc._PrintStatus
                                    strSQL += " where docid='" & docid & "'"
                                    db.Execute(strSQL)
                                    ' The form reports OK to its caller only after the status
                                    ' update has run.
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                Catch ex As Exception
                                    MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If
                        ElseIf rdbEmail.Checked = True Then
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                dt = objDocclass.GetDocument("resourcecat", "resourcecat-EN", False, docid, "", 0, "", acqSort.Defaultvalue)
                            Else
                                dt = objDocclass.GetDocument("resourcecat", "resourcecat-TH", False, docid, "", 0, "", acqSort.Defaultvalue)
                            End If
                            Dim shMail As New FrmShowEmail(dt, FrmShowEmail.EmailType.foruserbib)
                            If shMail.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Try
                                    'Update Statux SendMailFlag
                                    strSQL = "update lib_acqreportdoc set"
                                    ' Same pattern as the print branch, but the email form's
                                    ' _SendStatus goes into SENDMAILFLAG.
                                    strSQL += " SENDMAILFLAG=" & shMail._SendStatus
                                    strSQL += " where docid='" & docid & "'"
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
                ' Restores the cursor here because an exception skips the reset inside the Try.
                Me.Cursor = Cursors.Default
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        End If

    End Sub
End Class
