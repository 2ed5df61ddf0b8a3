Imports BelsaVik.Database
''' <summary>
''' The history of a holdings record or of an article record: the actions lib_bibhistory logged
''' for its id (SRLFunction.saveHistory), newest first, with the officer who did them.
''' </summary>
Public Class DlgRecHistory
    Private Const formID As Integer = 135

    ''' <summary>Give the holding id, or "" and the article's jmarc id.</summary>
    Public Sub New(ByVal holdingID As String, ByVal jmarcID As String)
        InitializeComponent()
        Dim id As String = If(holdingID <> "", holdingID, jmarcID)
        Me.Text = Me.Text & " " & id
        Dim db As New DbExecute
        Dim sql As String = "select a.dateact, a.timeact, nvl(b.catactdesc, a.catactid) catactdesc, nvl(d.fnamethai||' '||d.lnamethai, a.officerid) username " &
            "from lib_bibhistory a left join lib_cataction b on a.catactid=b.catactid " &
            "left join lib_ptofficer c on a.officerid=c.officerid left join lib_ptmember d on c.memberid=d.memberid " &
            "where a.bibid=:BibID order by a.dateact desc, a.timeact desc, a.pkey desc"
        Dim tb As DataTable = db.GetRows(sql, New SQLParam() {New SQLParam(":BibID", id)})
        If tb Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        For i As Integer = 0 To tb.Rows.Count - 1
            dgvHistory.Rows.Add(i + 1, tb.Rows(i)("catactdesc").ToString, tb.Rows(i)("username").ToString,
                                BelsaVik.Dates.DateTime.to_ShortDate(tb.Rows(i)("dateact").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(tb.Rows(i)("timeact").ToString))
        Next
    End Sub

    Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        Close()
    End Sub
End Class
