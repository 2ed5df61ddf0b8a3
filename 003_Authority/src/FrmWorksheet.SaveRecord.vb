Imports NORVILOR.BusinessLogic
Imports BelsaVik.ApplicationExceptionHandler
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAuthority

    Private Sub SaveRec()

        Dim FCP As New FcProcess
        Dim FCGsql As New FcGenerateSQL
        Dim FCgAR As New FcGenerateAuthRec
        Dim FCCV As New fcConvertView

        Dim FCRValue As Boolean = False

        Dim strSQL As String
        Dim strReturn As String
        Dim i As Integer
        Dim saveFailed As Boolean = False

        'Open
        '1) Reset all reference id.
        '2) Set the all deleted reference field = "d"
        '3) delete all reference in authid and refid 
        '4) delete all linkage from this record
        '5) delete all see also
        '6) update the 454 status = "1" then call the function to save 455. 
        '7) check the linkage tag, if it's not 852 remove the linkage
        '     otherwise set status = "1", and remove the "AB" after "$0"
        '     or call the function to insert the accessory.
        'Close

        Dim c As Integer = 20

        If DeletedStatus = True Then
            MessageBox.Show(Alert_Save_Complete, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If AuthorityTag = "" Then
            MessageBox.Show(Alert_Choose_Type, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '20140227+
        If CheckError() = True Then
            Exit Sub
        End If

        'หากมีการผิดพลาดเกิดขึ้น 
        'form load ใหม่เลย
        If Break_Save = True Then
            Exit Sub
        End If

        '20140516+
        SetCompleteRelation()
        ResetUndefineField()

        Dim FoundSee As Boolean = False
        Dim FoundSubdv As Integer = 0
        Dim FoundLink As Integer = 0
        Dim FoundLinklang As Integer = 0

        Select Case AuthorityMode
            Case "edit"

                '20140305+
                '3) record old data before save
                Dim authHistoryID As String = FCP.HoldAuthHistory(AuthorityID, BelsaVik.Member.Users.UserID, "7")

                '1) Delete all accessory
                strSQL = FCGsql.SQLDeleteAuthAccessory(AuthorityID)
                Dim dbDelAcc As New BelsaVik.Database.DbExecute
                dbDelAcc.Execute(strSQL)
                strReturn = dbDelAcc.GetError
                If strReturn <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "1") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                '2) Delete all see also
                strSQL = FCGsql.SQLDeleteSeeAlso(AuthorityID)

                Dim dbDel As New BelsaVik.Database.DbExecute
                dbDel.Execute(strSQL)
                strReturn = dbDel.GetError
                If strReturn <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "2") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                AuthorityLinkLang = "0"
                AuthoritySeeStatusAfter = AuthoritySeeStatus
                For Each row As DataGridViewRow In dgvWorkSheet.Rows

                    Select Case row.Cells("TagID").Value.ToString

                        Case "100" To "199"

                            '232310 --> login ผิด
                            NewAuthINDC1 = row.Cells("Indc1").Value.ToString
                            NewAuthINDC2 = row.Cells("Indc2").Value.ToString

                        Case "400" To "499"

                            '3) delete all reference Authority

                            '4) update the 4xx field to 260_ (reference)

                            strSQL = FCGsql.SQLUpdateUnDefineRec(AuthorityID, row.Cells("RealContent").Value.ToString)
                            Dim dbDelRef As New BelsaVik.Database.DbExecute
                            dbDelRef.Execute(strSQL)
                            strReturn = dbDelRef.GetError
                            If strReturn <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "3") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                            FoundSee = True
                            AuthoritySeeStatusAfter = "2"

                        Case "500" To "599" 'check
                            'Cont Name there are 5's in different digit

                            Dim Ctrl5 As String = "RT"
                            'Check 698
                            Ctrl5 = FCCV.GetSeeAlsoSymbol(row.Cells("Content").Value.ToString)
                            '4) insert recrord into see also table
                            strSQL = FCGsql.SQLInsertSeeAlso(AuthorityID, row.Cells("RealContent").Value.ToString, row.Cells("TagID").Value.ToString, row.Cells("Indc1").Value.ToString, row.Cells("Indc2").Value.ToString, row.Cells("Content").Value.ToString, row.Cells("LineNumber").Value.ToString, Ctrl5)

                            Dim dbIns As New BelsaVik.Database.DbExecute
                            dbIns.Execute(strSQL)
                            strReturn = dbIns.GetError
                            If strReturn <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "4: Multiple coherence relation was found") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If

                            '5) insert a new 5 xx after the finished.

                            '5.1) Get a 5xx tag by using a control5 to get.
                            Dim xTag As String = "RT"
                            Dim xCont As String = ""
                            Select Case Ctrl5
                                Case "BT"
                                    xTag = "NT"
                                    xCont = SubfieldCode & "wh"
                                Case "NT"
                                    xTag = "BT"
                                    xCont = SubfieldCode & "wg"
                                Case "RT"
                                    xTag = "RT"
                                    xCont = ""
                            End Select
                            '5.2) Delete all subfield was in the "AB"

                            Dim dbDelSee As New BelsaVik.Database.DbExecute

                            '20140213+
                            '20140611+
                            strSQL = FCGsql.SQLDeleteSeeAlsoSpecific(row.Cells("RealContent").Value.ToString, AuthorityID)

                            dbDelSee.Execute(strSQL)
                            strReturn = dbDelSee.GetError
                            If strReturn <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "5") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If

                            '5.3) Add a new 5xx and subfield "AB" before the save.
                            Dim rowNum As Integer = 0
                            '20140611+
                            strSQL = FCGsql.SQLSelectLineNum(row.Cells("RealContent").Value.ToString)
                            Dim dbSeeLinenum As New BelsaVik.Database.DbExecute
                            rowNum = dbSeeLinenum.GetResult(strSQL) + 1
                            strReturn = dbSeeLinenum.GetError
                            If strReturn <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "6") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If

                            '20140611+
                            strSQL = FCGsql.SQLInsertSeeAlso(row.Cells("RealContent").Value.ToString, AuthorityID, row.Cells("TagID").Value.ToString, " ", " ", xCont & AuthorityMainContent, rowNum.ToString, xTag)

                            Dim dbInsSee As New BelsaVik.Database.DbExecute
                            dbInsSee.Execute(strSQL)
                            strReturn = dbInsSee.GetError
                            If strReturn <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "7") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If

                            '20140514+ approve
                            strSQL = FCGsql.SQLUpdateSeeAlsoStatus(row.Cells("RealContent").Value.ToString)
                            Dim dbUpdSeeStatus As New BelsaVik.Database.DbExecute
                            dbUpdSeeStatus.Execute(strSQL)
                            strReturn = dbUpdSeeStatus.GetError
                            If strReturn <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "8") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If

                            FoundSubdv = 1
                            AuthoritySeeAlsoStatusAfter = "1"

                        Case Else

                            '2) Resave the all accessory
                            Select Case row.Cells("TagID").Value.ToString

                                Case "260", "360"

                                    FoundLink = 1

                                Case "915"

                                    AuthorityLinkLangAfter = "1"
                                    FoundLinklang = 1 'for update Link

                                    '20140610+
                                    'ตรวจสอบค่าของ $0 ถ้าไม่มีให้สร้าง แล้ว update LINKLANG ด้วย
                                    '$a eng$0 นภ33
                                    'Update lib_authmain set LINKLANG = '0&seqnumber' where authid = #linkfield#
                                    Dim field() As String = New String() {}
                                    Dim linkfield As String = ""

                                    field = row.Cells("Content").Value.ToString.Split(SubfieldCode)
                                    For i = 1 To field.Length - 1
                                        If field(i).Length > 0 AndAlso field(i).Substring(0, 1) = "0" Then
                                            linkfield = field(i).Substring(1).ToString
                                            Exit For
                                        End If
                                    Next
                                    strSQL = FCGsql.SQLUpdateLinkLangStatus(linkfield)

                                    Dim dbUpdateLink As New BelsaVik.Database.DbExecute
                                    dbUpdateLink.Execute(strSQL)
                                    strReturn = dbUpdateLink.GetError
                                    If strReturn <> "" Then
                                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "10") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End If
                            End Select

                            strSQL = FCGsql.SQLInsertAccessory(row.Cells("TagID").Value.ToString, row.Cells("Indc1").Value.ToString, row.Cells("Indc2").Value.ToString, row.Cells("Content").Value.ToString.Replace(SubfieldCode, ChrW(&H1F)), row.Cells("LineNumber").Value.ToString, AuthorityID)
                            Dim dbIns As New BelsaVik.Database.DbExecute
                            dbIns.Execute(strSQL)
                            strReturn = dbIns.GetError
                            If strReturn <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "9") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If

                    End Select
                Next

                '3) Generate a 008
                genLeader()

                '4) update in the main table
                If CheckUpdate() = True Then

                    If AuthorityTypeID = "4" Then
                        AuthorityIndex = AuthorityMainContent
                    Else
                        AuthorityIndex = FCgAR.Get_View_Index(AuthorityMainContent)
                    End If

                    If AuthorityStatus = "1" Then
                        'การ Sober ของระบบ Jlib 1.0 คือ ถ้าทำการ Edit และ status = 1 แสดงว่าข้อมูล
                        'ดีแล้ว จึงทำการ Sober มันให้แล้วก็เส็ตเป็น Status 2
                        AuthorityStatus = "2"
                    End If

                    strSQL = FCGsql.SQLUpdateMainRec(AuthorityHeading, AuthorityMainContent, AuthorityIndex, AuthorityLangCode, tstLeader.Text, AuthoritySeeAlsoStatusAfter, AuthorityStatusAfter, AuthoritySeeStatusAfter, AuthorityID, FoundLinklang, FoundLink, NewAuthINDC1, NewAuthINDC2)
                    Dim dbUpd As New BelsaVik.Database.DbExecute
                    dbUpd.Execute(strSQL)
                    strReturn = dbUpd.GetError
                    If strReturn <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "10") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                    Dim PrecordSaved As Boolean = False

                    If AuthorityTypeID = "2" Then
                        FCgAR.Insert_Subdivision_Control(AuthorityIndex, AuthorityID)
                    End If

                    '5) Get the accessory to insert the linkage record when complete save.
                    ' Get from worksheet instead

                    Dim dtLinkAuth As New DataTable("List_Auth")
                    dtLinkAuth.Columns.Add("Authid", GetType(String))
                    dtLinkAuth.Columns.Add("AuthCatalog", GetType(String))
                    dtLinkAuth.Columns.Add("AuthTag", GetType(String))
                    Dim dtLinkBIB As New DataTable("List_Bib")
                    dtLinkBIB.Columns.Add("Bibid", GetType(String))
                    dtLinkBIB.Columns.Add("Authid", GetType(String))


                    Dim dtLinkJmarc As New DataTable("List_Jmarc")
                    dtLinkJmarc.Columns.Add("Jmarcid", GetType(String))
                    dtLinkJmarc.Columns.Add("Authid", GetType(String))

                    If AuthorityTypeID = "4" Then
                        For Each row As DataGridViewRow In dgvLinkAuth.Rows
                            dtLinkAuth.Rows.Add(row.Cells("LinkAuthID").Value.ToString, row.Cells("LinkAuthCatalog").Value.ToString, row.Cells("LinkAuthTag").Value.ToString)
                        Next
                    Else
                        '20140516
                        'update 5xx tag from bib record
                        If AuthorityMHStatus = "1" Then 'mh = 1 check AuthorityMHStatus before edit
                            For Each row As DataGridViewRow In dgvLinkAuth.Rows
                                dtLinkAuth.Rows.Add(row.Cells("LinkAuthID").Value.ToString, row.Cells("LinkAuthCatalog").Value.ToString, row.Cells("LinkAuthTag").Value.ToString)
                            Next
                        End If
                    End If

                    For Each row As DataGridViewRow In dgvLinkBIB.Rows
                        dtLinkBIB.Rows.Add(row.Cells(0).Value.ToString, row.Cells(2).Value.ToString)
                    Next

                    For Each row As DataGridViewRow In dgvLinkArticle.Rows
                        dtLinkJmarc.Rows.Add(row.Cells(0).Value.ToString, row.Cells(2).Value.ToString)
                    Next

                    '20140812+ -- bug 232938  
                    If ViewCatalogBefore <> ViewCatalogAfter Or NewAuthINDC1 <> AuthorityIndc1 Or NewAuthINDC2 <> AuthorityIndc2 Then
                        If dtLinkAuth.Rows.Count > 0 Or dtLinkBIB.Rows.Count > 0 Or dtLinkJmarc.Rows.Count > 0 Then
                            Dim ProcessLinkage As New AuthFrmGBProcess(AuthorityTypeID, tscType.Text, AuthorityTag, tscTag.Text, AuthorityID, ViewCatalogBefore, ViewCatalogAfter, dtLinkBIB, dtLinkJmarc, dtLinkAuth, authHistoryID, NewAuthINDC1, NewAuthINDC2, AuthorityMHStatus)
                            If (ProcessLinkage.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

                            End If
                            If AuthorityTypeID = "4" Then
                                LoadSubdivision(AuthorityID, "edit")
                            End If
                        End If

                        '20140808+
                        ViewCatalogBefore = ViewCatalogAfter
                        ViewCatalogAfter = ""
                    End If

                    ReloadAuth()
                End If

                AuthorityStatus = "2"
                FCP.UpdateAuthHistory(authHistoryID, "")

            Case "new"
                'Generate findID and insert a new record to library database.
                Dim findID As String = FCgAR.Generate_Authority(AuthorityTypeID, AuthorityTag, NewAuthINDC1, NewAuthINDC2, AuthorityMainContent, "0", tstLeader.Text, Authority_008, False, "2")
                AuthorityID = findID
                AuthorityStatus = "2"

                '1) set the complete add to newID field
                'generation complete after saved.

                Dim FoundSeeAlso As Boolean = False
                Dim authHistoryID As String = FCP.HoldAuthHistory(AuthorityID, BelsaVik.Member.Users.UserID, "4")
                strReturn = ""

                For Each row As DataGridViewRow In dgvWorkSheet.Rows
                    Select Case row.Cells("TagID").Value.ToString

                        Case "001"

                            'Update 001 เพราะมีการกด ยกเลิก ดังนั้น update เลขใหม่ให้เอามาใช้แทน
                            row.Cells("Content").Value = findID

                            '2) update new authority id to the accessory id and field
                            strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)" & _
                                     " values ('" & row.Cells("TagID").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Indc1").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Indc2").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Content").Value.ToString.Replace("'", "''").ToString & "', " & _
                                     " '" & row.Cells("LineNumber").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & findID & "')"

                            Dim dbIns As New BelsaVik.Database.DbExecute
                            dbIns.Execute(strSQL)
                            strReturn &= dbIns.GetError

                        Case "002" To "010" 'เปลี่ยน 009 --> 010

                            '2) update new authority id to the accessory id and field
                            strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)" & _
                                     " values ('" & row.Cells("TagID").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Indc1").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Indc2").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Content").Value.ToString.Replace("'", "''").ToString & "', " & _
                                     " '" & row.Cells("LineNumber").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & findID & "')"
                            Dim dbIns As New BelsaVik.Database.DbExecute
                            dbIns.Execute(strSQL)
                            strReturn &= dbIns.GetError

                            ' 7) insert see from table and see also table

                            '20140305
                        Case "100" To "199"
                            'Update 124707

                        Case "400" To "490"

                            '3) update see also table for authid = id , refid = this
                            strSQL = "update lib_authmain"
                            strSQL &= " set seeid = '" & AuthorityID & "'"
                            strSQL &= " where authid = '" & row.Cells("RealContent").Value.ToString.Replace("'", "''") & "'"
                            Dim dbUpd As New BelsaVik.Database.DbExecute
                            dbUpd.Execute(strSQL)
                            strReturn &= dbUpd.GetError

                            '3) update see also table for authid = id , refid = this
                            strSQL = "update lib_authmain"
                            strSQL &= " set seeid = '" & row.Cells("RealContent").Value.ToString.Replace("'", "''") & "'"
                            strSQL &= " , seestatus = '2' "
                            strSQL &= " where authid = '" & AuthorityID & "'"
                            Dim dbUpd2 As New BelsaVik.Database.DbExecute
                            dbUpd2.Execute(strSQL)
                            strReturn &= dbUpd2.GetError

                            FoundSee = True
                            AuthoritySeeStatusAfter = "2"

                        Case "500" To "590"

                            'save
                            'update the seealso status
                            'case saved seealso = 1

                            '4) insert recrord into see also table

                            '20140307

                            '20140305
                            'Update 124707
                            'Check 698
                            Dim Ctrl5 As String = "RT"

                            Ctrl5 = FCCV.GetSeeAlsoSymbol(row.Cells("Content").Value.ToString)

                            strSQL = "insert into LIB_AUTHSEEALSO(AUTHID,REFID, REFTAG, REFINDC1, REFINDC2, REFCONTENT, LINENUM, REFSYMBOL)"
                            strSQL &= " values('" & AuthorityID & "',"
                            strSQL &= " '" & row.Cells("RealContent").Value.ToString.Replace("'", "''").ToString & "',"
                            strSQL &= " '5" & row.Cells("TagID").Value.ToString.Substring(1).ToString.Replace("'", "''") & "',"
                            strSQL &= " '" & row.Cells("Indc1").Value.ToString.Replace("'", "''") & "',"
                            strSQL &= " '" & row.Cells("Indc2").Value.ToString.Replace("'", "''") & "',"
                            strSQL &= " '" & row.Cells("Content").Value.ToString.Replace("'", "''").ToString & "',"
                            strSQL &= " '" & row.Cells("LineNumber").Value.ToString.Replace("'", "''") & "',"
                            strSQL &= " '" & Ctrl5 & "')"

                            Dim dbIns As New BelsaVik.Database.DbExecute
                            dbIns.Execute(strSQL)
                            strReturn &= dbIns.GetError

                            '5) insert a new 5 xx after the finished.

                            '5.1) Get a 5xx tag by using a control5 to get.
                            Dim xTag As String = "RT"
                            Dim xCont As String = ""
                            Select Case Ctrl5
                                Case "BT"
                                    xTag = "NT"
                                    xCont = SubfieldCode & "wh"
                                Case "NT"
                                    xTag = "BT"
                                    xCont = SubfieldCode & "wg"
                                Case "RT"
                                    xTag = "RT"
                                    xCont = ""
                            End Select
                            '5.2) Delete all subfield was in the "AB"

                            strSQL = "delete from LIB_AUTHSEEALSO"
                            strSQL &= " where AUTHID = '" & row.Cells("RealContent").Value.ToString.Replace("'", "''") & "'"
                            strSQL &= " and REFID = '" & AuthorityID & "'"

                            Dim dbDelSee As New BelsaVik.Database.DbExecute
                            dbDelSee.Execute(strSQL)
                            strReturn &= dbDelSee.GetError

                            '5.3) Add a new 5xx and subfield "AB" before the save.
                            Dim rowNum As Integer = 0
                            strSQL = "select max(ACCLINENUM) as a from LIB_AUTHACCESSORY"
                            strSQL &= " where AUTHID = '" & row.Cells("RealContent").Value.ToString.Replace("'", "''") & "'"

                            Dim dbSeeLinenum As New BelsaVik.Database.DbExecute
                            rowNum = dbSeeLinenum.GetResult(strSQL) + 1
                            strReturn &= dbSeeLinenum.GetError

                            strSQL = "insert into LIB_AUTHSEEALSO(AUTHID,REFID, REFTAG, REFINDC1, REFINDC2, REFCONTENT, LINENUM, REFSYMBOL)"
                            strSQL &= " values('" & row.Cells("RealContent").Value.ToString.Replace("'", "''").ToString & "',"
                            strSQL &= " '" & AuthorityID & "',"
                            strSQL &= " '5" & row.Cells("TagID").Value.ToString.Substring(1).ToString.Replace("'", "''") & "',"
                            strSQL &= " ' ',"
                            strSQL &= " ' ',"
                            strSQL &= " '" & xCont & AuthorityMainContent.Replace("'", "''").ToString & "',"
                            strSQL &= " '" & rowNum & "',"
                            strSQL &= " '" & xTag & "')"

                            Dim dbInsSee As New BelsaVik.Database.DbExecute
                            dbInsSee.Execute(strSQL)
                            strReturn &= dbInsSee.GetError

                            strSQL = "update LIB_AUTHMAIN "
                            strSQL &= " set SEEALSOSTATUS = '1'"
                            strSQL &= " where AUTHID = '" & row.Cells("RealContent").Value.ToString.Replace("'", "''").ToString & "'"

                            Dim dbup As New BelsaVik.Database.DbExecute
                            dbup.Execute(strSQL)
                            strReturn &= dbup.GetError

                            FoundSeeAlso = True

                        Case Else

                            '2) Resave the all accessory
                            strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)" & _
                                     " values ('" & row.Cells("TagID").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Indc1").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Indc2").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & row.Cells("Content").Value.ToString.Replace("'", "''").ToString & "', " & _
                                     " '" & row.Cells("LineNumber").Value.ToString.Replace("'", "''") & "', " & _
                                     " '" & findID & "')"
                            Dim dbIns As New BelsaVik.Database.DbExecute
                            dbIns.Execute(strSQL)
                            strReturn &= dbIns.GetError

                    End Select

                Next

                'ใส่ Convert แบบเหี้
                Convert_Heading_View()

                FCP.UpdateAuthHistory(authHistoryID, "")

                'set mode to edit.
                AuthorityMode = "edit"

                If strReturn <> "" Then
                    saveFailed = True
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, c, "11") & vbCrLf & strReturn, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' Read back as the edit branch does, so the record's heading, views and tag stand as saved.
                ReloadAuth()

        End Select

        LinkLanguage()

        Refresh()
        OrganizeScreen()
        If Not saveFailed Then
            MessageBox.Show(Alert_Save_Complete, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class
