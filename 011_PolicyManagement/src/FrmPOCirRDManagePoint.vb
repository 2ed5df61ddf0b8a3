''' <summary>
''' Lets the user add or edit a point's name, type and map value in a modal dialog. Load fills a
''' fixed type list and, in edit mode, prefills the controls from properties the caller sets. OK
''' checks the name through cirfunc.GetDuplicatePointName, then inserts or updates through cirfunc
''' and closes with DialogResult.OK. Cancel closes with DialogResult.Cancel.
''' </summary>
Public Class FrmPOCirRDManagePoint
    Private Property Mode As Integer
    Private Property Pointid As String
    Public Property PName As String
    Public Property PType As String
    Public Property Pmap As String

    Public Sub New(Mode As Integer, Optional Pointid As String = "")
        InitializeComponent()

        ' Mode 1 means insert; any other Mode updates the point identified by Pointid, which
        ' defaults to an empty string.
        _Mode = Mode
        _Pointid = Pointid
        '' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FrmPOCirRDManagePoint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadcbbType()

        ' Only Mode 2 prefills the controls, so callers must set PName, PType and Pmap before
        ' showing the form. LoadcbbType runs first so that PType can match a TypeID.
        If Mode = 2 Then
            tbxName.Text = PName
            cbbtype.SelectedValue = PType
            tbxMap.Text = Pmap
        End If
    End Sub

    Private Function LoadcbbType() As Boolean
        Try
            ''load value type
            Dim dt As New DataTable
            dt.Columns.Add("TypeID", GetType(String))
            dt.Columns.Add("TypeNAME", GetType(String))

            dt.Rows.Add("1", "Put on site")
            dt.Rows.Add("2", "Delivery on time")

            cbbtype.DisplayMember = "TypeNAME"
            cbbtype.ValueMember = "TypeID"
            ' With this binding, SelectedValue yields "1" or "2" from the TypeID column while the
            ' list shows TypeNAME.
            cbbtype.DataSource = dt

            Return True
        Catch ex As Exception
            ' Failure shows up only in the return value, which Load ignores.
            Return False
        End Try
    End Function

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        If tbxName.Text.Length = 0 Then
            tbxName.Focus()
            Exit Sub
        End If

        Try
            If Mode = 1 Then
                ' A True result lets the insert go ahead; False shows the warning and keeps the
                ' form open.
                If cirfunc.GetDuplicatePointName(tbxName.Text.Trim, "") Then
                    Dim pointid As String = cirfunc.GetPointID()

                    If cirfunc.InsertNDDPOINT(pointid, tbxName.Text.Trim, tbxMap.Text, cbbtype.SelectedValue.ToString, "1") Then
                        ' Setting DialogResult closes the modal form. A False insert result leaves
                        ' it open with no message.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Exit Sub
                    End If
                Else
                    MessageBox.Show(getMessage("กรุณาตรวจสอบ {0} อีกครั้ง", {tbxName.Text}), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                ' Here the point's own Pointid is passed instead of an empty string.
                If cirfunc.GetDuplicatePointName(tbxName.Text.Trim, Pointid) Then
                    If cirfunc.UpdateNDDPOINT(Pointid, tbxName.Text.Trim, tbxMap.Text, cbbtype.SelectedValue.ToString, "1") Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Exit Sub
                    End If
                Else
                    MessageBox.Show(getMessage("กรุณาตรวจสอบ {0} อีกครั้ง", {tbxName.Text}), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            ' Any exception from the checks or the save is shown, and the form stays open.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
