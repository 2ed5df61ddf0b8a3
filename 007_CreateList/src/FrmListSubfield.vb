Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Dialog that returns one subfield filter: the tag, one of its subfields (a field of
''' V_BIBSUBFIELD), a condition and one or two values. The tag goes out as the hidden statement
''' FieldTagID/CondTagID/ValueTagID on the record type's tag field, as the tag and indicator dialogs do.
''' </summary>
Public Class FrmListSubfield

    Private Const formID As Integer = 22

    Private _fieldID As String = ""
    Private _condID As String = ""
    Private _value1 As String = ""
    Private _display1 As String = ""
    Private _value2 As String = ""
    Private _display2 As String = ""
    Private _fieldTagID As String = ""
    Private _valueTagID As String = ""
    Private subfieldTable As String
    Private dlgList As New clsListDialog
    Private dtAllCond As New List(Of Cond)

    Public ReadOnly Property FieldID() As String
        Get
            Return _fieldID
        End Get
    End Property
    Public ReadOnly Property CondID() As String
        Get
            Return _condID
        End Get
    End Property
    Public ReadOnly Property Value1() As String
        Get
            Return _value1
        End Get
    End Property
    Public ReadOnly Property Display1() As String
        Get
            Return _display1
        End Get
    End Property
    Public ReadOnly Property Value2() As String
        Get
            Return _value2
        End Get
    End Property
    Public ReadOnly Property Display2() As String
        Get
            Return _display2
        End Get
    End Property
    Public ReadOnly Property FieldTagID() As String
        Get
            Return _fieldTagID
        End Get
    End Property
    Public ReadOnly Property CondTagID() As String
        Get
            Return "1"
        End Get
    End Property
    Public ReadOnly Property ValueTagID() As String
        Get
            Return _valueTagID
        End Get
    End Property

    ''' <summary>typeid is the list type: 1 bibliographic, 6 authority, 7 journal index.</summary>
    Public Sub New(ByVal typeid As String)
        InitializeComponent()
        ' The tag field of each type, as in FrmListInd, and the table of its subfield codes.
        Select Case typeid
            Case "6"
                txtTagID.Tag = "367"
                subfieldTable = "lib_authsubfield"
            Case "7"
                txtTagID.Tag = "355"
                subfieldTable = "lib_srljsubfield"
            Case Else
                txtTagID.Tag = "78"
                subfieldTable = "lib_bibsubfield"
        End Select
    End Sub

    Private Sub txtTagID_TextChanged(sender As Object, e As EventArgs) Handles txtTagID.TextChanged
        If txtTagID.Text.Trim.Length <> 3 Then Exit Sub
        ' The subfields defined for the tag, each matched to the V_BIBSUBFIELD field of its code.
        Dim strSQL As String = "select a.fieldid, c.subfield||' '||c.description description "
        strSQL &= "from lib_crlfield a, lib_crltable b, " & subfieldTable & " c "
        strSQL &= "where a.tableid=b.tableid and lower(substr(a.tablefieldname,-1))=c.subfield and lower(b.tablename)='v_bibsubfield' and c.tagid=:TagID "
        strSQL &= "order by c.subfield"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":TagID", txtTagID.Text.Trim, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        cmbSubfield.DisplayMember = "description"
        cmbSubfield.ValueMember = "fieldid"
        cmbSubfield.DataSource = dt
    End Sub

    Private Sub cmbSubfield_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSubfield.SelectedIndexChanged
        cmbCondition.Items.Clear()
        If cmbSubfield.SelectedIndex < 0 OrElse cmbSubfield.SelectedValue Is Nothing Then Exit Sub
        dtAllCond = dlgList.getCond(cmbSubfield.SelectedValue.ToString)
        cmbCondition.Items.AddRange(dtAllCond.Select(Function(cond) cond.condSymbol).ToArray)
        If cmbCondition.Items.Count > 0 Then cmbCondition.SelectedIndex = 0
    End Sub

    Private Function selectedCond() As Cond
        Return dtAllCond.Where(Function(cond) cond.condSymbol = CStr(cmbCondition.SelectedItem)).ElementAtOrDefault(0)
    End Function

    Private Sub cmbCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCondition.SelectedIndexChanged
        ' Value 2 is open only for a condition that takes two values (between).
        Dim cond As Cond = selectedCond()
        txtValue2.ReadOnly = cond Is Nothing OrElse cond.condValue2 <> "1"
        If txtValue2.ReadOnly Then txtValue2.Text = ""
        txtValue2.BackColor = If(txtValue2.ReadOnly, SystemColors.Control, SystemColors.Window)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim cond As Cond = selectedCond()
        If txtTagID.Text.Trim.Length <> 3 OrElse cmbSubfield.SelectedValue Is Nothing OrElse cond Is Nothing OrElse txtValue1.Text = "" Then
            MessageBox.Show("กรุณาระบุข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        _fieldID = cmbSubfield.SelectedValue.ToString
        _condID = cond.condID
        _value1 = txtValue1.Text
        _display1 = txtValue1.Text
        _value2 = txtValue2.Text
        _display2 = txtValue2.Text
        _fieldTagID = txtTagID.Tag.ToString
        _valueTagID = txtTagID.Text.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
