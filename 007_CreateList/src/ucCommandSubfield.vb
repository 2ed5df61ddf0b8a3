' Lets the user build one subfield-level global update command and publishes it to the host
' through the CommandClick event. The constructor stores the record type and fills the command
' list from lib_gbcommand. Typing a tag number fills both subfield lists from the subfield table
' for that record type. The chosen command decides which inputs are enabled. Preview checks the
' inputs and raises CommandClick with the selections.
Imports NORVILORLib.Database
Public Class ucCommandSubfield
    ''' <summary>
    ''' Set before getCommand runs, and read later by getSubfield to pick which subfield table to
    ''' query.
    ''' </summary>
    Private typeid_ As GlobalUpdateType
    Public Sub New(typeid As GlobalUpdateType)
        InitializeComponent()
        typeid_ = typeid

        getCommand()
    End Sub

    ''' <summary>
    ''' Filled only by btnPreview_Click. FieldID is the fieldid value of the first subfield list,
    ''' and Subfield is a one-letter code taken from the second list.
    ''' </summary>
    Public Class CmdSubEventArgs
        Public FieldID As String
        Public CommandID As String
        Public TagID As String
        Public Subfield As String
        Public Data1 As String
        Public Data2 As String
    End Class

    Public Event CommandClick(ByVal e As CmdSubEventArgs)

    ''' <summary>
    ''' Shared by getCommand and getSubfield, so each of them overwrites the text left by the other.
    ''' </summary>
    Private strSQL As String = ""
    Private Sub getCommand()
        strSQL = "select cmdname, cmdid, req2val from lib_gbcommand where cmdtype=:Type"

        Dim db As New BelsaVik.Database.DbExecute
        ' Only commands whose cmdtype is "4" are listed. cmdid is used as the value that the later
        ' Select Case statements compare against "12" to "17".
        dtCmd = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":Type", "4", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' On a database error the message is shown and the combo stays unbound. A null result that
        ' comes with no error text still reaches the binding below.
        If dtCmd Is Nothing Then
            Dim errmsg As String = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 1, "1") + vbCrLf + errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbCommand.DisplayMember = "cmdname"
        cmbCommand.ValueMember = "cmdid"
        cmbCommand.DataSource = dtCmd
    End Sub

    Dim dtCmd, dtField As DataTable
    Private Function getSubfield(tagid As String) As DataTable
        Select Case typeid_
            Case GlobalUpdateType.Biblio
                strSQL = "select a.fieldid, c.subfield||' '||c.description description "
                strSQL &= "from lib_crlfield a, lib_crltable b, lib_bibsubfield c "
                ' The subfield code is matched against the last character of tablefieldname,
                ' lowercased, so a field name ending in "B" pairs with subfield "b".
                strSQL &= "where a.tableid=b.tableid and lower(substr(a.tablefieldname,-1))=c.subfield and lower(b.tablename)='v_bibsubfield' and c.tagid=:TagID "
                strSQL &= "order by c.subfield"
            Case GlobalUpdateType.Authority
                strSQL = "select a.fieldid, c.subfield||' '||c.description description "
                strSQL &= "from lib_crlfield a, lib_crltable b, lib_authsubfield c "
                strSQL &= "where a.tableid=b.tableid and lower(substr(a.tablefieldname,-1))=c.subfield and lower(b.tablename)='v_bibsubfield' and c.tagid=:TagID "
                strSQL &= "order by c.subfield"
            Case GlobalUpdateType.SerialSpecial
                strSQL = "select a.fieldid, c.subfield||' '||c.description description "
                strSQL &= "from lib_crlfield a, lib_crltable b, lib_srljsubfield c "
                strSQL &= "where a.tableid=b.tableid and lower(substr(a.tablefieldname,-1))=c.subfield and lower(b.tablename)='v_bibsubfield' and c.tagid=:TagID "
                strSQL &= "order by c.subfield"
        End Select

        Dim db As New BelsaVik.Database.DbExecute
        ' The SQL text comes from the Select Case above and depends on typeid_.
        Dim dt As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":TagID", tagid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2))
        If dt Is Nothing Then
            Dim errmsg As String = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 2, "1") + vbCrLf + errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                ' Returns Nothing, which makes txtTag_KeyUp leave both subfield lists as they
                ' were.
                Return dt
            End If
        End If
        ' When the query gives no rows, or gives Nothing with no error text, a single default row
        ' is supplied so the lists are never empty.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("fieldid")
                dt.Columns.Add("description")
            End If
            Dim row As DataRow = dt.NewRow()
            row("description") = "a เขตข้อมูลย่อย a"
            row("fieldid") = "242"
            dt.Rows.Add(row)
        End If

        Return dt
    End Function

    Private Sub cmbCommand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCommand.SelectedIndexChanged
        Select Case cmbCommand.SelectedValue.ToString
            Case "12" 'Confirm subfield
                cmbSubfield2.Enabled = False
                txtData1.Enabled = True
                txtData2.Enabled = False
            Case "13" 'Confirm order
                cmbSubfield2.Enabled = False
                txtData1.Enabled = False
                txtData2.Enabled = False
            Case "14" 'Ignore subfield
                cmbSubfield2.Enabled = False
                txtData1.Enabled = True
                txtData2.Enabled = False
            Case "15" 'Add subfield
                cmbSubfield2.Enabled = False
                txtData1.Enabled = True
                txtData2.Enabled = False
            Case "16" 'Replace Subfield
                cmbSubfield2.Enabled = True
                txtData1.Enabled = False
                txtData2.Enabled = False
                ' The handler ignores its arguments, so passing Nothing only reloads the subfield
                ' lists for the current tag, which now include the newly enabled second list.
                txtTag_KeyUp(Nothing, Nothing)
            Case "17" 'Replace Data
                cmbSubfield2.Enabled = False
                txtData1.Enabled = True
                txtData2.Enabled = True
        End Select
    End Sub

    Private Sub txtTag_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTag.KeyUp
        ' This is a string comparison, so "245" passes while "001" to "009" do not. Only
        ' three-character numeric tags trigger a database lookup.
        If txtTag.Text.Trim.Length = 3 AndAlso IsNumeric(txtTag.Text) AndAlso txtTag.Text > "009" Then
            Dim dtList As DataTable = getSubfield(txtTag.Text)
            If dtList Is Nothing Then Exit Sub

            cmbSubfield1.DisplayMember = "description"
            cmbSubfield1.ValueMember = "fieldid"
            ' Each combo gets its own copy because two controls bound to the same table share one
            ' position, and choosing in one would move the other.
            cmbSubfield1.DataSource = dtList.Copy

            cmbSubfield2.DisplayMember = "description"
            cmbSubfield2.ValueMember = "fieldid"
            cmbSubfield2.DataSource = dtList.Copy
        End If
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' Only command 12 requires Data1. Every command needs a first subfield to be selected.
        If cmbCommand.SelectedValue.ToString = "12" Then
            If txtData1.Text.Trim = "" Then
                MessageBox.Show("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        If cmbSubfield1.SelectedValue Is Nothing Then
            MessageBox.Show("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Subfield takes the first character of the displayed text, which is built as code, space,
        ' description, so "b Title" gives "b".
        RaiseEvent CommandClick(New CmdSubEventArgs() With {.CommandID = cmbCommand.SelectedValue.ToString, .FieldID = cmbSubfield1.SelectedValue.ToString,
                                        .TagID = txtTag.Text, .Subfield = If(cmbSubfield2.Enabled, CStr(cmbSubfield2.Text(0)), ""), .Data1 = txtData1.Text, .Data2 = txtData2.Text})
    End Sub

    Private Sub cmbSubfield1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSubfield1.SelectedIndexChanged

    End Sub
End Class
