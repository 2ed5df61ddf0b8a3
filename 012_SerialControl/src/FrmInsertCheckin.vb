' A dialog that adds one check-in row for a serial holding, in the mode given by
' SRLFunction.AddType: normal, supplement, index, replacement or copy. The constructor stores the
' holding, pattern line, source check-in, order and mode. SetForm then loads the caption pattern
' into txtPtCheck and, outside normal mode, fills the reference fields from the source check-in.
' SetLabel enables only the enumeration and chronology boxes that the pattern has subfields for.
' When the form is shown, supplement and index modes that found no pattern make the user pick or
' build one, which AddTag stores and whose line PtLine keeps. cmdOK validates chronology input,
' builds the level values, rejects duplicate normal issues and inserts the lib_srlcheckin row,
' then calls several SRLFunction follow-ups.
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Data.OleDb
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports BelsaVik.Library.Util
Imports SerialControl.SRLFunction

Public Class FrmInsertCheckin
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 30
    Private Hold As String
    Private Line As Integer
    Private Chk As Integer
    Private Order As Integer
    ''' <summary>
    ''' Add mode. SetForm, SetLabel, cmdOK and the Shown handler all branch on it, and cmdOK writes
    ''' its enum number into the issuetype column.
    ''' </summary>
    Private Type As SRLFunction.AddType
    ''' <summary>
    ''' Display character that replaces Chr(31), the ASCII unit separator, in loaded subfield text.
    ''' Every later search looks for SubfieldCode followed by a subfield letter.
    ''' </summary>
    Private SubfieldCode As String = LibConfig.SubfieldCode
    ''' <summary>
    ''' strSQL, DA, Comm and DR are shared by every query method, so each method overwrites them
    ''' before use and none keeps its own copy.
    ''' </summary>
    Private strSQL As String
    Private SrlDS As DataSet = New DataSet
    Private DA As OracleDataAdapter
    Private dtsub As DataTable = New DataTable
    Private drow As DataRow
    Private Comm As OracleCommand
    Private DR As OracleDataReader
    Private Fc As New SRLFunction

    ''' <summary>
    ''' Set by LoadSupPt and LoadIdxPt, read by the Shown handler: False there means the user must
    ''' choose or build a pattern before the issue can be added.
    ''' </summary>
    Private isHasPt As Boolean
    ''' <summary>
    ''' Line number of the pattern tag that supplement and index issues use. LoadSupPt, LoadIdxPt or
    ''' AddTag set it, and cmdOK writes it as the tagline.
    ''' </summary>
    Private PtLine As Integer
    ''' <summary>
    ''' Pt, i1 and i2 come from Fc.SearchSubfield(Hold, Line) as elements 2, 0 and 1. cmdOK passes
    ''' i1 and i2 on to SavePattern.
    ''' </summary>
    Private Pt As String
    Private i1 As String
    Private i2 As String
    ''' <summary>
    ''' Filled once by SelGroup in the constructor and written into the groupbind column of the new
    ''' row.
    ''' </summary>
    Private Group As Integer
    Private errors As String
    Private lang As String

    Public ReadOnly Property GetReason As String
        Get
            ' Offsets the combo index by 75 and returns it as text, so index 0 gives "75" and
            ' index 2 gives "77".
            Return (CmbReason.SelectedIndex + 75).ToString
        End Get
    End Property

    ''' <summary>
    ''' The fields must be assigned before SetForm, because SetForm and the loaders it calls read
    ''' Hold, Line, Chk and Type. SelGroup runs last and also reads Chk.
    ''' </summary>
    Public Sub New(ByVal Hold As String, ByVal Line As Integer, ByVal Chk As Integer, _
                   ByVal Order As Integer, ByVal Type As SRLFunction.AddType)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Hold = Hold
        Me.Line = Line
        Me.Chk = Chk
        Me.Order = Order
        Me.Type = Type
        SetForm()
        Group = SelGroup()
    End Sub

    ''' <summary>
    ''' Re-applies captions and the mode layout. SetForm ends with its own SetLabel call, so
    ''' SetLabel runs twice here.
    ''' </summary>
    Public Overrides Sub Refresh()
        SetLabel()
        SetForm()
    End Sub


    ''' <summary>
    ''' Lays out the form for the current Type, loads the matching pattern into txtPtCheck, fills
    ''' reference values for non-normal modes, and finally enables the matching input boxes.
    ''' </summary>
    Private Sub SetForm()
        ' Starts on index 1, the status that cmdOK treats as received; the Shown handler later
        ' sets the final default for each mode.
        cmbStatus.SelectedIndex = 1
        Select Case Type
            Case AddType.Normal
                Me.Text = getMessage("เพิ่มฉบับปกติ")
                ' Normal mode removes Panel3's height from the form, hides Panel1 and the
                ' pattern-change button, and narrows the button row to two columns.
                Me.Height -= Me.Panel3.Height
                Panel1.Visible = False
                cmdChangePt.Visible = False
                ChkOrder.Visible = True
                tlpButton.ColumnCount = 2
                LoadNorPt()
            Case AddType.Supplement
                Me.Text = getMessage("เพิ่มฉบับเสริม")
                LabelRef.Text = "ฉบับเสริมของฉบับ"
                txtNote.Text = "Supplement"
                LoadSupPt()
                ' Runs after LoadSupPt, and fills the read-only value boxes from the check-in
                ' being supplemented.
                IssueRef()
            Case AddType.Index
                Me.Text = getMessage("เพิ่มฉบับดรรชนี")
                LabelRef.Text = "ฉบับดรรชนีประจำ"
                txtNote.Text = "Index"
                LoadIdxPt()
                ' Index issues refer to the source only by its first enumeration level and first
                ' chronology level.
                VolumeRef()
            Case AddType.Replacement
                Me.Text = getMessage("เพิ่มฉบับทดแทน")
                LabelRef.Text = getMessage("ทดแทนฉบับที่")
                Panel3.Visible = False
                Panel1.Height -= Panel3.Height
                cmdChangePt.Visible = False
                tlpButton.ColumnCount = 2
                GroupBox5.Visible = True
                ' IssueRef must run before the next line, because the note is built from txtRef,
                ' which IssueRef fills.
                IssueRef()
                txtNote.Text = getMessage("ทดแทนฉบับที่ " & txtRef.Text)

                LoadNorPt()
            ' Covers every remaining AddType, which includes Copy (cmdOK names AddType.Copy).
            Case Else
                Me.Text = getMessage("เพิ่มฉบับซ้ำ")
                LabelRef.Text = getMessage("เพิ่มฉบับซ้ำของ")
                Panel3.Visible = False
                Panel1.Height -= Panel3.Height
                cmdChangePt.Visible = False
                tlpButton.ColumnCount = 2
                IssueRef()
                txtNote.Text = "Copy"

                LoadNorPt()
        End Select
        SetLabel()
    End Sub

    ''' <summary>
    ''' Reads the group of the source check-in Chk. A null groupbind becomes 1 through nvl.
    ''' </summary>
    Private Function SelGroup() As Integer
        Dim db As New DbExecute
        Try
            strSQL = "select nvl(groupbind,1) as groupid from lib_srlcheckin where checkinid=" & Chk
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            DR = Comm.ExecuteReader
            ' If no row matches, Read returns False and the column access below throws. The Catch
            ' then runs and the function ends without a Return, so it yields 0.
            DR.Read()
            Dim GroupID As Integer = DR("groupid").ToString

            db.CloseConn()
            Return GroupID
        Catch ex As Exception
            errors = db.GetError
            ' The handler shows the formatted code only when db.GetError has text; otherwise the
            ' exception is dropped silently and the method simply ends.
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Function


    ''' <summary>
    ''' Loads the caption pattern of the holding's tag line Line into txtPtCheck for normal,
    ''' replacement and copy issues.
    ''' </summary>
    Private Sub LoadNorPt()
        Dim db As New DbExecute

        Try
            strSQL = "select subfield from lib_srltaglist where holdingid=:hold and linenumber='" & Line & "'"
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add("hold", Hold)
            DR = Comm.ExecuteReader
            ' Each row overwrites txtPtCheck, so if several rows match, the last one read is
            ' shown.
            While DR.Read
                txtPtCheck.Text = DR("subfield").ToString.Replace(Chr(31), SubfieldCode)
            End While
            db.CloseConn()
        Catch ex As Exception
            errors = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Finds the supplement pattern. It first reuses the tag line of the holding's newest check-in,
    ''' then falls back to a search of the holding's 854 field.
    ''' </summary>
    Private Sub LoadSupPt()
        Dim dt As New DataTable
        Dim db As New DbExecute
        Try
            strSQL = "select linenumber, subfield  from lib_srlcheckin a, lib_srltaglist b "
            strSQL &= "where b.holdingid=:hold and issuetype=53 and tagline=linenumber and "
            ' The max(checkinid) subquery picks the holding's newest check-in, and the row is kept
            ' only if that check-in has issuetype 53. If the newest check-in is of any other type,
            ' the 854 fallback below is used.
            strSQL &= "checkinid=(select max(checkinid) from lib_srlcheckin where holdingid=:hold)"
            db.OpenConn()
            DA = New OracleDataAdapter(strSQL, db.Conn)
            DA.SelectCommand.BindByName = True
            DA.SelectCommand.Parameters.Add("hold", Hold)

            SrlDS = New DataSet
            DA.Fill(SrlDS, "SupPt")
            db.CloseConn()

            ' Only the first row is used, for both the pattern text and its line number.
            dt = SrlDS.Tables("SupPt")
            If dt.Rows.Count > 0 Then
                isHasPt = True
                txtPtCheck.Text = dt.Rows(0).Item("subfield").ToString.Replace(Chr(31), SubfieldCode)
                PtLine = dt.Rows(0).Item("linenumber")
            Else
                dsVerify = New DataSet
                dt = dsVerify.Tables("SubFields")
                ' Fallback: the holding record's 854 subfields. Its first row supplies the pattern
                ' text and line number in the same way as above.
                dt = Fc.SearchSubfields("854", Hold, SRLFunction.MarcType.Holding)
                If dt.Rows.Count > 0 Then
                    isHasPt = True
                    txtPtCheck.Text = dt.Rows(0).Item("subfield").ToString.Replace(Chr(31), SubfieldCode)
                    PtLine = dt.Rows(0).Item("linenumber")
                Else
                    ' No pattern anywhere: isHasPt stays False and the "SubFields" table is
                    ' dropped from dsVerify.
                    isHasPt = False
                    dsVerify.Tables.Remove("SubFields")
                End If
            End If
        Catch ex As Exception
            errors = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as LoadSupPt for index issues, using issuetype 54, fallback field 855 and error
    ''' step 4.
    ''' </summary>
    Private Sub LoadIdxPt()
        Dim dt As New DataTable
        Dim db As New DbExecute
        Try
            strSQL = "select linenumber, subfield from lib_srlcheckin a, lib_srltaglist b "
            strSQL &= "where b.holdingid=:hold and issuetype=54 and tagline=linenumber and "
            strSQL &= "checkinid=(select max(checkinid) from lib_srlcheckin where holdingid=:hold)"
            db.OpenConn()
            DA = New OracleDataAdapter(strSQL, db.Conn)
            DA.SelectCommand.BindByName = True
            DA.SelectCommand.Parameters.Add("hold", Hold)

            SrlDS = New DataSet
            DA.Fill(SrlDS, "IdxPt")
            db.CloseConn()

            dt = SrlDS.Tables("IdxPt")
            If dt.Rows.Count > 0 Then
                isHasPt = True
                txtPtCheck.Text = dt.Rows(0).Item("subfield").ToString.Replace(Chr(31), SubfieldCode)
                PtLine = dt.Rows(0).Item("linenumber")
            Else
                dsVerify = New DataSet
                dt = dsVerify.Tables("SubFields")
                dt = Fc.SearchSubfields("855", Hold, SRLFunction.MarcType.Holding)
                If dt.Rows.Count > 0 Then
                    isHasPt = True
                    txtPtCheck.Text = dt.Rows(0).Item("subfield").ToString.Replace(Chr(31), SubfieldCode)
                    PtLine = dt.Rows(0).Item("linenumber")
                Else
                    isHasPt = False
                    dsVerify.Tables.Remove("SubFields")
                End If
            End If
        Catch ex As Exception
            errors = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds a readable reference to the source check-in Chk from the holding pattern Pt and that
    ''' check-in's level values, and copies each value into its input box.
    ''' </summary>
    Private Sub IssueRef()
        Dim Ref As String = ""
        Dim HoldPt() As String = Fc.SearchSubfield(Hold, Line)
        Dim db As New DbExecute

        i1 = HoldPt(0)
        i2 = HoldPt(1)
        Pt = HoldPt(2)
        Try

            dsVerify = New DataSet
            ' The result is read back from dsVerify.Tables("SubFields") on the next line, not from
            ' the return value.
            Fc.SearchSubfields("008", Hold, SRLFunction.MarcType.Holding)
            dtsub = dsVerify.Tables("SubFields")
            With dtsub.Rows(0)
                ' Takes the three characters at offsets 22 to 24 of the first 008 row and passes
                ' them to ChangeDisplay as lang. A value shorter than 25 characters throws and
                ' goes to the Catch.
                lang = .Item("subfield").ToString.Substring(22, 3)
            End With

            strSQL = "select * from lib_srlcheckin where checkinid=" & Chk
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            DR = Comm.ExecuteReader

            DR.Read()

            ' Each enumeration subfield a to f in Pt appends its caption, a space, the stored
            ' level and a space. If SplitSubF yields "(v.)" for a and enumlev1 is "12", Ref gains
            ' "(v.) 12 ".
            If Pt.IndexOf(SubfieldCode & "a") <> -1 Then
                Ref &= Fc.SplitSubF(Pt, "a", 2) & " " & DR("enumlev1").ToString & " "
                txtE1V.Text = DR("enumlev1").ToString
            End If

            If Pt.IndexOf(SubfieldCode & "b") <> -1 Then
                Ref &= Fc.SplitSubF(Pt, "b", 2) & " " & DR("enumlev2").ToString & " "
                txtE2V.Text = DR("enumlev2").ToString
            End If

            If Pt.IndexOf(SubfieldCode & "c") <> -1 Then
                Ref &= Fc.SplitSubF(Pt, "c", 2) & " " & DR("enumlev3").ToString & " "
                txtE3V.Text = DR("enumlev3").ToString
            End If

            If Pt.IndexOf(SubfieldCode & "d") <> -1 Then
                Ref &= Fc.SplitSubF(Pt, "d", 2) & " " & DR("enumlev4").ToString & " "
                txtE4V.Text = DR("enumlev4").ToString
            End If

            If Pt.IndexOf(SubfieldCode & "e") <> -1 Then
                Ref &= Fc.SplitSubF(Pt, "e", 2) & " " & DR("enumlev5").ToString & " "
                txtE5V.Text = DR("enumlev5").ToString
            End If

            If Pt.IndexOf(SubfieldCode & "f") <> -1 Then
                Ref &= Fc.SplitSubF(Pt, "f", 2) & " " & DR("enumlev6").ToString & " "
                txtE6V.Text = DR("enumlev6").ToString
            End If

            ' Chronology levels are appended from l down to i, the reverse of enumeration order.
            ' Each value goes through ChangeDisplay with its caption and lang instead of being
            ' appended raw.
            If Pt.IndexOf(SubfieldCode & "l") <> -1 Then
                Ref &= Fc.ChangeDisplay(DR("chrolev4").ToString, Fc.SplitSubF(Pt, "l", 2), lang) & " "
                txtC4V.Text = DR("chrolev4").ToString
            End If

            If Pt.IndexOf(SubfieldCode & "k") <> -1 Then
                Ref &= Fc.ChangeDisplay(DR("chrolev3").ToString, Fc.SplitSubF(Pt, "k", 2), lang) & " "
                txtC3V.Text = DR("chrolev3").ToString
            End If

            If Pt.IndexOf(SubfieldCode & "j") <> -1 Then
                Ref &= Fc.ChangeDisplay(DR("chrolev2").ToString, Fc.SplitSubF(Pt, "j", 2), lang) & " "
                txtC2V.Text = DR("chrolev2").ToString
            End If

            If Pt.IndexOf(SubfieldCode & "i") <> -1 Then
                Ref &= Fc.ChangeDisplay(DR("chrolev1").ToString, Fc.SplitSubF(Pt, "i", 2), lang) & " "
                txtC1V.Text = DR("chrolev1").ToString
            End If

            db.CloseConn()
            ' Parentheses (Chr 40 and 41) are stripped after subSymbol, so the "(v.) 12 " example
            ' above displays as "v. 12".
            txtRef.Text = Fc.subSymbol(Ref).Replace(Chr(40), "").Replace(Chr(41), "")

        Catch ex As Exception
            errors = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds the index reference from enumlev1 and chrolev1 of the source check-in; each part ends
    ''' with ", ".
    ''' </summary>
    Private Sub VolumeRef()
        Dim Ref As String = ""
        Dim HoldPt() As String = Fc.SearchSubfield(Hold, Line)
        i1 = HoldPt(0)
        i2 = HoldPt(1)
        Pt = HoldPt(2)
        Dim db As New DbExecute

        Try
            strSQL = "select enumlev1, chrolev1 from lib_srlcheckin where checkinid=" & Chk
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            DR = Comm.ExecuteReader

            DR.Read()

            If Pt.IndexOf(SubfieldCode & "a") <> -1 Then
                Ref &= Fc.SplitSubF(Pt, "a", 2) & " " & DR("enumlev1").ToString & ", "
                txtE1V.Text = DR("enumlev1").ToString
            End If

            ' Unlike enumlev1, chrolev1 is added whether or not Pt has an i subfield.
            Ref &= DR("chrolev1").ToString & ", "
            txtC1V.Text = DR("chrolev1").ToString

            db.CloseConn()
            txtRef.Text = Fc.subSymbol(Ref).Replace(Chr(40), "").Replace(Chr(41), "")

        Catch ex As Exception
            errors = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 6, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Puts captions on the enumeration (a to f) and chronology (i to l) labels and enables the
    ''' boxes whose subfield appears in the chosen pattern.
    ''' </summary>
    Private Sub SetLabel()

        Dim HoldPt() As String = Fc.SearchSubfield(Hold, Line)

        Dim Pt_Check As String

        i1 = HoldPt(0)
        i2 = HoldPt(1)
        ' Supplement and index use the pattern shown in txtPtCheck, which the loaders or the Shown
        ' handler may have replaced. Every other mode uses the holding's own pattern line.
        Select Case Type
            Case AddType.Normal
                Pt_Check = HoldPt(2)
            Case AddType.Supplement
                Pt_Check = txtPtCheck.Text
            Case AddType.Index
                Pt_Check = txtPtCheck.Text
            Case Else
                Pt_Check = HoldPt(2)
        End Select
        ' This method only turns controls on. Boxes already enabled in the designer or by an
        ' earlier call are left enabled even if the current pattern lacks their subfield.
        If Pt_Check.IndexOf(SubfieldCode & "a") <> -1 Then
            lblE1L.Text = Fc.SplitSubF(Pt_Check, "a", 2).ToString
            lblE1L.Enabled = True
            txtE1V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "b") <> -1 Then
            lblE2L.Text = Fc.SplitSubF(Pt_Check, "b", 2).ToString
            lblE2L.Enabled = True
            txtE2V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "c") <> -1 Then
            lblE3L.Text = Fc.SplitSubF(Pt_Check, "c", 2).ToString

            lblE3L.Enabled = True
            txtE3V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "d") <> -1 Then
            lblE4L.Text = Fc.SplitSubF(Pt_Check, "d", 2).ToString
            lblE4L.Enabled = True
            txtE4V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "e") <> -1 Then
            lblE5L.Text = Fc.SplitSubF(Pt_Check, "e", 2).ToString

            lblE5L.Enabled = True
            txtE5V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "f") <> -1 Then
            lblE6L.Text = Fc.SplitSubF(Pt_Check, "f", 2).ToString
            lblE6L.Enabled = True
            txtE6V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "i") <> -1 Then
            lblC1L.Text = Fc.SplitSubF(Pt_Check, "i", 2).ToString
            lblC1L.Enabled = True
            txtC1V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "j") <> -1 Then
            lblC2L.Text = Fc.SplitSubF(Pt_Check, "j", 2).ToString
            lblC2L.Enabled = True
            txtC2V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "k") <> -1 Then
            lblC3L.Text = Fc.SplitSubF(Pt_Check, "k", 2).ToString
            lblC3L.Enabled = True
            txtC3V.Enabled = True
        End If

        If Pt_Check.IndexOf(SubfieldCode & "l") <> -1 Then
            lblC4L.Text = Fc.SplitSubF(Pt_Check, "l", 2).ToString
            lblC4L.Enabled = True
            txtC4V.Enabled = True
        End If
        ' Resets the date picker to Fc.systemDate on every call, including each Refresh.
        dtpExp.Value = Fc.systemDate
        ' Supplement values come from the referenced issue through IssueRef, so all ten boxes are
        ' locked, whatever the pattern enabled above.
        If Type = AddType.Supplement Then
            txtE1V.Enabled = False
            txtE2V.Enabled = False
            txtE3V.Enabled = False
            txtE4V.Enabled = False
            txtE5V.Enabled = False
            txtE6V.Enabled = False
            txtC1V.Enabled = False
            txtC2V.Enabled = False
            txtC3V.Enabled = False
            txtC4V.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new tag line with the given indicators into the holding's tag list and records its
    ''' number in PtLine.
    ''' </summary>
    Private Sub AddTag(ByVal tagid As String, ByVal i1 As String, ByVal i2 As String, ByVal subfield As String)
        ' PtLine is set before the insert, so cmdOK later writes this new line as the tagline of a
        ' supplement or index issue.
        PtLine = Fc.genNewLine(Hold)

        Dim db As New DbExecute
        Try
            strSQL = "insert into lib_srltaglist(holdingid, tagid, indicator1, indicator2, subfield, linenumber) "
            strSQL &= "values(:hold, :tagid, :i1, "
            strSQL &= ":i2, :subfield," & PtLine & ")"

            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add("hold", Hold)
            Comm.Parameters.Add("tagid", tagid)
            Comm.Parameters.Add("i1", i1)
            Comm.Parameters.Add("i2", i2)
            ' The subfield text is passed through Disp2Marc before storing, turning the display
            ' form used in txtPtCheck back into the stored form.
            Comm.Parameters.Add("subfield", Fc.Disp2Marc(tagid, subfield))
            Comm.ExecuteNonQuery()
            db.CloseConn()
        Catch ex As Exception
            errors = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 8, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Validates the input, then inserts the check-in. The follow-up calls run only if the insert
    ''' does not throw.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim Line As Integer
        ' The new check-in id is generated before any validation, so an early Exit Sub leaves it
        ' unused.
        Dim CheckID As Integer = Fc.genCheckID
        Dim iserror As Boolean = False
        Dim E1 As String
        Dim E2 As String
        Dim E3 As String
        Dim E4 As String
        Dim E5 As String
        Dim E6 As String
        Dim C1 As String
        Dim C3 As String
        Dim C2 As String
        Dim C4 As String
        Dim stat As Integer
        Dim ReaDate As String = ""
        Dim ReaDate2 As String = ""
        Dim idx As Integer = 0

        Dim db As New DbExecute

        ' The second-level chronology is validated only when it has text, and only for the month,
        ' season and quarter captions. Any failure clears the box and stops the save.
        If txtC2V.Text <> "" Then
            If lblC2L.Text = "(month)" Then
                Dim Strs As String
                Strs = txtC2V.Text
                Dim pattern As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("^(0[1-9]|1[012])$")
                ' And binds tighter than Or, so this reads (length not 2 And has "-") Or has "/".
                ' "01/02" and "01-03" go to the split branch, "12" to the two-character check, and
                ' "1" falls to the final Else and is rejected.
                If Strs.Length <> 2 And Strs.Contains("-") Or Strs.Contains("/") Then
                    Dim values() As String = Strs.Split("-/".ToCharArray())
                    ' When the text starts with a separator, as in "/05", the first piece is empty
                    ' and the whole loop is skipped, so no check is made.
                    If values(0) <> "" Then
                        Dim i As Integer
                        For i = 0 To values.Length - 1
                            If Not pattern.IsMatch(values(i)) Then
                                MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 01-12 ใช้แทนเดือนที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                                txtC2V.Text = ""
                                Exit Sub
                            End If
                        Next
                    End If

                ElseIf Strs.Length = 2 Then
                    If Not pattern.IsMatch(Strs) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 01-12 ใช้แทนเดือนที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                        txtC2V.Text = ""
                        Exit Sub
                    End If
                Else
                    MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 01-12 ใช้แทนเดือนที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                    txtC2V.Text = ""
                    Exit Sub
                End If
            End If
            If lblC2L.Text = "(season)" Then
                Dim Strs As String
                Strs = txtC2V.Text
                ' This pattern has no ^ or $ anchors, so IsMatch succeeds when "02" or 21 to 24
                ' appears anywhere in a piece; "22" passes, and so does "122".
                Dim pattern As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("0[2]|(2[1-4])")
                If Strs.Length <> 2 And Strs.Contains("-") Or Strs.Contains("/") Then
                    Dim values() As String = Strs.Split("-/".ToCharArray())
                    If values(0) <> "" Then
                        Dim i As Integer
                        For i = 0 To values.Length - 1
                            If Not pattern.IsMatch(values(i)) Then
                                MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 21-24 ใช้แทนฤดูที่ออก(21=Spring 22=Summer 23=Autumn 24=Winter)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                                txtC2V.Text = ""
                                Exit Sub
                            End If
                        Next
                    End If

                ElseIf Strs.Length = 2 Then
                    If Not pattern.IsMatch(Strs) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 21-24 ใช้แทนฤดูที่ออก(21=Spring 22=Summer 23=Autumn 24=Winter)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                        txtC2V.Text = ""
                        Exit Sub
                    End If
                Else
                    MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 21-24 ใช้แทนฤดูที่ออก(21=Spring 22=Summer 23=Autumn 24=Winter)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                    txtC2V.Text = ""
                    Exit Sub
                End If
            End If
            If lblC2L.Text = "(quarter)" Then
                Dim splitkey As String
                Dim values() As String
                splitkey = txtC2V.Text
                values = splitkey.Split("-/".ToCharArray())
                If values(0) <> "" Then
                    Dim i As Integer
                    For i = 0 To values.Length - 1
                        ' Each piece is converted to a number for the comparison. "0", "5" and the
                        ' empty piece in "1--2" are rejected; "1-4" passes.
                        If values(i) = "" OrElse (values(i) < 1 Or values(i) > 4) Then
                            MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 1-4 ใช้แทนไตรมาสที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                            txtC2V.Text = ""
                            Exit Sub

                        End If
                    Next

                End If
            End If

        End If

        ' Every level starts as "0", the value the duplicate check and the insert use when a level
        ' is absent.
        E1 = "0"
        E2 = "0"
        E3 = "0"
        E4 = "0"
        E5 = "0"
        E6 = "0"
        C1 = "0"
        C2 = "0"
        C3 = "0"
        C4 = "0"

        ' A level takes the typed value only when its box has text and txtPtCheck contains the
        ' matching subfield. Text in a box whose subfield is missing stays "0".
        If txtE1V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "a") > -1 Then
            E1 = txtE1V.Text
        End If
        If txtE2V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "b") > -1 Then
            E2 = txtE2V.Text
        End If
        If txtE3V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "c") > -1 Then
            E3 = txtE3V.Text
        End If
        If txtE4V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "d") > -1 Then
            E4 = txtE4V.Text
        End If
        If txtE5V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "e") > -1 Then
            E5 = txtE5V.Text
        End If
        If txtE6V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "f") > -1 Then
            E6 = txtE6V.Text
        End If
        If txtC1V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "i") > -1 Then
            C1 = txtC1V.Text
        End If
        If txtC2V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "j") > -1 Then
            C2 = txtC2V.Text
        End If
        If txtC3V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "k") > -1 Then
            C3 = txtC3V.Text
        End If
        If txtC4V.Text <> "" And txtPtCheck.Text.IndexOf(SubfieldCode & "l") > -1 Then
            C4 = txtC4V.Text
        End If

        ' E1 and C1 fall back to the raw box text even without a matching subfield, so they may be
        ' empty. Oracle stores an empty string as NULL, which is why the duplicate query wraps
        ' only these two in nvl.
        If E1 = "0" Then
            E1 = txtE1V.Text
        End If
        If C1 = "0" Then
            C1 = txtC1V.Text
        End If

        ' Only normal issues are checked for duplicates: a row of the same holding with all ten
        ' level values equal blocks the save.
        If Type = AddType.Normal Then
            strSQL = "select count(checkinid) from lib_srlcheckin "
            strSQL &= "where nvl(enumlev1,'0')=nvl(:e1,'0') and enumlev2=:e2 and enumlev3=:e3 and enumlev4=:e4 and "
            strSQL &= "enumlev5=:e5 and enumlev6=:e6 and nvl(chrolev1,'0')=nvl(:c1,'0') and chrolev2=:c2 and "
            strSQL &= "chrolev3=:c3 and chrolev4=:c4 and holdingid=:hold"

            Dim id As Integer

            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add("e1", E1)
            Comm.Parameters.Add("e2", E2)
            Comm.Parameters.Add("e3", E3)
            Comm.Parameters.Add("e4", E4)
            Comm.Parameters.Add("e5", E5)
            Comm.Parameters.Add("e6", E6)
            Comm.Parameters.Add("c1", C1)
            Comm.Parameters.Add("c2", C2)
            Comm.Parameters.Add("c3", C3)
            Comm.Parameters.Add("c4", C4)
            Comm.Parameters.Add("hold", Hold)
            id = Comm.ExecuteScalar
            If id > 0 Then iserror = True
            db.CloseConn()
            If iserror Then
                MessageBox.Show(getMessage("วารสารฉบับนี้มีอยู่แล้วไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                Exit Sub
            End If

        End If
        ' Supplement and index modes save the pattern in txtPtCheck through SavePattern, with i1
        ' and i2 as last read from the holding's pattern line.
        If (Type = AddType.Supplement) Or (Type = AddType.Index) Then
            Dim ptType As String
            If Type = AddType.Supplement Then
                ptType = "854"
            Else
                ptType = "855"
            End If

            Fc.SavePattern(ptType, i1, i2, txtPtCheck.Text)
        End If

        ' This local Line shadows the field. Supplement and index rows point at the pattern tag in
        ' PtLine; every other mode uses the holding line passed in.
        Select Case Type
            Case AddType.Normal
                Line = Me.Line
            Case AddType.Supplement
                Line = PtLine
            Case AddType.Index
                Line = PtLine
            Case Else
                Line = Me.Line
        End Select


        ' Index 0 is expected and 1 is received; any other index is not received. Only received
        ' fills ReaDate, "28," plus the yyyyMMdd date, and ReaDate2, the bare date; otherwise both
        ' stay empty.
        Select Case cmbStatus.SelectedIndex
            Case 0
                stat = CheckInStatus._regExpect
            Case 1
                stat = CheckInStatus._regGet
                ReaDate = "28," & Format(dtpExp.Value, "yyyyMMdd")
                ReaDate2 = Format(dtpExp.Value, "yyyyMMdd")
            Case Else
                stat = CheckInStatus._regNotGet
        End Select


        ' Index and copy rows are always flagged suppressed. Other modes take the flag from the
        ' holding's indexingflag.
        Select Case Type
            Case AddType.Index, AddType.Copy

                idx = JMarcStatus._regSuppressed
            Case Else
                strSQL = "select indexingflag from lib_srlmarcholding where holdingid=:hold"

                db.OpenConn()
                Comm = New OracleCommand(strSQL, db.Conn)
                Comm.BindByName = True
                Comm.Parameters.Add("hold", Hold)

                DR = Comm.ExecuteReader
                DR.Read()
                Dim index As String = DR("indexingflag").ToString

                ' Only the exact text "0" gives suppressed; any other value, including an empty
                ' one, gives the delete status.
                If index = "0" Then
                    idx = JMarcStatus._regSuppressed
                Else
                    idx = JMarcStatus._regDelete
                End If

                db.CloseConn()
        End Select


        ' For supplements, E1 is taken from its box when it has text; otherwise C1 is taken from
        ' its box.
        If Type = AddType.Supplement Then
            Dim v As String = txtE1V.Text
            If v = "" Then
                C1 = txtC1V.Text
            Else
                E1 = txtE1V.Text
            End If

        End If
        strSQL = "insert into lib_srlcheckin(checkinid, itemid, expectdate, "
        strSQL &= "issuetype, checkstatus, holdingid, idxfinishstatus, tagline, "
        strSQL &= "enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, enumalt1, enumalt2, "
        strSQL &= "prevstatusdate, chrolev1, chrolev2, chrolev3, chrolev4, chroalt, "
        strSQL &= "note, bindid, groupbind, orderno, receivedate) "
        ' The expected date is written as eight yyyyMMdd digits with no separators. The numeric
        ' parts are concatenated into the SQL, and all text values are bound parameters.
        strSQL &= "values(" & CheckID & ", '', '" & Format(dtpExp.Value, "yyyyMMdd") & "', "
        strSQL &= CStr(Type) & ", " & stat & ", :hold, " & idx & ", " & Line & ", "
        strSQL &= ":e1, :e2, :e3, :e4, "
        strSQL &= ":e5, :e6, '0', '0', '"
        strSQL &= ReaDate & "', :c1, :c2, :c3, "
        strSQL &= ":c4, '0', "
        ' orderno is Order + 1 when ChkOrder is ticked and Order otherwise, so Order 5 gives 6 or
        ' 5.
        strSQL &= ":note, ''," & Group & "," & CInt(IIf(ChkOrder.Checked, Order + 1, Order)) & ",'" & ReaDate2 & "')"
        db.OpenConn()
        ' Try/Finally closes the connection but catches nothing, so an insert error reaches the
        ' caller and every step below is skipped.
        Try
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add("hold", Hold)
            Comm.Parameters.Add("e1", E1)
            Comm.Parameters.Add("e2", E2)
            Comm.Parameters.Add("e3", E3)
            Comm.Parameters.Add("e4", E4)
            Comm.Parameters.Add("e5", E5)
            Comm.Parameters.Add("e6", E6)
            Comm.Parameters.Add("c1", C1)
            Comm.Parameters.Add("c2", C2)
            Comm.Parameters.Add("c3", C3)
            Comm.Parameters.Add("c4", C4)
            Comm.Parameters.Add("note", txtNote.Text)
            Comm.ExecuteNonQuery()
        Finally
            db.CloseConn()
        End Try


        ' A check-in item row is created only for received issues, with empty itemid and jmarcid.
        If stat = CheckInStatus._regGet Then
            strSQL = "insert into lib_srlcheckinitem(checkinid, itemid, jmarcid) values(" & CheckID & ",'','')"
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.ExecuteNonQuery()
            db.CloseConn()
        End If
        ' The order-number update, bind preparation, tag update and history entry run in this
        ' order, and only after the insert has run.
        Fc.SP_UpdOrderNo(Hold, CheckID, Order, ChkOrder.Checked)

        Fc.BindPrepare(Hold, SRLFunction.ActType.Checkin)

        Fc.UpTag(Hold, Line)

        Fc.saveHistory(CheckID.ToString, 25)

        MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
        ' Setting DialogResult closes the dialog when it was opened with ShowDialog and gives OK
        ' back to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Lets the user replace the supplement (854) or index (855) pattern, either by editing a new
    ''' one or by choosing an existing one, then stores it as a new tag line through AddTag.
    ''' </summary>
    Private Sub cmdChangePt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePt.Click
        Dim tagType As Integer
        If Type = AddType.Supplement Then
            tagType = 854
        Else
            tagType = 855
        End If
        Dim FrmPat As New FrmPatternTag(Hold, tagType)
        ' When isHasTmp reports existing patterns for this tag, the user is asked whether to use
        ' one. No opens the editor; Yes opens the chooser.
        If Fc.isHasTmp(tagType) Then

            If MessageBox.Show("คุณต้องการใช้เขตข้อมูล " & tagType.ToString & " ที่มีอยู่แล้วหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                If FrmPat.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtPtCheck.Text = FrmPat.Data.ToString
                    AddTag(tagType, FrmPat.Indicator1, FrmPat.Indicator2, FrmPat.Data)
                End If
            Else
                ' A pattern picked from the existing ones is stored with empty indicators.
                Dim FrmExist As New FrmExistPattern(Hold, tagType, SerialMode.Holding)
                If FrmExist.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtPtCheck.Text = FrmExist.Data.ToString
                    AddTag(tagType, "", "", FrmExist.Data)
                End If
            End If

        Else
            If FrmPat.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtPtCheck.Text = FrmPat.Data.ToString
                AddTag(tagType, FrmPat.Indicator1, FrmPat.Indicator2, FrmPat.Data)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 1, received, switches the date label to the received caption; every other status uses
    ''' the expected caption.
    ''' </summary>
    Private Sub cmbStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStatus.SelectedIndexChanged
        If cmbStatus.SelectedIndex = 1 Then
            Label2.Text = getMessage("วันที่ได้รับ")
        Else
            Label2.Text = getMessage("วันที่คาดว่าจะได้รับ")
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits 48 to 57, comma 44, hyphen 45, slash 47, backspace 8, Enter 13 and period 46.
    ''' Any other key is swallowed and a warning is shown on each press.
    ''' </summary>
    Private Sub txtC1V_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC1V.KeyPress
        Select Case Asc(e.KeyChar)
            Case 44, 45, 47
                e.Handled = False
            Case Else
                If Asc(e.KeyChar) >= 48 AndAlso Asc(e.KeyChar) <= 57 Then
                    e.Handled = False
                Else
                    Select Case Asc(e.KeyChar)
                        Case 8, 13, 46
                            e.Handled = False
                        Case Else
                            e.Handled = True
                            MessageBox.Show(getMessage("ระบุได้เฉพาะตัวเลขในกรณีที่มีข้อมูลมากกว่า 1 ช่วงให้ใช้เครื่องหมาย - หรือ / คั่น เช่น 2558-2562 หรือ 2559/2560", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                    End Select
                End If

        End Select
    End Sub

    ''' <summary>
    ''' When the caption is "(year)", each piece split on "-" or "/" must contain four digits. An
    ''' empty first piece skips the check, as in cmdOK.
    ''' </summary>
    Private Sub txtC1V_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC1V.LostFocus
        If lblC1L.Text = "(year)" And txtC1V.Text <> "" Then
            Dim Strs As String
            Strs = txtC1V.Text
            ' Unanchored, so "2558-2562" passes and "255" fails, and a piece with more than four
            ' digits also passes.
            Dim pattern As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[0-9][0-9][0-9][0-9]")

            Dim values() As String = Strs.Split("-/".ToCharArray())
            If values(0) <> "" Then
                Dim i As Integer
                For i = 0 To values.Length - 1
                    If Not pattern.IsMatch(values(i)) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขแทนปี 4 หลัก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                        txtC1V.Text = ""
                        ' One bad piece clears the box and ends the loop, so only one warning is
                        ' shown.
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
            Case Else
                If Asc(e.KeyChar) >= 48 AndAlso Asc(e.KeyChar) <= 57 Then
                    e.Handled = False
                Else
                    Select Case Asc(e.KeyChar)
                        Case 8, 13, 46
                            e.Handled = False
                        Case Else
                            e.Handled = True
                            MessageBox.Show(getMessage("ระบุได้เฉพาะตัวเลขในกรณีที่มีข้อมูลมากกว่า 1 ช่วงให้ใช้เครื่องหมาย - หรือ / คั่น เช่น 01-06 หรือ 01/02", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                    End Select
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Runs the same month, season and quarter checks as cmdOK when focus leaves the box, but
    ''' splits every value without the length branch, so "1" fails the anchored month pattern
    ''' directly.
    ''' </summary>
    Private Sub txtC2V_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC2V.LostFocus
        If lblC2L.Text = "(month)" And txtC2V.Text <> "" Then
            Dim Strs As String
            Strs = txtC2V.Text
            Dim pattern As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("^(0[1-9]|1[012])$")

            Dim values() As String = Strs.Split("-/".ToCharArray())
            If values(0) <> "" Then
                Dim i As Integer
                For i = 0 To values.Length - 1
                    If Not pattern.IsMatch(values(i)) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 01-12 ใช้แทนเดือนที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                        txtC2V.Text = ""
                        Exit Sub
                    End If
                Next
            End If

        End If
        If lblC2L.Text = "(season)" And txtC2V.Text <> "" Then
            Dim Strs As String
            Strs = txtC2V.Text
            Dim pattern As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("0[2]|(2[1-4])")

            Dim values() As String = Strs.Split("-/".ToCharArray())
            If values(0) <> "" Then
                Dim i As Integer
                For i = 0 To values.Length - 1
                    If Not pattern.IsMatch(values(i)) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 21-24 ใช้แทนฤดูที่ออก(21=Spring 22=Summer 23=Autumn 24=Winter)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                        txtC2V.Text = ""
                        Exit Sub
                    End If
                Next
            End If

        End If
        If lblC2L.Text = "(quarter)" And txtC2V.Text <> "" Then
            Dim splitkey As String
            splitkey = txtC2V.Text
            Dim values() As String = splitkey.Split("-/".ToCharArray())
            If values(0) <> "" Then
                Dim i As Integer
                For i = 0 To values.Length - 1
                    ' The same numeric range check as in cmdOK: each piece must be non-empty and
                    ' between 1 and 4.
                    If values(i) = "" OrElse (values(i) < 1 Or values(i) > 4) Then

                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 1-4 ใช้แทนไตรมาสที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                        txtC2V.Text = ""
                        Exit For

                    End If
                Next

            End If
        End If

    End Sub

    Private Sub txtC3V_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC3V.KeyPress
        Select Case Asc(e.KeyChar)
            Case 44, 45, 47
                e.Handled = False
            Case Else
                If Asc(e.KeyChar) >= 48 AndAlso Asc(e.KeyChar) <= 57 Then
                    e.Handled = False
                Else
                    Select Case Asc(e.KeyChar)
                        Case 8, 13, 46
                            e.Handled = False
                        Case Else
                            e.Handled = True
                            MessageBox.Show(getMessage("ระบุได้เฉพาะตัวเลขในกรณีที่มีข้อมูลมากกว่า 1 ช่วงให้ใช้เครื่องหมาย - หรือ / คั่น เช่น 01-06 หรือ 01/02", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                    End Select
                End If

        End Select
    End Sub

    ''' <summary>
    ''' When the caption is "(day)", each piece must be a number from 1 to 31; the first failure
    ''' clears the box and ends the loop.
    ''' </summary>
    Private Sub txtC3V_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC3V.LostFocus
        If lblC3L.Text = "(day)" And txtC3V.Text <> "" Then
            Dim Strs As String
            Strs = txtC3V.Text

            Dim values() As String = Strs.Split("-/".ToCharArray())
            If values(0) <> "" Then
                Dim i As Integer
                For i = 0 To values.Length - 1
                    If values(i) = "" OrElse (values(i) < 1 Or values(i) > 31) Then
                        MessageBox.Show(getMessage("กรุณาระบุตัวเลขตั้งแต่ 1-31 ใช้แทนวันที่ออก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                        txtC3V.Text = ""
                        Exit For
                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs once the form is visible. Supplement or index issues with no pattern must get one here,
    ''' and cancelling any of the pattern dialogs closes the form.
    ''' </summary>
    Private Sub FrmInsertCheckin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim ptType As Integer
        Dim i1 As String = " "
        Dim i2 As String = " "
        Dim SubF As String = ""
        Dim db As New DbExecute
        If Type = AddType.Index Or Type = AddType.Supplement Then
            If Not isHasPt Then
                If Type = AddType.Supplement Then
                    ptType = 854
                Else
                    ptType = 855
                End If
                If Fc.isHasTmp(ptType) Then

                    If MessageBox.Show("คุณต้องการใช้เขตข้อมูล " & ptType.ToString & " ที่มีอยู่แล้วหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        ' Unlike cmdChangePt, this editor is built from the tag number alone,
                        ' without the holding.
                        Dim FrmPat As New FrmPatternTag(ptType)
                        If FrmPat.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            txtPtCheck.Text = FrmPat.Data.ToString
                            i1 = FrmPat.Indicator1
                            i2 = FrmPat.Indicator2
                            SubF = FrmPat.Data.ToString
                            AddTag(ptType.ToString, i1, i2, SubF)
                            SetLabel()
                        Else
                            Me.Close()
                        End If
                    Else
                        Dim FrmExist As New FrmExistPattern(Hold, ptType, SerialMode.Holding)
                        If FrmExist.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            txtPtCheck.Text = FrmExist.Data.ToString
                            SubF = FrmExist.Data.ToString
                            ' i1 and i2 keep their initial single spaces here, whereas cmdChangePt
                            ' passes empty strings for a chosen pattern.
                            AddTag(ptType.ToString, i1, i2, SubF)
                            SetLabel()
                        Else
                            Me.Close()
                        End If
                    End If

                Else
                    Dim FrmPat As New FrmPatternTag(ptType)
                    ' When no stored patterns exist, the editor is prefilled from the subfield
                    ' text of the holding's own pattern line Line.
                    strSQL = "select subfield from lib_srltaglist a, lib_srlcheckin b "
                    strSQL &= "where a.holdingid=b.holdingid and a.holdingid=:hold and linenumber=" & Line
                    db.OpenConn()
                    Comm = New OracleCommand(strSQL, db.Conn)
                    Comm.BindByName = True
                    Comm.Parameters.Add("hold", Hold)
                    DR = Comm.ExecuteReader
                    DR.Read()
                    Dim Input As String = DR("subfield").ToString.Replace(Chr(31), SubfieldCode)

                    db.CloseConn()
                    Select Case ptType
                        Case 854

                            ' Writing SubfieldCode as $, the 854 text "$81$av.$bno." loses its
                            ' "$8" and is cut at the first "$" to "$av.$bno.", then prefixed to
                            ' give "$81.1 $av.$bno.".
                            Input = Input.Replace(SubfieldCode & "8", "")
                            Input = SubfieldCode & "81.1 " & Input.Substring(Input.IndexOf(SubfieldCode))
                            FrmPat.Data = Input
                        Case 855
                            ' For 855, only the a and i captions are carried over, after the same
                            ' "$81.1 " prefix.
                            Dim InputPt As String = SubfieldCode & "81.1 "
                            If Input.IndexOf(SubfieldCode & "a") <> -1 Then
                                InputPt &= SubfieldCode & "a" & Fc.SplitSubF(Input, "a", 2) & " "
                            End If
                            If Input.IndexOf(SubfieldCode & "i") <> -1 Then
                                InputPt &= SubfieldCode & "i" & Fc.SplitSubF(Input, "i", 2)
                            End If

                            FrmPat.Data = InputPt
                    End Select
                    If FrmPat.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        txtPtCheck.Text = FrmPat.Data.ToString
                        i1 = FrmPat.Indicator1
                        i2 = FrmPat.Indicator2
                        SubF = FrmPat.Data.ToString
                        AddTag(ptType.ToString, i1, i2, SubF)
                        SetLabel()
                    Else
                        Me.Close()
                    End If
                End If


            End If
        End If
        ' Final default status: received for supplement and index, expected for replacement (with
        ' the first reason selected) and for every other mode. This replaces the index 1 set in
        ' SetForm.
        Select Case Type
            Case AddType.Supplement, AddType.Index
                cmbStatus.SelectedIndex = 1
            Case AddType.Replacement
                cmbStatus.SelectedIndex = 0
                CmbReason.SelectedIndex = 0
            Case Else
                cmbStatus.SelectedIndex = 0
        End Select

    End Sub
End Class
