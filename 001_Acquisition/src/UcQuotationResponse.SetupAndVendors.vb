' Fills the search filters of a quotation-response user control and exposes the state shared with
' its other partial parts. Both the constructor and Refresh load the location and vendor combos
' from the database, then call Query_QuotationDocument2(False) and Load_Doc(0). Each combo gets an
' extra "all" row valued "9999". Errors in any loader are shown as a message box with a code built
' from "06", formID and a step number, rather than being rethrown.
Option Explicit On
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik
Imports TreeGridView
Imports Acquisition.CenLibWSClient


Partial Public Class UcQuotationResponse
    Inherits System.Windows.Forms.UserControl

    Public formID As String = GlobalVar._UcQuotationResponse
    Dim objQuotation As New Quotation
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Every query method overwrites this one field before running its SQL, so it only ever holds
    ''' the most recent statement.
    ''' </summary>
    Private strSQL As String = ""

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        cmbListNum.SelectedIndex = 0
        SplitContainer1.Panel2Collapsed = False
        ' Refresh runs the same four loaders as the lines below, so a new control runs each of
        ' them twice.
        Refresh() 'reload เมื่อ refresh
        Load_location()
        Load_Vendor()
        Query_QuotationDocument2(False)
        Load_Doc(0)
    End Sub
    'reload เมื่อ refresh
    Public Overrides Sub Refresh()
        Load_location()
        Load_Vendor()
        Query_QuotationDocument2(False)
        Load_Doc(0)
    End Sub
    'รายชื่อสถานที่
    Private Sub Load_location()
        Try

            Dim dt As New DataTable
            strSQL = objPolicy.Location()
            Dim dr As DataRow
            Dim db As New DbExecute
            dt = db.GetRows(strSQL)
            ' The "all" row is added and the combo bound only when locations exist; with no rows,
            ' cmblocation is left unbound.
            If dt.Rows.Count > 0 Then
                dr = dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Preselects the current user's officer location instead of the "all" row.
                SelectValue(cmblocation, objClass.GetOfficerLocation(Member.Users.UserID))
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    'Load รายชื่อ  vendor
    Private Sub Load_Vendor()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            ' The Thai vendor name is used, falling back to the English name when it is null;
            ' DISTINCT removes repeats, since a vendor appears once per joined quotation list row.
            strSQL = "select distinct nvl(vd.VDNAMETH,vd.VDNAMEENG) as VDNAME,vd.vdid"
            strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
            strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
            strSQL &= " where s.qtid = q.qtid"
            strSQL &= " and s.vdid = vd.vdid"
            ' Joining the item table drops quotation list rows whose item has no matching
            ' lib_acqitem row.
            strSQL &= " AND ql.acqitemid  =i.acqitemid"
            strSQL &= " and ql.qtid=q.qtid"
            dt = db.GetRows(strSQL)
            Dim dr As DataRow
            If dt.Rows.Count > 0 Then
                dr = dt.NewRow
                dr("VDID") = "9999"
                dr("VDNAME") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbSearchVendor.DataSource = dt
                cmbSearchVendor.DisplayMember = dt.Columns("VDNAME").ToString
                cmbSearchVendor.ValueMember = dt.Columns("VDID").ToString
                SelectValue(cmbSearchVendor, "9999")
            Else
                dr = dt.NewRow
                dr("VDID") = "9999"
                dr("VDNAME") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbSearchVendor.DataSource = dt
                cmbSearchVendor.DisplayMember = dt.Columns("VDNAME").ToString
                cmbSearchVendor.ValueMember = dt.Columns("VDID").ToString
                SelectValue(cmbSearchVendor, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    'Function GetVendor
    Private Function GetVendor(ByVal vdid As String) As String
        Try
            ' Single quotes are doubled so the ID stays inside the SQL literal, and a Nothing ID
            ' becomes an empty string.
            strSQL = "SELECT NVL(V.VDNAMETH,V.VDNAMEENG) AS VDNAME FROM LIB_ACQVENDOR V WHERE V.VDID='" & If(vdid, "").Replace("'", "''") & "'"
            Dim dt As New DataTable
            Dim db As New DbExecute
            dt = db.GetRows(strSQL)
            Dim result As String = ""
            ' If several rows match, the last one wins; with no rows the result stays "".
            For Each row As DataRow In dt.Rows
                result = row.Item("VDNAME").ToString()
            Next
            Return result
        Catch ex As Exception
            ' After the message, the function ends without a Return, so the caller gets Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    'Variable for Quotation Response
    Private objDoc As New AcqDocumentClass
    Private List As New ArrayList
    Private ItemIDList As String = ""
    Private isSaved As Boolean = False

    Private _VDID As String = ""
    Private _VDNAME As String = ""

    Private Docdt As New DataTable
    Private _QTID As String = ""
    Private rDT As New DataTable
    Private sumQTY As String = ""
    Private QTIDList As New ArrayList

End Class
