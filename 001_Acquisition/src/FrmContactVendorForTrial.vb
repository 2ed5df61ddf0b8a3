' Records that a vendor has been contacted about a database trial or renewal, for the document id
' passed to the constructor. The constructor chooses a query by type, fills EDBDT and the grid
' with the matching database rows, then loads the vendor list and preselects the vendor of the
' first row. On confirmation, btnSave_Click runs SaveTrial or SaveRenewal to update status in one
' transaction. It then opens either a printable document or an email form, and writes that form's
' status back through ExecuteWithDocId. The shared strSQL field is overwritten at every step, so
' it only holds meaning right after it is assigned.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmContactVendorForTrial
    ''' <summary>
    ''' Used as the second part of every error code this form shows, in the pattern
    ''' "06.formId.step.1".
    ''' </summary>
    Dim formId As Integer = GlobalVar._FrmContactVendorForTrial
    Dim strSQL As String = ""
    Dim objVendor As New Vendor

    Dim _EDBLIST As String = ""
    Dim _DOCID As String = ""
    Dim _TYPE As String = ""
    ''' <summary>
    ''' Rows loaded by the constructor; Load_Vendor reads row 0 for the default vendor, so this must
    ''' be filled first.
    ''' </summary>
    Dim EDBDT As New DataTable

    Public Sub New(ByVal type As String, ByVal docid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtID.Text = docid
        _DOCID = docid
        _TYPE = type
        ' Only "trial" and "renewal" set a window title and a query; _TYPE drives the same choice
        ' again in btnSave_Click.
        Select Case type
            Case "trial"
                Me.Text = "ติดต่อตัวแทนจำหน่ายเพื่อขอทดลองใช้ฐานข้อมูล"
                ' Trial rows are limited to approved ones, while renewal rows must be approved and
                ' not yet examined.
                strSQL = "select * from lib_acqedb where edbtrid = :docid and EDBTRIALAPPROVEFLAG=1"
            Case "renewal"
                Me.Text = "ติดต่อตัวแทนจำหน่ายเพื่อต่ออายุฐานข้อมูล"
                strSQL = "select * from lib_acqedb where edbrnid = :docid and EDBRNAPPROVELFLAG=1 and EDBEXAMINEFLAG=0"
        End Select

        Dim db As New DbExecute
        EDBDT = New DataTable
        If db.OpenConn() = True Then
            Try
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                cmd.CommandText = strSQL
                ' The single bound parameter satisfies :docid in either query.
                cmd.Parameters.Add(New OracleParameter("docid", docid))
                Dim da As New OracleDataAdapter(cmd)
                da.Fill(EDBDT)
            Finally
                db.CloseConn()
            End Try
        End If
        dgvSuggestion.Rows.Clear()
        For i = 0 To EDBDT.Rows.Count - 1
            ' Columns are a running number starting at 1, the title and the edbid; three rows give
            ' numbers 1, 2 and 3.
            dgvSuggestion.Rows.Add((i + 1).ToString, EDBDT.Rows(i).Item("edbtitle").ToString, EDBDT.Rows(i).Item("edbid").ToString)
        Next

        ' Must run after EDBDT is filled, since the vendor preselection reads its first row.
        Load_Vendor()
    End Sub

    Sub Load_Vendor()
        Try
            Dim db As New DbExecute
            Dim dt As New DataTable

            ' Gets the vendor query text from objVendor with an empty argument and runs it through
            ' GetRows.
            strSQL = objVendor.QueryEDBVendor("")
            dt = db.GetRows(strSQL)
            ' A null or empty result leaves the combo box unbound and nothing preselected.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                cmbVendor.DataSource = dt
                cmbVendor.DisplayMember = dt.Columns("VDNAME").ToString
                cmbVendor.ValueMember = dt.Columns("VDID").ToString

                ' When EDBDT has no rows, Rows(0) throws and the Catch below shows the warning
                ' instead of selecting a vendor.
                SelectValue(cmbVendor, EDBDT.Rows(0).Item("EDBVDID").ToString)

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Runs one statement with :docid bound to the given id and returns the affected row count, or
    ''' 0 when the connection cannot be opened; exceptions reach the caller's Catch.
    ''' </summary>
    Private Function ExecuteWithDocId(ByVal sql As String, ByVal docid As String) As Integer
        Dim db As New DbExecute
        If db.OpenConn() = True Then
            Try
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                cmd.CommandText = sql
                cmd.Parameters.Add(New OracleParameter("docid", docid))
                Return cmd.ExecuteNonQuery()
            Finally
                db.CloseConn()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Both updates share one transaction, so either both commit or both roll back. When OpenConn
    ''' fails no Return is reached and the function yields the Boolean default False.
    ''' </summary>
    Private Function SaveTrial() As Boolean
        Dim db As New DbExecute

        If db.OpenConn() = True Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim trans As OracleTransaction
            ' Start a local transaction
            trans = db.Conn.BeginTransaction()
            'Assign transaction object for a pending local transaction
            cmd.Transaction = trans

            Try
                ' Added once and kept across both statements, because changing CommandText does
                ' not clear Parameters and both statements use :docid.
                cmd.Parameters.Add(New OracleParameter("docid", _DOCID))

                ' Marks the trial order as vendor-approved and sets its status to 204.
                strSQL = "update lib_acqedbtrialorder set EDBTRVENDORAPVFLAG=1,EDBTRSTATUS=204"
                strSQL &= " where edbtrid=:docid"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' Only database rows with EDBTRIALAPPROVEFLAG=1 get status 204, the same filter
                ' the constructor used to list them.
                strSQL = "update lib_acqedb set EDBSTATUS=204"
                strSQL &= " where edbtrid=:docid"
                strSQL &= " and EDBTRIALAPPROVEFLAG=1"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                trans.Commit()
                db.CloseConn()
                Return True

            Catch ex As Exception
                ' Undoes the first update if the second fails; returning False stops btnSave_Click
                ' before any document or email step.
                trans.Rollback()

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                db.CloseConn()
            End Try

        End If
    End Function

    ''' <summary>
    ''' Same transaction pattern as SaveTrial, setting status 223 on the renewal and its database
    ''' rows; returns False when the connection cannot be opened.
    ''' </summary>
    Private Function SaveRenewal() As Boolean
        Dim db As New DbExecute

        If db.OpenConn() = True Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim trans As OracleTransaction
            ' Start a local transaction
            trans = db.Conn.BeginTransaction()
            'Assign transaction object for a pending local transaction
            cmd.Transaction = trans

            Try
                cmd.Parameters.Add(New OracleParameter("docid", _DOCID))

                strSQL = "update lib_acqedbrenewal set EDBRNSTATUS=223"
                strSQL &= " where edbrnid=:docid"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' This update matches every row with the renewal id, without the approval and
                ' examine filters that the constructor query applied.
                strSQL = "update lib_acqedb set EDBSTATUS=223"
                strSQL &= " where edbrnid=:docid"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                trans.Commit()
                db.CloseConn()
                Return True

            Catch ex As Exception
                trans.Rollback()

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                db.CloseConn()
            End Try

        End If
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' Answering No closes the form with DialogResult.Retry and saves nothing.
            If MessageBox.Show("ยืนยันการติดต่อตัวแทนจำหน่ายหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Select Case _TYPE
                    Case "trial"
                        If SaveTrial() = True Then
                            MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            ' rdbDoc leads to the printable document and rdbEmail to the email
                            ' form. If neither is checked after a successful save, the form stays
                            ' open.
                            If rdbDoc.Checked Then
                                Dim doc As New AcqDocumentClass
                                Dim dt As New DataTable
                                ' The template name ends in -EN only when SysCulture is "en";
                                ' every other culture uses the -TH template.
                                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                                    ' The third argument is True on this document path and False
                                    ' on the email path below.
                                    dt = doc.GetDocument("edbvdtrial", "edbvdtrial-EN", True, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                                Else
                                    dt = doc.GetDocument("edbvdtrial", "edbvdtrial-TH", True, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                                End If


                                Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.edbtrialvendor)
                                ' The print flag is written only when the document form returns
                                ' OK; either way the form then closes with OK because the save has
                                ' already committed.
                                If frm.ShowDialog = DialogResult.OK Then
                                    'update isreport
                                    strSQL = "update  LIB_ACQEDBTRIALORDER set"
                                    strSQL &= " EDBTRPRINTFLAG=" & frm._PrintStatus
                                    strSQL &= " where EDBTRID=:docid"
                                    ExecuteWithDocId(strSQL, txtID.Text)
                                End If


                                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                                Me.Close()
                            ElseIf rdbEmail.Checked Then

                                Dim doc As New AcqDocumentClass
                                Dim dt As New DataTable
                                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                                    dt = doc.GetDocument("edbvdtrial", "edbvdtrial-EN", False, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                                Else
                                    dt = doc.GetDocument("edbvdtrial", "edbvdtrial-TH", False, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                                End If

                                Dim frm As New FrmShowEmail(dt, FrmShowEmail.EmailType.edbtrialvendor)
                                If frm.ShowDialog = DialogResult.OK Then
                                    'update isreport
                                    strSQL = "update  LIB_ACQEDBTRIALORDER set"
                                    ' The email path writes its send status into the same
                                    ' EDBTRPRINTFLAG column that the print path uses.
                                    strSQL &= " EDBTRPRINTFLAG=" & frm._SendStatus
                                    strSQL &= " where EDBTRID=:docid"
                                    ExecuteWithDocId(strSQL, txtID.Text)
                                End If
                                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                                Me.Close()
                            End If

                        End If
                    Case "renewal"
                        If SaveRenewal() = True Then
                            MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            If rdbDoc.Checked Then
                                Dim doc As New AcqDocumentClass
                                Dim dt As New DataTable
                                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                                    dt = doc.GetDocument("edbrenew", "edbrenew-EN", True, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                                Else
                                    dt = doc.GetDocument("edbrenew", "edbrenew-TH", True, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                                End If


                                Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.edbrenew)
                                If frm.ShowDialog = DialogResult.OK Then
                                    'update isreport
                                    strSQL = "update  LIB_ACQEDBRENEWAL set"
                                    ' Renewal results go to EDBRNVENDORFLAG on LIB_ACQEDBRENEWAL,
                                    ' using the print status on this path and the send status on
                                    ' the email path.
                                    strSQL &= " EDBRNVENDORFLAG=" & frm._PrintStatus
                                    strSQL &= " where EDBRNID=:docid"
                                    ExecuteWithDocId(strSQL, txtID.Text)
                                End If


                                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                                Me.Close()
                            ElseIf rdbEmail.Checked Then

                                Dim doc As New AcqDocumentClass
                                Dim dt As New DataTable
                                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                                    dt = doc.GetDocument("edbrenew", "edbrenew-EN", False, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                                Else
                                    dt = doc.GetDocument("edbrenew", "edbrenew-TH", False, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                                End If

                                Dim frm As New FrmShowEmail(dt, FrmShowEmail.EmailType.edbrenew)
                                If frm.ShowDialog = DialogResult.OK Then
                                    'update isreport
                                    strSQL = "update  LIB_ACQEDBRENEWAL set"
                                    strSQL &= " EDBRNVENDORFLAG=" & frm._SendStatus
                                    strSQL &= " where EDBRNID=:docid"
                                    ExecuteWithDocId(strSQL, txtID.Text)
                                End If
                                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                                Me.Close()
                            End If

                        End If
                End Select

            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                Me.Close()
            End If
        Catch ex As Exception
            ' Catches failures from the document or email step and from ExecuteWithDocId (step 4).
            ' A save that was already committed stays committed.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

End Class
