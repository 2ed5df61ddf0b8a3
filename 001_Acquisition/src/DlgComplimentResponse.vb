' Records the response to a request identified by a single ID. The constructor fills the grid from
' a resource table and keeps the ID. Save validates the grid and asks for confirmation, then calls
' Insert_Response. Insert_Response uploads an optional attachment, writes each grid row in its own
' transaction, and finally updates the request document. The dialog closes with OK after a
' successful save; a failed save or Cancel reports Retry.
Imports BelsaVik
Public Class DlgComplimentResponse
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Appears as the second part of the error codes shown in warning boxes, such as
    ''' "06.&lt;formID&gt;.1.2".
    ''' </summary>
    Private formID As Integer = GlobalVar._DlgComplimentResponse
#Region "Class Scope"
    'Class  
    Private objClass As New AcqClass
    Private objResource As New Resource
    Private objCompliment As New Compliment
    Private objItem As New AcqMgnItem


    Private strSQL As String = ""


    ''' <summary>
    ''' Set once in the constructor. It is the key for every insert and update, and it also becomes
    ''' the base name of the uploaded attachment.
    ''' </summary>
    Private _CMPID As String

    ''' <summary>
    ''' Expects rdt to have the columns sgid, itemTitle and sgquantity. Each row gets a 1-based
    ''' number, and both quantity cells start at sgquantity, so the user only edits what differs.
    ''' For example, two resource rows become grid rows "1" and "2" with an empty comment cell.
    ''' </summary>
    Public Sub New(ByVal cmpid As String, ByVal rdt As DataTable)
        Me.InitializeComponent()
        Me.ResourceDT = rdt
        If rdt Is Nothing OrElse rdt.Rows.Count = 0 Then
            dgvCMP.Rows.Clear()
        Else
            dgvCMP.Rows.Clear()
            For ii = 0 To rdt.Rows.Count - 1
                dgvCMP.Rows.Add((ii + 1).ToString, rdt.Rows(ii).Item("sgid").ToString, rdt.Rows(ii).Item("itemTitle").ToString, rdt.Rows(ii).Item("sgquantity").ToString, rdt.Rows(ii).Item("sgquantity").ToString, "")
            Next
        End If

        Me._CMPID = cmpid

        Me.txtCMPID.Text = Me._CMPID
        ' Focus starts on the response number because save refuses to continue while it is empty.
        Me.txtCMPNo.Select()

    End Sub

    ''' <summary>
    ''' Assigned only when the chosen attachment exists on disk. Its Extension is read for both the
    ''' upload name and the document's filepath.
    ''' </summary>
    Private fi As System.IO.FileInfo

    Private ResourceDT As New DataTable
    ''' <summary>
    ''' Returns False, after a "06.&lt;formID&gt;.1.1" warning, only when an exception reaches the
    ''' outer Try. A failure inside one row's transaction is rolled back and reported, the loop
    ''' moves on, and the method can still return True.
    ''' </summary>
    Private Function Insert_Response() As Boolean
        Dim db As New Database.DbExecute
        ' Date (yyyyMMdd) and time are read from the server once, so every row saved in this call
        ' shares the same timestamp.
        Dim nowDT As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim nowTime As String = objClass.GetServerTime

        Dim cntcnt As Integer = -1
        '------save file attach dialogue----
        Try

            If txtPath.Text <> "" Then
                Dim frdt As New DataTable
                ' Only the first row of this table is used, for the credentials (picusername,
                ' picpassword) and the base URL (Full).
                frdt = objClass.loadFtpPath
                Dim pathDlgOpen As String = txtPath.Text
                If pathDlgOpen.Trim <> "" Then
                    If System.IO.File.Exists(pathDlgOpen.Trim()) Then
                        fi = New System.IO.FileInfo(pathDlgOpen)
                        Dim file As System.Net.WebClient = New System.Net.WebClient()
                        file.Credentials = New System.Net.NetworkCredential(frdt.Rows(0).Item("picusername").ToString, frdt.Rows(0).Item("picpassword").ToString)
                        ' The remote name is the ID plus the local extension. For example, ID
                        ' "C001" and file "scan.pdf" give "<Full>/compliment/C001.pdf". An upload
                        ' error jumps to the outer Catch before any row is written.
                        file.UploadFile(frdt.Rows(0).Item("Full").ToString & "/compliment/" & Me._CMPID & fi.Extension, pathDlgOpen)
                    End If
                End If

            End If
            ' Each grid row opens its own connection and transaction. Rows committed earlier stay
            ' saved if a later row fails.
            For Each row As DataGridViewRow In dgvCMP.Rows
                Dim dt As New DataTable
                Dim idArray As New ArrayList
                Dim qty As Integer
                Dim recpqty As Integer
                Dim cntNo As Integer = 0
                Dim i As Integer = 0


                ' CInt is safe here only because btnSave_Click has already checked that the
                ' received quantity is numeric and does not exceed the requested quantity.
                qty = CInt(row.Cells("Colqty").Value.ToString)
                recpqty = CInt(row.Cells("Colacpqty").Value.ToString)
                Dim acqbibid As String = row.Cells("Colacqbibid").Value.ToString
                Dim reccomment As String = ""
                ' When the connection cannot be opened, the row is skipped without a message.
                If db.OpenConn(Nothing) Then
                    Dim Cmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                    Cmd.BindByName = True
                    Dim tx As Oracle.ManagedDataAccess.Client.OracleTransaction
                    tx = db.Conn.BeginTransaction
                    Cmd.Transaction = tx
                    Try
                        'insert reponse
                        If recpqty <> 0 Then
                            ' A row whose received quantity is 0 gets no insert, no update and no
                            ' item changes; its transaction commits nothing. The date, time and
                            ' quantities are concatenated into the SQL text, while the other
                            ' values are bound by name.
                            strSQL = "insert into LIB_ACQRECCOMPLEMENT(OFFICERID,CMPID,ACQITEMID,RECDATE,RECTIME,RECFLAG,RECCOMMENT,RECNO,REQQTY,RECPQTY)"
                            strSQL &= " values(:officerid"
                            strSQL &= ",:cmpid"
                            strSQL &= ",:acqbibid"
                            strSQL &= ",'" & nowDT & "'"
                            strSQL &= ",'" & nowTime & "'"
                            strSQL &= ",1"
                            strSQL &= ",:reccomment"
                            strSQL &= ",:recno"
                            strSQL &= "," & qty
                            strSQL &= "," & recpqty
                            strSQL &= ")"
                            Cmd.CommandText = strSQL
                            ' BindByName is set, so the parameters match the :names in the SQL and
                            ' their order does not matter.
                            Cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("officerid", (Member.Users.UserID & "")))
                            Cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("cmpid", Me._CMPID))
                            Cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("acqbibid", acqbibid))
                            Cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("reccomment", row.Cells("ColComment").Value.ToString))
                            Cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("recno", txtCMPNo.Text))
                            Cmd.ExecuteNonQuery()
                            ' The same command object is reused for the next statements. Clearing
                            ' prevents earlier parameters from being bound again.
                            Cmd.Parameters.Clear()

                            'upate lib_acqcmpresource
                            strSQL = "update lib_acqcmpresource set recpqty=" & recpqty & "" & " where sgid=:acqbibid"
                            ' Stores the received quantity on the resource row for this sgid,
                            ' overwriting any earlier value.
                            Cmd.CommandText = strSQL
                            Cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("acqbibid", acqbibid))
                            Cmd.ExecuteNonQuery()
                            Cmd.Parameters.Clear()

                            ' Selects the items of this row's title in this request that have history
                            ' type 8, and only while the document's sendflag is 1.
                            strSQL = "select i.acqitemid from lib_acqcmpitem ci,lib_acqcmpdoc c,lib_acqitem i,lib_acqcreatehistory h,lib_acqcmpresource r"
                            strSQL &= " where ci.acqitemid=r.sgid and ci.cmpid=c.cmpid"
                            strSQL &= " and h.acqitemid=i.acqitemid and h.sgid=r.sgid"
                            strSQL &= " and h.CRTYPEID=8"
                            strSQL &= " and c.cmpid=:cmpid"
                            strSQL &= " and c.sendflag=1"
                            strSQL &= " and r.sgid=:acqbibid"

                            ' The adapter runs on the same connection, but through its own command
                            ' rather than Cmd.
                            Dim rdt As New DataTable
                            Dim dad5 As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, db.Conn)
                            dad5.SelectCommand.BindByName = True
                            dad5.SelectCommand.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("cmpid", txtCMPID.Text))
                            dad5.SelectCommand.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("acqbibid", acqbibid))
                            dad5.Fill(rdt)
                            If rdt Is Nothing OrElse rdt.Rows.Count = 0 Then

                            Else
                                ' The first recpqty items, in the order the query returns them,
                                ' get PROCESSID 503 and ITEMSTATUS 15; the rest get only PROCESSID
                                ' 504. For example, with recpqty 2 and three items, items 1 and 2
                                ' become 503/15 and item 3 becomes 504.
                                For ibib = 0 To rdt.Rows.Count - 1
                                    If recpqty <> 0 Then

                                        If cntNo < recpqty Then
                                            strSQL = "update lib_acqitem set"
                                            strSQL &= " PROCESSID=503"
                                            strSQL &= ",ITEMSTATUS=15"
                                            strSQL &= " where acqitemid=:acqitemid"
                                            Cmd.CommandText = strSQL
                                            Cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("acqitemid", rdt.Rows(ibib).Item("acqitemid").ToString))
                                            Cmd.ExecuteNonQuery()
                                            Cmd.Parameters.Clear()

                                        Else
                                            strSQL = "update lib_acqitem set"
                                            strSQL &= " PROCESSID=504"
                                            strSQL &= " where acqitemid=:acqitemid"
                                            Cmd.CommandText = strSQL
                                            Cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("acqitemid", rdt.Rows(ibib).Item("acqitemid").ToString))
                                            Cmd.ExecuteNonQuery()
                                            Cmd.Parameters.Clear()
                                        End If
                                    End If

                                    cntNo += 1
                                Next
                            End If


                        End If

                        ' Commits the insert, the resource update and all item updates for this
                        ' row together.
                        tx.Commit()
                        db.CloseConn(Nothing)
                    Catch ex As Exception
                        ' Undoes only this row's statements and shows the warning code
                        ' "06.<formID>.1.2". The loop then continues with the next grid row.
                        tx.Rollback()
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 2) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Finally
                        db.CloseConn(Nothing)

                    End Try
                End If

            Next

            ' Runs after all rows, whatever their individual outcome. It sets sendflag to 3 and,
            ' when a path was entered, sets filepath to the same name used for the upload.
            strSQL = "update lib_acqcmpdoc set sendflag=3"
            If txtPath.Text <> "" Then
                'upate filename
                strSQL &= ",filepath=:filepath"
            End If
            strSQL &= " where cmpid=:cmpid"
            ' This update uses a fresh connection with no explicit transaction.
            If db.OpenConn(Nothing) Then
                Try
                    Dim docCmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                    docCmd.BindByName = True
                    docCmd.CommandText = strSQL
                    If txtPath.Text <> "" Then
                        docCmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("filepath", Me._CMPID & fi.Extension))
                    End If
                    docCmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("cmpid", Me._CMPID))
                    docCmd.ExecuteNonQuery()
                Finally
                    db.CloseConn(Nothing)
                End Try
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function

#End Region

    ''' <summary>
    ''' The checks run in order: response number, then for each row a numeric received quantity, a
    ''' non-empty value, and received not above requested. The first failure shows a warning naming
    ''' the row's number and stops. For example, row 3 with requested 5 and received 7 is rejected.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtCMPNo.TextLength = 0 Then
            MessageBox.Show(Me.getMessage("โปรดระบุเลขที่หนังสือตอบรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtCMPNo.Select()
            Exit Sub
        End If
        For i = 0 To dgvCMP.RowCount - 1
            If Not IsNumeric(dgvCMP.Rows(i).Cells("Colacpqty").Value.ToString) Then
                MessageBox.Show(Me.getMessage("รายการที่ {0} โปรดระบุจำนวนเป็นตัวเลข", dgvCMP.Rows(i).Cells("colNumber").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If dgvCMP.Rows(i).Cells("Colacpqty").Value.ToString = "" Then
                MessageBox.Show(Me.getMessage("รายการที่ {0} โปรดระบุจำนวนที่ได้รับ", dgvCMP.Rows(i).Cells("colNumber").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If CInt(dgvCMP.Rows(i).Cells("Colacpqty").Value.ToString) > CInt(dgvCMP.Rows(i).Cells("Colqty").Value.ToString) Then
                MessageBox.Show(Me.getMessage("รายการที่ {0} จำนวนที่ได้รับมากกว่าจำนวนที่ขออภินันทนาการ", dgvCMP.Rows(i).Cells("colNumber").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        Next

        ' The confirmation defaults to No (Button2), so pressing Enter does not save.
        If MessageBox.Show(Me.getMessage("ยืนยันการบันทึกผลการตอบรับหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            If Insert_Response() Then
                MessageBox.Show(Me.getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' OK tells the caller the response was stored.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' The caller sees Retry when the save failed.
                Me.DialogResult = System.Windows.Forms.DialogResult.Retry
            End If
        End If
    End Sub

    Private Sub dgvCMP_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCMP.CellClick

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the path is kept here; the upload happens when the response is saved.
            txtPath.Text = dlgOpen.FileName
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel reports Retry, the same result a failed save gives.
        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

End Class
