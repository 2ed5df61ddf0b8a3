' Lets the user pick an active position type that is not yet in one of two suggestion tables, then
' inserts it with the configured location id. The constructor stores the type and fills the combo
' box. Save rejects the placeholder, calls the insert method for the stored type, reports the
' outcome, sets the dialog result and closes. _TYPE, strSQL and dbSave are shared across these
' methods, and dbSave carries the last insert's error text back to the Save handler.
Imports BelsaVik.Database

Public Class FrmPOAcqAddPosSugg
    ''' <summary>
    ''' 0 targets lib_acqpossuggest and 1 targets lib_acqepossuggest. Any other value adds no
    ''' exclusion filter to the list query and makes Save do nothing.
    ''' </summary>
    Dim _TYPE As Integer = Nothing
    Dim strSQL As String = ""
    Dim formId As Integer = 129
    ''' <summary>
    ''' Holds the DbExecute from the most recent insert, so btnSave_Click can read its GetError text
    ''' after the insert function returns.
    ''' </summary>
    Dim dbSave As New DbExecute

    Public Sub New(ByVal type As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _TYPE = type
        ' Must run after _TYPE is assigned, because the query's exclusion filter depends on it.
        Load_Position()
    End Sub

    Private Sub Load_Position()
        Try
            Dim db As New DbExecute
            Dim dt As New DataTable
            Dim dr As DataRow

            ' With the English culture, nvl falls back to the Thai name when the English one is
            ' null. Both branches alias the name as positionname, so the binding code below is
            ' shared.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select pt.pttypeid,nvl(pt.pttypenameeng,pt.pttypenamethai) as positionname from lib_pttype pt"
                strSQL &= " where pt.pttypestatus = 1"
                Select Case _TYPE
                    Case 0
                        ' Excludes positions already stored in the suggestion table, so the same
                        ' position cannot be offered twice.
                        strSQL &= " and pt.pttypeid not in (select positionid from lib_acqpossuggest)"
                    Case 1
                        strSQL &= " and pt.pttypeid not in (select positionid from lib_acqepossuggest)"
                End Select
                strSQL &= " order by positionname"
            Else
                strSQL = "select pt.pttypeid,pt.pttypenamethai as positionname from lib_pttype pt"
                strSQL &= " where pt.pttypestatus = 1"
                Select Case _TYPE
                    Case 0
                        strSQL &= " and pt.pttypeid not in (select positionid from lib_acqpossuggest)"
                    Case 1
                        strSQL &= " and pt.pttypeid not in (select positionid from lib_acqepossuggest)"
                End Select
                strSQL &= " order by positionname"
            End If
            dt = db.GetRows(strSQL)
            ' Both branches add a placeholder row with id 9999 and select it. An empty result
            ' therefore still binds a combo that holds only the placeholder.
            If dt.Rows.Count > 0 Then
                dr = dt.NewRow
                dr("PTTYPEID") = "9999"
                dr("positionname") = getMessage("[กรุณาเลือก]")
                dt.Rows.Add(dr)
                cmbPosition.DataSource = dt
                cmbPosition.DisplayMember = dt.Columns("positionname").ToString
                cmbPosition.ValueMember = dt.Columns("PTTYPEID").ToString
                ' Starting on the placeholder forces an explicit choice, because btnSave_Click
                ' rejects 9999.
                cmbPosition.SelectedValue = CDec(9999)
            Else
                dr = dt.NewRow
                dr("PTTYPEID") = "9999"
                dr("positionname") = getMessage("[กรุณาเลือก]")
                dt.Rows.Add(dr)
                cmbPosition.DataSource = dt
                cmbPosition.DisplayMember = dt.Columns("positionname").ToString
                cmbPosition.ValueMember = dt.Columns("PTTYPEID").ToString
                cmbPosition.SelectedValue = CDec(9999)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Function Insert_Possuggest() As Boolean
        Dim db As New DbExecute
        ' Assigned before Execute so the caller reads the error from this same instance.
        dbSave = db
        Try
            strSQL = "insert into lib_acqpossuggest(positionid,locationid)"
            ' The selected position id and LocationID are concatenated straight into the SQL text.
            strSQL &= " values(" & cmbPosition.SelectedValue.ToString & "," & BelsaVik.Library.LibConfig.LocationID & ")"
            Call db.Execute(strSQL)
            ' Success is judged by an empty GetError string. If an exception is thrown instead,
            ' the message box appears and the function returns the default False.
            If db.GetError = "" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    Private Function Insert_EPossuggest() As Boolean
        Dim db As New DbExecute
        dbSave = db
        Try
            strSQL = "insert into lib_acqepossuggest(positionid,locationid)"
            ' Same statement as Insert_Possuggest, aimed at the table for type 1.
            strSQL &= " values(" & cmbPosition.SelectedValue.ToString & "," & BelsaVik.Library.LibConfig.LocationID & ")"
            Call db.Execute(strSQL)
            If db.GetError = "" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The placeholder is detected by comparing the value's string form with "9999".
        If cmbPosition.SelectedValue.ToString = "9999" Then
            MessageBox.Show(getMessage("กรุณาเลือกข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Select Case _TYPE
                Case 0 'เป็นรูปเล่ม
                    If Insert_Possuggest() = True Then
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        MessageBox.Show(dbSave.GetError.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' A failed save still closes the form and returns Retry, while success
                        ' returns OK.
                        Me.DialogResult = Windows.Forms.DialogResult.Retry
                        Me.Close()
                    End If

                Case 1 'เป็น Ebook
                    If Insert_EPossuggest() = True Then
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        MessageBox.Show(dbSave.GetError.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.DialogResult = Windows.Forms.DialogResult.Retry
                        Me.Close()
                    End If
            End Select
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns the same Retry result as a failed save.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
