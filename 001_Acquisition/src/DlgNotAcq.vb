' Lets the user choose or add a reason for not going ahead with one or more acquisition records,
' and stores that reason on those records. The constructor keeps the id list and mode, loads the
' reasons into cmbCause and sets the dialog titles to match the mode. CAUSEID then follows the
' chosen reason: it is copied from the combo after each load and whenever the user commits a
' selection. btnOK adds a new reason through Insert_Reason and reloads the list, while btnSave
' asks for confirmation and then updates the table that belongs to the mode. A saved update closes
' the dialog with OK, and btnCancel closes it with Retry.
Imports BelsaVik
Public Class DlgNotAcq
    Inherits _inheritForm
    ''' <summary>
    ''' formID is used only as the second part of the error codes, such as "06.&lt;formID&gt;.1.1",
    ''' that the Catch blocks show.
    ''' </summary>
    Private formID As Integer = GlobalVar._DlgNotAcq
    Private objClass As New AcqClass
    Private objPolicy As New Policy
    Private objResource As New Resource
    ''' <summary>
    ''' strSQL is shared by every method, and each one overwrites it before it runs a statement.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' CAUSEID holds the selected reason id as text and is put into the UPDATE statements without
    ''' quotes, so it must hold an id that came from cmbCause.
    ''' </summary>
    Private CAUSEID As String = ""
    ''' <summary>
    ''' ACQITEMID holds a comma-separated list of ids, which is placed inside an IN (...) clause;
    ''' for example "12,15" gives "in (12,15)".
    ''' </summary>
    Private ACQITEMID As String = ""
    Private _type As sgType
    ''' <summary>
    ''' The mode picks the title, the confirmation text and the table that btnSave updates. thk is
    ''' handled only in btnSave.
    ''' </summary>
    Public Enum sgType
        suggest = 0
        additem = 1
        thk = 2
        edb = 3
        edbsuggest = 4
        compliment = 5
    End Enum
    ''' <summary>
    ''' type defaults to additem, so callers that pass only the id list update LIB_ACQITEM.
    ''' </summary>
    Public Sub New(ByVal itemList As String, Optional ByVal type As sgType = sgType.additem)

        InitializeComponent()

        Me.ACQITEMID = itemList
        Me._type = type

        ' The list must be loaded before the check below, because SelectedValue is Nothing until a
        ' data source has been bound.
        Query_NotOrderCause()

        If cmbCause.SelectedValue IsNot Nothing Then
            CAUSEID = (cmbCause.SelectedValue.ToString)
        End If
        ' thk has no case here, so in that mode the titles keep their designer text.
        Select Case type
            Case sgType.suggest, sgType.additem
                Me.Text = getMessage("ระบุเหตุผลในการไม่จัดซื้อทรัพยากร")
                GroupBox2.Text = getMessage("ระบุเหตุผลในการไม่จัดซื้อทรัพยากร")
            Case sgType.compliment
                Me.Text = getMessage("ระบุเหตุผลในการยกเลิกการขออภินันทนาการ")
                GroupBox2.Text = getMessage("ระบุเหตุผลในการยกเลิกการขออภินันทนาการ")
            Case sgType.edb, sgType.edbsuggest
                Me.Text = getMessage("ระบุเหตุผลในการไม่จัดซื้อฐานข้อมูลอิเล็กทรอนิกส์")
                GroupBox2.Text = getMessage("ระบุเหตุผลในการไม่จัดซื้อฐานข้อมูลอิเล็กทรอนิกส์")
        End Select
    End Sub
#Region "Search"
    ''' <summary>
    ''' Binds every reason row to cmbCause and selects the first row. If no rows come back, the
    ''' combo keeps whatever it had bound before.
    ''' </summary>
    Private Sub Query_NotOrderCause()
        'Query Data and bind to cmbCause
        Try
            Dim dt As New DataTable
            'ถ้าระบบภาษาเป็นอังกฤษ ถ้า Feild Eng Is Null ให้เอาค่าในภาษาไทยขึ้นก่อน 
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' Both branches name the column CAUSETHAI, so DisplayMember works in either
                ' culture; nvl falls back to the other language's text when the preferred column
                ' is null.
                strSQL = "SELECT CAUSEID,nvl(CAUSEENG,CAUSETHAI) as  CAUSETHAI FROM LIB_ACQNOTORDERCAUSE"
            Else
                'ถ้าระบบภาษาเป็นไทย ถ้า Feild Thai Is Null ให้เอาค่าในภาษาอังกฤษขึ้นก่อน 
                strSQL = "SELECT CAUSEID,nvl(CAUSETHAI,CAUSEENG) as  CAUSETHAI FROM LIB_ACQNOTORDERCAUSE"
            End If
            Dim db As New Database.DbExecute
            dt = db.GetRows(strSQL)
            If dt.Rows.Count > 0 Then

                cmbCause.DataSource = dt
                ' Columns(...).ToString gives the column name, which is what DisplayMember and
                ' ValueMember expect.
                cmbCause.DisplayMember = dt.Columns("CAUSETHAI").ToString
                cmbCause.ValueMember = dt.Columns("CAUSEID").ToString
                ' Setting the index in code does not raise SelectionChangeCommitted, which is why
                ' callers copy SelectedValue into CAUSEID themselves.
                cmbCause.SelectedIndex = 0

            End If
        Catch ex As Exception
            ' The third part of the error code marks the failing method: 1 for loading reasons, 2
            ' for inserting a reason, 3 for saving.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Returns True only when the insert reports no error, and shows the error text otherwise. The
    ''' insert names only the two text columns.
    ''' </summary>
    Private Function Insert_Reason() As Boolean
        Dim objDB As New Database.DbExecute
        Try
            strSQL = "INSERT INTO LIB_ACQNOTORDERCAUSE(CAUSETHAI,CAUSEENG)"
            strSQL &= " VALUES("
            strSQL &= "'" & objClass.ReTextToInsert(txtCauseTH.Text) & "'"
            strSQL &= ",'" & objClass.ReTextToInsert(txtCauseENG.Text) & "'"
            strSQL &= ")"
            objDB.Execute(strSQL)
            ' An empty GetError means the statement succeeded; every write in this class uses this
            ' same check.
            If objDB.GetError = "" Then
                Return True
            Else
                MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            ' The connection is closed on success, on a reported error and on an exception.
            objDB.CloseConn()
        End Try
    End Function

   
    ''' <summary>
    ''' Toggles the panel used to enter a new reason, so a second click hides it again.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not GroupBox1.Visible Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only the Thai text is required; the English text may be left empty.
        If txtCauseTH.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุชื่อเหตุผลภาษาไทย"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            txtCauseTH.Focus()
            Exit Sub
        Else
            If (Insert_Reason()) Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                GroupBox1.Visible = False
                ' The reload selects row 0, so afterwards CAUSEID points to the first reason,
                ' which need not be the one just added.
                Query_NotOrderCause()
                If cmbCause.SelectedValue IsNot Nothing Then
                    CAUSEID = (cmbCause.SelectedValue.ToString)
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry rather than Cancel, so callers can tell it apart from an update
        ' that was saved.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub cmbCause_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCause.SelectionChangeCommitted
        ' Fires only when the user changes the selection, so this is the only place that follows
        ' user picks.
        CAUSEID = (cmbCause.SelectedValue.ToString)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim TXTMSG As String = ""

        ' thk has no case here, so in that mode the confirmation box shows an empty message.
        Select Case Me._type
            Case sgType.suggest, sgType.additem
                TXTMSG = getMessage("ยืนยันการยกเลิกการจัดซื้อทรัพยากรหรือไม่")
            Case sgType.compliment
                TXTMSG = getMessage("ยืนยันการยกเลิกการขออภินันทนาการหรือไม่")
            Case sgType.edb, sgType.edbsuggest
                TXTMSG = getMessage("ยืนยันการยกเลิกการจัดซื้อฐานข้อมูลอิเล็กทรอนิกส์หรือไม่")

        End Select


        Dim objDB As New Database.DbExecute
        ' Nothing is written unless the user answers Yes.
        If MessageBox.Show(TXTMSG, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Try
                Select Case Me._type
                    ' Item records are the only ones that also reset PROCESSID and set ITEMSTATUS
                    ' to 16. After the update succeeds, the same ids and 16 are passed to
                    ' objResource.UpdateAcqItemStatus.
                    Case sgType.additem
                        strSQL = "UPDATE LIB_ACQITEM SET"
                        strSQL &= " PROCESSID=0"
                        strSQL &= " ,CAUSEID=" & CAUSEID

                        strSQL &= ",ITEMSTATUS=16"
                        strSQL &= " where acqitemid in (" & ACQITEMID & ")"

                        objDB.Execute(strSQL)

                        If objDB.GetError = "" Then
                            objResource.UpdateAcqItemStatus(ACQITEMID, 16) ' เปลี่ยนสถานะเป็นไม่จัดซื้อ
                            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            ' On a reported error the dialog stays open, so the user can change
                            ' the reason and save again.
                            MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                    Case sgType.suggest
                        strSQL = "UPDATE LIB_ACQSUGGESTION SET"
                        strSQL &= " SGSTATUS=0"
                        strSQL &= " ,CAUSEID=" & CAUSEID
                        strSQL &= " where sgid in (" & ACQITEMID & ")"

                        objDB.Execute(strSQL)

                        If objDB.GetError = "" Then
                            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                    ' thk and compliment run the same update on LIB_ACQCMPRESOURCE.
                    Case sgType.thk
                        strSQL = "UPDATE LIB_ACQCMPRESOURCE SET"
                        strSQL &= " SGSTATUS=0"
                        strSQL &= " ,CAUSEID=" & CAUSEID
                        strSQL &= " where sgid in (" & ACQITEMID & ")"

                        objDB.Execute(strSQL)

                        If objDB.GetError = "" Then
                            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Case sgType.compliment
                        strSQL = "UPDATE LIB_ACQCMPRESOURCE SET"
                        strSQL &= " SGSTATUS=0"
                        strSQL &= " ,CAUSEID=" & CAUSEID
                        strSQL &= " where sgid in (" & ACQITEMID & ")"

                        objDB.Execute(strSQL)

                        If objDB.GetError = "" Then
                            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    ' The electronic database modes use their own status columns, ESGSTATUS and
                    ' EDBSTATUS, and match on esgid or edbid.
                    Case sgType.edbsuggest
                        strSQL = "update lib_acqedbsuggest set"
                        strSQL &= " ESGSTATUS=0"
                        strSQL &= " ,CAUSEID=" & CAUSEID
                        strSQL &= " where esgid in (" & ACQITEMID & ")"

                        objDB.Execute(strSQL)

                        If objDB.GetError = "" Then
                            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Case sgType.edb
                        strSQL = "update lib_acqedb set"
                        strSQL &= " EDBSTATUS=0"
                        strSQL &= " ,CAUSEID=" & CAUSEID
                        strSQL &= " where edbid in (" & ACQITEMID & ")"

                        objDB.Execute(strSQL)

                        If objDB.GetError = "" Then
                            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                End Select
            Catch ex As Exception
                ' An exception leaves the dialog open, and the Finally block still closes the
                ' connection.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                objDB.CloseConn()
            End Try
        End If
    End Sub

End Class
