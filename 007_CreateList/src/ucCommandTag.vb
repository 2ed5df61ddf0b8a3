' A user control for choosing one tag-level edit command and its inputs, then raising them as a
' single event. The constructor stores the record type and fills the command list. Typing a
' three-digit tag loads the two indicator lists for that tag from the table that matches the
' record type. Choosing a command switches which inputs are enabled. Preview checks the inputs,
' picks a field id from the record type and the command, and raises CommandClick with everything
' packed into a CmdTagEventArgs.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Windows.Forms


''' <summary>
''' Owners subscribe to CommandClick to receive the chosen command and inputs each time a preview
''' passes its checks.
''' </summary>
Public Class ucCommandTag

    'Event
    Public Event CommandClick(ByVal e As CmdTagEventArgs)

    ''' <summary>
    ''' Set once in the constructor; it decides which indicator table is queried and which field ids
    ''' Preview sends.
    ''' </summary>
    Private typeid_ As GlobalUpdateType
    ''' <summary>
    ''' Shared scratch text, rebuilt by both query methods before each use.
    ''' </summary>
    Private strSQL As String = ""
    Private dtCmd As DataTable


    Public Sub New(ByVal typeid As GlobalUpdateType)

        InitializeComponent()
        typeid_ = typeid

        ' Runs after InitializeComponent, because it binds cmbCommand, which must already exist.
        getCommand()
    End Sub

    Private Sub getCommand()

        ' The ":Type" placeholder is bound to the fixed value "3" below, so the command list does
        ' not depend on typeid_.
        strSQL = "select cmdname, cmdid, req2val from lib_gbcommand where cmdtype=:Type"

        Dim db As New BelsaVik.Database.DbExecute
        dtCmd = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":Type", "3"))
        If dtCmd Is Nothing Then
            Dim SQL_Err As String = db.GetError
            If SQL_Err <> "" Then
                ' An error box appears only when the query returned Nothing and the database
                ' reported an error text; the combo is then left unbound.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 1, "1") & vbCrLf & SQL_Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' Display and value members are set before DataSource, so SelectedIndexChanged, which
        ' fires during binding, already reads cmdid through SelectedValue.
        cmbCommand.DisplayMember = "cmdname"
        cmbCommand.ValueMember = "cmdid"

        cmbCommand.DataSource = dtCmd

    End Sub

    ''' <summary>
    ''' Returns the codes for indicator position indno (1 or 2) of the given tag, with a display
    ''' column that joins the code and its description.
    ''' </summary>
    Private Function getIndicator(ByVal tagid As String, ByVal indno As Integer) As DataTable

        Select Case typeid_
            Case GlobalUpdateType.Bibliographic
                strSQL = "select indicatorcode, indicatorcode||' '||description description from lib_bibindicator "
                strSQL += "where tagid=:TagID and indicatorno=:IndNo order by indicatorcode"

            Case GlobalUpdateType.Authority
                strSQL = "select indicatorcode, indicatorcode||' '||description description from lib_authindicator "
                strSQL += "where tagid=:TagID and indicatorno=:IndNo order by indicatorcode"

            Case GlobalUpdateType.Journal_Index
                strSQL = "select indicatorcode, indicatorcode||' '||description description from lib_srljindicator "
                strSQL += "where tagid=:TagID and indicatorno=:IndNo order by indicatorcode"

        End Select

        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":TagID", tagid), New BelsaVik.Database.SQLParam(":IndNo", indno.ToString))
        If dt Is Nothing Then
            Dim SQL_Err As String = db.GetError
            If SQL_Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 2, "1") & vbCrLf & SQL_Err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return dt
            End If
        End If

        ' Guarantees a single-space "blank" choice at the top of the list. If the query already
        ' has a row with code " ", nothing is added.
        If dt.Select("indicatorcode=' '").Count = 0 Then
            Dim nRow As DataRow = dt.NewRow
            nRow("description") = "  <blank>"
            nRow("indicatorcode") = " "
            dt.Rows.InsertAt(nRow, 0)
        End If

        Return dt
    End Function

    Private Sub cmbCommand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCommand.SelectedIndexChanged
        ' The cases give these enabled inputs: 6 enables both indicators and data; 7 enables none;
        ' 8 enables indicator 1; 9 enables indicator 2; 10 enables the new tag; 11 enables data.
        ' Any other value leaves the inputs unchanged.
        Select Case cmbCommand.SelectedValue.ToString
            Case "6"
                txtTag2.Enabled = False
                cmbIndicator1.Enabled = True
                cmbIndicator2.Enabled = True
                txtData.Enabled = True
            Case "7"
                txtTag2.Enabled = False
                cmbIndicator1.Enabled = False
                cmbIndicator2.Enabled = False
                txtData.Enabled = False
            Case "8"
                txtTag2.Enabled = False
                cmbIndicator1.Enabled = True
                cmbIndicator2.Enabled = False
                txtData.Enabled = False
                ' Calls the KeyUp handler directly to reload the indicator lists for the current
                ' tag. The handler ignores its arguments, so Nothing is passed.
                txtTag1_KeyUp(Nothing, Nothing)
            Case "9"
                txtTag2.Enabled = False
                cmbIndicator1.Enabled = False
                cmbIndicator2.Enabled = True
                txtData.Enabled = False
                txtTag1_KeyUp(Nothing, Nothing)
            Case "10"
                txtTag2.Enabled = True
                cmbIndicator1.Enabled = False
                cmbIndicator2.Enabled = False
                txtData.Enabled = False
            Case "11"
                txtTag2.Enabled = False
                cmbIndicator1.Enabled = False
                cmbIndicator2.Enabled = False
                txtData.Enabled = True
        End Select
    End Sub

    Private Sub txtTag1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTag1.KeyUp
        ' Loads indicators only for three-digit numeric tags above "009" by string comparison. For
        ' example "245" passes and "008" does not.
        If txtTag1.Text.Trim.Length = 3 AndAlso IsNumeric(txtTag1.Text) AndAlso txtTag1.Text > "009" Then

            ' Members are set before DataSource, as in getCommand, so the bound value is the
            ' indicator code.
            cmbIndicator1.DisplayMember = "description"
            cmbIndicator1.ValueMember = "indicatorcode"
            cmbIndicator1.DataSource = getIndicator(txtTag1.Text, 1)

            cmbIndicator2.DisplayMember = "description"
            cmbIndicator2.ValueMember = "indicatorcode"
            cmbIndicator2.DataSource = getIndicator(txtTag1.Text, 2)
        End If
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click

        ' An invalid first tag ends the preview silently, with no message.
        If txtTag1.Text.Trim.Length <> 3 OrElse Not IsNumeric(txtTag1.Text) Then
            Exit Sub
        End If

        ' Extra checks apply only to commands that need them: 6 needs non-blank data, and 10 needs
        ' a three-digit numeric new tag.
        Select Case cmbCommand.SelectedValue.ToString
            Case "6"
                If txtData.Text.Trim = "" Then
                    MessageBox.Show("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Case "10"
                If txtTag2.Text.Trim.Length <> 3 OrElse Not IsNumeric(txtTag2.Text) Then
                    MessageBox.Show("กรุณากรอกหมายเลข Tag ใหม่เป็นตัวเลข 3 หลัก", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
        End Select

        ' Commands 6, 7 and 10 share one field id per record type. Commands 8, 9 and 11 each have
        ' their own. For example, Authority with command 8 gives "369".
        Dim sFieldID As String = ""

        'Set FieldID
        Select Case typeid_
            Case GlobalUpdateType.Bibliographic
                Select Case cmbCommand.SelectedValue.ToString
                    Case "6", "7", "10"
                        sFieldID = "78"
                    Case "8"
                        sFieldID = "79"
                    Case "9"
                        sFieldID = "80"
                    Case "11"
                        sFieldID = "81"
                End Select

            Case GlobalUpdateType.Authority
                Select Case cmbCommand.SelectedValue.ToString
                    Case "6", "7", "10"
                        sFieldID = "367"
                    Case "8"
                        sFieldID = "369"
                    Case "9"
                        sFieldID = "370"
                    Case "11"
                        sFieldID = "366"
                End Select

            Case GlobalUpdateType.Journal_Index
                Select Case cmbCommand.SelectedValue.ToString
                    Case "6", "7", "10"
                        sFieldID = "355"
                    Case "8"
                        sFieldID = "363"
                    Case "9"
                        sFieldID = "364"
                    Case "11"
                        sFieldID = "354"
                End Select

        End Select

        ' Indicators go through Convert.ToString, so an unselected combo gives an empty string
        ' rather than an exception. Data gets the subfield code plus "a" put in front unless the
        ' trimmed text already starts with the subfield code; for example "Smith" becomes
        ' SubfieldCode & "aSmith".
        RaiseEvent CommandClick(New CmdTagEventArgs With {.CommandID = cmbCommand.SelectedValue.ToString, _
                                                          .FieldID = sFieldID, _
                                                          .TagID1 = txtTag1.Text, _
                                                          .TagID2 = txtTag2.Text, _
                                                          .Indicator1 = Convert.ToString(cmbIndicator1.SelectedValue), _
                                                          .Indicator2 = Convert.ToString(cmbIndicator2.SelectedValue), _
                                                          .Data = If(txtData.Text.Trim.StartsWith(BelsaVik.Library.LibConfig.SubfieldCode), "", BelsaVik.Library.LibConfig.SubfieldCode & "a") & txtData.Text})
    End Sub



    ''' <summary>
    ''' A plain carrier of public fields that is filled once per preview and read by CommandClick
    ''' handlers.
    ''' </summary>
    Public Class CmdTagEventArgs
        Public FieldID As String
        Public CommandID As String
        Public TagID1 As String
        Public TagID2 As String
        Public Indicator1 As String
        Public Indicator2 As String
        Public Data As String
    End Class


End Class
