' Dialog for choosing a search attribute from a combo box filled from the lib_zmarcattrib table
' and entering a numeric code for it. The caller reads both back through getAttrType and
' getAttrValue after the dialog closes with OK. The constructor that takes an edit key preselects
' that attribute; the other constructor marks the dialog as new. Picking an attribute fills the
' code box from the first four characters of its combo value. On OK, saveAttribute requires a
' digits-only code and refuses a type already in the caller's dictionary, unless it is the type
' being edited.
Imports BelsaVik.Database
Imports System.Text.RegularExpressions

Public Class FrmZ39Attribute
    Private Const formID As Integer = 35
    Private strSQL As String = ""
    Public ReadOnly Property getAttrValue As String
        Get
            Return txtCode.Text.Trim()
        End Get
    End Property

    Public ReadOnly Property getAttrType As String
        Get
            Return cboAttribute.Text.Trim()
        End Get
    End Property

    Private editkey As String
    ''' <summary>
    ''' Only the keys are read, in saveAttribute, to refuse a duplicate type.
    ''' </summary>
    Private existAttr As Dictionary(Of String, String) '-- คีย์ และวิธีค้น ที่มีอยู่แล้ว --'
    Private isNew As Boolean = False '-- update or insert --'
    Sub New(ByVal existAttr As Dictionary(Of String, String))
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        isNew = True '-- update or insert --'
        Me.existAttr = existAttr
        setAttrType()
    End Sub

    Sub New(ByVal existAttr As Dictionary(Of String, String), ByVal editkey As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.editkey = editkey '-- update or insert --'
        Me.existAttr = existAttr
        setAttrType()
        loadAttribute(editkey)
    End Sub

    Private Sub loadAttribute(ByVal editkey As String)
        ' FindString matches the start of the display text and returns -1 when nothing matches,
        ' which leaves no selection and makes the next check exit.
        Dim idx As Integer = cboAttribute.FindString(editkey)
        cboAttribute.SelectedIndex = idx
        If cboAttribute.SelectedValue Is Nothing Then Exit Sub
        ' Example: usevalue "0007 Title" gives "0007", which CInt turns into 7, so the box shows
        ' "7".
        txtCode.Text = CInt(cboAttribute.SelectedValue.ToString.Substring(0, 4)).ToString
    End Sub

    Private Sub setAttrType()
        ' usevalue pads defaultuse to four digits before the name, which is why callers can cut
        ' the code from its first four characters.
        strSQL = "select attribname, trim(to_char(to_number(defaultuse), '0000')||' '||attribname) usevalue from lib_zmarcattrib where status='1' order by attribname "
        Dim db As New DbExecute
        Dim tb As DataTable = db.GetRows(strSQL)
        ' If GetRows returns Nothing with an empty error, binding still goes ahead with no rows.
        If tb Is Nothing Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cboAttribute.DisplayMember = "attribname"
        cboAttribute.ValueMember = "usevalue"

        cboAttribute.DataSource = tb
    End Sub

    Private Function saveAttribute(ByVal type As String, _
                                    ByVal value As String) As Boolean
        Dim msg As String = ""

        '-- validate --'
        If value = "" Then
            '-- แจ้งเตือน กรุณากรอกข้อมูลของช่อง * --'
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") + vbCrLf + getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '-- format --'
        If Regex.IsMatch(value, "^[0-9]+$") = False Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "2") + vbCrLf + getMessage("รหัส รูปแบบไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '--insert, or edit with a changed type--'
        If isNew OrElse type <> editkey Then
            ' When an edit keeps its original type, this check is skipped so the entry does not
            ' clash with itself.
            If existAttr.ContainsKey(type) Then
                ' อักษรย่อ นี้มีข้อมูลอยู่แล้ว --'
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "3") + vbCrLf + getMessage("ประเภทการสืบค้น ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        Return True

    End Function
    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' On failure DialogResult stays unset, so the dialog remains open for correction.
        If saveAttribute(cboAttribute.Text.Trim, txtCode.Text.Trim) Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cboAttribute_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAttribute.SelectedIndexChanged
        If cboAttribute.SelectedValue Is Nothing Then Exit Sub
        ' Changing the attribute overwrites any code the user typed with that attribute's default.
        txtCode.Text = CInt(cboAttribute.SelectedValue.ToString.Substring(0, 4)).ToString
    End Sub
End Class
