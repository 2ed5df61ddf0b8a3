Public Class FrmItemStatus
    Inherits BelsaVik._inheritForm
    Const formID = 23

    Dim strSQL As String = ""
    ''' <summary>
    ''' Stays empty for a new record; the update and uniqueness queries use it only when isNew is
    ''' False.
    ''' </summary>
    Dim itemstatusid As String = ""
    Dim isNew As Boolean = False

    Public Sub New()
        InitializeComponent()
        isNew = True
    End Sub

    Public Sub New(ByVal itemstatusid As String)
        InitializeComponent()
        Me.itemstatusid = itemstatusid
        ' Fields are filled inside the constructor, so the form opens already showing the stored
        ' values.
        loadStatus(itemstatusid)
    End Sub

    Private Sub loadStatus(ByVal itemstatusid As String)
        strSQL = "select itemstatusname, itemstatusdesc, cirflag, inventflag, suppressflag, bookshelfflag "
        strSQL &= "from lib_itemstatus where itemstatusid='" & Replace(itemstatusid, "'", "''") & "'"
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt = db.GetRows(strSQL)
        ' When the query fails with no error text, neither branch exits, so the code goes on to
        ' read row 0.
        If dt Is Nothing Then
            Dim er = db.GetError
            If er <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & er, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & getMessage("ไม่พบสถานะทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Dim dr = dt.Rows(0)
        txtNameEn.Text = dr("itemstatusname").ToString
        txtNameTh.Text = dr("itemstatusdesc").ToString

        ' Each flag sets a pair of radio buttons. A value other than "1" or "0" leaves both
        ' buttons in the pair unchecked.
        rdbAllow.Checked = dr("cirflag").ToString = "1"
        rdbNotAllow.Checked = dr("cirflag").ToString = "0"

        rdbInvent.Checked = dr("inventflag").ToString = "1"
        rdbNoInvent.Checked = dr("inventflag").ToString = "0"

        ' suppressflag is inverted compared with the others: "0" means the item is shown.
        rdbShow.Checked = dr("suppressflag").ToString = "0"
        rdbNoShow.Checked = dr("suppressflag").ToString = "1"

        rdbShelfShow.Checked = dr("bookshelfflag").ToString = "1"
        rdbShelfHide.Checked = dr("bookshelfflag").ToString = "0"

        dr = Nothing
    End Sub

    Private Function saveStatus(ByVal nameth As String, ByVal nameen As String, ByVal cirflag As String, ByVal invent As String, ByVal suppress As String, ByVal bookshelf As String) As Boolean

        Dim complete As Boolean = True
        Dim er As String = ""

        ' The names arrive already trimmed, so input made only of spaces counts as empty.
        If nameth = "" OrElse nameen = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & _
                            getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Counts rows whose English or Thai name equals the input. A match on either name alone is
        ' enough to block the save.
        strSQL = "select count(itemstatusid) from lib_itemstatus " & _
                "where (itemstatusname='" & Replace(nameen, "'", "''") & "' or itemstatusdesc='" & Replace(nameth, "'", "''") & "') "
        ' Leaves the row being edited out of the count, so saving it with unchanged names does not
        ' count as a duplicate.
        If Not isNew Then
            strSQL &= "and itemstatusid<>'" & Replace(itemstatusid, "'", "''") & "'"
        End If
        Dim db As New BelsaVik.Database.DbExecute
        Dim sval = db.GetResult(strSQL)
        ' An empty result with no error text continues to the count check.
        If sval = "" Then
            er = db.GetError
            If er <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & er, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        If sval > "0" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & _
                                   getMessage("ชื่อ - ภาษาไทย และ ชื่อ - ภาษาอังกฤษ ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Select Case isNew
            Case True
                strSQL = "insert into lib_itemstatus(itemstatusid, itemstatusname, itemstatusdesc, cirflag, inventflag, suppressflag, bookshelfflag) "
                ' The new id is the highest existing id plus one. For example, a maximum of 7
                ' gives 8, and an empty table gives nvl(null,0)+1 = 1.
                strSQL &= "select nvl(max(itemstatusid), 0)+1, '" & Replace(nameen, "'", "''") & "', '" & Replace(nameth, "'", "''") & "', '" & cirflag & "', '" & invent & "', '" & suppress & "', '" & bookshelf & "' from lib_itemstatus"
            Case False
                strSQL = "update lib_itemstatus set itemstatusname='" & Replace(nameen, "'", "''") & "', itemstatusdesc='" & Replace(nameth, "'", "''") & "' "
                strSQL &= ", cirflag='" & cirflag & "', inventflag='" & invent & "', suppressflag='" & suppress & "', bookshelfflag='" & bookshelf & "' "
                strSQL &= "where itemstatusid='" & Replace(itemstatusid, "'", "''") & "'"
        End Select

        ' Only GetError is checked after Execute, so success means no error text was reported.
        db.Execute(strSQL)
        er = db.GetError
        If er <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbNewLine & er, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return complete
    End Function

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click

        Dim intcirflag As String = If(rdbAllow.Checked, "1", "0")
        Dim intinvent As String = If(rdbInvent.Checked, "1", "0")
        ' Reverses the mapping of the other radio pairs to match how loadStatus reads
        ' suppressflag.
        Dim intsuppress As String = If(rdbShow.Checked, "0", "1")
        Dim intshelf As String = If(rdbShelfShow.Checked, "1", "0")

        If Not saveStatus(txtNameTh.Text.Trim, txtNameEn.Text.Trim, intcirflag, intinvent, intsuppress, intshelf) Then Exit Sub

        ' Setting DialogResult closes a modal form. It is reached only after saveStatus returns
        ' True, so a failed save keeps the dialog open.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
