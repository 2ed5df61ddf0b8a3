''' <summary>
''' Modal dialog that shows a title and an editable note; Save copies the text box into the stored
''' note and closes with OK, so the caller reads the result through getNoteMessage afterwards.
''' Cancel closes without changing it, leaving the note passed to the constructor.
''' </summary>
Public Class FrmCheckNote
    Inherits BelsaVik._inheritForm
#Region "Declaration"
    Private Const formID As Integer = 29
    ''' <summary>
    ''' Set only by the three-argument constructor; the two-argument one leaves it unset.
    ''' </summary>
    Dim m_ChkID As String
    Dim m_Note As String
#End Region
#Region "Constructor"
    Public Sub New(ByVal ChkId As String, ByVal title As String, ByVal note As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_ChkID = ChkId
        m_Note = note
        Me.txtTitle.Text = title
        Me.txtNotes.Text = note
    End Sub
    Public Sub New(ByVal title As String, ByVal note As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_Note = note
        Me.txtTitle.Text = title
        Me.txtNotes.Text = note
    End Sub
#End Region
#Region "Method"
    Public ReadOnly Property getNoteMessage() As String
        Get
            Return m_Note
        End Get
    End Property
    Private Sub SrlFrmCheckNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtNotes.Select()
    End Sub

    Private Sub Bntsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bntsave.Click
        If Me.txtNotes.Text <> "" Then
            m_Note = Me.txtNotes.Text
        Else
            ' An empty box stores this placeholder instead, so OK never yields an empty note.
            m_Note = " - "
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Bntcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bntcancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
#End Region
End Class
