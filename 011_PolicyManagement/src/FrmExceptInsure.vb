' Lets the user pick active locations and member types in two checkbox grids, then sets
' insurestatus in lib_ptdefinition for every chosen pair. The constructors fill both grids through
' load_location and load_pttype. The three-argument constructor also pre-checks one location and
' one type and selects the radio button for the given status. btnSave_Click collects the checked
' ids, validates them, runs one parameterised UPDATE per location-type pair and reports the
' outcome through DialogResult. Errors appear in message boxes prefixed with codes built from
' FormID, such as 01.109.3.1.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database


Public Class FrmExceptInsure

    Dim strSQL As String
    Dim DbExecute As DbExecute

    Dim locationid As String = ""
    Dim pttypeid As String = ""
    Dim insurestatus As String = "0"
    ''' <summary>
    ''' FormID fills the second slot of every error code, so the format 01.{FormID}.1.1 becomes
    ''' 01.109.1.1.
    ''' </summary>
    Const FormID = 109

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        load_location()
        load_pttype()

    End Sub

    Public Sub New(_locationid As String, _pttypeid As String, _insurestatus As String)
        ' This call is required by the designer.
        InitializeComponent()

        load_location(_locationid)
        load_pttype(_pttypeid)

        ' Status "0" selects rbtExcept, and any other value, including an empty string, selects
        ' rbtNotExcept; btnSave_Click maps these back to 0 and 1.
        If _insurestatus = "0" Then
            rbtExcept.Checked = True
            rbtNotExcept.Checked = False
        Else
            rbtExcept.Checked = False
            rbtNotExcept.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dgvLocation from active rows of lib_location, leaving out ids 0 and 99. Only the
    ''' row whose id equals locationid starts checked, and an empty locationid leaves every row
    ''' unchecked.
    ''' </summary>
    Sub load_location(Optional locationid As String = "")
        ' Clearing first means a repeat call replaces the rows instead of appending duplicates.
        dgvLocation.Rows.Clear()
        Dim checked As Boolean = False
        Try
            Dim dt As New DataTable
            strSQL = " SELECT locationid , "
            ' Both branches alias the name column to locationname, so the ORDER BY and the row
            ' reading below work for either culture.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " locationnameeng as locationname"
            Else
                strSQL &= " locationnamethai as locationname"
            End If
            strSQL &= " FROM  lib_location "
            strSQL &= " WHERE locationstatus = :status and  locationid <> 0 and locationid <> 99 "
            strSQL &= " order by locationname asc"

            Dim Params() As SQLParam = { _
                    New SQLParam(":status", "1", OracleDbType.Varchar2, 100)}

            Dim DbExecute As New DbExecute
            dt = DbExecute.GetRows(strSQL, Params)

            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If IsNothing(dt) Then
                Exit Sub
            End If
            With dt
                For rows = 0 To .Rows.Count - 1
                    If locationid <> "" AndAlso locationid = .Rows(rows)("locationid").ToString Then
                        checked = True
                    Else
                        checked = False
                    End If
                    ' Cells go in the order check, name, id; btnSave_Click later reads the check
                    ' and id cells by column name.
                    dgvLocation.Rows.Add(checked, .Rows(rows)("locationname").ToString, .Rows(rows)("locationid").ToString)
                Next
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as load_location for lib_pttype, leaving out id 0 and pre-checking only the row
    ''' matching pttypeid.
    ''' </summary>
    Sub load_pttype(Optional pttypeid As String = "")
        dgvPTType.Rows.Clear()
        Dim checked As Boolean = False
        Try
            Dim dt As New DataTable
            strSQL = " SELECT pttypeid , "
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " pttypenameeng as pttypename"
            Else
                strSQL &= " pttypenamethai as pttypename"
            End If
            strSQL &= " FROM  lib_pttype "
            strSQL &= " WHERE pttypestatus = :status and  pttypeid <> 0 "
            strSQL &= " order by pttypename asc"

            Dim Params() As SQLParam = { _
                    New SQLParam(":status", CStr(1), OracleDbType.Varchar2, 100)}

            Dim DbExecute As New DbExecute
            dt = DbExecute.GetRows(strSQL, Params)

            If DbExecute.GetError <> "" Then
                ' Unlike the other error paths, this shows the database error without the coded
                ' prefix.
                MessageBox.Show(DbExecute.GetError)
                Exit Sub
            End If

            If IsNothing(dt) Then
                Exit Sub
            End If
            With dt
                For rows = 0 To .Rows.Count - 1
                    ' "Pttypeid" differs in case from the selected column; a DataRow name lookup
                    ' falls back to a case-insensitive match, so the column is still found.
                    If pttypeid <> "" AndAlso pttypeid = .Rows(rows)("Pttypeid").ToString Then
                        checked = True
                    Else
                        checked = False
                    End If
                    dgvPTType.Rows.Add(checked, .Rows(rows)("pttypename").ToString, .Rows(rows)("Pttypeid").ToString)
                Next
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' A checked rbtExcept saves 0; anything else saves 1.
        Dim checkstatus As Integer = If(rbtExcept.Checked, 0, 1)
        Dim lstlocationid As New List(Of String)
        Try
            For Each row As DataGridViewRow In dgvLocation.Rows
                If CBool(row.Cells("collcheck").Value) Then
                    lstlocationid.Add(row.Cells("colllocationid").Value.ToString)
                End If
            Next

            Dim lstpttypeid As New List(Of String)
            For Each row As DataGridViewRow In dgvPTType.Rows
                If CBool(row.Cells("colpttypecheck").Value) Then
                    lstpttypeid.Add(row.Cells("colpttypeid").Value.ToString)
                End If
            Next
            ' Checks run in order: location, then member type, then status. Each failure shows a
            ' message and returns before any update, leaving the form open.
            If Not lstlocationid.Count > 0 Then
                MessageBox.Show("กรุณาระบุสาขา")
                Exit Sub
            End If
            If Not lstpttypeid.Count > 0 Then
                MessageBox.Show("กรุณาระบุประเภทสมาชิก")
                Exit Sub
            End If
            If Not rbtExcept.Checked And Not rbtNotExcept.Checked Then
                MessageBox.Show("กรุณาระบุสถานะคิดค่ามัดจำ")
                Exit Sub
            End If

            strSQL = "update lib_ptdefinition set insurestatus = :status "
            strSQL &= " where locationid = :locationid  "
            strSQL &= " and pttypeid = :pttypeid "

            Try
                Dim DbExecute As New DbExecute

                ' Every checked location is paired with every checked type, all with the same
                ' :status. For example, 2 locations and 3 types issue 6 updates.
                For Each _locationid As String In lstlocationid
                    For Each _pttypeid As String In lstpttypeid
                        Dim Params() As SQLParam = { _
                            New SQLParam(":status", CStr(checkstatus), OracleDbType.Varchar2, 100), _
                            New SQLParam(":locationid", _locationid, OracleDbType.Varchar2, 100), _
                            New SQLParam(":pttypeid", _pttypeid, OracleDbType.Varchar2, 100)}

                        'Run Command text.
                        DbExecute.Execute(strSQL, Params)
                        If DbExecute.GetError <> "" Then
                            ' Throwing leaves both loops at the first failing pair, and this
                            ' method issues no rollback for pairs already updated.
                            Throw New Exception(DbExecute.GetError)
                        End If
                    Next
                Next

                ' Setting DialogResult closes a form shown with ShowDialog, so the caller can tell
                ' success (OK) from a database failure (Retry).
                Me.DialogResult = Windows.Forms.DialogResult.OK

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.DialogResult = Windows.Forms.DialogResult.Retry
            End Try

        Catch ex As Exception
            ' The outer catch handles failures while reading the grids, such as an empty id cell.
            ' DialogResult is not set here, so the form stays open.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
