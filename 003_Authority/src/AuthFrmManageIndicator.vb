' Form for viewing, editing or adding one row of LIB_AUTHINDICATOR, identified by tag id,
' indicator number and indicator code. The constructor stores the mode and the key, Load fills and
' locks the controls for that mode, and OK writes the row back with an update or insert run
' through DbExecute. Every value placed in the SQL text first passes through SqlText. After OK the
' caller sees ReturnStatus as True and the dialog result as OK.
Imports BelsaVik.Database

Public Class AuthFrmManageIndicator
    Dim strSQL As String
    Dim dt As DataTable

    ''' <summary>
    ''' Key of the row as passed in. Edit mode keeps these unchanged, so the update's where clause
    ''' still finds the stored row after the user changes the number or code on screen.
    ''' </summary>
    Dim TagID As String = ""
    Dim IndcCode As String = ""
    Dim IndcPosition As String = ""
    ''' <summary>
    ''' Only "insert", "view" and "edit" are handled. Any other value leaves the controls untouched
    ''' on Load, and OK then only sets the return status.
    ''' </summary>
    Dim Flag As String = "insert"

    'Status From Adding A New Indicator Not To Reload When Closing Adding A New Indicator Request
    Dim ReturnIndc As Boolean = False
    ''' <summary>
    ''' Becomes True only inside btnOK_Click, which also runs in view mode, where nothing is
    ''' written.
    ''' </summary>
    Public ReadOnly Property ReturnStatus() As Boolean
        Get
            Return ReturnIndc
        End Get
    End Property

#Region "Constructors"

    Public Sub New(ByVal manage_flag As String, ByVal tag_id As String, ByVal position As String, ByVal indc As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TagID = tag_id
        IndcCode = indc
        IndcPosition = position

        Flag = manage_flag
    End Sub

#End Region

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub AuthFrmManageIndicator_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Select Case Flag
            Case "insert"
                txtTagID.Text = TagID
                txtTagID.Enabled = False
                cmbIndcNo.SelectedText = "1"
            Case "view"
                'Load Data
                strSQL = "select tagid, indicatorno, indicatorcode, description"
                strSQL &= " from LIB_AUTHINDICATOR"
                strSQL &= " where tagid = '" & SqlText(TagID) & "'"
                strSQL &= " and  indicatorno = '" & SqlText(IndcPosition) & "' "
                strSQL &= " and indicatorcode = '" & SqlText(IndcCode) & "'  "
                strSQL &= " order by TAGID, INDICATORNO, INDICATORCODE ASC"

                ' The key must match an existing row, because Rows(0) raises an exception when the
                ' query returns nothing.
                dt = New DbExecute().GetRows(strSQL)

                txtTagID.Text = dt.Rows(0).Item("tagid").ToString
                cmbIndcNo.SelectedText = dt.Rows(0).Item("indicatorno").ToString
                txtIndcCode.Text = dt.Rows(0).Item("indicatorcode").ToString
                txtDescription.Text = dt.Rows(0).Item("description").ToString
                'End of Loading Data

                txtTagID.Enabled = False
                cmbIndcNo.Enabled = False
                txtIndcCode.Enabled = False
                txtDescription.Enabled = False
            Case "edit"
                'Load Data
                strSQL = "select tagid, indicatorno, indicatorcode, description"
                strSQL &= " from LIB_AUTHINDICATOR"
                strSQL &= " where tagid = '" & SqlText(TagID) & "'"
                strSQL &= " and  indicatorno = '" & SqlText(IndcPosition) & "' "
                strSQL &= " and indicatorcode = '" & SqlText(IndcCode) & "'  "
                strSQL &= " order by TAGID, INDICATORNO, INDICATORCODE ASC"

                dt = New DbExecute().GetRows(strSQL)

                txtTagID.Text = dt.Rows(0).Item("tagid").ToString
                cmbIndcNo.SelectedText = dt.Rows(0).Item("indicatorno").ToString
                txtIndcCode.Text = dt.Rows(0).Item("indicatorcode").ToString
                txtDescription.Text = dt.Rows(0).Item("description").ToString
                'End of Loading Data
                txtTagID.Enabled = False
        End Select
    End Sub

    Private Sub btnCancle_Click(sender As System.Object, e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Select Case Flag
            Case "view"

            Case "edit"
                strSQL = "update LIB_AUTHINDICATOR"
                ' The new values come from the controls. The where clause below uses the original
                ' key, so changing the number or code moves that row to the new key.
                strSQL &= " set INDICATORNO = '" & SqlText(cmbIndcNo.Text) & "',"
                strSQL &= " INDICATORCODE = '" & SqlText(txtIndcCode.Text) & "',"
                strSQL &= " DESCRIPTION = '" & SqlText(txtDescription.Text) & "'"
                strSQL &= " where TAGID = '" & SqlText(TagID) & "'"
                strSQL &= " and INDICATORNO = '" & SqlText(IndcPosition) & "' "
                strSQL &= " and INDICATORCODE = '" & SqlText(IndcCode) & "' "

                Dim db As New DbExecute()
                db.Execute(strSQL)
            Case "insert"
                ' The tag id comes from the constructor because its textbox is disabled in insert
                ' mode.
                strSQL = "insert into LIB_AUTHINDICATOR(TAGID, INDICATORNO, INDICATORCODE, DESCRIPTION)"
                strSQL &= " values('" & SqlText(TagID) & "', '" & SqlText(cmbIndcNo.Text) & "', '" & SqlText(txtIndcCode.Text) & "', '" & SqlText(txtDescription.Text) & "')"

                Dim db As New DbExecute()
                db.Execute(strSQL)
        End Select
        ReturnIndc = True
        ' Setting DialogResult on a modal form closes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
