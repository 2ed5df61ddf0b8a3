' Lets the user choose which officer groups may view a note, using two list boxes of groups. The
' constructor fills lsbAll with active groups, then moves the groups already stored as viewers of
' the note into lsbSelect. The buttons move the same group objects between the two lists. Pressing
' OK collects the selected group IDs into Viewers and closes the dialog with OK.
Imports BelsaVik
Imports BelsaVik.LibGlobal
Public NotInheritable Class FrmNoteViewer

    Private strSQL As String
    Private db As Database.DbExecute

    ''' <summary>
    ''' One row of lib_ptofficergroup, where the list boxes show GroupName and use GroupID as the
    ''' value.
    ''' </summary>
    Private Class OfficerGroup
        Public Property GroupID As String

        Public Property GroupName As String
    End Class

    Public Sub New(noteID As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lsbAll.DisplayMember = "groupname"
        lsbAll.ValueMember = "groupid"
        lsbSelect.DisplayMember = "groupname"
        lsbSelect.ValueMember = "groupid"
        ' The order matters, since loadViewer only moves groups that loadOfficerGroup has already
        ' put in lsbAll.
        Call loadOfficerGroup()
        Call loadViewer(noteID)
    End Sub

    Private Sub loadOfficerGroup()
        Me.db = New Database.DbExecute
        strSQL = "select offgrpid, offgrpname from lib_ptofficergroup "
        strSQL &= "where offgrpstatus='1' "

        Dim dtData = Me.db.GetRows(strSQL)
        ' When GetRows returns Nothing, the error shows only if its text is non-empty, and either
        ' way the list stays empty.
        If IsNothing(dtData) Then
            Dim err = Me.db.GetError
            If err <> "" Then
                MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
        lsbAll.Items.AddRange((From o As DataRow In dtData
                               Select New OfficerGroup With {
                               .GroupID = o.Item("offgrpid").ToString,
                               .GroupName = o.Item("offgrpname").ToString}).ToArray)
    End Sub

    Private Sub loadViewer(noteID As String)
        Me.db = New Database.DbExecute
        strSQL = "select viewer from lib_noteview where noteid=:noteid"
        Dim dtData = Me.db.GetRows(strSQL, New Database.SQLParam(":noteid", noteID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If IsNothing(dtData) Then
            Dim err = Me.db.GetError
            If err <> "" Then
                MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
        Dim viewers = (From o As DataRow In dtData
                       Select viewer = o.Item("viewer").ToString)
        ' Walks backward so removing item i leaves the unvisited lower indices in place, e.g. with
        ' 3 items, removing index 2 keeps 0 and 1 valid.
        For i = lsbAll.Items.Count - 1 To 0 Step -1
            If viewers.Contains(DirectCast(lsbAll.Items(i), OfficerGroup).GroupID) Then
                lsbSelect.Items.Add(lsbAll.Items(i))
                lsbAll.Items.Remove(lsbAll.Items(i))
            End If
        Next
    End Sub

    Public Property Viewers As List(Of String)

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Viewers is rebuilt on each OK and stays unset if the dialog is only cancelled.
        Viewers = New List(Of String)
        For Each officer In lsbSelect.Items
            Viewers.Add(DirectCast(officer, OfficerGroup).GroupID)
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnInUse_Click(sender As Object, e As EventArgs) Handles btnInUse.Click
        Dim selects = lsbAll.SelectedItems
        ' SelectedItems shrinks as items leave lsbAll, so going from the end keeps i valid, and
        ' adding first uses selects(i) before removal shifts it.
        For i = selects.Count - 1 To 0 Step -1
            lsbSelect.Items.Add(selects(i))
            lsbAll.Items.Remove(selects(i))
        Next
    End Sub

    Private Sub btnUnUse_Click(sender As Object, e As EventArgs) Handles btnUnUse.Click
        Dim selects = lsbSelect.SelectedItems
        For i = selects.Count - 1 To 0 Step -1
            lsbAll.Items.Add(selects(i))
            lsbSelect.Items.Remove(selects(i))
        Next
    End Sub

    Private Sub btnInUseAll_Click(sender As Object, e As EventArgs) Handles btnInUseAll.Click
        lsbSelect.Items.AddRange(lsbAll.Items)
        lsbAll.Items.Clear()
    End Sub

    Private Sub btnUnUseAll_Click(sender As Object, e As EventArgs) Handles btnUnUseAll.Click
        lsbAll.Items.AddRange(lsbSelect.Items)
        lsbSelect.Items.Clear()
    End Sub
End Class
