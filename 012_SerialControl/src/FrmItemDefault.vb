Imports BelsaVik.Database
''' <summary>
''' The defaults FrmSrlItem fills a new copy with, kept per workstation in the "serial" settings
''' section: item class, status, location, current location and collection, once for issues and
''' once for bound volumes (the "...bind" keys).
''' </summary>
Public Class FrmItemDefault
    Private Const formID As Integer = 136
    Private Shared ReadOnly Lists As String()() = {
        New String() {"defaultitemclass", "select itemclassid id, itemclassname name from lib_itemclass order by lower(itemclassname)"},
        New String() {"defaultitemstatus", "select itemstatusid id, itemstatusname name from lib_itemstatus order by lower(itemstatusname)"},
        New String() {"defaultlocation", "select locationid id, locationinitial||' - '||locationnamethai name from lib_location order by lower(locationinitial)"},
        New String() {"defaultcurrentlocation", "select locationid id, locationinitial||' - '||locationnamethai name from lib_location order by lower(locationinitial)"},
        New String() {"defaultcollection", "select collectionid id, collectionname name from lib_collection order by lower(collectionname)"}}

    Public Sub New()
        InitializeComponent()
        Dim db As New DbExecute
        For i As Integer = 0 To Lists.Length - 1
            Dim dt As DataTable = db.GetRows(Lists(i)(1))
            If dt Is Nothing Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, i + 1) & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            For Each suffix As String In {"", "bind"}
                Dim cmb As ComboBox = Combo(i, suffix)
                cmb.DisplayMember = "name"
                cmb.ValueMember = "id"
                cmb.DataSource = dt.Copy
                Dim saved As String = GetSetting("belsavik3_0", "serial", Lists(i)(0) & suffix, "")
                ' The saved id is text; the list's ids may be numbers.
                For Each r As DataRowView In CType(cmb.DataSource, DataTable).DefaultView
                    If r("id").ToString = saved Then cmb.SelectedItem = r
                Next
            Next
        Next
    End Sub

    Private Function Combo(ByVal index As Integer, ByVal suffix As String) As ComboBox
        Return CType(tlpDefault.GetControlFromPosition(If(suffix = "", 1, 2), index + 1), ComboBox)
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        For i As Integer = 0 To Lists.Length - 1
            For Each suffix As String In {"", "bind"}
                Dim value As Object = Combo(i, suffix).SelectedValue
                SaveSetting("belsavik3_0", "serial", Lists(i)(0) & suffix, If(value Is Nothing, "", value.ToString))
            Next
        Next
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
