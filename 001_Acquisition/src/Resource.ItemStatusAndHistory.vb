Imports System.Data.OleDb
Imports BelsaVik.Database
Imports BelsaVik.Utility
Imports BelsaVik.Member

Imports BelsaVik

Partial Public Class Resource

    Public Function QueryAcqItemIDFromAcqBibID(ByVal status As String, ByVal acqbibid As String, ByVal acqitemid As String, ByVal upid As String, Optional ByVal patronid As String = "") As DataTable


        Dim dtb As New DataTable
        Dim db As New DbExecute

        Try


            strSQL = "select bib.acqbibid,i.acqitemid,"
            strSQL &= " count(i.acqitemid) as quantity,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title"
            strSQL &= " ||' / '"
            strSQL &= "  || bib.author as itemtitle,"
            strSQL &= "  bib.isbn,"


            strSQL &= " bib.title,"
            strSQL &= " bib.author ,"

            strSQL &= " bib.edition,"
            strSQL &= "  bib.year,"
            strSQL &= " bib.mattypeid,"

            strSQL &= " bib.publisherid ,"

            strSQL &= "  i.price,i.netprice,"
            strSQL &= " i.upid,"

            strSQL &= " (select u.unitnamethai"
            strSQL &= "  from lib_acqunitpolicy uc,"
            strSQL &= " lib_acqunit u,"
            strSQL &= " lib_acqbudget b"

            strSQL &= " where(b.budgetid = uc.budgetid)"
            strSQL &= " and u.unitid     =uc.unitid"
            strSQL &= " and uc.upid      =i.upid "
            strSQL &= " ) as unitname,"

            strSQL &= " ( select b.budgetid from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetid  ,"
            strSQL &= " ( select u.unitid from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitid  ,"
            strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitcode  ,"

            strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as amount  ,"
            strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balance  ,"
            strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balancetemp  ,"

            strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
            strSQL &= "  p.pcsdetailthai,"
            strSQL &= " pt.fnamethai"
            strSQL &= " || ' '"
            strSQL &= " || pt.lnamethai as usersuggest"

            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"

            strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid"

            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            strSQL &= " lib_ptmember pt,lib_ptuser u"

            strSQL &= ",lib_acqprio pr"

            strSQL &= "  where(bib.publisherid = v.vdid)"
            strSQL &= " and i.processid       = p.pcsid"
            strSQL &= " and i.patronid      = pt.memberid and u.memberid=pt.memberid"
            strSQL &= " and i.acqbibid        = bib.acqbibid"

            If status <> "99999" Then strSQL &= " and i.processid       = " & status

            strSQL &= " and pr.prioid = bib.prioid"

            If acqbibid <> "" Then strSQL &= " and bib.acqbibid=" & acqbibid

            If acqitemid <> "" Then strSQL &= " and i.acqitemid in (" & acqitemid & ")"

            If upid <> "" Then strSQL &= " and i.upid " & upid

            If patronid <> "" Then strSQL &= " and i.patronid=" & patronid

            strSQL &= " group by bib.acqbibid,i.acqitemid,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title"
            strSQL &= " ||' / '"
            strSQL &= " || bib.author ,"
            strSQL &= " bib.isbn,"


            strSQL &= " bib.title,"


            strSQL &= " bib.author,"

            strSQL &= " bib.edition,"
            strSQL &= " bib.year,"
            strSQL &= " bib.mattypeid,"

            strSQL &= " bib.publisherid,"

            strSQL &= " i.price,i.netprice,"
            strSQL &= " i.upid,"


            strSQL &= " nvl(v.vdnameth, v.vdnameeng),"

            strSQL &= " p.pcsdetailthai,"

            strSQL &= " pt.fnamethai"
            strSQL &= " || ' '"
            strSQL &= " || pt.lnamethai"

            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"

            strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid"


            strSQL &= "   order by bib.prioid desc, bib.title "

            dtb = db.GetRows(strSQL)

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 40, 1) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return dtb

    End Function

    Public Function MatTypeWithSerial() As DataTable

        Try
            Dim dtb As New DataTable
            Dim db As New DbExecute

            strSQL = "select mattypeid,mattypename"
            strSQL &= " from lib_materialtype"
            'Edit 2.3.3 20080608
            strSQL &= " where acqflag=1 and mattypeid<>0"

            dtb = db.GetRows(strSQL)

            If dtb Is Nothing OrElse dtb.Rows.Count = 0 Then
                If dtb Is Nothing Then
                    dtb = New DataTable
                    dtb.Columns.Add("mattypeid")
                    dtb.Columns.Add("mattypename")
                End If
                dtb.Rows.Add("1", "Book")
            End If

            Return dtb
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 41, 1) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return Nothing

    End Function

    Public Function MatType() As DataTable

        Try
            Dim dtb As New DataTable
            Dim db As New DbExecute


            'Edit 2.3.4 20080805
            strSQL = "select mattypeid,mattypename"
            strSQL &= " from lib_materialtype"
            strSQL &= " where acqflag=1 and mattypeid<>0"
            strSQL &= " and mattypeid<>2"

            dtb = db.GetRows(strSQL)

            If dtb Is Nothing OrElse dtb.Rows.Count = 0 Then
                If dtb Is Nothing Then
                    dtb = New DataTable
                    dtb.Columns.Add("mattypeid")
                    dtb.Columns.Add("mattypename")
                End If
                dtb.Rows.Add("1", "Book")
            End If

            Return dtb
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 41, 1) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Builds the insert statement for an acquisition history record.
    ''' </summary>

    Public Function Insert_ResourceHistory(ByVal acqitemid As String, ByVal CRTYPEID As Integer, Optional ByVal SGID As String = "") As String

        ' Edit 25/11/2005
        ' เอา field groupid ออก แล้วใส่เข้าไปแทนคือ method acquisitionid และ materialtypeid,medianame
        ' Edit 22/03/2006
        ' เพื่อรองรับการทำ power cataloging  ต้องระบุ SGID
        ' เพราะฉะนั้น method นี้จะรองรับทั้ง cataloging, request
        ' ถ้าจะเพิ่มลงในประวัติแบบ cataloging ต้องส่ง SGID เข้ามาด้วย

        strSQL = "insert into lib_acqcreatehistory(officerid"
        If acqitemid <> "" Then strSQL &= ",acqitemid"
        If SGID <> "" Then strSQL &= " ,sgid"

        strSQL &= ",crtypeid,createdate,createtime)"

        strSQL &= " values("
        strSQL &= Users.UserID & ""

        If acqitemid <> "" Then strSQL &= " ," & acqitemid

        If SGID <> "" Then strSQL &= " ," & SGID

        strSQL &= "," & CRTYPEID
        strSQL &= ",'" & _CREATEDATE & "'"
        strSQL &= ",'" & _CREATETIME & "'"
        strSQL &= ")"

        Return strSQL

    End Function
    ''' <summary>
    ''' UpdateDataToDB Acqusition item table.By ID
    ''' <param name="acqitemid"></param>
    ''' <param name="itemstatus"></param>
    ''' </summary>
    Public Function UpdateAcqItemStatusWithComm(ByVal acqitemid As String, ByVal itemstatus As Integer, ByRef Comm As Oracle.ManagedDataAccess.Client.OracleCommand) As Boolean
        Dim db As New DbExecute

        Try
            Dim resultDB As New DataTable

            strSQL = "select i.itemid from lib_acqitem a,lib_item i"
            strSQL &= " where i.itemid=a.itemid"
            strSQL &= " and a.acqitemid in (" & acqitemid & ")"

            If db.OpenConn(Nothing) Then
                Dim oda As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, db.Conn)
                oda.Fill(resultDB)

                If resultDB Is Nothing OrElse resultDB.Rows.Count = 0 Then

                Else
                    For Each dr As DataRow In resultDB.Rows

                        strSQL = "update lib_item set itemstatusid=" & itemstatus & ""
                        If itemstatus = 16 Then strSQL &= ", controlstatus = '0'"
                        strSQL &= " where itemid='" & dr.Item("itemid").ToString & "'"
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()
                    Next

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 42, 1) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            db.CloseConn()
        End Try
        Return True

    End Function

    ''' <summary>
    ''' UpdateDataToDB Acqusition item table.By ID
    ''' <param name="acqitemid"></param>
    ''' <param name="itemstatus"></param>
    ''' </summary>
    Public Function UpdateAcqItemStatus(ByVal acqitemid As String, ByVal itemstatus As Integer) As Boolean

        Dim db As New DbExecute
        Try

            Dim resultDB As New DataTable

            strSQL = "select i.itemid from lib_acqitem a,lib_item i"
            strSQL &= " where i.itemid=a.itemid"
            strSQL &= " and a.acqitemid in (" & acqitemid & ")"

            resultDB = db.GetRows(strSQL)


            If resultDB Is Nothing OrElse resultDB.Rows.Count = 0 Then

            Else
                For Each dr As DataRow In resultDB.Rows

                    strSQL = "update lib_item set itemstatusid=" & itemstatus & ""
                    If itemstatus = 16 Then strSQL &= " ,controlstatus = '0'"
                    strSQL &= " where itemid='" & dr.Item("itemid").ToString & "'"
                    db.Execute(strSQL)
                Next

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 43, 1) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        Return True

    End Function

End Class
