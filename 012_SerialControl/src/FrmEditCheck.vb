' Edits one serial check-in record, found by its check-in id within a holding. SetLabel reads the
' check-in row joined to its tag line and fills the enumeration and chronology captions from the
' subfield string. It also loads the stored level values into the matching text boxes and sets the
' date picker and oldDate from receivedate or expectdate. cmdOK_Click then does one of two things:
' it validates the chronology boxes and writes the levels plus one date back to that row, or, when
' chkChange is ticked, it shifts expectdate on this and later matching check-ins by the days the
' picker moved. The KeyPress and LostFocus handlers filter and range-check the chronology boxes
' while the user types. SetLabel has to run first, because cmdOK reads oldDate and the captions
' that it sets.
Option Explicit On
Imports BelsaVik.Database
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Public Class FrmEditCheck
    Inherits BelsaVik._inheritForm
    Const formID = 31
    ''' <summary>
    ''' The key of the row that is read and updated; it is concatenated straight into the SQL text
    ''' as an integer.
    ''' </summary>
    Dim ChkId As Integer
    ''' <summary>
    ''' Hold is the holding id, bound as the :holdingid parameter in the shift branch of cmdOK.
    ''' </summary>
    Dim Hold, strSQL, errors As String
    Dim DS As New DataSet
    Dim DA As OracleDataAdapter
    Dim DT As DataTable
    Dim drow As DataRow
    Dim comm As OracleCommand
    Dim DR As OracleDataReader
    Dim FC As New SRLFunction
    ''' <summary>
    ''' The signed day difference between the date loaded by SetLabel and the picker's value,
    ''' computed when OK is clicked.
    ''' </summary>
    Dim DiffDate As Integer
    ''' <summary>
    ''' The date the picker showed after loading, kept so cmdOK can measure how far the user moved
    ''' it.
    ''' </summary>
    Dim oldDate As Date

    ''' <summary>
    ''' InitializeComponent must run before SetLabel, because SetLabel writes to the labels, text
    ''' boxes and picker it creates.
    ''' </summary>
    Sub New(ByVal Checkid As Integer, ByVal Hold As String)
        InitializeComponent()
        ChkId = Checkid
        ' Me. is needed because the parameter has the same name as the field.
        Me.Hold = Hold
        SetLabel()
    End Sub

    ''' <summary>
    ''' Reloads the record from the database through SetLabel and does not call the base Refresh, so
    ''' calling Refresh throws away unsaved edits on the form.
    ''' </summary>
    Public Overrides Sub Refresh()
        SetLabel()
    End Sub

    Private Sub SetLabel()
        Dim DB As New DbExecute
        Try
            Dim SubF As String
            strSQL = "select * "
            strSQL &= "from lib_srlcheckin a, lib_srltaglist b "
            strSQL &= "where a.holdingid=b.holdingid "
            strSQL &= "and a.tagline=b.linenumber "
            ' Joining on holdingid and tagline = linenumber brings the tag line's subfield caption
            ' string into the same row as the check-in values.
            strSQL &= "and checkinid=" & ChkId

            DB.OpenConn(Nothing)
            comm = New OracleCommand(strSQL, DB.Conn)
            DR = comm.ExecuteReader
            ' The result of Read is not checked; if no row matches ChkId, the first .Item call
            ' throws and control goes to the Catch below.
            DR.Read()
            With DR
                ' Subfields are marked by character 0x1F followed by a code letter: a to f fill
                ' the six enumeration captions and i to l fill the four chronology captions; a
                ' missing code leaves that label with its designer text.
                SubF = .Item("subfield").ToString
                If SubF.IndexOf(Chr(&H1F) & "a") <> -1 Then lblE1L.Text = FC.SplitSubF(SubF, "a", 2).ToString
                If SubF.IndexOf(Chr(&H1F) & "b") <> -1 Then lblE2L.Text = FC.SplitSubF(SubF, "b", 2).ToString
                If SubF.IndexOf(Chr(&H1F) & "c") <> -1 Then lblE3L.Text = FC.SplitSubF(SubF, "c", 2).ToString
                If SubF.IndexOf(Chr(&H1F) & "d") <> -1 Then lblE4L.Text = FC.SplitSubF(SubF, "d", 2).ToString
                If SubF.IndexOf(Chr(&H1F) & "e") <> -1 Then lblE5L.Text = FC.SplitSubF(SubF, "e", 2).ToString
                If SubF.IndexOf(Chr(&H1F) & "f") <> -1 Then lblE6L.Text = FC.SplitSubF(SubF, "f", 2).ToString

                If SubF.IndexOf(Chr(&H1F) & "i") <> -1 Then lblC1L.Text = FC.SplitSubF(SubF, "i", 2).ToString
                If SubF.IndexOf(Chr(&H1F) & "j") <> -1 Then lblC2L.Text = FC.SplitSubF(SubF, "j", 2).ToString
                If SubF.IndexOf(Chr(&H1F) & "k") <> -1 Then lblC3L.Text = FC.SplitSubF(SubF, "k", 2).ToString
                If SubF.IndexOf(Chr(&H1F) & "l") <> -1 Then lblC4L.Text = FC.SplitSubF(SubF, "l", 2).ToString

                ' VB's And evaluates both sides. A box is filled and enabled only when the column
                ' is not a single space and its label still equals the caption from subfield a;
                ' otherwise it keeps its designer state.
                If .Item("enumlev1").ToString <> " " And _
                    lblE1L.Text = FC.SplitSubF(SubF, "a", 2).ToString Then
                    txtE1V.Text = .Item("enumlev1").ToString
                    txtE1V.Enabled = True
                End If
                If .Item("enumlev2").ToString <> " " And _
                    lblE2L.Text = FC.SplitSubF(SubF, "b", 2).ToString Then
                    txtE2V.Text = .Item("enumlev2").ToString
                    txtE2V.Enabled = True
                End If
                If .Item("enumlev3").ToString <> " " And _
                    lblE3L.Text = FC.SplitSubF(SubF, "c", 2).ToString Then
                    txtE3V.Text = .Item("enumlev3").ToString
                    txtE3V.Enabled = True
                End If
                If .Item("enumlev4").ToString <> " " And _
                    lblE4L.Text = FC.SplitSubF(SubF, "d", 2).ToString Then
                    txtE4V.Text = .Item("enumlev4").ToString
                    txtE4V.Enabled = True
                End If
                If .Item("enumlev5").ToString <> " " And _
                    lblE5L.Text = FC.SplitSubF(SubF, "e", 2).ToString Then
                    txtE5V.Text = .Item("enumlev5").ToString
                    txtE5V.Enabled = True
                End If
                If .Item("enumlev6").ToString <> " " And _
                    lblE6L.Text = FC.SplitSubF(SubF, "f", 2).ToString Then
                    txtE6V.Text = .Item("enumlev6").ToString
                    txtE6V.Enabled = True
                End If

                If .Item("chrolev1").ToString <> " " And _
                    lblC1L.Text = FC.SplitSubF(SubF, "i", 2).ToString Then
                    txtC1V.Text = .Item("chrolev1").ToString
                    txtC1V.Enabled = True
                End If
                If .Item("chrolev2").ToString <> " " And _
                    lblC2L.Text = FC.SplitSubF(SubF, "j", 2).ToString Then
                    txtC2V.Text = .Item("chrolev2").ToString
                    txtC2V.Enabled = True
                End If
                If .Item("chrolev3").ToString <> " " And _
                    lblC3L.Text = FC.SplitSubF(SubF, "k", 2).ToString Then
                    txtC3V.Text = .Item("chrolev3").ToString
                    txtC3V.Enabled = True
                End If
                If .Item("chrolev4").ToString <> " " And _
                    lblC4L.Text = FC.SplitSubF(SubF, "l", 2).ToString Then
                    txtC4V.Text = .Item("chrolev4").ToString
                    txtC4V.Enabled = True
                End If

                ' For checkstatus 29 or 48 the date group is captioned for the received date and
                ' loaded from receivedate; any other status uses expectdate. cmdOK later chooses
                ' which column to write by comparing this caption.
                Select Case .Item("checkstatus").ToString
                    Case "29", "48"
                        GroupBox3.Text = getMessage("วันที่ได้รับ")
                        ' When receivedate is null, neither the picker nor oldDate is set, so both
                        ' keep their earlier values.
                        If Not IsDBNull(.Item("receivedate")) Then dtpExp.Value = FC.dFormat(.Item("receivedate").ToString)
                        If Not IsDBNull(.Item("receivedate")) Then oldDate = FC.dFormat(.Item("receivedate").ToString)
                    Case Else
                        GroupBox3.Text = getMessage("วันที่คาดว่าจะได้รับ")
                        dtpExp.Value = FC.dFormat(.Item("expectdate").ToString)
                        oldDate = FC.dFormat(.Item("expectdate").ToString)
                End Select
            End With
        Catch ex As Exception
            Dim fnc As New DbExecute
            errors = fnc.GetError
            ' Only the error text from GetError is shown here; an exception with an empty GetError
            ' shows no message and leaves the form partly filled.
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") _
                & Chr(13) & Chr(10) & errors, "", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Finally
            ' DR is a field, so it is closed here whether or not the read succeeded, and the
            ' connection is always released.
            If DR IsNot Nothing Then DR.Close()
            DB.CloseConn(Nothing)
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim T As String
        Dim str() As String
        ' For example, if oldDate is the 10th of a month and the picker is moved to the 13th,
        ' DiffDate is 3; moving the picker back gives a negative value.
        DiffDate = DateDiff(DateInterval.Day, oldDate, dtpExp.Value)
        Try
            ' Unticked means the current record is saved with its levels and one date; ticked
            ' means only expectdate is shifted on a range of records.
            If Not chkChange.Checked Then
                If txtC2V.Text <> "" Then
                    ' The chronology-2 rules depend on the caption text read from subfield j, so a
                    ' caption other than (month), (season) or (quarter) skips validation.
                    If lblC2L.Text = "(month)" Then
                        Dim prog As Regex
                        T = txtC2V.Text
                        prog = New Regex("^(0[1-9]|1[012])$")
                        ' And binds tighter than Or, so this reads as (length not 2 And contains
                        ' hyphen) Or contains slash. For example, 01-12 and 1/2 are split, 01 goes
                        ' to the length-2 check, and 1 is rejected.
                        If T.Length <> 2 And T.Contains("-") Or T.Contains("/") Then
                            str = T.Split(Chr(&H2D), Chr(&H2F))
                            ' When the text starts with a separator, piece 0 is empty and no piece
                            ' is checked, so -13 passes.
                            If str(0) <> "" Then
                                For i As Integer = 0 To str.Length - 1
                                    If Not prog.IsMatch(str(i)) Then
                                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 01-12 ใช้แทนเดือนที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                                        txtC2V.Text = ""
                                        Exit Sub
                                    End If
                                Next
                            End If
                        ElseIf T.Length = 2 Then
                            If Not prog.IsMatch(T) Then
                                MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 01-12 ใช้แทนเดือนที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                                txtC2V.Text = ""
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 01-12 ใช้แทนเดือนที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                            txtC2V.Text = ""
                            Exit Sub
                        End If
                    End If
                    If lblC2L.Text = "(season)" Then
                        Dim prog As Regex
                        T = txtC2V.Text
                        ' The pattern is not anchored, so a piece passes if it contains 02 or any
                        ' of 21 to 24 anywhere; for example, 23 and 102 both match.
                        prog = New Regex("0[2]|(2[1-4])")
                        If T.Length <> 2 And T.Contains("-") Or T.Contains("/") Then
                            str = T.Split(Chr(&H2D), Chr(&H2F))
                            If str(0) <> "" Then
                                For i As Integer = 0 To str.Length - 1
                                    If Not prog.IsMatch(str(i)) Then
                                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 21-24 ใช้แทนฤดูที่ออก(21=Spring 22=Summer 23=Autumn 24=Winter)", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                                        txtC2V.Text = ""
                                        Exit Sub
                                    End If
                                Next
                            End If
                        ElseIf T.Length = 2 Then
                            If Not prog.IsMatch(T) Then
                                MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 21-24 ใช้แทนฤดูที่ออก(21=Spring 22=Summer 23=Autumn 24=Winter)", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                                txtC2V.Text = ""
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 21-24 ใช้แทนฤดูที่ออก(21=Spring 22=Summer 23=Autumn 24=Winter)", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                            txtC2V.Text = ""
                            Exit Sub
                        End If
                    End If
                    If lblC2L.Text = "(quarter)" Then
                        T = txtC2V.Text
                        Dim Str2() As String
                        Str2 = T.Split(Chr(&H2D), Chr(&H2F))
                        If Str2(0) <> "" Then
                            For i As Integer = 0 To Str2.Length - 1
                                ' Pieces are converted with CDbl without an IsNumeric check; a
                                ' piece that cannot be converted throws, and the outer Catch
                                ' reports it as 05.31.2.1.
                                If (CDbl(Str2(i)) < 1 Or CDbl(Str2(i)) > 4) Then
                                    MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 1-4 ใช้แทนไตรมาสที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                                    txtC2V.Text = ""
                                    Exit Sub
                                End If
                            Next
                        End If
                    End If
                End If

                strSQL = "update lib_srlcheckin set "
                Dim prms As New List(Of OracleParameter)
                ' A box holding exactly a hyphen is left out of the update. The remaining boxes
                ' are sent as named parameters, disabled ones included.
                If txtE1V.Text <> "-" Then strSQL &= "enumlev1=:enumlev1, " : prms.Add(New OracleParameter("enumlev1", txtE1V.Text))
                If txtE2V.Text <> "-" Then strSQL &= "enumlev2=:enumlev2, " : prms.Add(New OracleParameter("enumlev2", txtE2V.Text))
                If txtE3V.Text <> "-" Then strSQL &= "enumlev3=:enumlev3, " : prms.Add(New OracleParameter("enumlev3", txtE3V.Text))
                If txtE4V.Text <> "-" Then strSQL &= "enumlev4=:enumlev4, " : prms.Add(New OracleParameter("enumlev4", txtE4V.Text))
                If txtE5V.Text <> "-" Then strSQL &= "enumlev5=:enumlev5, " : prms.Add(New OracleParameter("enumlev5", txtE5V.Text))
                If txtE6V.Text <> "-" Then strSQL &= "enumlev6=:enumlev6, " : prms.Add(New OracleParameter("enumlev6", txtE6V.Text))
                If txtC1V.Text <> "-" Then strSQL &= "chrolev1=:chrolev1, " : prms.Add(New OracleParameter("chrolev1", txtC1V.Text))
                If txtC2V.Text <> "-" Then strSQL &= "chrolev2=:chrolev2, " : prms.Add(New OracleParameter("chrolev2", txtC2V.Text))
                If txtC3V.Text <> "-" Then strSQL &= "chrolev3=:chrolev3, " : prms.Add(New OracleParameter("chrolev3", txtC3V.Text))
                If txtC4V.Text <> "-" Then strSQL &= "chrolev4=:chrolev4, " : prms.Add(New OracleParameter("chrolev4", txtC4V.Text))
                ' Each level clause ends with a comma and the date clause is always appended last,
                ' so the SET list is well-formed even when every level is skipped.
                Select Case GroupBox3.Text
                    ' expectdate is written only when the caption equals this literal exactly; any
                    ' other caption text, including a translated one, writes receivedate.
                    Case "วันที่คาดว่าจะได้รับ"
                        ' The date is written as an eight-digit yyyyMMdd string literal inside the
                        ' SQL rather than as a bound parameter.
                        strSQL &= "expectdate='" & Format(dtpExp.Value, "yyyyMMdd") & "' "
                    Case Else
                        strSQL &= "receivedate='" & Format(dtpExp.Value, "yyyyMMdd") & "' "
                End Select
                strSQL &= "where checkinid=" & ChkId

                Dim DB As New DbExecute
                DB.OpenConn(Nothing)
                comm = New OracleCommand(strSQL, DB.Conn)
                ' Binding by name is needed because only some of the ten parameters are present,
                ' so their order cannot be relied on.
                comm.BindByName = True
                comm.Parameters.AddRange(prms.ToArray)
                comm.ExecuteNonQuery()
                MessageBox.Show(getMessage("แก้ไขเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                ' If ExecuteNonQuery throws, this CloseConn is skipped and the Catch below takes
                ' over.
                DB.CloseConn(Nothing)
            Else
                strSQL = "select checkinid, prevstatusdate, expectdate "
                strSQL &= "from lib_srlcheckin "
                ' The range starts at ChkId itself, so the record being edited is shifted too when
                ' its status and issue type pass the filter.
                strSQL &= "where holdingid=:holdingid and checkinid>=" & ChkId
                ' Rows with checkstatus 29, 46, 47 or 48 and rows whose issuetype is not 26 are
                ' left unchanged.
                strSQL &= " and checkstatus not in (29,46,47,48) and issuetype=26 "
                strSQL &= "order by checkinid"
                Dim DB1 As New DbExecute
                DB1.OpenConn(Nothing)
                Try
                    comm = New OracleCommand(strSQL, DB1.Conn)
                    ' Only one parameter is bound here, so the default positional binding matches
                    ' it.
                    comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                    DR = comm.ExecuteReader
                    ' comm is replaced inside the loop, but DR keeps reading the result of the
                    ' original select; the updates run on the same connection.
                    Do While DR.Read
                        strSQL = "update lib_srlcheckin set "
                        ' For example, a stored expectdate of the 20th with DiffDate 3 becomes the
                        ' 23rd, written back as yyyyMMdd. Level values and receivedate are not
                        ' written in this branch.
                        strSQL &= "expectdate='" & Format(DateAdd(DateInterval.Day, DiffDate, CDate(FC.dFormat(DR("expectdate").ToString))), "yyyyMMdd") & "' "
                        strSQL &= "where checkinid=" & DR("checkinid").ToString
                        comm = New OracleCommand(strSQL, DB1.Conn)
                        comm.ExecuteNonQuery()
                    Loop
                    ' The confirmation appears even when no row matched and nothing was shifted.
                    MessageBox.Show(getMessage("แก้ไขเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                Finally
                    If DR IsNot Nothing Then DR.Close()
                    DB1.CloseConn(Nothing)
                End Try
            End If
        Catch ex As Exception
            Dim fnc As New DbExecute
            errors = fnc.GetError
            ' Unlike SetLabel, this falls back to the exception's own message, so a failed save
            ' always produces a message.
            If errors = "" Then errors = ex.Message
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") _
                & Chr(13) & Chr(10) & errors, "", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End Try
        ' Reached only after a save, so the dialog closes with OK. An exception in the Try or a
        ' validation failure leaves earlier by Exit Sub and keeps the dialog open for
        ' correction.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Only digits, comma, hyphen, slash, backspace, enter and delete get through; any other key is
    ''' suppressed and a message box appears for each rejected keystroke.
    ''' </summary>
    Private Sub txtC1V_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC1V.KeyPress
        Select Case Asc(e.KeyChar)
            Case 44, 45, 47
                e.Handled = False
            Case 48 To 57
                e.Handled = False
            Case 8, 13
                e.Handled = False
            Case 127
                e.Handled = False
            Case Else
                e.Handled = True
                System.Windows.Forms.MessageBox.Show(getMessage("ระบุได้เฉพาะตัวเลขในกรณีที่มีข้อมูลมากกว่า 1 ช่วงให้ใช้เครื่องหมาย - หรือ / คั่น เช่น 2558-2562 หรือ 2559/2560", "", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        End Select
    End Sub

    ''' <summary>
    ''' Runs only when chronology-1 is captioned (year), checking each piece of a hyphen- or
    ''' slash-separated list.
    ''' </summary>
    Private Sub txtC1V_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC1V.LostFocus
        Dim T As String
        Dim str() As String
        If lblC1L.Text = "(year)" And txtC1V.Text <> "" Then
            Dim prog As Regex
            T = txtC1V.Text
            ' The pattern is not anchored, so any piece containing four digits in a row passes;
            ' for example, 25581 matches.
            prog = New Regex("[0-9][0-9][0-9][0-9]")
            str = T.Split(Chr(&H2D), Chr(&H2F))
            If str(0) <> "" Then
                For i As Integer = 0 To str.Length - 1
                    If Not prog.IsMatch(str(i)) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขแทนปี 4 หลัก", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                        txtC1V.Text = ""
                        ' After the first bad piece the whole box is cleared and no further pieces
                        ' are checked.
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtC2V_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC2V.KeyPress
        Select Case Asc(e.KeyChar)
            Case 44, 45, 47
                e.Handled = False
            Case 48 To 57
                e.Handled = False
            Case 8, 13
                e.Handled = False
            Case 127
                e.Handled = False
            Case Else
                e.Handled = True
                System.Windows.Forms.MessageBox.Show(getMessage("ระบุได้เฉพาะตัวเลขในกรณีที่มีข้อมูลมากกว่า 1 ช่วงให้ใช้เครื่องหมาย - หรือ / คั่น เช่น 01-06 หรือ 01/02", "", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        End Select
    End Sub

    ''' <summary>
    ''' Repeats the month and season rules from cmdOK piece by piece, without cmdOK's length rules,
    ''' so a single-digit month such as 1 is rejected here by the anchored pattern.
    ''' </summary>
    Private Sub txtC2V_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC2V.LostFocus
        Dim T As String
        Dim str() As String
        If lblC2L.Text = "(month)" And txtC2V.Text <> "" Then
            Dim prog As Regex
            T = txtC2V.Text
            ' Anchored, so each piece must be exactly 01 to 12; for example, 1 and 13 both fail.
            prog = New Regex("^(0[1-9]|1[012])$")
            str = T.Split(Chr(&H2D), Chr(&H2F))
            If str(0) <> "" Then
                For i As Integer = 0 To str.Length - 1
                    If Not prog.IsMatch(str(i)) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 01-12 ใช้แทนเดือนที่ออก", "", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                        txtC2V.Text = ""
                        Exit Sub
                    End If
                Next
            End If
        End If
        If lblC2L.Text = "(season)" And txtC2V.Text <> "" Then
            Dim prog As Regex
            T = txtC2V.Text
            ' Uses the same unanchored season pattern as cmdOK, so the two checks accept the same
            ' pieces.
            prog = New Regex("0[2]|(2[1-4])")
            str = T.Split(Chr(&H2D), Chr(&H2F))
            If str(0) <> "" Then
                For i As Integer = 0 To str.Length - 1
                    If Not prog.IsMatch(str(i)) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 21-24 ใช้แทนฤดูที่ออก(21=Spring 22=Summer 23=Autumn 24=Winter)", "", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                        txtC2V.Text = ""
                        Exit Sub
                    End If
                Next
            End If
        End If
        ' A piece that is not numeric is rejected like one out of range.
        If lblC2L.Text = "(quarter)" And txtC2V.Text <> "" Then
            T = txtC2V.Text
            Dim Str2() As String
            Str2 = T.Split(Chr(&H2D), Chr(&H2F))
            If Str2(0) <> "" Then
                For i As Integer = 0 To Str2.Length - 1
                    ' OrElse makes sure CDbl runs only on pieces that passed IsNumeric.
                    If Not IsNumeric(Str2(i)) OrElse (CDbl(Str2(i)) < 1 Or CDbl(Str2(i)) > 4) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 1-4 ใช้แทนไตรมาสที่ออก", "", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                        txtC2V.Text = ""
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same key filter as the other chronology boxes, so letters and spaces never reach
    ''' the day check below.
    ''' </summary>
    Private Sub txtC3V_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC3V.KeyPress
        Select Case Asc(e.KeyChar)
            Case 44, 45, 47
                e.Handled = False
            Case 48 To 57
                e.Handled = False
            Case 8, 13
                e.Handled = False
            Case 127
                e.Handled = False
            Case Else
                e.Handled = True
                System.Windows.Forms.MessageBox.Show(getMessage("ระบุได้เฉพาะตัวเลขในกรณีที่มีข้อมูลมากกว่า 1 ช่วงให้ใช้เครื่องหมาย - หรือ / คั่น เช่น 01-06 หรือ 01/02", "", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        End Select
    End Sub

    ''' <summary>
    ''' Runs only when chronology-3 is captioned (day). Each piece must be numeric and between 1 and
    ''' 31; for example, 5-32 is cleared because of 32, and an empty box is skipped.
    ''' </summary>
    Private Sub txtC3V_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC3V.LostFocus
        Dim T As String
        Dim str() As String
        If lblC3L.Text = "(day)" And txtC3V.Text <> "" Then
            T = txtC3V.Text
            str = T.Split(Chr(&H2D), Chr(&H2F))
            If str(0) <> "" Then
                For i As Integer = 0 To str.Length - 1
                    ' The check covers numeric range only, not month length, so 31 is accepted for
                    ' every month.
                    If Not IsNumeric(str(i)) OrElse (CDbl(str(i)) < 1 Or CDbl(str(i)) > 31) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 1-31 ใช้แทนวันที่ออก", "", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                        txtC3V.Text = ""
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
End Class
