' Shows every catalogue title containing the given text, with how many items of each title sit in
' each location. The constructor runs the query once and fills the grid. The Close button only
' ends the dialog with an OK result.
Imports BelsaVik

Public Class DlgRepeatView

  Private formId As Integer = GlobalVar._DlgRepeatView
  Private strSQL As String = ""
  Public Sub New(ByVal title As String)

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Load_Repeat(title)

  End Sub
  Private Sub Load_Repeat(ByVal title As String)

    Try
      ' Only the location-name column depends on the culture: "en" gets the English name and any
      ' other culture gets the Thai name.
      If LocalSettings.Default.SysCulture.ToString = "en" Then
        strSQL = "select b.bibid,count(it.itemid) as hit ,b.title as itemlist ,l.LOCATIONNAMEENG as locationname"
        strSQL += " from lib_bibinfo b,lib_item it,lib_location l"
        ' Quotes are doubled so the title stays inside the SQL literal. The match is a substring
        ' match, and nvl turns a null title into a space.
        strSQL += " where nvl(b.title, ' ') like '%" & Replace(title, "'", "''") & "%'"
        strSQL += " and (b.BIBSTATUSID <> 0 and b.BIBSTATUSID <> 2)"
        strSQL += " and b.bibid=it.bibid"
        strSQL += " and it.itemstatusid<>200"
        strSQL += " and it.locationid=l.locationid"
        ' Rows are grouped per title and location, so one title can give several rows. For
        ' example, 3 items in one location and 1 in another give two rows with hits 3 and 1.
        strSQL += " group by b.bibid, b.title,l.LOCATIONNAMEENG"
        strSQL += " order by  b.title,l.LOCATIONNAMEENG"
      Else
        strSQL = "select b.bibid,count(it.itemid) as hit ,b.title as itemlist ,l.LOCATIONNAMETHAI as locationname"
        strSQL += " from lib_bibinfo b,lib_item it,lib_location l"
        strSQL += " where nvl(b.title, ' ') like '%" & Replace(title, "'", "''") & "%'"
        strSQL += " and (b.BIBSTATUSID <> 0 and b.BIBSTATUSID <> 2)"
        strSQL += " and b.bibid=it.bibid"
        strSQL += " and it.itemstatusid<>200"
        strSQL += " and it.locationid=l.locationid"
        strSQL += " group by b.bibid, b.title,l.LOCATIONNAMETHAI"
        strSQL += " order by  b.title,l.LOCATIONNAMETHAI"
      End If

      Dim db As Database.DbExecute = New Database.DbExecute
      Dim dtb As DataTable = New DataTable
      dtb = db.GetRows(strSQL, New Database.SQLParam() {})

      With dtb
        Dim i As Integer
        For i = 0 To .Rows.Count - 1
          ' The first cell is a 1-based row number. The order of the values must match the grid's
          ' column order.
          dgvSearch.Rows.Add(New Object() {(i + 1).ToString, .Rows(i).Item("itemlist").ToString, .Rows(i).Item("hit").ToString, .Rows(i).Item("bibid").ToString, .Rows(i).Item("locationname").ToString})
        Next
      End With
    Catch ex As Exception
      ' Any failure shows the code "06.<formId>.1.1". The grid keeps whatever rows were added
      ' before the error.
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try

  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
  End Sub
End Class
