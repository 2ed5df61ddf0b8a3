' The form loads one row of lib_sendmail for a mail id, optionally narrowed by location, into text
' boxes, lets the user edit subject, body, footnote and sender, and writes them back with a
' parameterized update. Body text is stored with "<br>" and "<tab>" markers: loading turns them
' into line breaks and tabs, and saving turns them back. Each error message starts with a code
' built from "01", FormID, a per-method number, and "1" for a database error or "2" for an
' exception. The mail type name is read by a separate query on lib_sendmailtype.
Imports BelsaVik.Database
Imports BelsaVik.Message
Imports BelsaVik.Validate
Imports BelsaVik.Common
Imports Oracle.ManagedDataAccess.Client
Imports System
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Public Class FrmAddEmail
    Private Const FormID As Integer = 172
    Private mailid As String
    ''' <summary>
    ''' An empty locationid means neither the load nor the update filters by location.
    ''' </summary>
    Private locationid As String
    ''' <summary>
    ''' strSQL is shared, so currentEmail, getmailtype and UpdateEmail each overwrite it before they
    ''' use it.
    ''' </summary>
    Private strSQL As String
    Sub New(ByVal _mailid As String, Optional ByVal locationid As String = "")
        InitializeComponent()
        mailid = _mailid
        Me.locationid = locationid

        ' The load runs only after both fields are set, because currentEmail also reads the
        ' locationid field.
        currentEmail(mailid)
    End Sub

    Private Sub textboxThai_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call POMod.ChangeKeyBoard("T")
    End Sub

    Private Sub textboxEng_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call POMod.ChangeKeyBoard("E")
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSave.Click
        UpdateEmail()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub currentEmail(ByVal mailid As String)
        Dim Params() As SQLParam = Nothing
        ' Params starts as Nothing and goes to getEmail along with the id and location, and is
        ' then passed unchanged to GetRows.
        strSQL = cirfunc.getEmail(mailid, locationid, Params)
        Try
            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL, Params)

            ' A Nothing table means the query failed, but a message appears only when GetError has
            ' text.
            If dt Is Nothing Then
                If Not db.GetError = "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' If no row matches, the fields stay empty and no message is shown.
                If dt.Rows.Count = 0 Then Exit Sub
                Dim body As String = ""
                With dt.Rows(0)
                    ' The location box is filled only when the form was opened with a location.
                    If CStr(locationid) <> "" Then
                        txtlocation.Text = cirfunc.getlocationname(.Item("locationid").ToString())
                        txtlocation.Tag = .Item("locationid").ToString()
                    End If
                    body = .Item("body").ToString()

                    body = .Item("body").ToString()

                    ' IgnoreCase lets "<BR>" match too, so "Dear<br>Sir" shows as two lines.
                    body = Regex.Replace(body, "<br>", vbCrLf, RegexOptions.IgnoreCase)

                    body = Regex.Replace(body, "<tab>", vbTab, RegexOptions.IgnoreCase)

                    ' getmailtype runs its own query, and its Tag keeps the raw id next to the
                    ' displayed name.
                    txtmailtype.Text = getmailtype(.Item("mailtypeid").ToString())
                    txtmailtype.Tag = .Item("mailtypeid").ToString()
                    txtbody.Text = body
                    txtSubject.Text = .Item("subject").ToString()
                    txtFootnote.Text = .Item("footnote").ToString()
                    txtSender.Text = .Item("mailfrom").ToString()

                End With

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbCrLf & ex.Message, "", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub UpdateEmail()
        Dim Params As List(Of SQLParam)
        Dim db As DbExecute
        Dim body As String
        Try
            ' The body is cleaned before the markers go in, so the markers themselves pass through
            ' cleanstr unchanged.
            body = POMod.cleanstr(txtbody.Text)

            ' This reverses the load step: "A", a line break, then "B" is stored as "A<br>B".
            body = Replace(body, vbCrLf, "<br>")

            body = Replace(body, vbTab, "<tab>")
            strSQL = "update lib_sendmail"

            strSQL &= " set subject = :subject,"
            strSQL &= " body  = :body,"
            strSQL &= " footnote  = :footnote,"
            strSQL &= " mailfrom  = :mailfrom"
            strSQL &= " where  mailid = :mailid"

            ' The location clause and its parameter (below) use the same condition, so the
            ' placeholders and the parameters always match.
            If CStr(locationid) <> "" Then
                strSQL &= " and  locationid = :locationid"
            End If

            Params = New List(Of SQLParam)
            Params.AddRange(New SQLParam() { _
                    New SQLParam(":subject", POMod.cleanstr(txtSubject.Text), OracleDbType.Varchar2, 100), _
                    New SQLParam(":body", body, OracleDbType.Varchar2, 100), _
                    New SQLParam(":footnote", POMod.cleanstr(txtFootnote.Text), OracleDbType.Varchar2, 100), _
                    New SQLParam(":mailfrom", POMod.cleanstr(txtSender.Text), OracleDbType.Varchar2, 100), _
                    New SQLParam(":mailid", mailid, OracleDbType.Varchar2, 100)})

            If CStr(locationid) <> "" Then
                Params.Add(New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100))
            End If

            db = New DbExecute()
            db.Execute(strSQL, Params.ToArray)
            ' Success depends only on GetError being empty, so an update that matches no row still
            ' counts as OK.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", FormID, 2, "1") & db.GetError, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' With ShowDialog, setting DialogResult closes the form and tells the caller that
                ' the save succeeded.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbCrLf & ex.Message, "", _
                             MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Function getmailtype(ByVal mailtypeid As String) As String
        ' The result stays empty when no row is found or when the query fails.
        getmailtype = ""
        Try
            strSQL = "select mailtypename from lib_sendmailtype where mailtypeid = :mailtypeid"
            Dim db As New DbExecute
            Dim DT As DataTable = db.GetRows(strSQL, New SQLParam() {New SQLParam(":mailtypeid", mailtypeid, OracleDbType.Varchar2, 100)})
            If DT Is Nothing Then
                If Not db.GetError = "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbCrLf & db.GetError, "", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            ElseIf DT.Rows.Count > 0 Then
                getmailtype = DT.Rows(0).Item("mailtypename").ToString()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbCrLf & ex.Message, "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
End Class
