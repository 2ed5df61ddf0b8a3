' Creates a sub-budget unit under an existing budget allocation and moves part of the parent's
' balance to it. The constructor loads the location list, then reads the parent's allocation row
' by its policy ID and budget ID to fill the year, name, balance, dates, status and flag boxes.
' Leave handlers check the names and code for duplicates and recompute the parent's remaining
' balance from the entered amount. Saving calls Insert_Budget, which writes the new unit, its
' policy row, history, parent balance updates and two transaction records in one Oracle
' transaction, carrying the new IDs between steps in fields.
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports BelsaVik.Resource
Imports BelsaVik.Library

Public Class FrmAddBudget

    '******************************************************************************
    '*  FormID=01.142 Create Sub Budget
    '*  Function : บันทึกข้อมูลงบประมาณ
    '*  Attribute :     INPUT :     รหัส  ชื่องบประมาณ(TH)    ชื่องบประมาณ(ENG)   งบประมาณ  วันที่เริ่ม  วันที่สิ้นสุด  ผู้อนุมัติ  สถานะ
    '*                  OUTPUT :    รายละเอียดงบประมาณ แบบละเอียด
    '*  Process Relate :
    '******************************************************************************


    Inherits BelsaVik._inheritForm
    Private Const FormID = 142
    ''' <summary>
    ''' Budget ID of the parent allocation; it filters every parent read and update and is also the
    ''' BUDGETID of the new policy and history rows.
    ''' </summary>
    Private sMainBudgetID As String = ""
    Private strSQL As String = ""
    Private objPolicy As New AcqPolicy()
    ''' <summary>
    ''' Holds the largest existing UNITID after construction, then is replaced by the ID the unit
    ''' insert returns, which the policy row and the second transaction record use.
    ''' </summary>
    Private _maxUnitID As String = ""
    Private sUserID As String = ""
    ''' <summary>
    ''' Parent's balance as read from the database, kept as text and converted with CDbl wherever
    ''' the entered amount is compared with it or subtracted from it.
    ''' </summary>
    Private MainBalance As String = ""
    Private RootParent As String = ""
    ''' <summary>
    ''' Unit code of the parent, passed to the child-side transaction record.
    ''' </summary>
    Private MainCode As String = ""
    ''' <summary>
    ''' UPID returned for the new policy row inside Insert_Budget.
    ''' </summary>
    Private _maxUPID As String = ""
    ''' <summary>
    ''' UNITID of the parent unit; it becomes PARENTUNIT of the new unit, scopes the duplicate
    ''' checks, and selects the parent policy row whose balance is reduced.
    ''' </summary>
    Private sUnit As String = ""
    ''' <summary>
    ''' Officer ID stored as OFFICERID of the new policy row; it starts as the logged-in user and
    ''' can be replaced through btnSearchPatron.
    ''' </summary>
    Private PatronId As String = ""
    ''' <summary>
    ''' Level of the new unit, one more than the parent's, so a parent at level 2 gives a child at
    ''' level 3.
    ''' </summary>
    Private UnitLevel As Integer

    ''' <summary>
    ''' UPID of the parent's LIB_ACQUNITPOLICY row; it selects the parent in GetParentBudgetDetail,
    ''' becomes PARENTUP of the new row and marks the parent side of the first transaction record.
    ''' </summary>
    Private _UPID As String = ""

    Public Sub New(ByVal mainBudgetID As String, ByVal userid As String, ByVal unit As String, ByVal uLevel As Integer, ByVal upid As String)
        InitializeComponent()
        ' Runs before GetParentBudgetDetail because that method sets cmbLocation.SelectedValue,
        ' which needs the data source bound here.
        Load_location()
        _UPID = upid
        sMainBudgetID = mainBudgetID
        sUserID = userid
        sUnit = unit
        UnitLevel = uLevel + 1
        Me.lblLevel.Text = UnitLevel
        Me.lblmain.Text = sUnit
        ' The IDs are assigned above before these reads because GetParentBudgetDetail builds its
        ' query from _UPID and sMainBudgetID.
        Me.GetMaxUnitID()
        Me.GetParentBudgetDetail()
        ' The approver defaults to the member passed in as userid; sUserID holds the same value,
        ' which btnSave checks and Insert_Budget stores.
        Me.txtApprover.Text = objPolicy.GetUserNameByMemberid(userid)
        PatronId = Member.Users.UserID
        txtPatron.Text = objPolicy.GetUserNameByOfficerid(Member.Users.UserID)
    End Sub

    ''' <summary>
    ''' Fills the location combo from the query AcqPolicy.Location supplies and preselects the
    ''' configured location; GetParentBudgetDetail later overrides that choice with the parent's
    ''' ROOTPARENT. An empty result leaves the combo unbound.
    ''' </summary>
    Private Sub Load_location()
        Dim objUnit As New AcqPolicy
        Dim objDbExec As New DbExecute
        Try
            Dim dt As New DataTable
            strSQL = objUnit.Location
            dt = objDbExec.GetRows(strSQL)
            If dt.Rows.Count > 0 Then
                Me.cmbLocation.DataSource = dt
                Me.cmbLocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                Me.cmbLocation.ValueMember = dt.Columns("LOCATIONID").ToString
                Me.cmbLocation.SelectedValue = CDec(LibConfig.LocationID)



            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "1", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the highest UNITID into _maxUnitID, using "0" when GetResult gives an empty string.
    ''' </summary>
    Private Sub GetMaxUnitID()
        Try
            Dim objDbExec As New DbExecute
            strSQL = "SELECT MAX(UNITID) FROM LIB_ACQUNIT"
            Me._maxUnitID = objDbExec.GetResult(strSQL)
            If (Me._maxUnitID = "") Then Me._maxUnitID = "0"
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "2", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the parent unit, its policy row and its budget, and copies the first row into the
    ''' form. An empty result throws on Rows.Item(0), which the handler reports as error 01.142.3.1.
    ''' </summary>
    Private Sub GetParentBudgetDetail()
        Try

            Dim dt As New DataTable
            Dim objDbExec As New DbExecute
            strSQL = "select u.unitnamethai,u.unitnameeng,u.unitcode,b.startdate,b.enddate,b.year,up.balance,up.status"

            strSQL &= ",up.lendflag,up.transferflag,up.rootparent"
            strSQL &= " FROM LIB_ACQUNIT u,LIB_ACQUNITPOLICY up,lib_acqbudget b"
            strSQL &= " WHERE up.upid = " & _UPID
            strSQL &= " AND u.UNITID=up.unitid"
            strSQL &= " AND b.budgetid=up.budgetid"
            strSQL &= " and up.budgetid=" + sMainBudgetID
            dt = objDbExec.GetRows(strSQL)
            Me.txtMainYear.Text = dt.Rows.Item(0)("YEAR").ToString
            Me.txtMainBudget.Text = dt.Rows.Item(0)("UNITNAMETHAI").ToString
            ' The display gets thousands separators, so 12500 shows as "12,500.00", while
            ' MainBalance keeps the unformatted number for arithmetic.
            Me.txtMainBalance.Text = CDbl(dt.Rows.Item(0)("BALANCE").ToString).ToString("#,##0.00")
            Me.MainBalance = CDbl(dt.Rows.Item(0)("BALANCE").ToString())
            Me.dtpStart.Value = BelsaVik.Dates.DateTime.Format(dt.Rows.Item(0)("STARTDATE").ToString, "/")
            Me.dtpEnd.Value = BelsaVik.Dates.DateTime.Format(dt.Rows.Item(0)("ENDDATE").ToString, "/")

            Me.MainCode = dt.Rows.Item(0)("unitcode").ToString

            ' Overrides the default location from Load_location with the parent's root location,
            ' which the new policy row later stores as ROOTPARENT.
            Me.cmbLocation.SelectedValue = CDec(dt.Rows.Item(0)("rootparent"))
            ' Status values 1, 0 and 2 each pick a label text; any other value leaves lblStatus as
            ' designed.
            If dt.Rows.Item(0)("STATUS").ToString = "1" Then Me.lblStatus.Text = getMessage("ใช้งาน")
            If dt.Rows.Item(0)("STATUS").ToString = "0" Then Me.lblStatus.Text = getMessage("รอจัดสรรงบประมาณ")
            If dt.Rows.Item(0)("STATUS").ToString = "2" Then Me.lblStatus.Text = getMessage("ปิด")

            ' A flag of 1 ticks the box. The checks below then untick and disable a box whose
            ' parent flag is 0, so the child cannot be given lending or transfer the parent lacks.
            ' Any other value leaves the box unticked but enabled.
            If dt.Rows.Item(0)("LENDFLAG").ToString = "1" Then
                Me.ckbLend.Checked = True
            Else
                Me.ckbLend.Checked = False
            End If

            If dt.Rows.Item(0)("TRANSFERFLAG").ToString = "1" Then
                Me.ckbTransfer.Checked = True
            Else
                Me.ckbTransfer.Checked = False
            End If
            If dt.Rows.Item(0)("LENDFLAG").ToString = "0" Then
                Me.ckbLend.Checked = False
                Me.ckbLend.Enabled = False
            Else

                Me.ckbLend.Enabled = True
            End If
            If dt.Rows.Item(0)("TRANSFERFLAG").ToString = "0" Then
                Me.ckbTransfer.Checked = False
                Me.ckbTransfer.Enabled = False
            Else

                Me.ckbTransfer.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "3", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Focus on the Thai name switches the keyboard layout through ChangeKeyBoard(1); the other
    ''' text boxes pass 0.
    ''' </summary>
    Private Sub txtNameTH_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameTH.GotFocus
        objPolicy.ChangeKeyBoard(1)
    End Sub

    Private Sub txtNameeng_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameENG.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub
    Private Sub txtamount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtbalance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalance.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' Leaving the Thai name empty only warns, because btnSave blocks an empty name anyway. A
    ''' non-empty name is checked against the other children of sUnit in the same year and is
    ''' cleared when CheckUnitnameChild reports it taken.
    ''' </summary>
    Private Sub txtNameTH_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameTH.Leave
        If Me.txtNameTH.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุชื่องบประมาณภาษาไทย"), "", MessageBoxButtons.OK, _
                                     MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If Not objPolicy.CheckUnitnameChild(objPolicy.ReTextToInsert(Me.txtNameTH.Text), "UNITNAMETHAI", objPolicy.ReTextToInsert(Me.txtMainYear.Text), sUnit) Then
                MessageBox.Show(getMessage("มีชื่องบประมาณภาษาไทย นี้แล้ว"), "", MessageBoxButtons.OK, _
                                         MessageBoxIcon.Exclamation)
                Me.txtNameTH.Clear()
                Exit Sub
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check as for the Thai name, run against the UNITNAMEENG column.
    ''' </summary>
    Private Sub txtNameENG_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameENG.Leave
        If Me.txtNameENG.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุชื่องบประมาณภาษาอังกฤษ"), "", MessageBoxButtons.OK, _
                                     MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If Not objPolicy.CheckUnitnameChild(objPolicy.ReTextToInsert(Me.txtNameENG.Text), "UNITNAMEENG", objPolicy.ReTextToInsert(Me.txtMainYear.Text), sUnit) Then
                MessageBox.Show(getMessage("มีชื่องบประมาณภาษาอังกฤษ นี้แล้ว"), "", MessageBoxButtons.OK, _
                                         MessageBoxIcon.Exclamation)
                Me.txtNameENG.Clear()
                Exit Sub
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check for the unit code against UNITCODE, so codes stay unique among the parent's
    ''' children for the year.
    ''' </summary>
    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Leave
        If Me.txtCode.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุรหัสงบประมาณ"), "", MessageBoxButtons.OK, _
                                     MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If Not objPolicy.CheckUnitnameChild(objPolicy.ReTextToInsert(Me.txtCode.Text), "UNITCODE", objPolicy.ReTextToInsert(Me.txtMainYear.Text), sUnit) Then
                MessageBox.Show(getMessage("มีรหัสงบประมาณ นี้แล้ว"), "", MessageBoxButtons.OK, _
                                         MessageBoxIcon.Exclamation)
                Me.txtCode.Clear()
                Exit Sub
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keys.D0 to Keys.D9 are 48 to 57, the same as the characters 0 to 9. Digits, control
    ''' characters 0 to 31, comma 44, period 46 and delete 127 pass; every other key is dropped by
    ''' setting Handled.
    ''' </summary>
    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii >= Keys.D0 AndAlso KeyAscii <= Keys.D9 _
         OrElse KeyAscii >= 0 AndAlso KeyAscii <= 31 _
         OrElse KeyAscii = 44 _
         OrElse KeyAscii = 46 _
         OrElse KeyAscii = 127 Then

            'Accept digits, separators and control keys
            Exit Sub

        End If
        'Reject all other keys
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Normalises the amount and keeps three boxes consistent: the new unit's balance equals the
    ''' amount, and txtMainBalance shows what the parent keeps. With a parent balance of 10000 and
    ''' input "2500", the amount shows "2,500.00", the balance the same, and the parent "7,500.00";
    ''' Insert_Budget later saves that last figure.
    ''' </summary>
    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        Try
            If Me.txtAmount.TextLength <> 0 Then
                Me.txtAmount.Text = objPolicy.ReTextToInsert(Me.txtAmount.Text)
                If IsNumeric(Me.txtAmount.Text) Then
                    Me.txtAmount.Text = CDbl(Me.txtAmount.Text).ToString("#,##0.00")
                    Me.txtBalance.Text = Me.txtAmount.Text
                    ' An amount above the parent balance resets the parent display to the full
                    ' balance and clears both amount boxes, so the form never shows a negative
                    ' remainder.
                    If CDbl(Me.txtAmount.Text) > CDbl(Me.MainBalance) Then
                        MessageBox.Show(getMessage("จำนวนเงินที่ระบุมากกว่าจำนวนเงินที่สามารถจัดสรรได้"), "", MessageBoxButtons.OK, _
                                                 MessageBoxIcon.Exclamation)
                        Me.txtMainBalance.Text = CDbl(Me.MainBalance).ToString("#,##0.00")
                        Me.txtAmount.Clear()
                        Me.txtAmount.Focus()
                        Me.txtBalance.Clear()

                        Exit Sub
                    End If
                    Me.txtMainBalance.Text = (CDbl(Me.MainBalance) - CDbl(Me.txtAmount.Text)).ToString("#,##0.00")
                Else

                    MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, _
                                             MessageBoxIcon.Exclamation)
                    Me.txtAmount.Clear()
                    Me.txtAmount.Focus()
                    Me.txtBalance.Clear()

                    Exit Sub
                End If
            Else
                ' An empty box becomes "0.00" for both amount and balance and leaves
                ' txtMainBalance unchanged.
                Me.txtAmount.Text = "0.00"
                Me.txtBalance.Text = Me.txtAmount.Text
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads Patron.exe from the Patron folder beside the application by reflection. When its
    ''' FrmPTSearch implements ItfPatronSearch, it runs a member search (mode 2) and takes the
    ''' chosen member as approver. Cancelling keeps the previous sUserID, and the approver name is
    ''' refreshed either way.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim usLib As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim usType As Type = usLib.GetType(usLib.GetName.Name & ".FrmPTSearch")
            If GetType(ItfPatronSearch).IsAssignableFrom(usType) Then
                Dim info As ItfPatronSearch = CType(System.Activator.CreateInstance(usType), ItfPatronSearch)
                Dim frmSearch As Form = info.getForm

                info.sSearchType = 2
                If frmSearch.ShowDialog = DialogResult.OK Then
                    sUserID = info.sMemberID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, _
                         MessageBoxIcon.Exclamation)
        End If
        Me.txtApprover.Text = objPolicy.GetUserNameByMemberid(sUserID)
    End Sub

    ''' <summary>
    ''' Save requires both names, the code and an approver, and the dialog closes with OK only when
    ''' Insert_Budget returns True.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Me.txtNameTH.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุชื่องบประมาณ (ภาษาไทย)"), "", MessageBoxButtons.OK, _
                                         MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Me.txtNameENG.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุชื่องบประมาณ (ภาษาอังกฤษ)"), "", MessageBoxButtons.OK, _
                                         MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Me.txtCode.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุรหัสงบประมาณ"), "", MessageBoxButtons.OK, _
                                         MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Me.sUserID = "" Then
            MessageBox.Show(getMessage("กรุณาระบุผู้อนุมัติงบประมาณ"), "", MessageBoxButtons.OK, _
                                          MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Me.Insert_Budget Then
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, _
                                             MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Runs every write in one transaction on the connection DbExecute opens. The writes are the
    ''' unit insert, the parent budget balance update, the policy insert, a history row, the parent
    ''' policy balance update with two transaction records, and the approver update. Any exception
    ''' rolls everything back and returns False. If OpenConn fails, nothing is written and the
    ''' function returns the Boolean default, False.
    ''' </summary>
    Private Function Insert_Budget() As Boolean
        Dim nametha As String = objPolicy.ReTextToInsert(Me.txtNameTH.Text)
        Dim nameeng As String = objPolicy.ReTextToInsert(Me.txtNameENG.Text)
        Dim code As String = objPolicy.ReTextToInsert(Me.txtCode.Text)
        Dim startdate As String = Me.dtpStart.Value.ToString("yyyyMMdd")
        Dim enddate As String = Me.dtpEnd.Value.ToString("yyyyMMdd")
        ' Commas from the display format are stripped so CDec can read the amount, so "2,500.00"
        ' becomes "2500.00".
        Dim amount As String = Replace(Me.txtAmount.Text, ",", "")
        Dim balance As String = Replace(Me.txtBalance.Text, ",", "")


        Dim year As String = Replace(Me.txtMainYear.Text, ",", "")
        Dim lastupdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        ' budgettype is always 0 here and is written as the new policy row's STATUS.
        Dim budgettype As Integer = 0
        Dim lendflag As Integer = 0
        Dim transferflag As Integer = 0
        If Me.ckbLend.Checked = True Then
            lendflag = 1
        Else
            lendflag = 0
        End If
        If Me.ckbTransfer.Checked = True Then
            transferflag = 1
        Else
            transferflag = 0
        End If

        Dim rootparent As String = code
        ' Taken from the display that txtAmount_Leave set to the parent balance minus the amount,
        ' and written as the budget's new BALANCE. It reflects the amount only if that handler ran
        ' after the last change to it.
        Dim mainbalance As String = Replace(Me.txtMainBalance.Text, ",", "")
        Dim approver As String = sUserID
        Dim officer As Integer = Member.Users.UserID
        Dim datenow As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim timenow As String = objPolicy.GetServerTime()
        Dim dt As New DataTable
        Dim unitbalance As String = balance
        Dim objDbExec As New DbExecute
        Dim MaxBudgetID As String = ""
        With objDbExec
            Dim Conn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            If Conn Is Nothing Then
                If .OpenConn(Conn) Then
                    Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand = objDbExec.Conn.CreateCommand
                    Dim Trans As Oracle.ManagedDataAccess.Client.OracleTransaction = objDbExec.Conn.BeginTransaction
                    Comm.Transaction = Trans
                    Try
                        strSQL = "INSERT INTO LIB_ACQUNIT(UNITNAMETHAI,UNITNAMEENG,UNITCODE,PARENTUNIT,UNITLEVEL)"
                        strSQL &= " VALUES("
                        strSQL &= ":UNITNAMETHAI"
                        strSQL &= ",:UNITNAMEENG"
                        strSQL &= ",:UNITCODE"


                        ' sUnit and UnitLevel go straight into the statement as PARENTUNIT and
                        ' UNITLEVEL, while the three texts are bound parameters.
                        strSQL &= "," & sUnit & ""
                        strSQL &= ", " & UnitLevel & ""


                        strSQL &= ")"
                        ' Oracle's RETURNING clause fills the UNITID output parameter with the
                        ' generated key, which is read into _maxUnitID below.
                        strSQL &= " RETURNING UNITID INTO :UNITID"
                        Comm.CommandText = strSQL
                        Comm.Parameters.Add("UNITNAMETHAI", Me.txtNameTH.Text)
                        Comm.Parameters.Add("UNITNAMEENG", Me.txtNameENG.Text)
                        Comm.Parameters.Add("UNITCODE", Me.txtCode.Text)
                        Dim newUnitID As Oracle.ManagedDataAccess.Client.OracleParameter = Comm.Parameters.Add("UNITID", Oracle.ManagedDataAccess.Client.OracleDbType.Int32, ParameterDirection.Output)
                        Comm.ExecuteNonQuery()
                        ' Parameters are cleared after each statement because the same command
                        ' object is reused for every write in the transaction.
                        Comm.Parameters.Clear()

                        ' The insert returns the new unit's ID, which becomes the UNITID of the
                        ' policy row below. The policy and history rows belong to the parent's
                        ' budget.
                        MaxBudgetID = sMainBudgetID

                        _maxUnitID = newUnitID.Value.ToString
                        strSQL = "UPDATE LIB_ACQBUDGET SET"
                        strSQL &= " BALANCE=:BALANCE"
                        ' LASTUPDATE takes the server date fetched at the start of the method.
                        strSQL &= " ,LASTUPDATE='" & lastupdate & "'"
                        strSQL &= " WHERE BUDGETID=" & sMainBudgetID
                        Comm.CommandText = strSQL
                        Comm.Parameters.Add("BALANCE", CDec(mainbalance))
                        Comm.ExecuteNonQuery()
                        Comm.Parameters.Clear()


                        ' BUDGETID and UNITID come from the lines above, PARENTUP is the
                        ' parent's UPID, and ROOTPARENT is the selected location. BALANCE and
                        ' BALANCETEMP both start at the amount.
                        strSQL = "INSERT INTO LIB_ACQUNITPOLICY(BUDGETID, UNITID, USERID, AMOUNT,BALANCE,BALANCETEMP, STATUS,LENDFLAG,TRANSFERFLAG,PARENTUP,officerid,ROOTPARENT)"
                        strSQL &= " VALUES("
                        strSQL &= "" & MaxBudgetID & ""
                        strSQL &= "," & _maxUnitID & ""
                        strSQL &= "," & approver & ""
                        strSQL &= ",:AMOUNT"
                        strSQL &= ",:BALANCE"
                        strSQL &= ",:BALANCETEMP"
                        strSQL &= "," & budgettype
                        strSQL &= "," & lendflag
                        strSQL &= "," & transferflag
                        strSQL &= "," & _UPID
                        strSQL &= "," & PatronId
                        strSQL &= "," & Me.cmbLocation.SelectedValue.ToString
                        strSQL &= ")"
                        strSQL &= " RETURNING UPID INTO :UPID"
                        Comm.CommandText = strSQL
                        Comm.Parameters.Add("AMOUNT", CDec(amount))
                        Comm.Parameters.Add("BALANCE", CDec(balance))
                        Comm.Parameters.Add("BALANCETEMP", CDec(unitbalance))
                        Dim newUPID As Oracle.ManagedDataAccess.Client.OracleParameter = Comm.Parameters.Add("UPID", Oracle.ManagedDataAccess.Client.OracleDbType.Int32, ParameterDirection.Output)
                        Comm.ExecuteNonQuery()
                        Comm.Parameters.Clear()
                        ' The new policy row's UPID is returned the same way and identifies the
                        ' child side in the second transaction record.
                        _maxUPID = newUPID.Value.ToString
                        strSQL = "INSERT INTO LIB_ACQBUDGETHISTORY (BDGACTID, BUDGETID, OFFICERID, ACTDATE, ACTTIME)"
                        strSQL &= " VALUES("
                        ' BDGACTID is 4 for this history entry, and the date and time come from
                        ' the server.
                        strSQL &= "4"
                        strSQL &= "," & MaxBudgetID
                        strSQL &= "," & officer
                        strSQL &= ",'" & datenow & "'"
                        strSQL &= ",'" & timenow & "'"


                        strSQL &= ")"

                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()

                        ' The transaction records are written only when UpdateMainBalance
                        ' succeeds. When it fails, its message is shown, but the approver update
                        ' and commit still run.
                        If UpdateMainBalance(Comm) Then
                            ' The first record is the parent side: the parent UPID and unit with
                            ' the new unit's code and 3. The second is the child side: the new IDs
                            ' with the parent's code and 4. Both carry the same amount.
                            strSQL = objPolicy.INSERT_TRANSACTION("", _UPID, sUnit, sMainBudgetID, amount, 3, "", code, "", Comm)
                            Comm.CommandText = strSQL
                            Comm.ExecuteNonQuery()
                            strSQL = objPolicy.INSERT_TRANSACTION("", _maxUPID, _maxUnitID, sMainBudgetID, amount, 4, "", MainCode, "", Comm)
                            Comm.CommandText = strSQL
                            Comm.ExecuteNonQuery()
                        End If


                        ' UpdateApprover builds the statement for the chosen approver member,
                        ' which runs last inside the same transaction.
                        strSQL = objPolicy.UpdateApprover(sUserID)
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()
                        ' Commit comes only after every statement succeeds; the Finally block
                        ' closes the connection on both the success and failure paths.
                        Trans.Commit()
                        objDbExec.CloseConn(Conn)
                        Return True
                    Catch ex As Exception
                        Trans.Rollback()
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "4", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, _
                                         MessageBoxIcon.Exclamation)
                        Return False
                    Finally
                        objDbExec.CloseConn(Conn)
                    End Try
                End If
            End If
        End With
    End Function


    ''' <summary>
    ''' Subtracts the entered amount from both BALANCE and BALANCETEMP of the parent's policy row
    ''' for this budget. With BALANCE 10000, BALANCETEMP 8000 and amount "2,500.00", they become
    ''' 7500 and 5500. If no row is found, both stay "0", but the UPDATE uses the same filter and so
    ''' changes nothing.
    ''' </summary>
    Private Function UpdateMainBalance(ByRef Comm As Oracle.ManagedDataAccess.Client.OracleCommand) As Boolean
        Dim subAmount As String = Replace(Me.txtAmount.Text, ",", "")
        Dim subBalance As String = "0"
        Dim subBalanceTemp As String = "0"

        Dim dt As New DataTable
        strSQL = "SELECT a.unitid,a.amount,a.balance,a.balancetemp"
        strSQL &= " FROM LIB_ACQUNITPOLICY a"
        strSQL &= " WHERE a.unitid=" & sUnit
        strSQL &= " and a.budgetid=" + sMainBudgetID
        ' The read uses the command's already open connection rather than a new DbExecute
        ' connection.
        Dim da As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, Comm.Connection)
        da.Fill(dt)
        If dt.Rows.Count > 0 Then
            subBalanceTemp = dt.Rows.Item(0)("BALANCETEMP").ToString
            subBalance = dt.Rows.Item(0)("BALANCE").ToString

            subBalance = CDbl(subBalance) - CDbl(subAmount)
            subBalanceTemp = CDbl(subBalanceTemp) - CDbl(subAmount)
        End If
        Try
            strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
            ' The subtracted values are written into the statement as text. A failure is caught
            ' and returns False, so Insert_Budget skips the transaction records.
            strSQL &= " BALANCE =" & subBalance
            strSQL &= ", BALANCETEMP=" & subBalanceTemp
            strSQL &= " WHERE UNITID=" & sUnit
            strSQL &= " and budgetid=" + sMainBudgetID
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "5", "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same Patron lookup as Button1_Click, but it runs an officer search (mode 1) and stores the
    ''' chosen officer ID as PatronId. The name box is refreshed from whatever PatronId holds
    ''' afterwards.
    ''' </summary>
    Private Sub btnSearchPatron_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchPatron.Click
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim usLib As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim usType As Type = usLib.GetType(usLib.GetName.Name & ".FrmPTSearch")
            If GetType(ItfPatronSearch).IsAssignableFrom(usType) Then
                Dim info As ItfPatronSearch = CType(System.Activator.CreateInstance(usType), ItfPatronSearch)
                Dim frmSearch As Form = info.getForm

                info.sSearchType = 1
                If frmSearch.ShowDialog = DialogResult.OK Then
                    PatronId = info.sOfficerID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, _
                         MessageBoxIcon.Exclamation)
        End If
        Me.txtPatron.Text = objPolicy.GetUserNameByOfficerid(PatronId)
    End Sub

    ''' <summary>
    ''' Closes with Retry as the dialog result, which differs from the OK that a successful save
    ''' returns.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
