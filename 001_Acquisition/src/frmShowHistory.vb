' Shows the acquisition history of one bibliographic record in a grid. The constructor stores the
' process status and record id, then runs QueryHistory at once. QueryHistory builds a grouped SQL
' query, loads the rows and adds one grid line per history event with its type description,
' officer name, date and time. Any failure is shown in a message box instead of being thrown.
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Database

Public Class FrmShowHistory
    Private formId As Integer = GlobalVar._FrmShowHistory
    Dim objClass As New AcqClass
    Dim strSQL As String = ""
    Dim _status As Integer
    Dim _acqbibid As String = ""

    Public Sub New(ByVal status As Integer, ByVal acqbibid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _status = status
        _acqbibid = acqbibid
        ' Runs after InitializeComponent and after both fields are set, because the query reads
        ' them and fills dgvHistory.
        QueryHistory()

    End Sub

    Private Function QueryHistory() As DataTable
        Dim dt As New DataTable
        Dim i As Integer

        Dim ad As New DbExecute

        Try
            ' Parsing as an integer in the invariant culture turns "00123" into "123". Text that
            ' is not an integer throws and goes to the Catch, so no rows are added.
            Dim acqbibidValue As String = Decimal.Parse(_acqbibid, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)

            strSQL = "SELECT count(i.acqbibid) as qty," _
            & "i.acqbibid, h.createdate,h.createtime ,t.CRTYPEPDESC,h.officerid"
            strSQL &= " FROM lib_acqcreatehistory h,"
            strSQL &= " lib_acqcreatetype t,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqbib b"
            strSQL &= " WHERE i.processid = " & _status
            strSQL &= " AND h.acqitemid  IN"
            strSQL &= " (SELECT acqitemid FROM lib_acqitem WHERE acqbibid=" & acqbibidValue & ")"
            strSQL &= " AND i.acqbibid  =b.acqbibid"
            strSQL &= " AND h.crtypeid  =t.crtypeid"
            strSQL &= " and b.acqbibid=" & acqbibidValue
            ' Grouping by the event fields collapses items created in the same event into one row,
            ' with qty holding their count.
            strSQL &= " group by i.acqbibid, h.createdate,h.createtime ,t.CRTYPEPDESC,h.officerid"
            strSQL &= " ORDER BY h.createdate,h.createtime"
            dt = ad.GetRows(strSQL)

            With dt
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dgvHistory.Rows.Add(.Rows(i).Item("CRTYPEPDESC").ToString,
                        objClass.GetUserNameByOfficerid(.Rows(i).Item("officerid").ToString),
                        objClass.ConvertShortDate(.Rows(i).Item("createdate").ToString),
                        Dates.DateTime.to_LongTime(.Rows(i).Item("createtime").ToString))
                    Next
                Else
                    dgvHistory.Rows.Clear()
                End If
            End With


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine _
                            & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return dt
    End Function

   
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
