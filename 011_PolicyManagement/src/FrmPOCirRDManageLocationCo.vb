''' <summary>
''' A dialog for editing one location's delivery settings: the shipping cost, the main-library flag,
''' home, point and file delivery, and a due-date option that is shown only while point delivery is
''' ticked. On OK, the shipping text is checked first. GetReqTypeData then copies the controls into
''' ht, the user confirms any main-library or point-delivery change, and cirfunc.UpdateNDDLOCATION
''' saves the values. pointSHow resizes the layout on load and whenever the point checkbox changes.
''' </summary>
Public Class FrmPOCirRDManageLocationCo
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Set in the constructor through its backing field _LOCATIONID, before InitializeComponent
    ''' runs.
    ''' </summary>
    Private Property LOCATIONID As String

    ''' <summary>
    ''' Filled by GetReqTypeData and read by btOk_Click, so it must be rebuilt before each save.
    ''' </summary>
    Property ht As New Hashtable

    Public Property DueDateFlag As String = ""

    ''' <summary>
    ''' Compared with the new POINTDELFLAG value ("0" or "1") to detect a change in point delivery.
    ''' </summary>
    Public Property defaultPoint As String = ""

    Public Sub New(ByVal LOCATIONID As String)
        _LOCATIONID = LOCATIONID
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        Try
            'check ช่องค่าใช้จ่าย * is number
            If System.Text.RegularExpressions.Regex.IsMatch(tbxShipping.Text.Replace(",", ""), "^(\(?\+?[0-9]*\)?)?[.,][0-9_\- \(\)]*$") = False Then tbxShipping.Focus() : Exit Sub
            ' The length limit is counted without commas, so 1234567.00 (10 characters) is
            ' rejected.
            If tbxShipping.Text.Length = 0 Or tbxShipping.Text.Replace(",", "").Length > 9 Then tbxShipping.Focus() : Exit Sub

            Dim clearMainlib As Boolean = False
            Dim delPointLinks As Boolean = False
            If ckMainlib.Enabled = True And ckMainlib.Checked = True Then
                If MessageBox.Show("ต้องการเปลี่ยนห้องสมุดหลักใหม่ หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    clearMainlib = True
                Else
                    ' Answering No unticks the box and saves nothing.
                    ckMainlib.Checked = False
                    Exit Sub
                End If
            End If

            GetReqTypeData()

            ' Only switching point delivery from on to off asks for confirmation. On Yes, this
            ' location's point links are deleted after saving. On No, nothing is saved.
            If ht("POINTDELFLAG").ToString <> defaultPoint Then
                If ht("POINTDELFLAG").ToString = "0" Then
                    If MessageBox.Show(String.Format("การ ปิด Point Delivery จะส่งผลให้กฎการให้บริการ Point Delivery {0}สำหรับสาขา ถูกปิดด้วย ต้องการยืนยันหรือไม่", vbCrLf), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                        delPointLinks = True
                    Else
                        Exit Sub
                    End If
                End If
            End If

            ' The main-library and point-link follow-ups run only when this save returns True.
            If cirfunc.UpdateNDDLOCATION(LOCATIONID, ht("SHIPPINGCOST").ToString, ht("MAINLIBFLAG").ToString, ht("HOMEDELFLAG").ToString, ht("POINTDELFLAG").ToString, ht("FILEDELFLAG").ToString, ht("DUEDATEFLAG").ToString) Then
                If clearMainlib Then
                    ' This location's flag is written again after the call with an empty location
                    ' ID, so its value is the last one written.
                    cirfunc.UpdateNDDLOCATION("", "mainlibflag", "0", "")
                    cirfunc.UpdateNDDLOCATION(LOCATIONID, ht("MAINLIBFLAG").ToString)
                End If
                If delPointLinks Then
                    cirfunc.DelNDDPOINTLINKbyLocation(LOCATIONID)
                End If
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 3, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub GetReqTypeData()
        ' Hashtable.Add throws on a duplicate key, so the table is cleared before it is refilled.
        ht.Clear()
        ht.Add("LOCATIONID", LOCATIONID)
        ht.Add("LOCATIONNAMETHAI", lbName.Text)
        ht.Add("SHIPPINGCOST", tbxShipping.Text.Replace(",", ""))

        If ckMainlib.Checked Then
            ht.Add("MAINLIBFLAG", "1")
        Else
            ht.Add("MAINLIBFLAG", "0")
        End If

        If ckHome.Checked Then
            ht.Add("HOMEDELFLAG", "1")
        Else
            ht.Add("HOMEDELFLAG", "0")
        End If

        If ckPoint.Checked Then
            ht.Add("POINTDELFLAG", "1")

            ' If neither radio button is checked, no DUEDATEFLAG entry is added.
            If RbContinue.Checked Then
                ht.Add("DUEDATEFLAG", "0")
            ElseIf RbRestart.Checked Then
                ht.Add("DUEDATEFLAG", "1")
            End If
        Else
            ' When point delivery is off, DUEDATEFLAG is always forced to "0".
            ht.Add("POINTDELFLAG", "0")
            ht.Add("DUEDATEFLAG", "0")
        End If

        If ckFile.Checked Then
            ht.Add("FILEDELFLAG", "1")
        Else
            ht.Add("FILEDELFLAG", "0")
        End If
    End Sub

    Private Sub ckPoint_CheckedChanged(sender As Object, e As EventArgs) Handles ckPoint.CheckedChanged
        pointSHow()
    End Sub

    Private Sub pointSHow()
        If ckPoint.Checked Then
            ' Row 2 switches between 50 and 0. The group box height (159/109) and the form height
            ' (323/273) change by the same 50 pixels.
            TLP.RowStyles(2).Height = 50
            plDueDate.Visible = True
            GroupBox1.Size = New Size(GroupBox1.Size.Width, 159)
            Me.Size = New Size(Me.Size.Width, 323)

            ' The Continue option is the default only when DueDateFlag is empty.
            If DueDateFlag = "" Then
                RbContinue.Checked = True
            End If
        Else
            TLP.RowStyles(2).Height = 0
            plDueDate.Visible = False
            GroupBox1.Size = New Size(GroupBox1.Size.Width, 109)
            Me.Size = New Size(Me.Size.Width, 273)
        End If
        Debug.WriteLine(Size.Height)
    End Sub

    Private Sub FrmPOCirRDManageLocationCo_Load(sender As Object, e As EventArgs) Handles Me.Load
        pointSHow()
    End Sub

    Private Sub tbxShipping_Leave(sender As Object, e As EventArgs) Handles tbxShipping.Leave
        Dim S_Shipping As String = tbxShipping.Text.Replace(",", "")

        Try
            ' The first pattern accepts decimals and the second accepts plain digits. For example,
            ' 1250 becomes 1,250.00. If neither matches, the text is left as typed, and a CDec
            ' failure is silently ignored.
            If System.Text.RegularExpressions.Regex.IsMatch(S_Shipping, "^(\(?\+?[0-9]*\)?)?[.,][0-9_\- \(\)]*$") Then
                tbxShipping.Text = Format(CDec(S_Shipping), "#,##0.00")
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(S_Shipping, "^(\(?\+?[0-9]*\)?)?[0-9_\- \(\)]*$") Then
                tbxShipping.Text = Format(CDec(S_Shipping), "#,##0.00")
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
