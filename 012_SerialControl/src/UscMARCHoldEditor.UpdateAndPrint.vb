' Saves and prints a serial MARC holding edited in a worksheet grid, and adds repeated tags to
' that grid. UpdateHold uses one Oracle transaction: it checks for a duplicate location, updates
' the holding row, then replaces its whole tag list with the grid rows. After the commit it
' records history, saves pattern tags, and swaps the parent form's second tab to a check-in card
' in view mode. RepeateTag appends verified rows whose line number comes from the grid's row
' count, and UpdateHold writes that number back unchanged.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database

Partial Public Class UscMARCHoldEditor
    Inherits System.Windows.Forms.UserControl
    Implements itfMarcHoldEditor

    Private Sub UpdateHold()

        Dim res As Boolean = True
        Dim errmsg, msg As String
        Dim tagid As String

        Dim vdid, loc As String

        errmsg = ""
        ' Commits any cell still being edited, so its value is in the grid before the rows are
        ' read.
        dgvHoldsWorkSheet.EndEdit()

        pgbProcess.Visible = True
        ' The bar is sized to the grid's row count and stepped once for every row, including rows
        ' that are skipped.
        pgbProcess.Maximum = dgvHoldsWorkSheet.Rows.Count
        pgbProcess.Value = 1

        Dim lineno As Integer = 1

        pgbProcess.Value = 1
        ' With no vendor listed (an acquisition record without a subscription row) the stored vendor is kept.
        vdid = If(cmbVendor.SelectedValue Is Nothing, New DbExecute().GetResult("select vdid from lib_srlmarcholding where holdingid=:holdingid", New SQLParam(":holdingid", _holdingID)), cmbVendor.SelectedValue.ToString)
        loc = cmbLocation.SelectedValue.ToString
        With New DbExecute
            If Not .OpenConn Then Return

            '//===Start new transaction
            Dim cm As Oracle.ManagedDataAccess.Client.OracleCommand = .Conn.CreateCommand()
            cm.BindByName = True
            Dim txcm As Oracle.ManagedDataAccess.Client.OracleTransaction
            txcm = .Conn.BeginTransaction()
            cm.Transaction = txcm
            Dim committed As Boolean = False

            Try
                ' The duplicate check only runs when location editing is enabled and the chosen
                ' location differs from the stored one.
                If cmbLocation.Enabled Then
                    cm.CommandText = "select locationid from lib_srlmarcholding where holdingid=:holdingid"
                    cm.Parameters.Clear()
                    cm.Parameters.Add(New OracleParameter("holdingid", _holdingID))
                    If Not Convert.ToString(cm.ExecuteScalar) = loc Then
                        ' Counts the bib's holdings at the target location whose sixth leader
                        ' character is not 'd'. For example, if one such holding already exists,
                        ' the count is 1 and the save is rolled back before anything is written.
                        strSQL = "select count(locationid) from lib_srlmarcholding "
                        strSQL &= "where bibid=:bibid and locationid=:locationid and substr(leader,6,1)<>'d'"
                        cm.CommandText = strSQL
                        cm.Parameters.Clear()
                        cm.Parameters.Add(New OracleParameter("bibid", _bibID))
                        cm.Parameters.Add(New OracleParameter("locationid", loc))
                        If CInt(cm.ExecuteScalar) = 1 Then
                            MessageBox.Show(getMessage("สถานที่จัดเก็บไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                            txcm.Rollback()
                            .CloseConn()
                            Return
                        End If
                    End If
                End If
                strSQL = "update lib_srlmarcholding "
                strSQL &= "set leader=:leader, vdid=:vdid, locationid=:locationid "
                strSQL &= "where holdingid=:holdingid"
                cm.CommandText = strSQL
                cm.Parameters.Clear()
                cm.Parameters.Add(New OracleParameter("leader", txtLeader.Text))
                cm.Parameters.Add(New OracleParameter("vdid", vdid))
                cm.Parameters.Add(New OracleParameter("locationid", loc))
                cm.Parameters.Add(New OracleParameter("holdingid", _holdingID))
                cm.ExecuteNonQuery()

                ' The tag list is rebuilt rather than updated: every stored tag for the holding is
                ' deleted, and each grid row with non-empty Data is inserted again, so rows with
                ' empty Data are dropped from the table.
                strSQL = "delete from lib_srltaglist where holdingid=:holdingid"
                cm.CommandText = strSQL
                cm.Parameters.Clear()
                cm.Parameters.Add(New OracleParameter("holdingid", _holdingID))
                cm.ExecuteNonQuery()

                For Each row As DataGridViewRow In dgvHoldsWorkSheet.Rows


                    tagid = CType(row.Cells(0).Value, String)
                    If Not CType(row.Cells("Data").Value, String) = "" Then

                        ' An empty indicator cell is written back into the grid as a single space
                        ' before it is bound, so the insert gets a space rather than a null.
                        If row.Cells("I1").Value Is Nothing Then
                            row.Cells(1).Value = " "
                        End If
                        If row.Cells("I2").Value Is Nothing Then
                            row.Cells(2).Value = " "
                        End If
                        strSQL = "insert into lib_srltaglist(holdingid, tagid, indicator1, indicator2, subfield, linenumber) "
                        strSQL &= "values(:holdingid, :tagid, :ind1, :ind2, :subfield, :linenumber)"
                        cm.CommandText = strSQL
                        cm.Parameters.Clear()
                        cm.Parameters.Add(New OracleParameter("holdingid", _holdingID))
                        cm.Parameters.Add(New OracleParameter("tagid", tagid))
                        cm.Parameters.Add(New OracleParameter("ind1", CType(row.Cells("I1").Value, String)))
                        cm.Parameters.Add(New OracleParameter("ind2", CType(row.Cells("I2").Value, String)))
                        ' Fc.Disp2Marc turns the displayed data into the stored subfield form; the
                        ' line number is taken from column 4 as it is, without renumbering.
                        cm.Parameters.Add(New OracleParameter("subfield", Fc.Disp2Marc(tagid, CType(row.Cells("Data").Value, String))))
                        cm.Parameters.Add(New OracleParameter("linenumber", CType(row.Cells(4).Value, String)))
                        cm.ExecuteNonQuery()

                    End If
                    pgbProcess.PerformStep()
                Next

                txcm.Commit()
                ' Setting the flag right after the commit stops the Catch block from rolling back
                ' or closing the connection again if a later step fails.
                committed = True
                .CloseConn()
                isOK = True
                isSave = True
                pgbProcess.Visible = False
                Fc.saveHistory(_holdingID, 13)
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))


                ' After the commit, each 853, 854 or 855 row is passed to Fc.SavePattern with its
                ' displayed Data. An error here is still reported, but the tag list stays saved.
                For Each row As DataGridViewRow In dgvHoldsWorkSheet.Rows
                    Dim tid As String = CType(row.Cells("tagid").Value, String)
                    Select Case tid
                        Case "853", "854", "855"
                            Fc.SavePattern(CType(row.Cells("tagid").Value, String), CType(row.Cells("I1").Value, String), CType(row.Cells("I2").Value, String), CType(row.Cells("Data").Value, String))
                    End Select

                Next
            Catch ex As Exception
                errmsg = ex.Message
                ' Error codes follow "05.<formID>.<step>.<n>"; step 22 belongs to this save and
                ' step 23 to printing.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 22, "1") & vbCrLf & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                If Not committed Then
                    txcm.Rollback()
                    .CloseConn()
                End If
            End Try
            ' These steps run whether or not the save succeeded. They need ParentForm to be a
            ' FrmMainCheckin, or the cast throws.
            _mode = SerialMode.view

            CType(Me.ParentForm, FrmMainCheckin).TabControl1.SelectTab(1)
            CType(Me.ParentForm, FrmMainCheckin).T2.Controls.Clear()

            ' The 853 line number is read back after the save and passed to the new check-in card;
            ' the holding id is joined into the SQL text instead of being bound.
            strSQL = "select linenumber from lib_srltaglist where tagid='853' and holdingid='" & _holdingID & "'"
            Dim lineno853 As String = .GetResult(strSQL)
            errmsg = .GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 22, "2") & vbCrLf & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' The check-in card replaces whatever T2 held, filling the tab in view mode.
            Dim usc As New CheckInCard(_bibID, _holdingID, lineno853, SerialMode.view)
            usc.Dock = DockStyle.Fill

            CType(Me.ParentForm, FrmMainCheckin).T2.Controls.Add(usc)
        End With

    End Sub

    Private Sub print()

        dgvHoldsWorkSheet.ClearSelection()
        Try
            ' The document takes the holding id as its name only when the id differs from that
            ' literal; otherwise PrintDoc keeps its current name.
            If _holdingID <> "h########" Then
                Me.PrintDoc.DocumentName = _holdingID
            End If
            Me.PrintDoc.Print()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 23, "1") & vbCrLf & getMessage("เกิดความผิดพลาดขณะสั่งพิมพ์เอกสาร" & vbCrLf & "เนื่องจาก : " & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
            ' A print failure returns at once, so the grid selection is not cleared a second time.
            Return
        End Try

        dgvHoldsWorkSheet.ClearSelection()

    End Sub

    Private Sub RepeateTag(tagid As String, ind1 As String, ind2 As String, tagData As String, line As String)
        ' Stops silently when verification fails; _verify.Verify is trusted to report the problem
        ' itself.
        If Not _verify.Verify(tagid, ind1, ind2, tagData) Then
            Return
        End If

        ' A tag already in the grid is refused only when it is not repeatable; a tag not yet in
        ' the grid is always added.
        If ContainTag(tagid) AndAlso Not _verify.isRepeatableTag(tagid) Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 24, "1") & vbCrLf & "Tag " & tagid & getMessage(" ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
            Return
        Else
            ' The line number is the row count plus one; for example, with 3 rows the new row gets
            ' "4". UpdateHold later stores this value as linenumber.
            dgvHoldsWorkSheet.Rows.Add(New Object() {tagid, ind1, ind2, tagData, (dgvHoldsWorkSheet.Rows.Count + 1).ToString})
        End If

    End Sub

End Class
