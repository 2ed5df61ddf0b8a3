' Modal dialog for viewing and editing one delivery request row in lib_ddrequest. The caller fills
' the public fields before showing it. On load, ShowData copies those fields into the controls and
' reads the request's note from the database by ddid. The location picker replaces the location
' and the displayed send date. Save converts that date back into separate date and time strings,
' updates the row, and ends the dialog with OK or Retry.
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Threading
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

Public Class FrmCirDDdetail
  ''' <summary>
  ''' Used as the second segment of the dotted error codes shown in message boxes.
  ''' </summary>
  Private Const FormID As Integer = 34
  ''' <summary>
  ''' These fields must be set before the form loads, because ShowData reads them.
  ''' </summary>
  Public barcode As String
  Public title As String
  Public itemclassname As String
  Public ddlocationid As String
  Public ddlocationname As String
  Public ddid As String
  Public note As String
  ''' <summary>
  ''' Expected in "dd MMM yyyy HH:mm:ss" form, since btnSave_Click parses the send date text with
  ''' exactly that pattern.
  ''' </summary>
  Public ddsenddate As String

  Private Sub FrmCirDDRequest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ShowData()
  End Sub


  Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
    If txtsenddate.Text.Trim = "" Then
      MessageBox.Show("กรุณาระบุสาขา/รอบการจัดส่ง")
      Exit Sub
    End If
    ' The send date text is reformatted to "yyyyMMdd HHmmss" and split on its single space, so
    ' index 0 holds the date part and index 1 the time part.
    Dim senddatelist() As String = DateTime.ParseExact(txtsenddate.Text.Trim, "dd MMM yyyy HH:mm:ss", Thread.CurrentThread.CurrentUICulture).ToString("yyyyMMdd HHmmss", CultureInfo.CurrentCulture).Split(New Char() {" "c})
    Try
      Dim SQL As String = 
   "update lib_ddrequest set ddlocationid = :ddlocationid,ddsenddate = :ddsenddate," &
   " ddsendtime = :ddsendtime , ddreqnote = :note where ddreqid = :ddid "
      ' The location id comes from the textbox Tag, set by ShowData or by the picker dialog, not
      ' from the visible text.
      Dim p As SQLParam() = {New SQLParam(":ddlocationid", txtddLocation.Tag.ToString, OracleDbType.Varchar2, 100),
                             New SQLParam(":ddsenddate", senddatelist(0), OracleDbType.Varchar2, 100),
                             New SQLParam(":ddsendtime", senddatelist(1), OracleDbType.Varchar2, 100),
                             New SQLParam(":note", txtNote.Text.Trim, OracleDbType.Varchar2, 100),
                             New SQLParam(":ddid", Me.ddid, OracleDbType.Varchar2, 100)}
      Dim db As New DbExecute
      db.Execute(SQL, p)
      ' DbExecute reports failure through GetError rather than by throwing, so a non-empty string
      ' means the update failed.
      If db.GetError <> "" Then
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") & vbNewLine & db.GetError)
        ' Setting DialogResult on a modal form closes it, so the caller sees Retry and decides
        ' what to do next.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Exit Sub
      End If
    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & ex.Message, "",
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Me.DialogResult = Windows.Forms.DialogResult.Retry
      Exit Sub
    Finally
    End Try

    Me.DialogResult = Windows.Forms.DialogResult.OK
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.Close()
  End Sub

  Public Sub ShowData()
    Me.txtbarcode.Text = Me.barcode
    Me.txtitemclassname.Text = Me.itemclassname
    Me.txtTitle.Text = Me.title
    Me.txtddLocation.Tag = Me.ddlocationid
    Me.txtddLocation.Text = Me.ddlocationname
    Me.txtsenddate.Text = Me.ddsenddate
    Dim db As New DbExecute
    Try
      Dim SQL As String = "select ddreqnote from lib_ddrequest where ddreqid = :ddid "
      ' The note is always reloaded from the database instead of using the caller's note field. On
      ' an exception the previous value is still shown.
      Me.note = db.GetResult(SQL, New SQLParam() {New SQLParam(":ddid", ddid, OracleDbType.Varchar2, 100)})
    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "1") & vbNewLine & ex.Message, "",
                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Finally
    End Try
    Me.txtNote.Text = Me.note
  End Sub

  Private Sub btnEditDDlocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles btnEditDDlocation.Click
    Dim f As New FrmDDSelectTimesSendAdd(txtddLocation.Tag.ToString)
    If f.ShowDialog = Windows.Forms.DialogResult.OK Then
      txtddLocation.Text = f.ddlocationname
      txtddLocation.Tag = f.ddlocationid
      ' The picker returns date and time as yyyyMMdd and HHmmss strings. They are joined and shown
      ' in the format that Save later parses.
      txtsenddate.Text = DateTime.ParseExact(f.ddsenddate & " " & f.ddsendtime, "yyyyMMdd HHmmss",
                                    Thread.CurrentThread.CurrentCulture).ToString("dd MMM yyyy HH:mm:ss",
                                    Thread.CurrentThread.CurrentUICulture)
    End If
  End Sub
End Class
