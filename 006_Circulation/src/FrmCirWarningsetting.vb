' Lets the user choose one of two stored folder paths, overdue or fine, chosen by the
' constructor's type argument. The constructor reads both stored values, shows the one for its own
' type and keeps the other in comparetext, so browsing cannot pick the same folder for both types.
' OK writes the trimmed text back under the key matching ftype, copies it into Pathfile and closes
' the dialog with an OK result.
Imports System.Windows.Forms

''' <summary>
''' Dialog that picks the folder for one type of PDF warning letter, kept in user settings under
''' belsavik3_0/cirsetting.
''' </summary>
Public Class FrmCirWarningsetting

    Private path As String
    ''' <summary>
    ''' Holds the constructor's type; btnOK_Click tests it against the literals 1 and 2, which match
    ''' Pathfiletype.Overdue and Pathfiletype.Fine.
    ''' </summary>
    Private ftype As Integer


    Friend Property Pathfile() As String
        Get
            Return path
        End Get
        Set(ByVal value As String)
            path = value
        End Set
    End Property

    Friend Enum Pathfiletype
        Overdue = 1
        ''' <summary>
        ''' Takes the value 2 implicitly from Overdue = 1, which the Case 2 in btnOK_Click relies
        ''' on.
        ''' </summary>
        Fine
    End Enum

    Dim key, keyvalue, comparetext As String

    Public Sub New(ByVal type As Integer)

        '  This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.ftype = type
        Dim keyOverdue As String = GetSetting("belsavik3_0", "cirsetting", "CIRWARNOVERDUE", "")
        Dim keyFine As String = GetSetting("belsavik3_0", "cirsetting", "CIRWARNRFINE", "")

        ' Any other type leaves the text box empty and comparetext as Nothing, so the browse check
        ' never matches.
        Select Case type
            Case Pathfiletype.Overdue
                txtpath.Text = keyOverdue
                comparetext = keyFine
            Case Pathfiletype.Fine
                txtpath.Text = keyFine
                comparetext = keyOverdue
        End Select

    End Sub

    Private Sub btnbrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnbrowse.Click

        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        txtpath.Text = FolderBrowserDialog1.SelectedPath

        ' An exact, case-sensitive string match, so the same folder typed with different letter
        ' case or a trailing separator is not rejected.
        If txtpath.Text.Equals(comparetext) Then
            MessageBox.Show("โปรดระบุ Path ใหม่")
            txtpath.Text = ""
        End If

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Try
            Select Case ftype
                Case 1
                    'Overdue
                    SaveSetting("belsavik3_0", "cirsetting", "CIRWARNOVERDUE", txtpath.Text.Trim())
                Case 2
                    'Fine
                    SaveSetting("belsavik3_0", "cirsetting", "CIRWARNRFINE", txtpath.Text.Trim())
            End Select
            ' Runs only if SaveSetting did not throw; for a type other than 1 or 2 nothing is
            ' saved but Pathfile is still set.
            Pathfile = txtpath.Text.Trim()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Sits outside the Try, so the dialog returns OK even after a save error has been shown.
        Me.DialogResult = DialogResult.OK


    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub


End Class
