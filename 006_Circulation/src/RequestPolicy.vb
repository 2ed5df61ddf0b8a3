' Reads document-delivery policy from the database and holds the results in public fields. On
' construction, getDDCostRule takes the first active cost type as feerate and feetypeid. getRule
' must run after pttype and itemclass are set, through the two-argument constructor or the
' properties. It first reads the patron type's privilege row into MAXDELIVERY and Priority, then
' sets AllowBorrow from the item class's ddstatus. The shared IsAllowPTType checks a patron type
' on its own; every failure shows a message box instead of throwing.
Imports System.Windows.Forms
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class RequestPolicy
    ''' <summary>
    ''' Second part of the error codes; with an empty third part the code reads "03.33..1".
    ''' </summary>
    Const FormID = 33
    Private pttypeid As String
    Private itemclassid As String
    Private strSQL As String
    Public AllowBorrow As Boolean
    Public Priority As Integer
    Public feerate As Double
    ''' <summary>
    ''' Set by implicit conversion from the ddcosttypeid column.
    ''' </summary>
    Public feetypeid As FeeType
    Public MAXDELIVERY As Integer

    Public Property pttype() As String
        Get
            Return pttypeid
        End Get
        Set(ByVal value As String)
            pttypeid = value
        End Set
    End Property
    Public Property itemclass() As String
        Get
            Return itemclassid
        End Get
        Set(ByVal value As String)
            itemclassid = value
        End Set
    End Property
    Public Sub New()
        getDDCostRule()
    End Sub

    Public Sub New(ByVal _pttypeid As String, ByVal _itemclassid As String)
        pttypeid = _pttypeid
        itemclassid = _itemclassid
        getDDCostRule()

    End Sub
    ''' <summary>
    ''' Only the first active cost type row is used; with no rows, feerate stays 0 and feetypeid
    ''' stays None.
    ''' </summary>
    Public Function getDDCostRule() As Boolean
        Dim FLAG As Boolean = True
        Try
            strSQL = "select ddcosttypeid, ddcosttype, ddcosttyperate from  lib_ddcosttype "
            strSQL &= " where ddcosttypeactive = 1"
            Dim db As New DbExecute
            Dim minfo As DataTable = db.GetRows(strSQL)
            ' A Nothing result with no error text falls through and still returns True, with
            ' fields unchanged.
            If minfo Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "", "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            ElseIf minfo.Rows.Count > 0 Then
                feerate = minfo.Rows(0)("ddcosttyperate")
                feetypeid = minfo.Rows(0)("ddcosttypeid")

            End If
        Catch ex As Exception
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "{0}.{1}.{2}.{3}", "03", FormID, "", "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        Return FLAG
    End Function
    Public Function getRule() As Boolean
        Dim FLAG As Boolean = True
        Try
            strSQL = "select * from lib_ddprivilege where pttypeid = :pttypeid "
            Dim params(0) As SQLParam
            params(0) = New SQLParam(":pttypeid", Me.pttypeid, OracleDbType.Varchar2, 100)
            Dim db As New DbExecute
            Dim minfo As DataTable = db.GetRows(strSQL, params)
            If minfo Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "", "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Else
                ' A patron type with no privilege row gets a warning naming the type and returns
                ' False, leaving MAXDELIVERY and Priority untouched.
                If minfo.Rows.Count <= 0 Then
                    MessageBox.Show(String.Format(MessageLanguage.getMessage(Me.GetType, "ไม่อนุญาตให้ขอยืม Document Delivery " & vbNewLine & "หากต้องการแก้ไข โปรดตรวจสอบนโยบายที่ งานผู้ดูแลระบบ > งานบริการยืมคืน > Document Delivery " & vbNewLine & " สำหรับประเภทสมาชิก {0}", CirMod.getPatrontypeName(pttypeid))), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                If minfo.Rows.Count > 0 Then
                    ' Only the first row is used; a DBNull here fails the Integer conversion,
                    ' which the Catch turns into a message and False.
                    MAXDELIVERY = minfo.Rows(0)("MAXDELIVERY")
                    Priority = minfo.Rows(0)("ddlevelid")

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "{0}.{1}.{2}.{3}", "03", FormID, "", "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        ' Runs only when the privilege step did not return False.
        Try
            strSQL = "select ddstatus from lib_itemclass where itemclassid = :itemclassid "
            Dim params(0) As SQLParam
            params(0) = New SQLParam(":itemclassid", Me.itemclassid, OracleDbType.Varchar2, 100)
            Dim db As New DbExecute
            Dim minfo As DataTable = db.GetRows(strSQL, params)
            If minfo Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "", "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Else
                ' Exactly one item-class row is required; zero or duplicate rows set AllowBorrow
                ' False without a message.
                If minfo.Rows.Count = 1 Then
                    If minfo.Rows(0)("DDSTATUS").ToString = "1" Then
                        AllowBorrow = True
                    ElseIf minfo.Rows(0)("DDSTATUS").ToString = "0" Then
                        AllowBorrow = False
                        MessageBox.Show(String.Format(MessageLanguage.getMessage(Me.GetType, "ไม่อนุญาตให้ขอยืม Document Delivery " & vbNewLine & "สำหรับประเภททรัพยากร {0}" & vbNewLine & "หากต้องการแก้ไข โปรดตรวจสอบนโยบายที่ งานผู้ดูแลระบบ > งานบริการยืมคืน > " & vbNewLine & " Document Delivery > แท็ปการให้บริการ > ประเภททรัพยากร ", CirMod.getItemClassName(itemclassid))), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    AllowBorrow = False
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "{0}.{1}.{2}.{3}", "03", FormID, "", "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        ' True means the queries ran, not that borrowing is allowed; callers must read AllowBorrow
        ' separately.
        Return FLAG
    End Function
    ''' <summary>
    ''' Shared, so no instance or fee query is needed; a missing privilege row returns False
    ''' silently, unlike getRule.
    ''' </summary>
    Public Shared Function IsAllowPTType(ByVal pttypeid As String) As Boolean
        Dim FLAG As Boolean = True
        Try
            Dim strSQL As String
            strSQL = "select * from lib_ddprivilege where pttypeid = :pttypeid "
            Dim params(0) As SQLParam
            params(0) = New SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100)
            Dim db As New DbExecute
            Dim minfo As DataTable = db.GetRows(strSQL, params)
            If minfo Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "", "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Else
                If minfo.Rows.Count <= 0 Then
                    Return False
                End If

                If minfo.Rows.Count > 0 Then

                    ' MAXDELIVERY is compared as text: only "0" denies with a warning, while any
                    ' other value, including an empty DBNull, allows.
                    If minfo.Rows(0)("MAXDELIVERY").ToString = "0" Then
                        MessageBox.Show(String.Format("โปรดตรวจสอบนโยบายจำนวนจัดส่งสูงสุด " & vbNewLine & "สำหรับประเภทสมาชิก {0}" & vbNewLine & "ที่งานผู้ดูแลระบบ > งานบริการยืมคืน > Document Delivery > แท็ปการให้บริการ > แท็ปประเภทสมาชิก ", CirMod.getPatrontypeName(pttypeid)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        FLAG = False
                    Else
                        FLAG = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "", "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        Return FLAG
    End Function
    ''' <summary>
    ''' None is 0, the default that feetypeid keeps when no active cost type is found.
    ''' </summary>
    Public Enum FeeType
        None = 0
        PerItem = 1
        PerTime = 2
    End Enum
End Class
