' A dialog that edits the caption subfields a to f of one serial tag line and saves them. It is
' keyed by a check-in id, and the tag line is read through that check-in's record. When the form
' is shown, the six textbox and label controls are put into arrays, and LoadCaption fills the
' boxes for the subfields that are present. OK rebuilds the subfield string from the boxes. It
' then either rewrites the tag line in place or adds a new tag line and moves later check-ins to
' it. The caller reads the affected line numbers through GetLineNumber once the dialog returns OK.
Imports System.Windows.Forms
Imports Oracle.ManagedDataAccess.Client
Imports System.Data
Imports System.Data.OleDb
Public Class FrmEditCaption
    Inherits BelsaVik._inheritForm

    Const formID As Integer = 38
    Dim ChkID, strSQL As String
    Dim dtsub As New DataTable
    Dim Comm As OracleCommand
    Dim Dr As OracleDataReader
    Dim FC As New SRLFunction
    ''' <summary>
    ''' Line(0) gets the original tag line number on every save. Line(1) is set only when a new tag
    ''' line is inserted; otherwise it keeps its earlier value.
    ''' </summary>
    Dim Line(1) As Integer
    Dim HoldID As String
    Dim LineNumber As Integer
    Dim Tagid, Ind1, Ind2, ExpDate As String
    Dim Subfield As String
    ''' <summary>
    ''' Index i of tCaption and lCaption pairs with Code(i), so slot 0 is subfield a and slot 5 is
    ''' subfield f.
    ''' </summary>
    Dim tCaption(5) As TextBox
    Dim lCaption(5) As Label
    Dim Code() As String = {"a", "b", "c", "d", "e", "f"}

    Sub New(ByVal ChkID As String)
        InitializeComponent()
        Me.ChkID = ChkID
    End Sub

    Public ReadOnly Property GetLineNumber() As Integer()
        Get
            Return Line
        End Get
    End Property

    ''' <summary>
    ''' Reads the check-in's holding, expected date and linked tag line into fields that BtnOK_Click
    ''' later uses. The control arrays must be filled before this runs, which the Shown handler
    ''' does.
    ''' </summary>
    Private Sub LoadCaption()
        strSQL = "select a.holdingid, expectdate, subfield, linenumber, tagid, indicator1, indicator2 "
        strSQL &= "from lib_srlcheckin a, lib_srltaglist b "
        strSQL &= "where a.holdingid=b.holdingid and a.tagline=b.linenumber and checkinid=:chkid"

        Dim db As New BelsaVik.Database.DbExecute
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add("chkid", ChkID)
        Dr = Comm.ExecuteReader
        ' Only the first returned row is used.
        Dr.Read()
        HoldID = Dr("holdingid").ToString() : LineNumber = Dr("linenumber").ToString()
        Tagid = Dr("tagid").ToString() : Ind1 = Dr("indicator1").ToString() : Ind2 = Dr("indicator2").ToString()
        ExpDate = Dr("expectdate").ToString() : Subfield = Dr("subfield").ToString()
        db.CloseConn()

        ' Chr(31) marks the start of each subfield code. Only subfields found in the string get
        ' their text copied into the label and textbox, and only those boxes are enabled.
        For i = 0 To 5
            If Subfield.IndexOf(Chr(31) & Code(i)) <> -1 Then
                lCaption(i).Text = FC.SplitSubF(Subfield, Code(i), 2)
                tCaption(i).Text = lCaption(i).Text
                tCaption(i).Enabled = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only enabled boxes are checked, so an absent subfield never blocks a save. The loop stops at
    ''' the first blank box, so at most one message is shown.
    ''' </summary>
    Private Function CheckCaption() As Boolean
        Dim Complete As Boolean = True

        For i = 0 To 5
            If tCaption(i).Enabled = True And Trim(tCaption(i).Text) = "" Then
                MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบทุกช่อง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                Complete = False
                Exit For
            End If
        Next

        Return Complete
    End Function

    Private Function MaxLine() As Integer
        strSQL = "select nvl(max(to_number(linenumber)),0) from lib_srltaglist where holdingid=:holdid"
        Dim db As New BelsaVik.Database.DbExecute
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add("holdid", HoldID)
        MaxLine = CInt(Comm.ExecuteScalar) + 1
        db.CloseConn()
    End Function

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If CheckCaption() = True Then
            ' Counts check-ins on this same holding and tag line that were expected before this
            ' one. Any such earlier check-in means the old caption is still in use.
            strSQL = "select count(checkinid) from lib_srlcheckin "
            strSQL &= "where expectdate<:expdate and holdingid=:holdid and tagline=:line"

            Dim db As New BelsaVik.Database.DbExecute
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.Parameters.Add("expdate", ExpDate)
            Comm.Parameters.Add("holdid", HoldID)
            Comm.Parameters.Add("line", LineNumber)
            Dim cnt As Integer = Comm.ExecuteScalar
            db.CloseConn()

            Dim SplitSubtmp As String = ""
            Dim Codesplit() As String = Subfield.Split(Chr(31))
            ' The loop starts at 1 because element 0 is the text before the first delimiter. Each
            ' segment's first character is its subfield code.
            For I As Integer = 1 To Codesplit.Length - 1
                Select Case Codesplit(I).Substring(0, 1)
                    Case "a"
                        SplitSubtmp &= Chr(31) & "a" & txtCaption1.Text & " "
                    Case "b"
                        SplitSubtmp &= Chr(31) & "b" & txtCaption2.Text & " "
                    Case "c"
                        SplitSubtmp &= Chr(31) & "c" & txtCaption3.Text & " "
                    Case "d"
                        SplitSubtmp &= Chr(31) & "d" & txtCaption4.Text & " "
                    Case "e"
                        SplitSubtmp &= Chr(31) & "e" & txtCaption5.Text & " "
                    Case "f"
                        SplitSubtmp &= Chr(31) & "f" & txtCaption6.Text & " "
                    ' Subfields other than a to f are carried over trimmed, in their original
                    ' order.
                    Case Else
                        SplitSubtmp &= Chr(31) & Trim(Codesplit(I)) & " "
                End Select
            Next

            ' No earlier check-ins share the line, so the existing tag line row is overwritten.
            If cnt = 0 Then
                'update caption ชื่อเดิม
                strSQL = "update lib_srltaglist set subfield=:subfield "
                strSQL &= "where linenumber=:line and holdingid=:holdid"
                db.OpenConn()
                Comm = New OracleCommand(strSQL, db.Conn)
                Comm.Parameters.Add("subfield", FC.Disp2Marc(Tagid, SplitSubtmp))
                Comm.Parameters.Add("line", LineNumber)
                Comm.Parameters.Add("holdid", HoldID)
                Comm.ExecuteNonQuery()
                db.CloseConn()
                Line(0) = LineNumber
            Else
                ' The new line's subfield 8 becomes the larger of 7 and the value in the first
                ' SubFields row, plus 1. For example, a stored 3 gives 8, and a stored 12 gives
                ' 13.
                Dim Maxsub8 As Integer = 7
                'insert caption ชื่อใหม่
                dsVerify = New DataSet
                FC.SearchSubfields(Tagid, HoldID, SRLFunction.MarcType.Holding)
                dtsub = dsVerify.Tables("SubFields")
                With dtsub.Rows(0)
                    If Maxsub8 < CInt(FC.SplitSubF(.Item("subfield").ToString, "8", 2)) Then
                        Maxsub8 = FC.SplitSubF(.Item("subfield").ToString, "8", 2)
                    End If
                End With

                ' Everything from the start of the rebuilt string up to the second Chr(31) is
                ' dropped, and a new subfield 8 segment is put in front.
                SplitSubtmp = Chr(31) & "8" & Maxsub8 + 1 & " " & SplitSubtmp.Substring(SplitSubtmp.IndexOf(Chr(31), 2))

                Dim MaxLine As Integer = Me.MaxLine
                strSQL = "insert into lib_srltaglist(holdingid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL &= "values(:holdid, :line, :tagid, :ind1, :ind2, :subfield)"
                db.OpenConn()
                Comm = New OracleCommand(strSQL, db.Conn)
                Comm.Parameters.Add("holdid", HoldID)
                Comm.Parameters.Add("line", MaxLine)
                Comm.Parameters.Add("tagid", Tagid)
                Comm.Parameters.Add("ind1", Ind1)
                Comm.Parameters.Add("ind2", Ind2)
                Comm.Parameters.Add("subfield", SplitSubtmp)
                Comm.ExecuteNonQuery()
                db.CloseConn()

                'update tagline
                strSQL = "update lib_srlcheckin set tagline=:newline "
                ' Check-ins expected on or after this one's date are moved to the new line.
                ' Earlier check-ins stay on the old caption.
                strSQL &= "where expectdate>=:expdate and holdingid=:holdid and tagline=:line"
                db.OpenConn()
                Comm = New OracleCommand(strSQL, db.Conn)
                Comm.Parameters.Add("newline", MaxLine)
                Comm.Parameters.Add("expdate", ExpDate)
                Comm.Parameters.Add("holdid", HoldID)
                Comm.Parameters.Add("line", LineNumber)
                Comm.ExecuteNonQuery()
                db.CloseConn()
                Line(0) = LineNumber : Line(1) = MaxLine
            End If

            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' The arrays are filled here rather than in the constructor, and then the data is loaded.
    ''' </summary>
    Private Sub FrmEditCaption_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        tCaption(0) = txtCaption1 : tCaption(1) = txtCaption2 : tCaption(2) = txtCaption3
        tCaption(3) = txtCaption4 : tCaption(4) = txtCaption5 : tCaption(5) = txtCaption6
        lCaption(0) = lblCaption1 : lCaption(1) = lblCaption2 : lCaption(2) = lblCaption3
        lCaption(3) = lblCaption4 : lCaption(4) = lblCaption5 : lCaption(5) = lblCaption6
        LoadCaption()
    End Sub

End Class
