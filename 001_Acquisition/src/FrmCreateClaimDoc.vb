' Creates a claim document for one purchase order and vendor, records it in the database and then
' shows it. The constructor stores the order, vendor and type, takes a new claim ID, binds the
' vendor combo and loads the order's items into the grid. On save, the ticked rows' acqbibid
' values are collected into List and looked up in the stored Rdt. Each one is expanded into its
' acqitemid values in ACQITEMList. Insert_Claim then writes the header, the item rows and the
' order flag in one Oracle transaction. Finally the claim report is shown and its print status is
' written back.
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Member
Imports Oracle.ManagedDataAccess.Client

Public Class FrmCreateClaimDoc
    Inherits BelsaVik._inheritForm

#Region "Variable"
    ''' <summary>
    ''' Second part of every error code shown here; the third part names the method, so
    ''' Load_Resource reports "06.formId.1.1".
    ''' </summary>
    Dim formId As Integer = GlobalVar._FrmCreateClaimDoc
    Dim objResource As New Resource
    Dim objClass As New AcqClass
    Dim objVendor As New Vendor
    Dim objDocClass As New AcqDocumentClass
    Dim strSQL As String = ""
    Dim _ORDERID As String = ""
    ''' <summary>
    ''' Holds the acqbibid strings of the ticked rows, rebuilt on each Select_ACQBIBIDList call; an
    ''' empty list stops the save.
    ''' </summary>
    Dim List As New ArrayList
    ''' <summary>
    ''' Holds acqitemid strings, reset on each save; each entry becomes one LIB_ACQCLAIMITEM row.
    ''' </summary>
    Dim ACQITEMList As New ArrayList
    Dim ACQBIBList As String = ""
    ''' <summary>
    ''' Keeps the loaded items so btnSave_Click can search them by acqbibid; the methods that
    ''' declare a local Rdt must write Me.Rdt to reach this one.
    ''' </summary>
    Dim Rdt As New DataTable

    Dim _VDID As String = ""
    Dim acqtypeList As String = ""

#End Region

#Region "Function"
    Public Sub New(ByVal orderid As String, ByVal vdid As String, ByVal claimdate As String, ByVal type As String)
        InitializeComponent()
        _ORDERID = orderid
        _VDID = vdid
        acqtypeList = type

        ' The claim ID is fixed once per form and reused by the header row, the item rows, the
        ' report and the print flag update.
        txtClaimID.Text = objResource.Gen_CLAIMID
        lblReceiveDate.Text = claimdate

        ' The combo must be bound before SelectValue can pick the given vendor over the "0"
        ' default that Load_Vendor sets.
        Call Load_Vendor()
        SelectValue(cmbVendor, vdid)
        Call Load_Resource()
    End Sub

    Private Sub Load_Resource()
        Try
            Dim totalrecord As Integer = 0
            Dim i As Integer

            Rdt = objResource.QueryAcqitemByPODocClaim(_ORDERID, acqtypeList, "")
            ' With no rows the heading shows 0 and the grid is emptied, so a later save finds
            ' nothing ticked.
            If Rdt Is Nothing OrElse Rdt.Rows.Count = 0 Then
                totalrecord = 0
                grbResource.Text = getMessage("รายการทรัพยากรในใบทวง ({0})", totalrecord)
                dgvSuggestion.Rows.Clear()
                Exit Sub
            End If

            totalrecord = Rdt.Rows.Count
            grbResource.Text = getMessage("รายการทรัพยากรในใบทวง ({0})", totalrecord)

            dgvSuggestion.Rows.Clear()
            With Rdt
                For i = 0 To totalrecord - 1
                    ' A blank netprice is replaced by price inside Rdt itself, so a price of 1250
                    ' shows as "1,250.00".
                    If .Rows(i)("netprice").ToString = "" Then .Rows(i)("netprice") = .Rows(i)("price")

                    ' Values must follow the grid's column order; the unticked flag and acqbibid
                    ' land in ColCheck and Colacqbibid, which Select_ACQBIBIDList reads.
                    dgvSuggestion.Rows.Add(CStr(False), _
                                           (i + 1).ToString, _
                                           .Rows(i)("acqbibid").ToString, _
                                           .Rows(i)("itemTitle").ToString, _
                                           .Rows(i)("isbn").ToString, _
                                           .Rows(i)("vdname").ToString, _
                                           .Rows(i)("year").ToString, _
                                           .Rows(i)("edition").ToString, _
                                           CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"), _
                                           .Rows(i)("qty").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_Vendor()
        Try
            Dim Rdt As New DataTable
            Dim db As New DbExecute

            ' Empty filters are passed, and the returned SQL text is run through GetRows.
            strSQL = objVendor.QueryVendor("", "", "", "")

            Rdt = db.GetRows(strSQL)
            ' With no vendors the combo stays unbound and the constructor's SelectValue has
            ' nothing to match.
            If Rdt Is Nothing OrElse Rdt.Rows.Count = 0 Then Exit Sub

            cmbVendor.DataSource = Rdt
            cmbVendor.DisplayMember = Rdt.Columns("VDNAME").ToString
            cmbVendor.ValueMember = Rdt.Columns("VDID").ToString
            SelectValue(cmbVendor, "0")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' The ticked rows' titles go on the claim.
    ''' </summary>
    Private Sub Select_ACQBIBIDList()
        Dim row As DataGridViewRow
        Dim bibid As String
        List = New ArrayList
        ' Commits a pending checkbox edit so the last click is counted.
        dgvSuggestion.EndEdit()
        For Each row In dgvSuggestion.Rows
            bibid = row.Cells("Colacqbibid").Value.ToString
            If CBool(row.Cells("ColCheck").Value) Then List.Add(bibid)
        Next
        ' Nothing ticked: the cursor is reset and the caller sees List.Count = 0.
        If List.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ACQBIBList = ""
        For Each itm As String In List
            ACQBIBList &= itm.ToString & ","
        Next
        ' Drops the trailing comma, so "12,15," becomes "12,15".
        ACQBIBList = Mid(ACQBIBList, 1, Len(ACQBIBList) - 1)

    End Sub


    Private Function Insert_Claim() As Boolean
        Dim itemid As String
        ' Date (yyyyMMdd) and time come from the server so that claim timestamps follow the server
        ' clock.
        Dim _RunDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim _RunTime As String = objClass.GetServerTime

        Dim db As New DbExecute
        With db
            ' If the connection fails nothing is written and the function returns Boolean's
            ' default, False.
            If .OpenConn(Nothing) Then
                Dim cmd As OracleCommand = .Conn.CreateCommand
                ' All three statements share this transaction, so a failure cannot leave a header
                ' without its items or its order flag.
                Dim trans As OracleTransaction = .Conn.BeginTransaction
                cmd.Transaction = trans

                Try

                    strSQL = "INSERT INTO LIB_ACQCLAIMDOC(CLAIMID,CLAIMCREATEDATE,CLAIMCREATETIME"
                    strSQL &= ",CLAIMSTATUS,PRINTFLAG,SENDMAILFLAG,CREATEOFFICER,VDID,ORDERID)"
                    strSQL &= " VALUES("
                    strSQL &= ":CLAIMID"
                    strSQL &= " ,:CLAIMCREATEDATE"
                    strSQL &= " ,:CLAIMCREATETIME"
                    ' CLAIMSTATUS, PRINTFLAG and SENDMAILFLAG start at 0; PRINTFLAG is updated
                    ' after the report dialog.
                    strSQL &= " ,0"
                    strSQL &= " ,0"
                    strSQL &= " ,0"
                    strSQL &= " ,:CREATEOFFICER"
                    strSQL &= " ,:VDID"
                    strSQL &= " ,:ORDERID"
                    strSQL &= ")"
                    cmd.CommandText = strSQL
                    ' The command is reused, so parameters are cleared each time; ODP.NET binds by
                    ' position unless BindByName is set, so they are added in placeholder order.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New OracleParameter("CLAIMID", txtClaimID.Text))
                    cmd.Parameters.Add(New OracleParameter("CLAIMCREATEDATE", _RunDate))
                    cmd.Parameters.Add(New OracleParameter("CLAIMCREATETIME", _RunTime))
                    cmd.Parameters.Add(New OracleParameter("CREATEOFFICER", Users.UserID))
                    cmd.Parameters.Add(New OracleParameter("VDID", _VDID))
                    cmd.Parameters.Add(New OracleParameter("ORDERID", _ORDERID))
                    cmd.ExecuteNonQuery()


                    For Each itemid In ACQITEMList
                        strSQL = "INSERT INTO LIB_ACQCLAIMITEM(CLAIMID,ACQITEMID)"
                        strSQL &= " Values("
                        strSQL &= ":CLAIMID"
                        strSQL &= ",:ACQITEMID"
                        strSQL &= ")"
                        cmd.CommandText = strSQL
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OracleParameter("CLAIMID", txtClaimID.Text))
                        cmd.Parameters.Add(New OracleParameter("ACQITEMID", itemid.ToString))
                        cmd.ExecuteNonQuery()
                    Next

                    ' The order is marked claimed, so it leaves the overdue list (QueryClaim keeps
                    ' orders whose claimflag is null).
                    strSQL = "UPDATE LIB_ACQORDER SET CLAIMFLAG=1 WHERE ORDERID=:ORDERID"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New OracleParameter("ORDERID", _ORDERID))
                    cmd.ExecuteNonQuery()

                    trans.Commit()
                    .CloseConn(Nothing)
                    Return True
                Catch ex As Exception
                    ' Undoes any partial inserts before reporting code 3 and returning False.
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Finally
                    .CloseConn(Nothing)
                End Try
            End If
        End With

    End Function

#End Region

#Region "Event"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call Select_ACQBIBIDList()
        If List.Count = 0 Then Exit Sub

        ' Any answer other than Yes cancels the save.
        If MessageBox.Show(getMessage("ยืนยันการออกใบทวงหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim Rdt As New DataTable
        Dim itemno As String
        Dim bibValue As Object
        Dim selectCriteria As String
        Dim selectRows() As DataRow
        Dim RecCount As Integer

        Dim itemList As String = ""

        ACQITEMList = New ArrayList
        For Each bibValue In List
            Rdt = New DataTable
            ' Searches the form's stored Rdt; the local Rdt declared above is reused for each item
            ' query.
            selectCriteria = "acqbibid = " & bibValue.ToString
            selectRows = Me.Rdt.Select(selectCriteria)
            ' One bib can yield several items; two ticked bibs with 3 and 1 items give 4 claim
            ' item rows.
            Rdt = objResource.QueryAcqItemIDFromAcqBibID("601", selectRows(0)("acqbibid").ToString, "", "", "")

            For RecCount = 0 To Rdt.Rows.Count - 1
                ACQITEMList.Add(Rdt.Rows(RecCount)("acqitemid").ToString)
            Next
        Next

        ' Without items no claim is written.
        If ACQITEMList.Count = 0 Then Exit Sub
        itemList = ""
        For Each itemno In ACQITEMList
            itemList &= itemno.ToString & ","
        Next
        itemList = Mid(itemList, 1, Len(itemList) - 1)

        If Insert_Claim() Then
            ' Blocks a second save, which would insert the same claim ID again.
            btnSave.Enabled = False
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim rptDt As New DataTable
            ' Only culture "en" selects the English template; every other culture gets the Thai
            ' one.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                rptDt = objDocClass.GetDocument("claim", "claim-EN", True, txtClaimID.Text, "", 0, "", acqSort.Defaultvalue)
            Else
                rptDt = objDocClass.GetDocument("claim", "claim-TH", True, txtClaimID.Text, "", 0, "", acqSort.Defaultvalue)
            End If
            Dim FrmRpt As New FrmShowDocument(rptDt, FrmShowDocument.Doc.claim)
            If FrmRpt.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' The print status reported by the report form is stored in PRINTFLAG.
                    strSQL = "update lib_acqclaimdoc set printflag=" & FrmRpt._PrintStatus & ""
                    strSQL &= " where claimid='" & txtClaimID.Text.Replace("'", "''") & "'"
                    Dim db As New DbExecute
                    db.Execute(strSQL)
                    ' The form closes either way: OK when the update reports no error, otherwise
                    ' Retry.
                    If db.GetError = "" Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.Retry
                        Me.Close()
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
            ' Runs whatever the dialog result, after the claim has been saved.
            FrmRpt.Dispose()
        End If

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing reports Retry, the same result the caller gets when the print flag update fails.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
#End Region
End Class
