Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' Records of one type held open for editing: the editors keep a row per record in
''' lib_bibhandle (who, from which machine, since when) while it is open. Release frees a record
''' left held, as the editor does when it closes the record.
''' </summary>
Public NotInheritable Class FrmRecordHandle
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 11

    Public ReadOnly recordType As RecordType

    Public Sub New(ByVal type As RecordType)
        InitializeComponent()
        recordType = type
        Text = "Records in use: " & type.ToString.Replace("_", " ")
        PinArgs = {type.ToString}
        LoadRecords()
    End Sub

    Public Overrides Sub Refresh()
        LoadRecords()
    End Sub

    ''' <summary>The table that holds the record ids of this type.</summary>
    Private Function recordSource() As String
        Select Case recordType
            Case RecordType.Holding : Return "select holdingid from lib_srlmarcholding"
            Case RecordType.Journal_Index : Return "select jmarcid from lib_srljmarcindex"
            Case RecordType.Authority : Return "select authid from lib_authmain"
            Case Else : Return "select bibid from lib_bibinfo"
        End Select
    End Function

    Private Sub LoadRecords()
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows("select h.bibid, h.officerid, h.ipaddress, h.usebibdate, h.usebibtime, o.username " &
                                         "from lib_bibhandle h, lib_ptofficer o where h.officerid=o.officerid " &
                                         "and h.bibid in (" & recordSource() & ") order by h.bibid")
        If dt Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        dgvRecord.Rows.Clear()
        For Each dr As DataRow In dt.Rows
            dgvRecord.Rows.Add(dr("bibid").ToString, dr("username").ToString, dr("ipaddress").ToString,
                               Dates.DateTime.to_ShortDate(dr("usebibdate").ToString) & " " & Dates.DateTime.to_LongTime(dr("usebibtime").ToString),
                               dr("officerid").ToString)
        Next
    End Sub

    Private Sub dgvRecord_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecord.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ColRelease.Index Then Return
        Dim row As DataGridViewRow = dgvRecord.Rows(e.RowIndex)
        If MessageBox.Show(getMessage("ท่านต้องการยกเลิกการใช้งานระเบียน ""{0}"" ใช่หรือไม่", row.Cells(ColRecordID.Index).Value), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Dim db As New DbExecute
        db.Execute("delete from lib_bibhandle where bibid=:BibID and officerid=:Officer",
                   New SQLParam(":BibID", row.Cells(ColRecordID.Index).Value.ToString),
                   New SQLParam(":Officer", row.Cells(ColOfficer.Index).Value.ToString))
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        LoadRecords()
    End Sub
End Class
