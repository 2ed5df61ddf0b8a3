Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The accompanying materials of an item (lib_accompanying): the items that go out with it. A
''' material is added by its barcode and must be another item of the library. FrmItem reads the
''' list with getAccompanyList when the dialog closes with OK and writes it when the item is saved.
''' </summary>
Public NotInheritable Class FrmAccompany
    Inherits _inheritForm

    Private Const formID As Integer = 47
    Private _itemid As String
    Private _mode As OpenMode
    Private accompany As New List(Of String)

    Public Sub New(ByVal itemid As String, ByVal mode As OpenMode)
        InitializeComponent()
        _itemid = itemid
        _mode = mode
        Dim editable As Boolean = mode <> OpenMode.View_Only
        txtBarcode.Enabled = editable
        btnAdd.Enabled = editable
        btnRemove.Enabled = editable
        loadAccompany()
    End Sub

    Public ReadOnly Property getAccompanyList As List(Of String)
        Get
            Return accompany
        End Get
    End Property

    Private Sub loadAccompany()
        If _itemid = "" Then Exit Sub
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows("select a.itemidlinkto, i.barcode from lib_accompanying a left join lib_item i on i.itemid=a.itemidlinkto where a.itemid=:ItemID order by a.itemidlinkto",
                                         New SQLParam() {New SQLParam(":ItemID", _itemid, OracleDbType.Varchar2, 100)})
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        For Each r As DataRow In dt.Rows
            accompany.Add(r("itemidlinkto").ToString)
            lstItem.Items.Add(r("itemidlinkto").ToString & " - " & r("barcode").ToString)
        Next
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim barcode As String = txtBarcode.Text.Trim
        If barcode = "" Then Exit Sub
        Dim db As New DbExecute
        Dim itemid As String = db.GetResult("select itemid from lib_item where barcode=:Barcode",
                                            New SQLParam() {New SQLParam(":Barcode", barcode, OracleDbType.Varchar2, 100)})
        If itemid = "" Then
            MessageBox.Show(getMessage("ไม่พบรายการทรัพยากร barcode {0}", barcode), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf itemid = _itemid OrElse accompany.Contains(itemid) Then
            MessageBox.Show(getMessage("รายการทรัพยากร {0} มีอยู่แล้ว", barcode), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            accompany.Add(itemid)
            lstItem.Items.Add(itemid & " - " & barcode)
            txtBarcode.Clear()
        End If
        txtBarcode.Focus()
    End Sub

    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then btnAdd_Click(btnAdd, EventArgs.Empty)
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If lstItem.SelectedIndex < 0 Then Exit Sub
        accompany.RemoveAt(lstItem.SelectedIndex)
        lstItem.Items.RemoveAt(lstItem.SelectedIndex)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
