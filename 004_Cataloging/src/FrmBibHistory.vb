''' <summary>
''' Shows the cataloging action history of one bib record in a grid, newest first. The constructor
''' puts the bibid in the window title and then loads the rows.
''' </summary>
Public NotInheritable Class FrmBibHistory

    Private Const formID As Integer = 20

    Public Sub New(bibid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = Me.Text & " " & bibid

        ' This runs after InitializeComponent because it fills dgvBibHistory, which the designer
        ' creates.
        loadData(bibid)


    End Sub

    Private Sub loadData(bibid As String)

        Dim dateact As String
        Dim timeact As String
        Dim sql As String = ""

        Dim conn As New BelsaVik.Database.DbExecute

        ' When the left joins find no member, nvl falls back to the raw officerid, so those
        ' actions still list.
        sql = "select a.dateact, a.timeact, b.catactdesc, nvl(d.fnamethai||' '||d.lnamethai, a.officerid) username "
        sql &= "from lib_cataction b join lib_bibhistory a on a.catactid=b.catactid "
        sql &= "left join lib_ptofficer c on a.officerid=c.officerid "
        sql &= "left join lib_ptmember d on c.memberid=d.memberid "
        sql &= "where a.bibid=:BibID order by a.dateact desc, a.timeact desc "

        Dim tb As DataTable = conn.GetRows(sql, New BelsaVik.Database.SQLParam() {
        New BelsaVik.Database.SQLParam(":BibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If tb Is Nothing Then
            Dim sErr As String = conn.GetError
            If sErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & ControlChars.NewLine & sErr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        ' Clearing first leaves only this bib's rows in the grid.
        dgvBibHistory.Rows.Clear()

        For i As Integer = 0 To tb.Rows.Count - 1
            dateact = BelsaVik.Dates.DateTime.to_ShortDate(tb.Rows(i)("dateact").ToString)
            timeact = BelsaVik.Dates.DateTime.to_LongTime(tb.Rows(i)("timeact").ToString)

            ' The first column is a 1-based sequence number, so row i=0 shows 1.
            dgvBibHistory.Rows.Add(
                i + 1,
                tb.Rows(i)("catactdesc").ToString,
                tb.Rows(i)("username").ToString,
                dateact & " " & timeact)
        Next

    End Sub

End Class
