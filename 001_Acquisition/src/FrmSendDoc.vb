' A dialog that records whether a document was sent, for either a "cmp" or a "thk" document, and
' moves the linked purchase items to a new process step. The caller passes the resource rows to
' list, the document id and the type string. Saving checks the inputs and then runs the routine
' for that type. Each routine stamps the document row and updates the items in one Oracle
' transaction. The dialog result tells the caller what happened: OK after a successful save, Retry
' after Cancel.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik
Imports BelsaVik.Database.Query
Imports BelsaVik.Dates

Public Class FrmSendDoc
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Used as the second part of the dotted error codes that the failure message boxes show.
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmSendDoc
    ''' <summary>
    ''' Shared by both routines and overwritten at each step, so it only ever holds the statement
    ''' currently being built.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Holds "cmp" or "thk" and picks the routine on save; any other value makes Save do nothing.
    ''' </summary>
    Dim _type As String = ""
    ''' <summary>
    ''' dt must have the columns sgid, itemTitle, sgisbn, publisher, sgyear, sgedition and
    ''' sgquantity. When dt is empty, the grid and txtCmpid keep their designer values and docid is
    ''' ignored.
    ''' </summary>
    Sub New(ByVal dt As DataTable, ByVal docid As String, ByVal type As String)


        InitializeComponent()
        Me.txtDocNo.Select()
        Me._type = type
        ' Add any initialization after the InitializeComponent() call.

        If dt.Rows.Count > 0 Then
            dgvQuotationResource.Rows.Clear()
            For i = 0 To dt.Rows.Count - 1
                ' The first grid cell is a 1-based row counter, so the third row shows "3".
                dgvQuotationResource.Rows.Add({(i + 1).ToString, dt.Rows(i)("sgid").ToString, dt.Rows(i)("itemTitle").ToString, dt.Rows(i)("sgisbn").ToString, dt.Rows(i)("publisher").ToString, dt.Rows(i)("sgyear").ToString, dt.Rows(i)("sgedition").ToString, dt.Rows(i)("sgquantity").ToString})

            Next

            Me.txtCmpid.Text = docid



        End If

    End Sub

    ''' <summary>
    ''' Returns True only after the commit. It returns False after a rollback, and also when
    ''' OpenConn fails, since the function then ends without a Return.
    ''' </summary>
    Private Function Send_CPM() As Boolean

        Dim datenow As String = DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim objDB = New DbExecute()
        If objDB.OpenConn() Then
            Dim oCmd As OracleCommand = objDB.Conn.CreateCommand
            Dim tx As OracleTransaction = objDB.Conn.BeginTransaction
            oCmd.Transaction = tx
            Try

                strSQL = "update lib_acqcmpdoc set "
                strSQL &= " senddate = '" & datenow & "'"
                ' Only the document number is bound as a parameter; the date and id are joined
                ' into the text.
                strSQL &= ",senddocno = :senddocno"


                ' If neither option is checked, sendflag is left as it was.
                If Me.rdbSend.Checked = True Then
                    strSQL &= ",sendflag = 1"
                End If
                If Me.rdbNoSend.Checked = True Then
                    strSQL &= ",sendflag=2"
                End If

                ' CLng throws on a non-numeric id, which lands in the Catch and rolls back.
                strSQL &= " where cmpid = " & CLng(Me.txtCmpid.Text)


                oCmd.CommandText = strSQL
                oCmd.Parameters.Add("senddocno", OracleDbType.Varchar2).Value = Me.txtDocNo.Text

                oCmd.ExecuteNonQuery()
                ' The parameter is cleared because the same command object is reused below for
                ' statements without parameters.
                oCmd.Parameters.Clear()

                ' Links the document's items to resources by acqitemid = sgid, then uses history
                ' rows of CRTYPEID 8 to reach the purchase item that was created from each sgid.
                strSQL = "select i.acqitemid from lib_acqcmpitem ci,lib_acqcmpdoc c,lib_acqitem i,lib_acqcreatehistory h,lib_acqcmpresource r"
                strSQL &= " where ci.acqitemid=r.sgid and ci.cmpid=c.cmpid"
                strSQL &= " and h.acqitemid=i.acqitemid and h.sgid=r.sgid"
                strSQL &= " and h.CRTYPEID=8"
                strSQL &= " and c.cmpid=" & CLng(Me.txtCmpid.Text)

                Dim dtCMP As New DataTable

                Dim daCMP As New OracleDataAdapter(strSQL, objDB.Conn)
                daCMP.Fill(dtCMP)

                ' An empty result skips the item updates, but the document update is still
                ' committed.
                If dtCMP Is Nothing OrElse dtCMP.Rows.Count = 0 Then
                Else
                    For j = 0 To dtCMP.Rows.Count - 1

                        ' Every linked item gets 505, whatever the chosen send option.
                        strSQL = "update lib_acqitem set processid=505"
                        strSQL &= " where acqitemid = " & CLng(dtCMP.Rows(j)("acqitemid"))

                        oCmd.CommandText = strSQL

                        oCmd.ExecuteNonQuery()

                    Next

                End If


                tx.Commit()

                objDB.CloseConn()

                Return True

            Catch ex As Exception
                tx.Rollback()

                ' Error code 06.formID.1.1 marks a failure in this routine; Send_THK uses 2.1.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + ControlChars.NewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                objDB.CloseConn()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Follows the same transaction pattern as Send_CPM on the thk tables, but the new process id
    ''' depends on the chosen option.
    ''' </summary>
    Private Function Send_THK() As Boolean


        Dim datenow As String = DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim objDB = New DbExecute()
        If objDB.OpenConn() Then
            Dim oCmd As OracleCommand = objDB.Conn.CreateCommand
            Dim tx As OracleTransaction = objDB.Conn.BeginTransaction
            oCmd.Transaction = tx
            Try
                strSQL = "update lib_acqthkdoc set "
                strSQL &= " senddate = '" & DateTime.GetServerDateTime("yyyyMMdd", True) & "'"
                strSQL &= ",senddocno = :senddocno"


                If Me.rdbSend.Checked = True Then
                    strSQL &= ",sendflag = 1"
                End If
                If Me.rdbNoSend.Checked = True Then
                    strSQL &= ",sendflag=2"
                End If

                strSQL &= " where thkid = " & CLng(Me.txtCmpid.Text)

                oCmd.CommandText = strSQL
                oCmd.Parameters.Add("senddocno", OracleDbType.Varchar2).Value = Me.txtDocNo.Text

                oCmd.ExecuteNonQuery()
                oCmd.Parameters.Clear()

                'ถ้า Process ID=การจัดหา และ การจัดหา ให้ Update Process หลัง = 503 ลงข้อมูลจัดหา
                ' The letter's items hold the gifts' sgid; their purchase items are found through
                ' the gift history (type 8), as Send_CPM finds them.
                strSQL = "select i.acqitemid from lib_acqthkitem ci,lib_acqthkdoc c,lib_acqitem i,lib_acqcreatehistory h"
                strSQL &= " where ci.acqitemid=h.sgid and h.acqitemid=i.acqitemid and h.CRTYPEID=8 and ci.thkid=c.thkid"
                strSQL &= " and c.thkid=" & CLng(Me.txtCmpid.Text)
                ' This reads the sendflag written earlier in the same transaction, matching the
                ' option that was chosen.
                strSQL &= " and c.sendflag=" & If(Me.rdbNoSend.Checked, 2, 1)

                Dim dtTHK As New DataTable

                Dim daTHK As New OracleDataAdapter(strSQL, objDB.Conn)
                daTHK.Fill(dtTHK)

                ' No send sets 506. Any other case sets 503 with itemstatus 15. If neither option
                ' is checked, sendflag was not written, so the filter above matches only documents
                ' already holding flag 1.
                If Me.rdbNoSend.Checked = True Then

                    For j = 0 To dtTHK.Rows.Count - 1

                        strSQL = "update lib_acqitem set processid=506 "
                        strSQL &= " where acqitemid = " & CLng(dtTHK.Rows(j)("acqitemid"))

                        oCmd.CommandText = strSQL

                        oCmd.ExecuteNonQuery()

                    Next


                Else

                    For j = 0 To dtTHK.Rows.Count - 1

                        strSQL = "update lib_acqitem set processid=503 , itemstatus=15"
                        strSQL &= " where acqitemid = " & CLng(dtTHK.Rows(j)("acqitemid"))

                        oCmd.CommandText = strSQL

                        oCmd.ExecuteNonQuery()

                    Next

                End If
                ' Both updates commit together, or the Catch undoes both.
                tx.Commit()

                objDB.CloseConn()

                Return True

            Catch ex As Exception
                tx.Rollback()

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + ControlChars.NewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                objDB.CloseConn()
            End Try
        Else
        End If


    End Function


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Retry lets the caller tell a cancel apart from a saved result (OK).
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the inputs in order: the document number is required first, then the date.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click

        If Me.txtDocNo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่หนังสือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtDocNo.Select()
            Exit Sub
        End If

        ' Both dates are compared as yyyyMMdd integers, so numeric order matches calendar order.
        ' The picked date is only checked here; the routines store the server date.
        If CInt(Format(Me.DateTimePicker1.Value, "yyyyMMdd").ToString) > CInt(DateTime.GetServerDateTime("yyyyMMdd", True)) Then
            MessageBox.Show(getMessage("เลือกวันที่ส่งออกหนังสือต้องไม่เกินวันที่ปัจจุบัน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DateTimePicker1.Select()
            Exit Sub
        End If

        ' An exception that escapes a routine is swallowed here without any message.
        Try

            Select Case _type
                Case "cmp"
                    ' On failure the routine has already shown its own warning, and the dialog
                    ' stays open so the user can retry.
                    If Send_CPM() = True Then

                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK

                        Me.Close()
                    End If


                Case "thk"
                    If Send_THK() = True Then

                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK

                        Me.Close()
                    End If

            End Select


        Catch ex As Exception


        End Try


    End Sub

End Class
