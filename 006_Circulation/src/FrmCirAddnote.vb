Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmCirAddnote
    Private Const FormID = 44
    Private patronid As String
    Private patronname_ As String
    Private patronnote As String
    Private officernote As String

    Public Property Patronname() As String
        Get
            Return patronname_
        End Get
        Set(ByVal value As String)
            patronname_ = value
        End Set
    End Property

    Public Property patronmark() As String
        Get
            Return patronnote
        End Get
        Set(ByVal value As String)
            patronnote = value
        End Set
    End Property

    Public Property Officermark() As String
        Get
            Return officernote
        End Get
        Set(ByVal value As String)
            officernote = value
        End Set
    End Property

    ''' <summary>
    ''' The id is kept for Savenote, which uses it to pick the lib_ptuser row to update.
    ''' </summary>
    Public Sub New(ByVal patronid As String)
        ' This call is required by the designer.
        InitializeComponent()
       
        ' Add any initialization after the InitializeComponent() call.
        Me.patronid = patronid

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The note properties change only after a successful save, so a caller reading them after
        ' OK gets the same trimmed text that was written.
        If Savenote() Then
            patronnote = txtpatronmark.Text.Trim
            officernote = txtofficermark.Text.Trim
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Else
            ' Retry lets the caller tell a failed save apart from OK.
            Me.DialogResult = Windows.Forms.DialogResult.Retry

        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes both trimmed notes in one parameterized update keyed by the patron id given to the
    ''' constructor; any database error or exception is shown to the user and returns False.
    ''' </summary>
    Public Function Savenote() As Boolean

        Dim mSQL As String = ""

        Try

            mSQL = " update lib_ptuser set usermark = :usermark,"
            mSQL &= " officermark = :officermark"
            mSQL &= " where userid = :userid"

            Dim db As New DbExecute
            Dim myParam() As SQLParam = {New SQLParam(":usermark", txtpatronmark.Text.Trim, OracleDbType.Varchar2, 100), _
                                             New SQLParam(":officermark", txtofficermark.Text.Trim, OracleDbType.Varchar2, 100), _
                                             New SQLParam(":userid", patronid, OracleDbType.Varchar2, 100)}

            db.Execute(mSQL, myParam)

            ' A non-empty GetError is treated as failure even though Execute returned normally.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & ControlChars.CrLf _
                                & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") & ControlChars.CrLf _
                                & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The caller must set Patronname, patronmark and Officermark before the form loads, because
    ''' the text boxes are filled from them only here.
    ''' </summary>
    Private Sub FrmCirAddnote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtpatronname.Text = patronname_
        txtpatronmark.Text = patronnote
        txtofficermark.Text = officernote
    End Sub
End Class
