' Loads, per patron type and per item class, a borlibflag column into two in-memory tables, and
' answers whether a given patron type or item class is allowed. GetRule fills both tables and runs
' from the constructor. IsAllowPTType and IsAllowItemClass then only read those tables, without
' going back to the database. A flag counts as allowed only when its text is "1".
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Windows.Forms
Public Class BorOtherLibPolicy
    Private formid As Integer = 42
    Private strSQL As String
    Private dtAllowPTType As DataTable
    Private dtAllowItemclass As DataTable
    Private errmsg As String
    Public Sub New()
        ' Loads the tables at construction so the lookup methods work right away; the Boolean
        ' result is not checked here, and GetRule can be called again later to reload.
        GetRule()
    End Sub


    Public Function GetRule() As Boolean
        Dim step_error = 1
        dtAllowPTType = New DataTable
        dtAllowItemclass = New DataTable
        strSQL = "select pttypeid, borlibflag from lib_pttype"
        Dim db As New DbExecute
        dtAllowPTType = db.GetRows(strSQL)
        If (db.GetError <> "") Then
            errmsg = String.Format("{0}.{1}.{2}.{3}", "03", formid, step_error, "1") & db.GetError
            Return False
        End If
        strSQL = "select itemclassid, borlibflag from lib_itemclass"
        dtAllowItemclass = db.GetRows(strSQL)
        If (db.GetError <> "") Then
            errmsg = String.Format("{0}.{1}.{2}.{3}", "03", formid, step_error, "2") & db.GetError
            Return False
        End If
        Return True
    End Function
    Public Function IsAllowPTType(ByVal pttypeid As String) As Boolean
        Dim step_error = 0
        Dim result As Boolean = False
        ' With no loaded table, the method warns the user and denies.
        If (dtAllowPTType Is Nothing) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลพารามิเตอร์"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim rows() As DataRow
        ' Exact text match on pttypeid; an unknown id shows a warning and returns False.
        rows = dtAllowPTType.Select("pttypeid='" & pttypeid & "' ")
        If (rows.Length = 0) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลประเภทสมาชิก {0}", pttypeid), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Only the first matching row counts; the flag is compared as text, so a DBNull value
        ' (ToString gives "") or anything but "1" denies.
        If (rows(0)("borlibflag").ToString = "1") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsAllowItemClass(ByVal itemclassid As String) As Boolean
        Dim step_error = 0
        Dim result As Boolean = False
        If (dtAllowItemclass Is Nothing) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลพารามิเตอร์"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim rows() As DataRow
        rows = dtAllowItemclass.Select("itemclassid='" & itemclassid & "' ")
        If (rows.Length = 0) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลประเภททรัพยากร {0}", itemclassid), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Same rule as for patron types: only a first-row flag of "1" allows the item class.
        If (rows(0)("borlibflag").ToString = "1") Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
