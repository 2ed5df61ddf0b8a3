' Shows the signed-in officer's details on a form. One Oracle query joins the officer's member,
' group and name-prefix rows with the newest open login session for this machine's MAC address.
' The first result row then fills four text boxes. A query error is shown in a message box, and
' the boxes keep their old text.
Imports BelsaVik
Imports System.Threading

Public NotInheritable Class FrmUserLogedIn
    Inherits _inheritForm

    Dim strSQL As String
    Dim dtlocation As DataTable
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Refreshing the form runs the login query again.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_logindata()

    End Sub
    Public Sub Load_logindata()


        strSQL = " select  mo.*, v.*,  "

        ' Only the culture "en" uses the English name columns, separated by spaces. Any other
        ' culture uses the Thai columns, with the prefix joined to the first name without a space.
        If LocalSettings.Default.SysCulture = "en" Then
            strSQL += " mo.prefixabbnameeng || ' ' || mo.fnameeng || ' ' || mo.lnameeng as officername"

        Else
            strSQL += " mo.prefixabbnamethai || mo.fnamethai || ' ' ||  mo.lnamethai as officername"

        End If

        strSQL += " from ( select o.officerid,o.username , f.prefixabbnameeng ,f.prefixabbnamethai,m.fnameeng , m.lnameeng,  "
        strSQL += " m.fnamethai,  m.lnamethai, g.offgrpname   from lib_ptofficer o "
        strSQL += " left join lib_ptmember m on m.memberid = o.memberid "
        strSQL += " left join lib_ptofficergroup g on o.offgrpid = g.offgrpid "
        strSQL += " left join lib_prefix f on m.prefixid = f.prefixid "
        strSQL += " where o.officerid = :officerid) mo "
        ' A left join keeps the officer row even when no open session matches, so the name,
        ' username and group can still be shown.
        strSQL += " left join "
        ' Sessions are sorted newest first inside the subquery, and rownum = 1 is applied outside
        ' it, so the latest session is kept rather than an arbitrary one.
        strSQL += "(select * from (select officerid , logindate, logintime, c.clientid, mcaddress"
        strSQL += " FROM lib_useronline u JOIN lib_client c ON u.clientid = c.clientid "
        strSQL += "  WHERE u.officerid = :officerid2 "
        strSQL += " and c.mcaddress = :mcaddress and logofftime is null "
        strSQL += " order by logindate desc, logintime desc ) where rownum = 1)v "
        strSQL += " on mo.officerid = v.officerid "
        Dim db As New Database.DbExecute

        ' The user ID is bound twice because the query uses two separate placeholders.
        Dim dt As DataTable = db.GetRows(strSQL, New Database.SQLParam() _
                                        {New Database.SQLParam("officerid", Member.Users.UserID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam("officerid2", Member.Users.UserID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                        New Database.SQLParam(":mcaddress", Client.MacAddress(), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError)
        Else
            If Not IsNothing(dt) Then
                If dt.Rows.Count > 0 Then
                    With dt.Rows(0)
                        txtname.Text = .Item("officername").ToString
                        txtusername.Text = .Item("username").ToString
                        txtgrpname.Text = .Item("offgrpname").ToString
                        ' The login date is formatted as day, abbreviated month and four-digit
                        ' year in the current UI culture, followed by the login time.
                        txtlogintime.Text = CDate(Dates.DateTime.to_ShortDate(.Item("logindate").ToString)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture) + " " + Dates.DateTime.to_LongTime(.Item("logintime").ToString)
                    End With
                End If
            End If
        End If

    End Sub

End Class
