' Lets a user choose and save ten status colors for each library location, stored as one
' LIB_ACQSETTING row per location. The constructor fills the location combo and then loads that
' location's colors into the ten status text boxes, so the combo must have a selection before the
' colors are read. Clicking a box opens a color picker, and the save button updates the row for
' the selected location or inserts one if none exists. The strSQL field is shared and rebuilt by
' each method. Errors are shown with codes of the form 01.156.method.variant.
Imports System.Windows.Forms
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library

Public Class UcBudgetSetting
    ''' <summary>
    ''' Forms the second part of every error code, so a failed location load shows 01.156.1.1.
    ''' </summary>
    Private Const FormID As Integer = 156
    Private strSQL As String = ""
    Private objPolicy As New AcqPolicy

    Public Sub New()
        InitializeComponent()
        ' Must run before Load_BudgetColorSetting, which reads cmblocation.SelectedValue to choose
        ' the settings row.
        Load_Location()
        Load_BudgetColorSetting()
    End Sub


    Private Sub Load_Location()
        Try

            Dim dbExecute As New DbExecute
            Dim dtLocation As New DataTable
            ' The location query comes from AcqPolicy, and the result is bound only when it has at
            ' least one row.
            dtLocation = dbExecute.GetRows(objPolicy.QueryLocation)
            If dtLocation.Rows.Count > 0 Then
                cmblocation.DataSource = dtLocation
                cmblocation.DisplayMember = dtLocation.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dtLocation.Columns("LOCATIONID").ToString
                ' The configured location ID is converted with CDec because SelectedValue matches
                ' an item only when the value is equal to that item's LOCATIONID value, including
                ' its type.
                cmblocation.SelectedValue = CDec(LibConfig.LocationID)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_BudgetColorSetting()
        Try
            Dim dt As New DataTable
            Dim dbExecute As New DbExecute
            strSQL = "SELECT * FROM LIB_ACQSETTING WHERE LOCATIONID=" & cmblocation.SelectedValue.ToString() & ""
            dt = dbExecute.GetRows(strSQL)
            ' Each matching row overwrites all ten boxes, so if there are several rows the last
            ' one decides the colors. With no row, the designer colors stay.
            For Each dr As DataRow In dt.Rows
                status1.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status1").ToString())
                status2.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status2").ToString())
                status3.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status3").ToString())
                status4.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status4").ToString())
                status5.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status5").ToString())
                status6.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status6").ToString())
                status7.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status7").ToString())
                status8.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status8").ToString())
                status9.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status9").ToString())
                status10.BackColor = System.Drawing.ColorTranslator.FromHtml(dr("b_status10").ToString())
                ' The Text shows the stored color string, such as #FF0000 or Red, which FromHtml
                ' above turned into the BackColor.
                status1.Text = dr("b_status1").ToString
                status2.Text = dr("b_status2").ToString
                status3.Text = dr("b_status3").ToString
                status4.Text = dr("b_status4").ToString
                status5.Text = dr("b_status5").ToString
                status6.Text = dr("b_status6").ToString
                status7.Text = dr("b_status7").ToString
                status8.Text = dr("b_status8").ToString
                status9.Text = dr("b_status9").ToString
                status10.Text = dr("b_status10").ToString
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub status_Click(sender As Object, e As EventArgs) Handles status1.Click, status2.Click, status3.Click, status4.Click, status5.Click, status6.Click, status7.Click, status8.Click, status9.Click, status10.Click
        ' Every box shares this handler, so the sender is cast back to whichever TextBox was
        ' clicked.
        Dim txtStatus As TextBox = CType(sender, TextBox)
        Dim myDialog As New ColorDialog
        If myDialog.ShowDialog() = DialogResult.OK Then
            txtStatus.BackColor = myDialog.Color
            ' Color.Name is only shown to the user. Saving reads BackColor and not Text, so the
            ' two formats may differ until the form is reloaded.
            txtStatus.Text = myDialog.Color.Name
        End If
    End Sub

    Private Sub btnSaveColor_Click(sender As Object, e As EventArgs) Handles btnSaveColor.Click
        Dim dbExecute As New DbExecute
        Try
            Dim dt As New DataTable
            Dim isEditStatus As Boolean = False
            ' Looks for an existing row for the currently selected location, so the save target
            ' follows the combo at click time.
            strSQL = "SELECT * FROM LIB_ACQSETTING WHERE LOCATIONID=" & cmblocation.SelectedValue.ToString() & ""
            dt = dbExecute.GetRows(strSQL)
            ' A missing table and an empty table both lead to an INSERT.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                isEditStatus = False
            Else
                isEditStatus = True
            End If
            If isEditStatus Then
                strSQL = "UPDATE LIB_ACQSETTING SET "
                ' ToHtml writes a known color as its name and any other color as #RRGGBB, both of
                ' which FromHtml reads back on load.
                strSQL += " b_status1='" & ColorTranslator.ToHtml(status1.BackColor) & "'"
                strSQL += " ,b_status2='" & ColorTranslator.ToHtml(status2.BackColor) & "'"
                strSQL += " ,b_status3='" & ColorTranslator.ToHtml(status3.BackColor) & "'"
                strSQL += " ,b_status4='" & ColorTranslator.ToHtml(status4.BackColor) & "'"
                strSQL += " ,b_status5='" & ColorTranslator.ToHtml(status5.BackColor) & "'"
                strSQL += " ,b_status6='" & ColorTranslator.ToHtml(status6.BackColor) & "'"
                strSQL += " ,b_status7='" & ColorTranslator.ToHtml(status7.BackColor) & "'"
                strSQL += " ,b_status8='" & ColorTranslator.ToHtml(status8.BackColor) & "'"
                strSQL += " ,b_status9='" & ColorTranslator.ToHtml(status9.BackColor) & "'"
                strSQL += " ,b_status10='" & ColorTranslator.ToHtml(status10.BackColor) & "'"
                ' The locationid value is not quoted, so the filter relies on location IDs being
                ' numeric.
                strSQL += " where locationid=" & cmblocation.SelectedValue.ToString() & ""
            Else
                strSQL = "INSERT INTO LIB_ACQSETTING(B_STATUS1,B_STATUS2,B_STATUS3,B_STATUS4,B_STATUS5,B_STATUS6,B_STATUS7,B_STATUS8,B_STATUS9,B_STATUS10,LOCATIONID)"
                strSQL += " VALUES("
                strSQL += " '" & ColorTranslator.ToHtml(status1.BackColor) & "'" 'b_status1
                strSQL += " ,'" & ColorTranslator.ToHtml(status2.BackColor) & "'" 'b_status2
                strSQL += " ,'" & ColorTranslator.ToHtml(status3.BackColor) & "'" 'b_status3
                strSQL += " ,'" & ColorTranslator.ToHtml(status4.BackColor) & "'" 'b_status4
                strSQL += " ,'" & ColorTranslator.ToHtml(status5.BackColor) & "'" 'b_status5
                strSQL += " ,'" & ColorTranslator.ToHtml(status6.BackColor) & "'" 'b_status6
                strSQL += " ,'" & ColorTranslator.ToHtml(status7.BackColor) & "'" 'b_status7
                strSQL += " ,'" & ColorTranslator.ToHtml(status8.BackColor) & "'" 'b_status8
                strSQL += " ,'" & ColorTranslator.ToHtml(status9.BackColor) & "'" 'b_status9
                strSQL += " ,'" & ColorTranslator.ToHtml(status10.BackColor) & "'" 'b_status10
                ' LOCATIONID is the last column in the INSERT list, so the location value must
                ' come after the ten color values.
                strSQL += "," & cmblocation.SelectedValue.ToString() & ""
                strSQL += ")"
            End If
            dbExecute.Execute(strSQL)
            ' Execute reports failure through GetError and not by throwing. An empty string means
            ' success, and any text is shown under variant 3.2.
            If dbExecute.GetError = "" Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 2) & vbCrLf & dbExecute.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            ' Variant 3.1 is for exceptions, such as a Nothing SelectedValue, thrown while
            ' building or running the statement.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
