' Lets staff move a patron's hold to an earlier place in the queue and shows the date on which
' that hold can expect to be filled. The caller builds the form with the hold type, an id and the
' current queue number, and for bibliographic holds calls Refresh before showing it. Load checks
' permissions, then reads the item and previews the queue and expected date; each numeric edit of
' the new queue redoes the preview. Save checks the input and sets DialogResult to OK; the caller
' then reads QueueNew, afterDate and EditNote. Every query method rebuilds the shared strSQL
' before it runs.
Imports System.Windows.Forms
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Imports Circulation.CirUtil

Public Class FrmCirEditHold
    Private Const formid As Integer = 15 'report id
    ''' <summary>
    ''' These values match the integer HoldType passed to the constructor: 0 is a hold on one item,
    ''' 1 is a hold on a bibliographic record.
    ''' </summary>
    Public Enum eHoldtype
        itemHold = 0
        BibHold = 1
    End Enum
    Private strSQL As String = "" ' Local SQL string
    Private HoldID As String 'รหัสสำหรับการจอง
    Private Queue As String 'คิวเดิม
    ''' <summary>
    ''' Used only when the item has no active holds, to push the expected date this many days past
    ''' the start date.
    ''' </summary>
    Private Holdday As Integer = 3 'จำนวนวันที่จองล่วงหน้า
    Private HoldType As Integer 'ประกาศตัวแปร 0=จองเล่ม ,1=จองระเบียนบรรณานุกรม
    Private ItemID As String 'รหัสจอง
    Private BibID As String 'รหัสบิบ
    Private Note_ As String 'หมายแหตุ
    Private itemclassid As String 'ประเภทวัสดุ
    Private itemlocationid As String 'รหัสห้องสมุดของทรัพยากร
    Private QueueNew_ As String 'คิวใหม่
    ''' <summary>
    ''' Holds a yyyyMMdd string when a fixed cancel date is chosen, otherwise Nothing.
    ''' </summary>
    Private afterDate_ As String 'วันหมดอายุ

    ''' <summary>
    ''' These three values are set only after the user confirms in Save, so the caller should read
    ''' them only when ShowDialog returns OK.
    ''' </summary>
    Public ReadOnly Property QueueNew() As String
        Get
            Return QueueNew_
        End Get
    End Property
    Public ReadOnly Property afterDate() As String
        Get
            Return afterDate_
        End Get
    End Property
    Public ReadOnly Property EditNote() As String
        Get
            Return Note_
        End Get
    End Property

    ''' <summary>
    ''' For a bibliographic hold the id is a bib id, which Refresh copies into BibID. holdQueue must
    ''' be numeric for item holds, because Load converts it with CInt.
    ''' </summary>
    Public Sub New(type As Integer, id As String, holdQueue As String)

        InitializeComponent()

        HoldType = type
        ItemID = id
        Queue = holdQueue
    End Sub
    Public Sub unloadMe()
        Me.Close()
    End Sub
    ''' <summary>
    ''' BibID is assigned only here, so for bibliographic holds this must run before Load calls
    ''' ReadBookBib. The collection-date controls are shown only for bibliographic holds.
    ''' </summary>
    Public Overrides Sub Refresh()
        HoldType = HoldType

        Select Case HoldType
            Case eHoldtype.BibHold
                lbBarcode.Text = getMessage("เลขบรรณานุกรม")
                BibID = ItemID
                Queue = Queue
                lbDateGetBook.Show()
                txtDateGetBook.Show()
            Case eHoldtype.itemHold

                lbBarcode.Text = getMessage("รหัสทรัพยากร")
                ItemID = ItemID
                Queue = Queue
                lbDateGetBook.Hide()
                txtDateGetBook.Hide()

        End Select
    End Sub

    Private Sub FrmCirEditHold_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Either privilege is enough. BeginInvoke puts off Close until Load has returned, so the
        ' rest of Load still runs before the form closes.
        If (Not Member.UserPrivilege.Permission("CIPRIVFLAG") AndAlso Not Member.UserPrivilege.Permission("MODIFYHOLDPRIVFLAG")) Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิ์แก้ไขการจอง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            BeginInvoke(New MethodInvoker(AddressOf unloadMe))
        End If

        ' Runs first because dateserver is read just below and again by the queue preview.
        TimeServer()

        txtItemName.Text = ""
        lbQueue.Text = Queue
        txtDateToday.Text = dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)

        Select Case HoldType
            Case eHoldtype.itemHold
                Readbook()
                ' The first preview uses the hold's original queue number.
                CheckQueItem(CInt(Queue))
            Case eHoldtype.BibHold
                ReadBookBib()
                CheckQueBib()

        End Select

        txtQueueNew.Select()

    End Sub
    ''' <summary>
    ''' Joins the item to its bibliographic record to fill in the barcode, call number and title. It
    ''' keeps the item class and location, which GetExpectDate needs to look up hold policies.
    ''' </summary>
    Public Sub Readbook() 'แสดงข้อมูลทรัพยากร
        Try
            Dim dt As DataTable
            Dim param() As Database.SQLParam
            Dim dbExec As Database.DbExecute

            strSQL = "select b.title , i.* "

            strSQL &= " from lib_item i, lib_bibinfo b "
            strSQL &= " where(i.itemid= :itemid )"
            strSQL &= " and i.bibid = b.bibid "


            param = {New Database.SQLParam(":itemid", ItemID, OracleDbType.Varchar2, 100)}
            dbExec = New Database.DbExecute
            dt = dbExec.GetRows(strSQL, param)

            If dbExec.GetError <> "" Then MessageBox.Show(dbExec.GetError)

            ' If no row is found the text boxes stay blank and the class and location stay unset.
            If dt.Rows.Count > 0 Then
                txtBarcode.Text = dt.Rows(0)("Barcode").ToString()
                txtcallno.Text = dt.Rows(0)("callno").ToString()
                txtItemName.Text = dt.Rows(0)("title").ToString
                itemclassid = dt.Rows(0)("ItemClassID").ToString
                itemlocationid = dt.Rows(0)("LocationID").ToString

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Takes the class and location from whichever item row of the record comes first, since the
    ''' query sets no order.
    ''' </summary>
    Private Sub ReadBookBib() 'แสดงข้อมูลทรัพยากร

        Try
            Dim dt As DataTable
            Dim param() As Database.SQLParam
            Dim dbExec As Database.DbExecute

            strSQL = "select  lib_item.itemclassid,lib_item.itemstatusid,"

            strSQL &= "lib_item.locationid,lib_itemclass.itemclassname"

            strSQL &= " from lib_item,lib_itemclass"
            strSQL &= " where(lib_item.bibid=:bibid )"
            strSQL &= " and(lib_itemclass.itemclassid=lib_item.itemclassid)"

            param = {New Database.SQLParam(":bibid", BibID, OracleDbType.Varchar2, 100)}
            dbExec = New Database.DbExecute
            dt = dbExec.GetRows(strSQL, param)

            If dbExec.GetError <> "" Then MessageBox.Show(dbExec.GetError)

            If dt.Rows.Count > 0 Then

                itemclassid = dt.Rows(0)("itemclassid").ToString
                itemlocationid = dt.Rows(0)("locationid").ToString

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally

        End Try
    End Sub
    Private Sub textdigit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQueueNew.KeyPress
        Dim key As Int16 = CShort(Asc(e.KeyChar))
        ' The key is dropped whenever CheckDigitOnly returns True, which keeps non-digit input out
        ' of the queue box.
        e.Handled = CheckDigitOnly(key)
    End Sub

    Private Sub txtQueueNew_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQueueNew.KeyDown
        ' Enter does nothing while the box is empty, so an empty submit never reaches Save.
        If txtQueueNew.Text = "" Then Exit Sub
        If e.KeyCode = Keys.Return Then
            Save()
        End If
    End Sub

    Private Sub txtNote_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNote.KeyDown
        If txtNote.Text = "" Then Exit Sub
        If e.KeyCode = Keys.Return Then
            Save()
        End If
    End Sub

    Private Sub btnSaveItem_Click(sender As Object, e As EventArgs) Handles btnSaveItem.Click
        Save()
    End Sub
    ''' <summary>
    ''' Checks run in this order: a new queue is given, it is earlier than the current one, and a
    ''' reason is entered. Only after the Yes confirmation are the public values set.
    ''' </summary>
    Private Sub Save()
        If txtQueueNew.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุคิวใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtQueueNew.Select()
            Return
        End If
        ' The new queue must be strictly smaller than the current one. With a current queue of 4,
        ' the values 4 and 5 are rejected and 2 is accepted. Non-numeric text would make CInt
        ' throw.
        If CInt(txtQueueNew.Text) >= CInt(lbQueue.Text) Then
            MessageBox.Show(getMessage("โปรดระบุคิวการจองให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtQueueNew.Select()
            Return
        End If

        If txtNote.Text = "" Then
            Note_ = ""
            MessageBox.Show(getMessage("โปรดระบุเหตุผลการแก้ไขคิวการจอง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNote.Select()
            Return
        Else
            Note_ = txtNote.Text
        End If

        If MessageBox.Show(getMessage("คุณต้องการบันทึกการแก้ไขคิวการจอง ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            QueueNew_ = txtQueueNew.Text
            ' A cancel date is passed back only when the fixed-cancel-date option is checked;
            ' otherwise afterDate is cleared.
            If (rbtFixcanceldate.Checked = True) Then
                afterDate_ = DTPAfterDate.Value.ToString("yyyyMMdd")
                Note_ = txtNote.Text
            Else
                afterDate_ = Nothing
                Note_ = txtNote.Text
            End If
            ' Setting DialogResult closes the modal form and returns OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub txtQueueNew_TextChanged(sender As Object, e As EventArgs) Handles txtQueueNew.TextChanged
        If (txtQueueNew.Text = "") Then Exit Sub
        Dim queueNo As Integer
        ' Text that does not parse is ignored, so the preview is redone only for whole numbers.
        If Not Integer.TryParse(txtQueueNew.Text, queueNo) Then Exit Sub
        Select Case HoldType
            Case eHoldtype.itemHold
                CheckQueItem(queueNo)
            Case eHoldtype.BibHold
                CheckQueBib()

        End Select
    End Sub

    Private Sub CheckQueBib()

    End Sub
    ''' <summary>
    ''' Loads the item's holds with status 0 or 5 and a positive queue, sorted by queue, then sets
    ''' the expected date in DTPAfterDate and fills the grid.
    ''' </summary>
    Private Sub CheckQueItem(ByVal currentQueue As Integer)

        strSQL = " select *  from lib_ciritemhold "
        strSQL &= " where(itemid= :itemid )"
        strSQL &= " and((holdstatus='0') or (holdstatus='5'))"
        strSQL &= " and(queueno>0)"
        strSQL &= " order by queueno"


        Dim param() As Database.SQLParam = {New Database.SQLParam(":itemid", ItemID, OracleDbType.Varchar2, 100)}
        Dim dbExec As New Database.DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL, param)
        If dt Is Nothing AndAlso dbExec.GetError <> "" Then
            MessageBox.Show(dbExec.GetError)
            Exit Sub
        End If
        Dim dueDate As String = getCurrentDuedate()
        Dim StartDate As Date
        ' Nothing compares equal to "" for a VB string, so when there is no open loan the server
        ' date is used as the start date.
        If dueDate = "" Then
            StartDate = dateserver
        Else
            StartDate = CDate(Dates.DateTime.to_ShortDate(dueDate))
        End If
        ' With no queue: a due date of 10 Jan gives a start of 11 Jan, and adding Holdday (3)
        ' gives 14 Jan.
        If dt.Rows.Count = 0 Then
            StartDate = StartDate.AddDays(1)
            DTPAfterDate.Value = StartDate.AddDays(Holdday)
        Else
            Dim dDate As Date = GetExpectDate(dt, StartDate, currentQueue)
            ' Dates below the picker's minimum, including the default Date that GetExpectDate can
            ' return, leave the picker as it was.
            If dDate >= DTPAfterDate.MinDate Then DTPAfterDate.Value = dDate
        End If
        displayQueue(dt)
    End Sub

    Private Sub datagridview_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvHold.RowPrePaint
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' Numbers column 1 by grid position (1, 2, 3…) whatever the stored queue is. The Equals
        ' check writes the cell only when its value differs, so a repaint does not keep
        ' reassigning it.
        If Not Equals(dgv.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    ''' <summary>
    ''' Returns the due date of the item's open loan, meaning the row whose ReturnDate is null, or
    ''' "" when the query fails.
    ''' </summary>
    Public Function getCurrentDuedate() As String
        strSQL = "select duedate from lib_circulation "
        strSQL &= " WHERE(ItemID= :ItemID )"
        strSQL &= " AND(ReturnDate is Null)"

        Dim param() As Database.SQLParam = {New Database.SQLParam(":ItemID", ItemID, OracleDbType.Varchar2, 100)}
        Dim dbExec As New Database.DbExecute
        Dim result As String = dbExec.GetResult(strSQL, param)
        If result Is Nothing AndAlso dbExec.GetError <> "" Then
            MessageBox.Show(dbExec.GetError)
            Return ""
        End If
        Return result
    End Function
    ''' <summary>
    ''' For each hold at or behind currentQueue, in queue order, it adds the policy's hold days,
    ''' moves the date past holidays and then adds the loan period. Example: start 10 Jan, holds 2
    ''' and 3 count, hold days 3, period 7, no holidays: 13, 20, 23, then 30 Jan.
    ''' </summary>
    Private Function GetExpectDate(dt As DataTable, startdate As Date, currentQueue As Integer) As Date
        Dim expectDate As Date = startdate
        Dim patronID As String
        Dim pqueue As Integer

        For Each row As DataRow In dt.Rows
            patronID = row("userid").ToString
            pqueue = CInt(row("queueno").ToString)
            If pqueue >= currentQueue Then
                Dim pt As New CirPatron(patronID, True)
                Dim rule As New HoldPolicy(pt.PatrontypeID, pt.LocationID, Me.itemclassid, Me.itemlocationid)

                '--มีกฎหรือไม่
                If rule.getRule() Then
                    '--รวมวันจองล่วงหน้า
                    expectDate = expectDate.AddDays(rule.holdday)
                    '--ตรวจสอบวันหยุด
                    Dim h As New Holiday(Me.itemlocationid)
                    expectDate = h.CirCheckHoliday(expectDate)
                    '--รวมระยะเวลายืม
                    expectDate = expectDate.AddDays(rule.cirperiod)
                Else
                    ' When a patron has no matching rule the running date falls to the default
                    ' Date, and later rows keep adding from that value.
                    expectDate = Nothing
                End If
            End If
        Next
        Return expectDate
    End Function
    ''' <summary>
    ''' Column 1 is left blank here and filled in by RowPrePaint.
    ''' </summary>
    Private Sub displayQueue(dt As DataTable)
        dgvHold.Rows.Clear()

        Dim patronId As String = ""
        Dim holddate As String
        Dim holdtime As String
        Dim queueNo As String
        Dim stremark As String
        Dim Appostrophe As String = "'"


        For Each row As DataRow In dt.Rows
            patronId = row("userid").ToString
            stremark = row("holdstatus").ToString
            ' Status 5 marks a hold whose queue was already edited. The remark names the officer
            ' on the latest history entry with action "2".
            If stremark = "5" Then
                stremark = getMessage("แก้ไขคิวโดย ") & getOfficerName(getholdhistory(row("holdid").ToString, "2"))
            Else
                stremark = ""
            End If


            ' Hold date and time are joined into one column, formatted with the current UI
            ' culture.
            dgvHold.Rows.Add(False, "", patronId, CirPatron.GetpatronCode(patronId), CirPatron.getName(patronId), _
                             CDate(Dates.DateTime.to_ShortDate(row("HoldDate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(row("HoldTime").ToString), _
                             row("QueueNo").ToString, stremark)

        Next
        dgvHold.Refresh()
        dgvHold.ClearSelection()

    End Sub

    ''' <summary>
    ''' Returns the officer id from the newest history record of the hold for the given action,
    ''' newest by date and then time, or "" when there is none.
    ''' </summary>
    Public Function getholdhistory(ByVal holdKey As String, ByVal actionid As String) As String
        Dim staffid As String = ""

        strSQL = " select * from lib_ciritemholdhistory "
        strSQL &= " where holdid = :holdid "
        strSQL &= " and holdactid = :actionid order by hisdate desc,histime desc"
        Dim param() As Database.SQLParam = {New Database.SQLParam(":holdid", holdKey, OracleDbType.Varchar2, 100), _
                                            New Database.SQLParam(":actionid", actionid, OracleDbType.Varchar2, 100)}
        Dim dbExec As New Database.DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL, param)
        If dt Is Nothing AndAlso dbExec.GetError <> "" Then
            MessageBox.Show(dbExec.GetError)
        End If

        If dt.Rows.Count > 0 Then
            staffid = dt.Rows(0)("OFFICERID").ToString
        Else : staffid = ""
        End If
        Return staffid
    End Function
    ''' <summary>
    ''' Builds a display name, preferring English parts when the system culture is "en" and Thai
    ''' parts otherwise, each falling back to the other language through nvl.
    ''' </summary>
    Public Function getOfficerName(ByVal officerid As String) As String

        strSQL = "select "
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) ||' ' || nvl(  m.fnameeng , m.fnamethai) || ' ' || nvl(m.lnameeng , m.lnamethai) as Patronname "
        Else
            ' In the Thai form the prefix joins the first name with no space, while the English
            ' form puts a space between them.
            strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl( m.fnamethai, m.fnameeng) || ' ' || nvl( m.lnamethai, m.lnameeng) as Patronname "
        End If

        strSQL &= "from lib_ptofficer o join lib_ptmember m on m.memberid = o.memberid "
        ' The left join keeps officers who have no prefix; Oracle treats a null in || as empty, so
        ' the name is still built.
        strSQL &= " left join lib_prefix f on f.prefixid = m.prefixid "
        strSQL &= " where o.officerid = :officerid "

        Dim param() As Database.SQLParam = {New Database.SQLParam(":officerid", officerid, OracleDbType.Varchar2, 100)}
        Dim dbExec As New Database.DbExecute
        Dim result As String = dbExec.GetResult(strSQL, param)
        If result Is Nothing AndAlso dbExec.GetError <> "" Then
            MessageBox.Show(dbExec.GetError)
            result = ""
        End If
        Return result
    End Function

    Private Sub btnClearItem_Click(sender As Object, e As EventArgs) Handles btnClearItem.Click
        ' Returns Cancel, so the caller gets no new queue values.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
