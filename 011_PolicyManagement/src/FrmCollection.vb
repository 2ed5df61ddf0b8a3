' A dialog that adds or edits one library collection and chooses which active locations it belongs
' to, storing the result in the Oracle tables lib_collection and lib_colocation. The constructor
' used decides the mode: the parameterless one sets isNew, and the other keeps the id and loads
' that row into the text boxes. Both constructors then fill the location grid, with ticks for
' locations already linked. On OK, the ticked location ids go to saveCollection, which validates,
' rejects duplicates and writes everything in one transaction before the dialog closes with OK.
Imports BelsaVik, Oracle.ManagedDataAccess.Client

Public Class FrmCollection

    Const formID As Integer = 26
    ''' <summary>
    ''' Shared SQL buffer that every method overwrites before each query, so its content is only
    ''' meaningful right after it is built.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Stays empty for a new collection, and for an edit holds the id that the update, the
    ''' duplicate exclusion and the location rows all key on.
    ''' </summary>
    Dim collectionid As String = ""
    ''' <summary>
    ''' Chooses the insert or update branch in saveCollection and whether the duplicate check
    ''' excludes the current row.
    ''' </summary>
    Dim isNew As Boolean = False
    Dim cbHeader As DatagridViewCheckBoxHeader

    'เพิ่มใหม่
    Public Sub New()

        InitializeComponent()
        ' The custom header cell replaces the default header of the checkbox column.
        cbHeader = New DatagridViewCheckBoxHeader
        ColChk.HeaderCell = cbHeader

        isNew = True
        ' collectionid is still its field default here, so the grid shows every active location,
        ' and ticks only those the first query finds linked.
        loadLocation(collectionid)
    End Sub

    'แก้ไขรายการเดิม
    Public Sub New(ByVal collectionid As String)

        InitializeComponent()
        cbHeader = New DatagridViewCheckBoxHeader
        ColChk.HeaderCell = cbHeader

        Me.collectionid = collectionid
        loadCollection(collectionid)
        loadLocation(collectionid)
    End Sub

    ''' <summary>
    ''' Fills the text boxes and numeric fields from one lib_collection row, used only by the edit
    ''' constructor.
    ''' </summary>
    Private Sub loadCollection(ByVal collectionid As String)
        'ดาวโหลดฟอร์ม
        strSQL = "select collectioninitial, collectionname, mullost, feelost, collectioncode " _
               & "from lib_collection where collectionid='" & Replace(collectionid, "'", "''") & "'"

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim dbError As String = db.GetError
            If dbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & _
                            getMessage("ไม่พบข้อมูลคอลเล็คชั่น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim row As DataRow = dt.Rows(0)
        txtCode.Text = row("collectioncode").ToString
        txtInit.Text = row("collectioninitial").ToString
        txtName.Text = row("collectionname").ToString
        ' Lost-item multiplier and fee are read as text and converted to Decimal for the numeric
        ' up-down controls.
        nudPrice.Value = CDec(row("mullost").ToString)
        nudFee.Value = CDec(row("feelost").ToString)
        row = Nothing

    End Sub

    ''' <summary>
    ''' Returns True only after the transaction commits, and every False path has already shown its
    ''' own message box, so the caller only needs to decide whether to close.
    ''' </summary>
    Private Function saveCollection(ByVal code As String, ByVal init As String, ByVal name As String, ByVal multiply As Integer, ByVal fee As Integer, ByVal location As String()) As Boolean

        Dim dbError As String = ""
        Dim db As New Database.DbExecute

        'ตรวจสอบความถูกต้อง
        If code = "" OrElse name = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & _
                            getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        'บันทึกข้อมูล
        'ตรวจสอบข้อมูลซ้ำ
        strSQL = "select count(collectionid) from lib_collection "
        ' The match ignores letter case, so a name "Fiction" clashes with an existing "fiction",
        ' and a match on any one of name, code or initial counts.
        strSQL &= "where (lower(collectionname)='" & Replace(name.ToLower, "'", "''") & "' or lower(collectioncode)='" & Replace(code.ToLower, "'", "''") _
                & "' or lower(collectioninitial)='" & Replace(init.ToLower, "'", "''") & "') "
        ' When editing, the record's own row is excluded, so saving an unchanged record does not
        ' report itself as a duplicate.
        If isNew = False Then
            strSQL &= "and collectionid<>'" & Replace(collectionid, "'", "''") & "'"
        End If
        '-----------------------
        Dim dt As String = db.GetResult(strSQL)
        If dt = "" Then
            dbError = db.GetError
            If dbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & _
                                dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        ' The count comes back as text, and a result such as "1" compares above "0", so the save
        ' stops with the duplicate message.
        If dt > "0" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & _
                            getMessage("รหัสคอลเล็คชั่น หรือ คำนำหน้า หรือ ชื่อคอลเล็คชั่น ไม่สามารถซ้ำได้"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Dim Conn As OracleConnection = Nothing
            If db.OpenConn(Conn) = True Then
                Dim Cmd As OracleCommand = db.Conn.CreateCommand
                Dim Dr As OracleDataReader = Nothing

                'ใส่ transaction
                Dim Trans As OracleTransaction = db.Conn.BeginTransaction()
                Cmd.Transaction = Trans
                Try
                    '-----------------------------------------
                    Select Case isNew
                        Case True 'เพิ่มใหม่
                            '------------------------------------------
                            'หาid ใหม่
                            ' The table lock is held until commit or rollback, so concurrent saves
                            ' read the highest id one after another.
                            Cmd.CommandText = "lock table lib_collection in exclusive mode"
                            Cmd.ExecuteNonQuery()
                            ' Ids are stored as text but compared as numbers, so existing ids 1, 2
                            ' and 10 give 11, and an empty table gives 1.
                            strSQL = "select nvl(max(to_number(collectionid)), 0)+1 maxid from lib_collection"
                            Cmd.CommandText = strSQL
                            Dr = Cmd.ExecuteReader
                            Dr.Read()
                            Dim newid As String = Dr.Item("maxid").ToString
                            Dr.Close()
                            '------------------------------------------
                            strSQL = "insert into lib_collection(collectionid, collectioninitial, collectionname, mullost, feelost, collectioncode) "
                            ' Multiplier and fee are written inside quotes as text, for example
                            ' '2' and '50'.
                            strSQL &= "values('" & newid & "', '" & Replace(init, "'", "''") & "', '" & Replace(name, "'", "''") & "', '" & multiply & "', '" & fee & "', '" & Replace(code, "'", "''") & "')"
                            Cmd.CommandText = strSQL
                            Cmd.ExecuteNonQuery()
                            '-----------------------------------------
                            'บันทึกสถาณที่
                            '-----------------------------------------
                            For Each lct As String In location
                                strSQL = "insert into lib_colocation(locationid, collectionid) "
                                strSQL &= "values('" & Replace(lct, "'", "''") & "', '" & newid & "')"
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                            Next
                        Case False 'แก้ไข
                            '------------------------------------------
                            strSQL = "delete lib_colocation where collectionid='" & Replace(collectionid, "'", "''") & "'"
                            Cmd.CommandText = strSQL
                            Cmd.ExecuteNonQuery()
                            '------------------------------------------
                            strSQL = "update lib_collection set collectioninitial='" & Replace(init, "'", "''") & "', collectionname='" & Replace(name, "'", "''") & "' "
                            strSQL &= ", mullost='" & multiply & "', feelost='" & fee & "', collectioncode='" & Replace(code, "'", "''") & "' "
                            strSQL &= "where collectionid='" & Replace(collectionid, "'", "''") & "'"
                            Cmd.CommandText = strSQL
                            Cmd.ExecuteNonQuery()
                            '-----------------------------------------
                            'บันทึกสถาณที่
                            '----------------------------------
                            For Each lct As String In location
                                strSQL = "insert into lib_colocation(locationid, collectionid) "
                                strSQL &= "values('" & Replace(lct, "'", "''") & "', '" & Replace(collectionid, "'", "''") & "')"
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                            Next
                    End Select
                    '----------------------------------------
                    Trans.Commit()
                Catch ex As Exception
                    dbError = ex.Message
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbNewLine & _
                                    dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Rolling back also releases the table lock taken for a new id.
                    Trans.Rollback()
                    db.CloseConn(Conn)
                    Return False
                Finally
                    ' Runs on both success and failure, so the connection is closed however the
                    ' Try block ends.
                    db.CloseConn(Conn)
                End Try
            Else
                dbError = db.GetError
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbNewLine & _
                                dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the grid in two passes: first the set of location ids linked to the collection,
    ''' then every active location, with a tick where its id is in that set.
    ''' </summary>
    Private Sub loadLocation(ByVal collectionid As String)
        '-----------------------------
        'ตรวจสอบและเลือกสถาณที่ใช้
        '-----------------------------
        Dim locs As New List(Of String)
        strSQL = "select locationid from lib_colocation where collectionid='" & Replace(collectionid, "'", "''") & "'"
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim dbError As String = db.GetError
            If dbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbNewLine & _
                                dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        For Each row As DataRow In dt.Rows
            locs.Add(row.Item("locationid").ToString)
        Next

        '----------------------------
        'แสดงสถาณที่ใช้ทั้งหมด
        '----------------------------
        strSQL = "select locationid, locationinitial, nvl(locationnamethai, locationnameeng) locationname "
        ' Only locations whose status is not 0 are listed, sorted by initial, and the Thai name is
        ' used when present, with the English name otherwise.
        strSQL &= "from lib_location where locationstatus<>0 order by locationinitial"
        dt = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim dbError As String = db.GetError
            If dbError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "2") & vbNewLine & _
                                dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Clearing first means calling this again leaves no duplicate rows.
        dgvLocation.Rows.Clear()
        For Each row As DataRow In dt.Rows
            dgvLocation.Rows.Add(1)
            Dim dgvr As DataGridViewRow = dgvLocation.Rows(dgvLocation.Rows.Count - 1)
            dgvr.Cells("ColChk").Value = locs.Contains(row.Item("locationid").ToString)
            ' The displayed text joins the initial and the name, so initial "A" with name "Main"
            ' shows "A - Main", while ColID keeps the raw id that saving reads back.
            dgvr.Cells("ColName").Value = String.Concat(row.Item("locationinitial").ToString, " - ", row.Item("locationname").ToString)
            dgvr.Cells("ColID").Value = row.Item("locationid").ToString
        Next
    End Sub

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click

        ' Commits a pending checkbox edit, so a box ticked just before clicking OK is counted.
        dgvLocation.EndEdit()

        'รวบรวมสถาณที่เลือกใช้
        Dim locs As New List(Of String)
        For Each dgvr As DataGridViewRow In dgvLocation.Rows
            If CBool(dgvr.Cells("ColChk").Value) = True Then
                locs.Add(dgvr.Cells("ColID").Value.ToString)
            End If
        Next

        'บันทึกข้อมูล
        If saveCollection(txtCode.Text.Trim, txtInit.Text.Trim, txtName.Text.Trim, CInt(nudPrice.Value), CInt(nudFee.Value), locs.ToArray) = True Then
            ' Setting DialogResult closes the modal form with OK, and on failure the form stays
            ' open with its values so the user can correct them.
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving anything, because all database writes happen only in
        ' saveCollection.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
