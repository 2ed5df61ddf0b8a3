' Shows a generated list of expected serial check-ins in a grid, lets the user add, edit, delete
' and reorder them, and on confirmation saves the holding settings plus one check-in record per
' grid row to Oracle. The constructor stores the holding data, mode, pattern and frequency type
' and gets a check-in table from SRLGenerateCheck. The Shown handler turns each table row into a
' PreviewItem, and AddRow builds a grid row whose first cell is a label assembled from the
' pattern's subfields. BtnSuccess_Click may delete pending check-ins, then updates
' lib_srlmarcholding and calls Insert2DB, which walks the grid in display order assigning ids,
' order numbers and bind groups. Bind and SetParams share a parameter list that has to be emptied
' before each new command.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPreview
    Inherits _inheritForm

#Region "Generate Data"
    ''' <summary>
    ''' Used only to build the error code that BtnSuccess_Click shows, in the form 05.formID.page.1.
    ''' </summary>
    Private Const formID As Integer = 21
    ''' <summary>
    ''' Prefix that marks a subfield in the pattern; every pattern test looks for this prefix
    ''' followed by one letter.
    ''' </summary>
    Private SubfieldCode As String = Library.LibConfig.SubfieldCode
    Private StrSQL As String
    ''' <summary>
    ''' Used by BtnSuccess_Click; Insert2DB declares its own local Comm and Dr, which hide these
    ''' fields inside that method.
    ''' </summary>
    Private Comm As OracleCommand
    Private Dr As OracleDataReader
    ''' <summary>
    ''' Holding settings given to the constructor; BtnSuccess_Click writes them to
    ''' lib_srlmarcholding and Insert2DB takes the holding id from them.
    ''' </summary>
    Private HoldData As HoldStruct
    ''' <summary>
    ''' Chooses the mode-specific branches: NewHold and Renew act on the first grid row in
    ''' Insert2DB, and ChkGenerate can trigger the delete in BtnSuccess_Click.
    ''' </summary>
    Private Mode As SerialMode
    ''' <summary>
    ''' Pattern string. SubfieldCode followed by a to f switches enumeration levels 1 to 6 on, i to
    ''' l switches chronology levels 1 to 4 on, and subfield w supplies freqid.
    ''' </summary>
    Private Pt As String
    ''' <summary>
    ''' BtnSuccess_Click compares expected dates on the first 4 characters when this is 4, on the
    ''' first 6 when it is 3, and on the whole string otherwise.
    ''' </summary>
    Private FreqType As Integer
    ''' <summary>
    ''' Written into the tagline column of every inserted check-in and passed to Fc.UpTag.
    ''' </summary>
    Private Line As Integer
    ''' <summary>
    ''' When False, the first row of a NewHold is also marked as received in Insert2DB.
    ''' </summary>
    Private isPrecat As Boolean
    Private Fc As New SRLFunction
    ''' <summary>
    ''' Rows from SRLGenerateCheck.GetCheckin, read by column name in the Shown handler to fill the
    ''' grid.
    ''' </summary>
    Private DtChk As DataTable
    ''' <summary>
    ''' Taken from HoldData.Lang and passed to ChangeDisplay and FrmPreviewItm.
    ''' </summary>
    Private Lang As String

#End Region


    ''' <summary>
    ''' Builds one grid row from a PreviewItem. A rowid of -1 appends the row; any other value
    ''' inserts it at that index, which BtnEdt_Click uses to place the edited row above the old one.
    ''' Cells are added by position, so their order (label, expected date, En1 to En6, Ch1 to Ch4)
    ''' has to match the column order of DgvPreview, whose columns are read by name elsewhere.
    ''' </summary>
    Private Sub AddRow(ByVal preitm As PreviewItem, Optional ByVal rowid As Integer = -1)
        Dim DataRow As DataGridViewRow
        Dim DataCell As DataGridViewTextBoxCell
        '--- CheckData
        Dim stdvie As String = ""
        ' Each enumeration subfield present in Pt adds the text from Fc.SplitSubF(Pt, letter, 2),
        ' then the value and a space. With only a and b present and En1 "5", En2 "2", the label is
        ' that a-text + "5 " + that b-text + "2 ", and the trailing space is kept.
        If Pt.IndexOf(SubfieldCode & "a") <> -1 Then stdvie &= Fc.SplitSubF(Pt, "a", 2) & preitm.En1 & " "
        If Pt.IndexOf(SubfieldCode & "b") <> -1 Then stdvie &= Fc.SplitSubF(Pt, "b", 2) & preitm.En2 & " "
        If Pt.IndexOf(SubfieldCode & "c") <> -1 Then stdvie &= Fc.SplitSubF(Pt, "c", 2) & preitm.En3 & " "
        If Pt.IndexOf(SubfieldCode & "d") <> -1 Then stdvie &= Fc.SplitSubF(Pt, "d", 2) & preitm.En4 & " "
        If Pt.IndexOf(SubfieldCode & "e") <> -1 Then stdvie &= Fc.SplitSubF(Pt, "e", 2) & preitm.En5 & " "
        If Pt.IndexOf(SubfieldCode & "f") <> -1 Then stdvie &= Fc.SplitSubF(Pt, "f", 2) & preitm.En6 & " "
        ' Chronology parts are added in the order l, k, j, i, the reverse of their storage order,
        ' and each goes through Fc.ChangeDisplay with the subfield text and Lang.
        If Pt.IndexOf(SubfieldCode & "l") <> -1 Then stdvie &= Fc.ChangeDisplay(preitm.Ch4, Fc.SplitSubF(Pt, "l", 2), Lang) & " "
        If Pt.IndexOf(SubfieldCode & "k") <> -1 Then stdvie &= Fc.ChangeDisplay(preitm.Ch3, Fc.SplitSubF(Pt, "k", 2), Lang) & " "
        If Pt.IndexOf(SubfieldCode & "j") <> -1 Then stdvie &= Fc.ChangeDisplay(preitm.Ch2, Fc.SplitSubF(Pt, "j", 2), Lang) & " "
        If Pt.IndexOf(SubfieldCode & "i") <> -1 Then stdvie &= Fc.ChangeDisplay(preitm.Ch1, Fc.SplitSubF(Pt, "i", 2), Lang) & " "

        '--- Generate Data
        DataRow = New DataGridViewRow
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = stdvie
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        ' Exp goes through Fc.dFormat and CDate and is shown as day without a leading zero,
        ' abbreviated month and four-digit year. Insert2DB later parses this displayed text back
        ' with CDate, so it has to stay parseable under the current culture.
        DataCell.Value = Format(CDate(Fc.dFormat(preitm.Exp)), "d MMM yyyy")
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        ' The raw parts are kept in their own cells so BtnEdt_Click and Insert2DB can read them
        ' back by column name.
        DataCell.Value = preitm.En1
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.En2
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.En3
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.En4
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.En5
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.En6
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.Ch1
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.Ch2
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.Ch3
        DataCell = New DataGridViewTextBoxCell
        DataRow.Cells.Add(DataCell)
        DataCell.Value = preitm.Ch4
'---------------------------------

        Select Case rowid
            ' This is the default: the row goes to the end of the grid.
            Case -1
                DgvPreview.Rows.Add(DataRow)

            Case Else
                ' Inserting at rowid pushes the existing row at that index down by one.
                DgvPreview.Rows.Insert(rowid, DataRow)
        End Select

    End Sub

#Region "Private"

    ''' <summary>
    ''' Adds a text parameter named "p" plus the current list count and returns its placeholder. On
    ''' a list that already holds two entries, the result is ":p2". Names come from the list length,
    ''' so the list must be empty when a new statement starts; SetParams empties it.
    ''' </summary>
    Private Shared Function Bind(ByVal prms As List(Of OracleParameter), ByVal value As Object) As String
        Dim name As String = "p" & prms.Count
        prms.Add(New OracleParameter(name, Convert.ToString(value)))
        Return ":" & name
    End Function

    ''' <summary>
    ''' BindByName makes Oracle match parameters by name, not position, which is needed because some
    ''' statements bind the holding id twice. Old parameters on a reused command are cleared, and
    ''' emptying prms restarts naming at p0 for the next statement.
    ''' </summary>
    Private Shared Sub SetParams(ByVal cmd As OracleCommand, ByVal prms As List(Of OracleParameter))
        cmd.BindByName = True
        cmd.Parameters.Clear()
        cmd.Parameters.AddRange(prms.ToArray)
        prms.Clear()
    End Sub

    ''' <summary>
    ''' Inserts one lib_srlcheckin row per grid row in display order. It first reads the next order
    ''' number, the next check-in id, the holding's unit of bind and the fill level of its newest
    ''' bind group. It then builds each insert and runs extra holding updates for the first row in
    ''' NewHold or Renew mode. Exceptions are not caught here and reach the caller.
    ''' </summary>
    Private Sub Insert2DB()

        Dim lnPage As Integer = 2
        Dim ln As Integer
        Dim sqlText As String
        Dim bindOrder As Integer
        Dim unitbind As Integer
        Dim tmpBind As Integer
        Dim NextBind As Integer
        Dim Db As New DbExecute
        Dim Comm As OracleCommand
        Dim Dr As OracleDataReader = Nothing
        Dim prms As New List(Of OracleParameter)


        If Db.OpenConn Then

            sqlText = ""

            Comm = Db.Conn.CreateCommand
            Try
                With HoldData

                    ' The next order number is one past this holding's highest orderno, or 1 when
                    ' the holding has no check-ins.
                    sqlText = "select nvl(max(orderno),0) from lib_srlcheckin where holdingid=" & Bind(prms, .HoldID)
                    Comm.CommandText = sqlText
                    SetParams(Comm, prms)
                    bindOrder = CInt(Comm.ExecuteScalar) + 1

                    ' Ids are numeric text taken across the whole table, not per holding. ln then
                    ' increases by one per row, so the inserted rows get consecutive ids.
                    sqlText = "select nvl(max(to_number(checkinid)),0) from lib_srlcheckin"
                    Comm.CommandText = sqlText
                    ' The list is empty here, so this call only removes the parameter left on Comm
                    ' by the previous query.
                    SetParams(Comm, prms)
                    ln = CInt(Comm.ExecuteScalar) + 1

                    sqlText = "select unitofbind from lib_srlmarcholding where holdingid=" & Bind(prms, .HoldID)
                    Comm.CommandText = sqlText
                    SetParams(Comm, prms)
                    ' Only the first row is read. If the holding has no row, or unitofbind is
                    ' null, reading or converting the column throws and nothing is inserted.
                    Dr = Comm.ExecuteReader
                    Dr.Read()
                    unitbind = CInt(Dr("unitofbind"))
                    Dr.Close()

                    ' Counts the check-ins in the holding's highest groupbind (1 when there are
                    ' none), so tmpBind is the number of slots still free in that group. With
                    ' unitbind 4 and three rows in group 3, the first grid row goes into group 3
                    ' and the second starts group 4.
                    sqlText = "select count(checkinid) as chkCount,  nvl(max(groupbind),1) as maxbind from lib_srlcheckin a "
                    sqlText &= "where  a.holdingid=" & Bind(prms, .HoldID) & " and groupbind=(select nvl(max(groupbind),1) from lib_srlcheckin "
                    sqlText &= "where holdingid=" & Bind(prms, .HoldID) & ")"
                    Comm.CommandText = sqlText
                    SetParams(Comm, prms)
                    Dr = Comm.ExecuteReader
                    Dr.Read()
                    NextBind = CInt(Dr("maxbind").ToString)
                    tmpBind = unitbind - CInt(Dr("chkCount").ToString)
                    Dr.Close()


                    For Each row As DataGridViewRow In DgvPreview.Rows

                        ' When the current group is full, a new group starts with unitbind free
                        ' slots. If unitbind is 0 or less, every row starts a new group.
                        If tmpBind <= 0 Then
                            NextBind += 1
                            tmpBind = unitbind
                        End If
                        tmpBind -= 1

                        ' The column list and the values appended below must stay in the same
                        ' order. itemid is empty, expectdate is the displayed date reformatted as
                        ' yyyyMMdd, and issuetype and checkstatus are fixed codes.
                        sqlText = "insert into lib_srlcheckin(checkinid, itemid, expectdate, issuetype, checkstatus, "
                        sqlText &= "holdingid, idxfinishstatus, tagline, "
                        sqlText &= "enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, enumalt1, enumalt2, "
                        sqlText &= "prevstatusdate, "
                        sqlText &= "chrolev1, chrolev2, chrolev3, chrolev4, chroalt, "
                        sqlText &= "note, bindid, groupbind, orderno, receivedate) "

                        sqlText &= "values(" & ln & ", '', '" & Format(CDate(row.Cells("ColExp").Value), "yyyyMMdd") & "', 26, 28, "
                        ' idxfinishstatus is 56 when IdxSts is "0" and 43 otherwise.
                        sqlText &= Bind(prms, .HoldID) & ", " & IIf(.IdxSts = "0", 56, 43).ToString & ", " & Line & ", "

                        'Enumeration--------------------------------------------------------------------------------------------------
                        If Pt.IndexOf(SubfieldCode & "a") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColEn1").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If

                        If Pt.IndexOf(SubfieldCode & "b") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColEn2").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If

                        If Pt.IndexOf(SubfieldCode & "c") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColEn3").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If

                        If Pt.IndexOf(SubfieldCode & "d") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColEn4").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If

                        If Pt.IndexOf(SubfieldCode & "e") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColEn5").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If

                        If Pt.IndexOf(SubfieldCode & "f") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColEn6").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If
                        ' These fill enumalt1, enumalt2 and prevstatusdate.
                        sqlText &= "'0', '0', '', "

                        '----------------------------------------------------------------------------------------------------------------
                        If Pt.IndexOf(SubfieldCode & "i") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColCh1").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If

                        If Pt.IndexOf(SubfieldCode & "j") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColCh2").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If

                        If Pt.IndexOf(SubfieldCode & "k") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColCh3").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If

                        If Pt.IndexOf(SubfieldCode & "l") <> -1 Then
                            sqlText &= Bind(prms, CStr(row.Cells("ColCh4").Value)) & ", "
                        Else
                            sqlText &= "'0', "
                        End If
                        '-----------------------------------------------------------------------------------------------------------------
                        sqlText &= "'0', '', '', " & NextBind & ", " & bindOrder & ", '')"

                        ' Each statement runs on a new command over Db.Conn after another
                        ' Db.OpenConn call. This also reopens the connection when the NewHold
                        ' branch closed it on the first row.
                        Db.OpenConn()
                        Comm = New OracleCommand(sqlText, Db.Conn)
                        SetParams(Comm, prms)
                        Comm.ExecuteNonQuery()

                        ' Records history code 25 against the new check-in id for every inserted
                        ' row.
                        Fc.saveHistory(ln.ToString, 25)

                        '----- Case Issue
                        If row.Index = 0 And Mode = SerialMode.NewHold Then
                            If Db.OpenConn Then
                                If isPrecat = False Then
                                    sqlText = "update lib_srlcheckin set expectdate='" & Format(CDate(row.Cells("ColExp").Value), "yyyyMMdd") & "', "
                                    sqlText &= "checkstatus=29, prevstatusdate='28," & Format(CDate(row.Cells("ColExp").Value), "yyyyMMdd") & "', "
                                    sqlText &= "receivedate='" & Format(Fc.systemDate, "yyyyMMdd") & "' "
                                    sqlText &= "where checkinid=" & ln
                                    Db.OpenConn()
                                    Comm = New OracleCommand(sqlText, Db.Conn)
                                    Comm.ExecuteNonQuery()

                                    sqlText = "insert into Lib_srlcheckinitem(checkinid, itemid, jmarcid) values(" & ln & ",'','')"
                                    Db.OpenConn()
                                    Comm = New OracleCommand(sqlText, Db.Conn)
                                    Comm.ExecuteNonQuery()

                                    Fc.UpTag(.HoldID, Line)
                                    Fc.saveHistory(ln.ToString, 18)
                                End If

                                sqlText = "update lib_srlmarcholding set startpur='" & Format(CDate(row.Cells("ColExp").Value), "yyyyMMdd") & "," & ln & "' "
                                sqlText &= "where holdingid=" & Bind(prms, .HoldID)

                                Db.OpenConn()
                                Comm = New OracleCommand(sqlText, Db.Conn)
                                SetParams(Comm, prms)
                                Comm.ExecuteNonQuery()
                            End If
                            ' The connection closes here; later rows reopen it before their
                            ' insert.
                            Db.CloseConn()

                        End If
                        '----- Case Renew
                        If row.Index = 0 And Mode = SerialMode.Renew Then
                            If Db.OpenConn Then
                                Dim sr As String = ""

                                If Pt.IndexOf(SubfieldCode & "i") <> -1 Then
                                    ' Only the part before the first '/' or '-' is kept, so
                                    ' "12-13" gives "12". This value becomes chrolev1.
                                    sr = CStr(row.Cells("ColCh1").Value).Split("/"c, "-"c)(0)
                                End If
                                sqlText = "update lib_srlmarcholding set "

                                'Enumeration----------------------------------------------------------------------------------------------------------------
                                If Pt.IndexOf(SubfieldCode & "a") <> -1 Then
                                    sqlText &= "enumlev1=" & Bind(prms, CStr(row.Cells("ColEn1").Value)) & ", "
                                Else
                                    sqlText &= "enumlev1='0', "
                                End If

                                If Pt.IndexOf(SubfieldCode & "b") <> -1 Then
                                    sqlText &= "enumlev2=" & Bind(prms, CStr(row.Cells("ColEn2").Value)) & ", "
                                Else
                                    sqlText &= "enumlev2='0', "
                                End If

                                If Pt.IndexOf(SubfieldCode & "c") <> -1 Then
                                    sqlText &= "enumlev3=" & Bind(prms, CStr(row.Cells("ColEn3").Value)) & ", "
                                Else
                                    sqlText &= "enumlev3='0', "
                                End If

                                If Pt.IndexOf(SubfieldCode & "d") <> -1 Then
                                    sqlText &= "enumlev4=" & Bind(prms, CStr(row.Cells("ColEn4").Value)) & ", "
                                Else
                                    sqlText &= "enumlev4='0', "
                                End If

                                If Pt.IndexOf(SubfieldCode & "e") <> -1 Then
                                    sqlText &= "enumlev5=" & Bind(prms, CStr(row.Cells("ColEn5").Value)) & ", "
                                Else
                                    sqlText &= "enumlev5='0', "
                                End If

                                If Pt.IndexOf(SubfieldCode & "f") <> -1 Then
                                    sqlText &= "enumlev6=" & Bind(prms, CStr(row.Cells("ColEn6").Value)) & ", "
                                Else
                                    sqlText &= "enumlev6='0', "
                                End If
                                sqlText &= "enumalt1='0', enumalt2='0', "

                                '----------------------------------------------------------------------------------------------------------------------------
                                If Pt.IndexOf(SubfieldCode & "i") <> -1 Then
                                    sqlText &= "chrolev1=" & Bind(prms, sr) & ", "
                                Else
                                    sqlText &= "chrolev1='0', "
                                End If

                                If Pt.IndexOf(SubfieldCode & "j") <> -1 Then
                                    sqlText &= "chrolev2=" & Bind(prms, CStr(row.Cells("ColCh2").Value)) & ", "
                                Else
                                    sqlText &= "chrolev2='0', "
                                End If

                                If Pt.IndexOf(SubfieldCode & "k") <> -1 Then
                                    sqlText &= "chrolev3=" & Bind(prms, CStr(row.Cells("ColCh3").Value)) & ", "
                                Else
                                    sqlText &= "chrolev3='0', "
                                End If

                                If Pt.IndexOf(SubfieldCode & "l") <> -1 Then
                                    sqlText &= "chrolev4=" & Bind(prms, CStr(row.Cells("ColCh4").Value)) & ", "
                                Else
                                    sqlText &= "chrolev4='0', "
                                End If
                                ' oldchrolev2 is built in SQL as '0,' followed by Ch4, Ch3, Ch2
                                ' and the shortened Ch1, separated by commas, with "0" for any
                                ' empty part. For example, empty Ch4, Ch3 "7", Ch2 "3" and Ch1
                                ' "12-13" give "0,0,7,3,12".
                                sqlText &= "chroalt='0', expectdate='" & Format(CDate(row.Cells("ColExp").Value), "yyyyMMdd") & "', oldchrolev2='0,' || "

                                '------------------------------------------------------------------------------------------------------------------
                                sqlText &= Bind(prms, IIf(CStr(row.Cells("ColCh4").Value) <> "", CStr(row.Cells("ColCh4").Value), "0").ToString) & " || ',' || "

                                sqlText &= Bind(prms, IIf(CStr(row.Cells("ColCh3").Value) <> "", CStr(row.Cells("ColCh3").Value), "0").ToString) & " || ',' || "

                                sqlText &= Bind(prms, IIf(CStr(row.Cells("ColCh2").Value) <> "", CStr(row.Cells("ColCh2").Value), "0").ToString) & " || ',' || "

                                sqlText &= Bind(prms, IIf(CStr(row.Cells("ColCh1").Value) <> "", sr, "0").ToString) & ", "
                                '------------------------------------------------------------------------------------------------------------------

                                sqlText &= "startpur='" & Format(CDate(row.Cells("ColExp").Value), "yyyyMMdd") & "," & ln & "' "
                                sqlText &= "where holdingid=" & Bind(prms, .HoldID)

                                Db.OpenConn()
                                Comm = New OracleCommand(sqlText, Db.Conn)
                                SetParams(Comm, prms)
                                Comm.ExecuteNonQuery()
                            End If
                        End If
                        '---------------------------------------------
                        bindOrder += 1
                        ln += 1

                    Next
                End With

            Finally
                ' Runs on success or exception, so the reader and connection are released before
                ' any error reaches BtnSuccess_Click.
                If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
                Db.CloseConn()
            End Try

        End If


    End Sub

#End Region


#Region "Button"

    ''' <summary>
    ''' Opens the item dialog with the pattern and language, and appends its item only on OK.
    ''' Nothing is saved to the database until BtnSuccess_Click.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim frm As New FrmPreviewItm(Pt, Lang)

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            AddRow(frm.GetItem)
        End If
    End Sub

    ''' <summary>
    ''' Removes only the grid row; stored check-ins are not touched.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If DgvPreview.CurrentRow Is Nothing Then Exit Sub
        DgvPreview.Rows.Remove(DgvPreview.CurrentRow)
    End Sub

    ''' <summary>
    ''' Rebuilds a PreviewItem from the current row so the item dialog can edit it. Exp here is the
    ''' display text made by AddRow, not the DtChk value, so AddRow's Fc.dFormat call receives both
    ''' forms.
    ''' </summary>
    Private Sub BtnEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdt.Click
        If DgvPreview.CurrentRow Is Nothing Then Exit Sub
        Dim preitm As New PreviewItem
        With DgvPreview.CurrentRow
            preitm.En1 = CStr(.Cells("ColEn1").Value)
            preitm.En2 = CStr(.Cells("ColEn2").Value)
            preitm.En3 = CStr(.Cells("ColEn3").Value)
            preitm.En4 = CStr(.Cells("ColEn4").Value)
            preitm.En5 = CStr(.Cells("ColEn5").Value)
            preitm.En6 = CStr(.Cells("ColEn6").Value)
            preitm.Ch1 = CStr(.Cells("ColCh1").Value)
            preitm.Ch2 = CStr(.Cells("ColCh2").Value)
            preitm.Ch3 = CStr(.Cells("ColCh3").Value)
            preitm.Ch4 = CStr(.Cells("ColCh4").Value)

            preitm.Exp = CStr(.Cells("ColExp").Value)
        End With
        Dim frm As New FrmPreviewItm(Pt, Lang, preitm)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The edited row is inserted at idx, which pushes the old row to idx + 1, where it is
            ' removed. The cursor is then put back on the edited row.
            Dim idx As Integer = DgvPreview.CurrentRow.Index
            AddRow(frm.GetItem, idx)
            DgvPreview.Rows.RemoveAt(idx + 1)
            DgvPreview.CurrentCell = DgvPreview.Rows(idx).Cells(0)

        End If
    End Sub

    ''' <summary>
    ''' Saves everything: an optional delete of pending check-ins, the holding update, then
    ''' Insert2DB, and finally DialogResult OK to close the form. Any exception shows the error code
    ''' and message, and the form stays open without a DialogResult. Steps that already ran are not
    ''' undone here.
    ''' </summary>
    Private Sub BtnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSuccess.Click

        Dim lnPage As Integer = 1
        Dim StrError As String = ""
        Dim Db As New DbExecute
        Dim prms As New List(Of OracleParameter)

        If Db.OpenConn Then
            Try
                With HoldData
                    ' Only when generating check-ins for a holding with no last check date.
                    ' Pending rows (issuetype 26, checkstatus 28) from the start date onward are
                    ' deleted. With FreqType 4 only the year part is compared, so earlier rows in
                    ' the same year are deleted too. Substring throws if ExpDate is shorter than 4
                    ' or 6 characters.
                    If Mode = SerialMode.ChkGenerate And .LastChkDate = "" Then
                        Select Case FreqType
                            Case 4
                                StrSQL = "delete lib_srlcheckin where issuetype = 26 and checkstatus=28 and " _
                                    & "substr(expectdate,1,4)>=" & Bind(prms, .ExpDate.Substring(0, 4)) & " and holdingid=" & Bind(prms, .HoldID)
                            Case 3
                                StrSQL = "delete lib_srlcheckin where issuetype = 26 and checkstatus=28 and " _
                                    & "substr(expectdate,1,6)>=" & Bind(prms, .ExpDate.Substring(0, 6)) & " and holdingid=" & Bind(prms, .HoldID)

                            Case Else
                                StrSQL = "delete lib_srlcheckin where issuetype = 26 and checkstatus=28 and " _
                                    & "expectdate>=" & Bind(prms, .ExpDate) & " and holdingid=" & Bind(prms, .HoldID)
                        End Select

                        Db.OpenConn()
                        Comm = New OracleCommand(StrSQL, Db.Conn)
                        SetParams(Comm, prms)
                        Comm.ExecuteNonQuery()
                        Db.CloseConn()
                    End If

                    ' Writes the settings held in HoldData onto the holding, with freqid taken
                    ' from subfield w of the pattern.
                    StrSQL = "update lib_srlmarcholding set "
                    StrSQL &= "indexingflag=" & Bind(prms, .IdxSts)
                    StrSQL &= ", claimintervel=" & Bind(prms, .ClaimIntervel)
                    StrSQL &= ", reclaimintervel=" & Bind(prms, .ReclaimIntervel)
                    StrSQL &= ", maximumclaim=" & Bind(prms, .MaximumClaim)
                    StrSQL &= ", freqid=" & Bind(prms, Fc.SplitSubF(Pt, "w", 2))
                    StrSQL &= ", enumlev1=" & Bind(prms, .En1) & ", enumlev2=" & Bind(prms, .En2)
                    StrSQL &= ", enumlev3=" & Bind(prms, .En3) & ", enumlev4=" & Bind(prms, .En4)
                    StrSQL &= ", enumlev5=" & Bind(prms, .En5) & ", enumlev6=" & Bind(prms, .En6)
                    StrSQL &= ", chrolev1=" & Bind(prms, .Ch1) & ", chrolev2=" & Bind(prms, .Ch2)
                    StrSQL &= ", chrolev3=" & Bind(prms, .Ch3) & ", chrolev4=" & Bind(prms, .Ch4)
                    StrSQL &= ", expectdate=" & Bind(prms, .ExpDate)
                    StrSQL &= ", enum1datatype=" & Bind(prms, .Type1)
                    StrSQL &= ", enum2datatype=" & Bind(prms, .Type2)
                    StrSQL &= ", enum3datatype=" & Bind(prms, .Type3)
                    StrSQL &= ", enum4datatype=" & Bind(prms, .Type4)
                    StrSQL &= ", enum5datatype=" & Bind(prms, .Type5)
                    StrSQL &= ", enum6datatype=" & Bind(prms, .Type6)
                    ' startpur is set only for a new holding; Insert2DB then replaces it with the
                    ' first row's date and id.
                    If Mode = SerialMode.NewHold Then
                        StrSQL &= ", startpur=" & Bind(prms, .ExpDate)
                    End If

                    StrSQL &= ", unitofbind=" & Bind(prms, .UnitBind) & ", binddelay=" & Bind(prms, .Binddelay)
                    StrSQL &= ", numofyear=" & Bind(prms, .NumofYear) & ", editmanualflag=" & Bind(prms, .EditManualFlag) & " "
                    StrSQL &= "where holdingid=" & Bind(prms, .HoldID)
                    Db.OpenConn()
                    Comm = New OracleCommand(StrSQL, Db.Conn)
                    SetParams(Comm, prms)
                    Comm.ExecuteNonQuery()

                    Db.CloseConn()

                    ' Insert2DB opens its own DbExecute, and this update has already run on a
                    ' separate connection.
                    Insert2DB()

                    DialogResult = Windows.Forms.DialogResult.OK
                End With

            Catch ex As Exception
                StrError = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, lnPage, "1") & Chr(13) & Chr(10) & StrError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            Db.CloseConn()
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Swaps the cell values of two adjacent rows column by column instead of moving row objects,
    ''' and converts each value to String. Grid order matters because Insert2DB assigns ids and
    ''' order numbers by position.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        If DgvPreview.CurrentRow IsNot Nothing AndAlso DgvPreview.CurrentRow.Index > 0 Then
            Dim temp As String
            Dim temp1 As String
            Dim idx As Integer = DgvPreview.CurrentRow.Index
            Dim i As Integer
            For i = 0 To DgvPreview.Columns.Count - 1
                temp = CStr(DgvPreview.Rows(idx).Cells(i).Value)
                temp1 = CStr(DgvPreview.Rows(idx - 1).Cells(i).Value)
                DgvPreview.Rows(idx).Cells(i).Value = temp1
                DgvPreview.Rows(idx - 1).Cells(i).Value = temp
            Next
            DgvPreview.CurrentCell = DgvPreview.Rows(idx - 1).Cells(0)
        End If
    End Sub

    ''' <summary>
    ''' Same swap as BtnUp_Click with the next row; the last row cannot move down.
    ''' </summary>
    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click

        If DgvPreview.CurrentRow IsNot Nothing AndAlso DgvPreview.CurrentRow.Index < (DgvPreview.Rows.Count - 1) Then
            Dim temp As String
            Dim temp1 As String
            Dim idx As Integer = DgvPreview.CurrentRow.Index
            Dim i As Integer
            For i = 0 To DgvPreview.Columns.Count - 1
                temp = CStr(DgvPreview.Rows(idx).Cells(i).Value)
                temp1 = CStr(DgvPreview.Rows(idx + 1).Cells(i).Value)
                DgvPreview.Rows(idx).Cells(i).Value = temp1
                DgvPreview.Rows(idx + 1).Cells(i).Value = temp
            Next
            DgvPreview.CurrentCell = DgvPreview.Rows(idx + 1).Cells(0)
        End If
    End Sub

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Stores the arguments and builds the check-in table at once, so DtChk is ready before the
    ''' Shown handler fills the grid. SRLGenerateCheck receives the same holding data, mode, pattern
    ''' and frequency type.
    ''' </summary>
    Public Sub New(ByVal HoldData As HoldStruct, ByVal Mode As SerialMode, _
                   ByVal Pattern As String, ByVal Line As Integer, ByVal FreqType As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        Me.HoldData = HoldData
        Me.Mode = Mode
        Pt = Pattern
        Me.Line = Line
        Me.FreqType = FreqType
        isPrecat = isPrecat
        Lang = HoldData.Lang

        '---- Check 
        Dim gch As New SRLGenerateCheck(HoldData, Mode, Pattern, FreqType)
        DtChk = gch.GetCheckin

    End Sub


#End Region

#Region "Event"

    ''' <summary>
    ''' Converts each DtChk row to a PreviewItem through its column names and appends it with
    ''' AddRow. The amount label then shows the grid row count through getMessage.
    ''' </summary>
    Private Sub SrlFrmPreview_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim preitm As PreviewItem
        For Each row As DataRow In DtChk.Rows
            preitm = New PreviewItem
            preitm.Ch1 = row("ColCh1").ToString
            preitm.Ch2 = row("ColCh2").ToString
            preitm.Ch3 = row("ColCh3").ToString
            preitm.Ch4 = row("ColCh4").ToString
            preitm.En1 = row("ColEn1").ToString
            preitm.En2 = row("ColEn2").ToString
            preitm.En3 = row("ColEn3").ToString
            preitm.En4 = row("ColEn4").ToString
            preitm.En5 = row("ColEn5").ToString
            preitm.En6 = row("ColEn6").ToString
            preitm.Exp = row("ColExp").ToString

            AddRow(preitm)

        Next

        LblAmount.Text = getMessage("จำนวน {0} รายการ", DgvPreview.Rows.Count)
    End Sub


#End Region

#Region "Property"

    ''' <summary>
    ''' Returns the grid control itself, so the caller reads the current rows, including any user
    ''' edits, after the dialog closes.
    ''' </summary>
    Public ReadOnly Property GetChk As DataGridView
        Get
            Return DgvPreview
        End Get
    End Property

#End Region

End Class
