' Collects a list of acquisition EDB records into a new trial order document. The constructor
' generates the document id, loads the listed records into the suggestion grid and fills the
' vendor combo, preselecting the first record's vendor. Saving needs a document number and an
' approver, who is chosen through a patron search form loaded at run time from a separate
' executable. When CreateTrialOrder succeeds, the document is shown for printing, its print status
' is written back, and the dialog closes with OK; the cancel button closes it with Retry.
Imports BelsaVik
Public Class FrmAddTrialDocNo
    Inherits _inheritForm
#Region "Property"
    Dim formId As Integer = GlobalVar._FrmAddTrialDocNo
    Dim strSQL As String = ""
    ''' <summary>
    ''' Holds the records for the ids given to the constructor; Load_Vendor reads its first row, so
    ''' this table must be filled before Load_Vendor runs.
    ''' </summary>
    Dim EDBDT As New DataTable
    Dim objEdb As New EDB
    Dim objvendor As New Vendor
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Keeps the id list exactly as received, to be passed unchanged to CreateTrialOrder on save.
    ''' </summary>
    Dim EDBLIST As String = ""
    ''' <summary>
    ''' Stays empty until a member is picked in btnSelectUser_Click, and save refuses to go on while
    ''' it is empty.
    ''' </summary>
    Dim sUserID As String = ""
#End Region
    Sub New(ByVal sgidlist As String)

        ' This call is required by the designer.
        InitializeComponent()
        txtID.Text = objEdb.GenTrailDocID()
        txtNo.Select()
        EDBLIST = sgidlist

        ' The list is inserted directly into the IN clause, so it must already be comma-separated
        ' ids, e.g. "3,7,12".
        strSQL = "select * from lib_acqedb where edbid in(" & sgidlist & ")"
        Dim db As New BelsaVik.Database.DbExecute
        EDBDT = db.GetRows(strSQL)
        dgvSuggestion.Rows.Clear()

        For i As Integer = 0 To EDBDT.Rows.Count - 1
            ' Each grid row holds a 1-based sequence number, then the title and the id.
            dgvSuggestion.Rows.Add((i + 1).ToString, EDBDT.Rows(i).Item("edbtitle").ToString, EDBDT.Rows(i).Item("edbid").ToString)
        Next
        Load_Vendor()
    End Sub

#Region "Method"
    Private Sub Load_Vendor()
        Try
            Dim dtv As New DataTable
            Dim dbv As New BelsaVik.Database.DbExecute
            strSQL = objvendor.QueryEDBVendor("")
            dtv = dbv.GetRows(strSQL)
            ' With no vendors the combo stays unbound and no vendor is preselected.
            If dtv Is Nothing OrElse dtv.Rows.Count = 0 Then
                Exit Sub
            End If
            Me.cmbVendor.DataSource = dtv
            Me.cmbVendor.DisplayMember = dtv.Columns("VDNAME").ToString
            Me.cmbVendor.ValueMember = dtv.Columns("VDID").ToString
            ' If no records were loaded, Rows(0) throws and the catch shows error code
            ' 06.formId.1.1.
            SelectValue(Me.cmbVendor, EDBDT.Rows(0).Item("EDBVDID").ToString)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' The caller sees Retry, not Cancel, when this button closes the dialog.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtNo.Text = "" Then
            MessageBox.Show("โปรดระบุเลขที่หนังสือ", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If sUserID = "" Then
            MessageBox.Show("โปรดระบุผู้อนุมัติ", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' If this returns False nothing more happens and the dialog stays open for another
        ' attempt.
        If objEdb.CreateTrialOrder(EDBLIST, txtID.Text, txtNo.Text, Format(dtpCrtDate.Value, "yyyMMdd"), sUserID) Then
            MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Dim objdoc As New AcqDocumentClass
            Dim dt As New DataTable
            ' The culture setting chooses between the English and Thai layouts of the same
            ' document.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                dt = objdoc.GetDocument("edbtrial", "edbtrial-EN", True, txtID.Text, "", 0, "", acqSort.Defaultvalue)
            Else
                dt = objdoc.GetDocument("edbtrial", "edbtrial-TH", True, txtID.Text, "", 0, "", acqSort.Defaultvalue)
            End If
            Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.edbtrial)
            ' The print flag is written only when the preview closes with OK; either way this
            ' dialog then closes with OK.
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    strSQL = "update  LIB_ACQEDBTRIALORDER set"
                    strSQL &= " EDBTRPRINTFLAG=" & frm._PrintStatus
                    ' EDBTRID is compared unquoted with the generated id text.
                    strSQL &= " where EDBTRID=" & txtID.Text
                    Dim db As New BelsaVik.Database.DbExecute
                    db.Execute(strSQL)
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                End Try
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnSelectUser_Click(sender As Object, e As EventArgs) Handles btnSelectUser.Click
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim loadedAssembly As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim formtype As Type = loadedAssembly.GetType(loadedAssembly.GetName.Name & ".FrmPTSearch")
            ' If the loaded type does not implement ItfPatronSearch, no search form is shown.
            Dim typeImplementInterface As Boolean = GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(formtype)

            If typeImplementInterface Then
                Dim myform As BelsaVik.ItfPatronSearch = Activator.CreateInstance(formtype)
                Dim frm As Form = myform.getForm
                myform.sSearchType = 2
                If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    sUserID = myform.sMemberID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
        ' Runs on every path, including a cancelled search or a missing executable, so the name
        ' shown always matches the current sUserID.
        txtApprover.Text = objClass.GetUserNameByMemberid(sUserID)
    End Sub
End Class
