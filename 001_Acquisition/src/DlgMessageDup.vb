''' <summary>
''' Reports a duplicate acquisition record, answering Yes or Cancel to its caller, and can open a
''' detail dialog listing the matching acquisition records and bibliographic IDs. The caller sets
''' AcqDupID, AcqDupBIB and ACQRECID before the view button is pressed, and reads SetMerge and
''' BIBMASTER after the detail dialog closes.
''' </summary>
Public Class DlgMessageDup

    Dim acqRecord As New ACQ_RECORD
    Public DupField As String
    Public PrecatFlag As String
    Property AcqDupID As String

    Property AcqDupBIB As String
    Property ACQRECID As String
    Property BIBMASTER As String = ""
    Property SetMerge As Integer

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnView_Click(sender As Object, e As EventArgs) Handles btnView.Click

        Dim dupform As New DlgDupDetail(ACQRECID)
        Dim dt As New DataTable
        Dim dtBIB As New DataTable
        Dim acqCount As Integer = 0
        Dim bibCount As Integer = 0

        If Not AcqDupID.Length = 0 Then
            dt = acqRecord.Getinfomation(AcqDupID)

            For Each dr As DataRow In dt.Rows
                acqCount = acqCount + 1
                dupform.dgvDetailACQRecord.Rows.Add(acqCount, String.Format("{0}", dr.Item("acqreccode")), dr.Item("acqrecid"))
            Next
            ' The bib branch below checks for the same empty value, so when both lists have rows
            ' the default stays "Rec".
            If dupform.DufualtType = "" Then dupform.DufualtType = "Rec"
        Else
            dupform.TCL.TabPages.RemoveByKey("ACQRecord")

        End If

        ' A merge master already stored for this record replaces BIBMASTER, and that value decides
        ' which bib row starts ticked.
        Dim AcqdtALLID = acqRecord.GetMERGEMASTER()
        If AcqdtALLID.ContainsKey(ACQRECID) Then
            _BIBMASTER = AcqdtALLID(ACQRECID).ToString()
        End If
        Dim ischeckbox As Boolean

        If Not AcqDupBIB.Length = 0 Then

            dtBIB = acqRecord.GetinfomationBIBID(AcqDupBIB)

            For Each dr As DataRow In dtBIB.Rows
                If dr.Item("bibid").ToString() = BIBMASTER Then
                    ischeckbox = True
                Else
                    ischeckbox = False
                End If
                bibCount = bibCount + 1
                ' The tick state goes in as the text "True" or "False", and the bib ID fills both
                ' the display column and the value column.
                dupform.dgvSHowDetailDB.Rows.Add(CStr(ischeckbox), bibCount, String.Format("{0}", dr.Item("bibid")), dr.Item("bibid"))
            Next
            If dupform.DufualtType = "" Then dupform.DufualtType = "Bib"
        Else
            dupform.TCL.TabPages.RemoveByKey("Bib")

        End If

        dupform.ACQRecord.Text = String.Format("Acquisition Record ({0})", acqCount)
        dupform.Bib.Text = String.Format("Bibliographic ({0})", bibCount)
        ' The file record tab is removed in every case.
        dupform.TCL.TabPages.RemoveByKey("FileRecord")
        dupform.DupFieldMark = DupField
        dupform.PrecatFlag = PrecatFlag
        dupform.dtAllID = dt
        dupform.dtAllBIB = dtBIB


        dupform.ShowDialog()
        _SetMerge = dupform.SetMerge

        ' BIBMASTER is copied back only when a merge was chosen; otherwise it keeps the value
        ' found above.
        If dupform.SetMerge Then
            BIBMASTER = dupform.BIBMASTER
        End If
        dupform.Dispose()

    End Sub

End Class
