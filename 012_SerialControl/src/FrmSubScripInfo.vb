' Shows, read-only, the serial subscription records of one bib at one library location. The
' constructor stores both ids and calls LoadData at once, so the grid is filled when the form is
' created. LoadData builds one SQL join, fills the grid row by row and sets the location label.
' The button only closes the form.
Option Explicit On
Option Strict On
Imports System
Imports System.Data
Imports BelsaVik.Dates
Imports BelsaVik.Information
Imports BelsaVik.Database
Imports WebClient.Webcontrols
Imports WebClient.searchProject
Imports WebClient.WebforadminReport

Public Class FrmSubScripInfo
    Inherits BelsaVik._inheritForm

#Region "varriable"
    Private Const formID As Integer = 65

    Dim _bibid As String
    Dim _locationID As String

    Dim strSQL As String
#End Region

#Region "New"
    Public Sub New(ByVal Bibid As String, ByVal locID As String)
        InitializeComponent()

        _bibid = Bibid
        _locationID = locID

        ' Must run after both ids are set, because the query reads them.
        LoadData()
    End Sub
#End Region

#Region "function"
    Private Sub LoadData()
        Dim db As New DbExecute
        ' Clearing first keeps the grid to the rows of this query only.
        dgvInfo.Rows.Clear()

        strSQL = "select f.locationnamethai,nvl(vdnameth, vdnameeng) as vdname,b.memberno,b.isfirstregis, b.invoiceno,b.dateentered,b.enddate "
        strSQL &= "from lib_acqvendor a, lib_acqsrlsubscription b, "
        strSQL &= "lib_acqbib c, lib_acqsrlregister d, lib_acqitem e,lib_location f "
        strSQL &= "where a.vdid = b.vdid "
        strSQL &= "and b.regid = d.regid and c.acqbibid = d.acqbibid and e.acqbibid = d.acqbibid and b.locationid = f.locationid "
        strSQL &= "and acqtypeid = '5' "
        ' Doubling single quotes keeps each id a single SQL string literal.
        strSQL &= "and c.bibid = '" & Replace(_bibid, "'", "''") & "' and b.locationid = '" & Replace(_locationID, "'", "''") & "'"


        Dim tb As DataTable = db.GetRows(strSQL)
        If tb Is Nothing Then
            Dim err As String = db.GetError
            If err <> "" Then
                ' Exit Sub leaves the grid empty after a reported database error.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbCrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        End If

        For i As Integer = 0 To tb.Rows.Count - 1
            ' Overwritten on each row, but every row carries the same location filter, so it shows
            ' one name.
            lblLocationname.Text = getMessage("สาขาห้องสมุด : " & tb.Rows(i)("locationnamethai").ToString)
            Dim cntInt As String = tb.Rows(i)("isfirstregis").ToString
            Dim cntName As String
            ' An isfirstregis value of 1 picks the first-registration caption, and any other
            ' number picks the renewal caption.
            If CType(cntInt, Integer) = 1 Then
                cntName = getMessage("สมัครสมาชิก")
            Else
                cntName = getMessage("ต่ออายุ")
            End If
            ' The first column is a 1-based sequence (i = 0 shows 1).
            dgvInfo.Rows.Add(i + 1, tb.Rows(i)("vdname").ToString, tb.Rows(i)("memberno").ToString, cntName, tb.Rows(i)("invoiceno").ToString, BelsaVik.Dates.DateTime.to_ShortDate(tb.Rows(i)("dateentered").ToString), BelsaVik.Dates.DateTime.to_ShortDate(tb.Rows(i)("enddate").ToString))
        Next

    End Sub
#End Region

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        Me.Close()
    End Sub
End Class
