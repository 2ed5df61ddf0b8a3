' Loads, creates, updates and searches patron member records in lib_ptmember through DbExecute,
' passing every value as a bound parameter. The public fields mirror the table columns. getmember
' fills them from the database, and Insert and Update write them back, so a caller either
' constructs with a member id to load a record or fills the fields itself (taking a new id from
' GenMemberID) before calling Insert. Each database method checks db.GetError after the call and
' also catches exceptions. It shows a message box with a dotted code and reports failure through
' its return value instead of letting the error propagate. The shared SearchMember and
' GetSearhCondition pair builds a member list joined to prefix names, filtered by one of several
' keys.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

Public Class PTMember
    Private Const FormID As Integer = 23
    ''' <summary>
    ''' Working SQL text shared by the instance methods; each method overwrites it completely before
    ''' use, so no statement depends on a previous one.
    ''' </summary>
    Private strSQL As String = ""

    Public Memberid As String
    Public IdenID As String
    Public PrefixID As Integer
    Public FnameThai As String
    Public FnameEng As String
    Public LnameThai As String
    Public LnameEng As String
    Public Gender As String
    Public BirthDate As String
    Public Email As String
    Public Mobile As String
    Public TelOffice As String
    Public TelHome As String
    Public Address As String
    Public Province As String
    Public Postcode As String
    Public ContactAddress As String
    Public ContactProvince As String
    Public ContactPostcode As String
    Public Picpath As String


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the record at once. If the lookup fails, a message is shown and the fields not yet
    ''' read keep their default values, so the caller cannot tell from the object alone that loading
    ''' failed.
    ''' </summary>
    Public Sub New(_Memberid As String)
        Memberid = _Memberid
        getmember()
    End Sub

    ''' <summary>
    ''' Computes the next member id as the highest existing id plus one. On a database error or an
    ''' unconvertible maximum it shows a warning and returns an empty string, which callers must
    ''' check before inserting.
    ''' </summary>
    Friend Shared Function GenMemberID() As String
        Dim strSQL As String
        Dim id As Integer = 0
        ' Ids beginning with 99999 are left out, so they never push the generated sequence upward.
        strSQL = "select max(memberid) from lib_ptmember where memberid not like '99999%'"
        Try
            Dim idstr As String
            Dim db As New DbExecute
            idstr = db.GetResult(strSQL)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 0, 1, 0) & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return String.Empty
            Else
                ' For example, a maximum of "1041" gives 1042, and an empty table gives an empty
                ' result and starts at 1. A non-numeric maximum makes CType throw, which lands in
                ' the Catch and yields an empty string.
                If idstr <> "" Then
                    id = CType(idstr, Integer) + 1

                Else
                    id = 1
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 0, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return String.Empty
        End Try
        Return id.ToString
    End Function
    ''' <summary>
    ''' Writes the current field values as a new row and returns True only when DbExecute reports no
    ''' error and nothing throws.
    ''' </summary>
    Function Insert() As Boolean
        Try
            strSQL = " insert into lib_ptmember("
            strSQL += " memberid, idenid, prefixid,"
            strSQL += " fnamethai, fnameeng, lnamethai, lnameeng,"
            strSQL += " gender, birthdate, email,"
            strSQL += " mobile, teloffice, telhome,"
            strSQL += " contactaddress, contactprovid, contactpostcode,"
            strSQL += " address, provid, "
            strSQL += " postcode, picpath)"
            strSQL += " values("
            strSQL += " :memberid, :idenid, :prefixid,"
            strSQL += " :fnamethai, :fnameeng, :lnamethai, :lnameeng,"
            strSQL += " :gender, :birthdate, :email,"
            strSQL += " :mobile, :teloffice, :telhome,"
            strSQL += " :contactaddress, :contactprovid, :contactpostcode,"
            strSQL += " :address, :provid,"
            strSQL += " :postcode, :picpath)"
            ' Every value is bound as Varchar2 of size 100, including PrefixID, which is converted
            ' to text first. ContactProvince and Province go to the contactprovid and provid
            ' columns.
            Dim dbParameter As SQLParam() = {
                New SQLParam(":memberid", Me.Memberid, OracleDbType.Varchar2, 100),
                New SQLParam(":idenid", Me.IdenID, OracleDbType.Varchar2, 100),
                New SQLParam(":prefixid", Me.PrefixID.ToString, OracleDbType.Varchar2, 100),
                New SQLParam(":fnamethai", Me.FnameThai, OracleDbType.Varchar2, 100),
                New SQLParam(":fnameeng", Me.FnameEng, OracleDbType.Varchar2, 100),
                New SQLParam(":lnamethai", Me.LnameThai, OracleDbType.Varchar2, 100),
                New SQLParam(":lnameeng", Me.LnameEng, OracleDbType.Varchar2, 100),
                New SQLParam(":gender", Me.Gender, OracleDbType.Varchar2, 100),
                New SQLParam(":birthdate", Me.BirthDate, OracleDbType.Varchar2, 100),
                New SQLParam(":email", Me.Email, OracleDbType.Varchar2, 100),
                New SQLParam(":mobile", Me.Mobile, OracleDbType.Varchar2, 100),
                New SQLParam(":teloffice", Me.TelOffice, OracleDbType.Varchar2, 100),
                New SQLParam(":telhome", Me.TelHome, OracleDbType.Varchar2, 100),
                New SQLParam(":contactaddress", Me.ContactAddress, OracleDbType.Varchar2, 100),
                New SQLParam(":contactprovid", Me.ContactProvince, OracleDbType.Varchar2, 100),
                New SQLParam(":contactpostcode", Me.ContactPostcode, OracleDbType.Varchar2, 100),
                New SQLParam(":address", Me.Address, OracleDbType.Varchar2, 100),
                New SQLParam(":provid", Me.Province, OracleDbType.Varchar2, 100),
                New SQLParam(":postcode", Me.Postcode, OracleDbType.Varchar2, 100),
                New SQLParam(":picpath", Me.Picpath, OracleDbType.Varchar2, 100)
            }
            Dim db As New DbExecute
            db.Execute(strSQL, dbParameter)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Rewrites every column of the row whose memberid matches the Memberid field. It returns False
    ''' after showing a message on any error.
    ''' </summary>
    Function Update() As Boolean
        Try
            strSQL = "update lib_ptmember set "
            strSQL += " idenid = :idenid,"
            strSQL += " prefixid = :prefixid,"
            strSQL += " fnamethai = :fnamethai,"
            strSQL += " fnameeng = :fnameeng,"
            strSQL += " lnamethai = :lnamethai,"
            strSQL += " lnameeng = :lnameeng,"
            strSQL += " gender = :gender,"
            strSQL += " birthdate = :birthdate,"
            strSQL += " email = :email,"
            strSQL += " mobile = :mobile,"
            strSQL += " teloffice = :teloffice,"
            strSQL += " telhome = :telhome,"
            strSQL += " contactaddress = :contactaddress,"
            strSQL += " contactprovid = :contactprovid,"
            strSQL += " contactpostcode = :contactpostcode,"
            strSQL += " address = :address,"
            strSQL += " provid = :provid,"
            ' This clause and the matching parameter below are both gated on Picpath not being
            ' Nothing, so the placeholders and bound values stay in step. When Picpath is Nothing,
            ' the stored picture path is left unchanged.
            If Not IsNothing(Picpath) Then
                strSQL += " picpath = :picpath,"
            End If
            strSQL += " postcode = :postcode"
            strSQL += " where memberid = :memberid"

            ' Parameters are added in the same order as their placeholders appear in the SQL, with
            ' the optional picpath slotted between provid and postcode.
            Dim dbParameter As New List(Of SQLParam)
            dbParameter.Add(New SQLParam(":idenid", Me.IdenID, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":prefixid", Me.PrefixID.ToString, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":fnamethai", Me.FnameThai, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":fnameeng", Me.FnameEng, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":lnamethai", Me.LnameThai, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":lnameeng", Me.LnameEng, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":gender", Me.Gender, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":birthdate", Me.BirthDate, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":email", Me.Email, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":mobile", Me.Mobile, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":teloffice", Me.TelOffice, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":telhome", Me.TelHome, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":contactaddress", Me.ContactAddress, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":contactprovid", Me.ContactProvince, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":contactpostcode", Me.ContactPostcode, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":address", Me.Address, OracleDbType.Varchar2, 100))
            dbParameter.Add(New SQLParam(":provid", Me.Province, OracleDbType.Varchar2, 100))
            If Not IsNothing(Picpath) Then
                dbParameter.Add(New SQLParam(":picpath", Me.Picpath, OracleDbType.Varchar2, 100))
            End If

            dbParameter.Add(New SQLParam(":postcode", Me.Postcode, OracleDbType.Varchar2, 100))
            ' memberid is bound last because it is used only in the WHERE clause and cannot be
            ' changed by this method.
            dbParameter.Add(New SQLParam(":memberid", Me.Memberid, OracleDbType.Varchar2, 100))

            Dim db As New DbExecute
            db.Execute(strSQL, dbParameter.ToArray)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reads the row for Memberid into the public fields, converting each column with ToString, so
    ''' database nulls become empty strings.
    ''' </summary>
    Sub getmember()
        strSQL = " select * from  lib_ptmember"
        strSQL += " where memberid = :memberid"
        Try
            Dim db As New DbExecute
            Dim dt As DataTable
            dt = db.GetRows(strSQL, {New SQLParam(":memberid", Me.Memberid, OracleDbType.Varchar2, 100)})
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' An empty result makes Rows(0) throw. That exception is caught below and shown as the
            ' load error.
            With dt.Rows(0)
                Me.IdenID = .Item("idenid").ToString
                ' A null prefixid makes CType throw here. That stops the method with a message and
                ' leaves every field after this line unset.
                Me.PrefixID = CType(.Item("prefixid"), Integer)
                Me.FnameThai = .Item("fnamethai").ToString
                Me.FnameEng = .Item("fnameeng").ToString
                Me.LnameThai = .Item("lnamethai").ToString
                Me.LnameEng = .Item("lnameeng").ToString
                ' Gender is assigned only when the column has text. CChar keeps just its first
                ' character, so a stored "M" stays "M" and a longer value is cut to its first
                ' letter.
                If .Item("gender").ToString <> "" Then
                    Me.Gender = CChar(.Item("gender"))
                End If
                Me.BirthDate = .Item("birthdate").ToString
                Me.Email = .Item("email").ToString
                Me.Mobile = .Item("mobile").ToString
                Me.TelOffice = .Item("teloffice").ToString
                Me.TelHome = .Item("telhome").ToString
                ' After a load Picpath is never Nothing (a null column becomes ""), so a later
                ' Update on this object always writes the picpath column.
                Me.Picpath = .Item("picpath").ToString
                Me.ContactAddress = .Item("contactaddress").ToString
                Me.ContactProvince = .Item("contactprovid").ToString
                Me.ContactPostcode = .Item("contactpostcode").ToString
                Me.Address = .Item("address").ToString
                Me.Province = .Item("provid").ToString
                Me.Postcode = .Item("postcode").ToString
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the userid and barcode rows from lib_ptuser linked to this member, excluding rows
    ''' whose userstatus is 4. On an exception the result is Nothing, and on a database error it is
    ''' whatever GetRows returned.
    ''' </summary>
    Public Function GetUser() As DataTable
        Dim dt As DataTable = Nothing
        Try
            strSQL = "select userid, barcode  from lib_ptuser "
            strSQL += " where memberid = :memberid"
            strSQL += " and userstatus <> 4 "

            Dim db As New DbExecute
            dt = db.GetRows(strSQL, {New SQLParam(":memberid", Me.Memberid, OracleDbType.Varchar2, 100)})
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    Private Enum searchType As Integer
        IdenID = 1
        Barcode = 2
        FnameThai = 3
        LnameThai = 4
        FnameEng = 5
        LnameEng = 6
    End Enum
    ''' <summary>
    ''' Returns members with their Thai and English prefix abbreviations, filtered by the condition
    ''' GetSearhCondition builds for Key. It returns Nothing on a database error, but on an
    ''' exception it returns the empty table created above.
    ''' </summary>
    Public Shared Function SearchMember(Key As Integer, val1 As String, Optional val2 As String = "") As DataTable
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Try
            Dim prms As New List(Of SQLParam)
            strSQL = " SELECT  m.memberid, m.fnamethai, m.lnamethai, m.fnameeng, m.lnameeng , f.prefixabbnamethai, f.prefixabbnameeng"
            strSQL += " FROM lib_ptmember m, lib_prefix f "
            ' Only key 3 filters on u.barcode, so only then is lib_ptuser joined on memberid. A
            ' member with several matching users can appear once per user row.
            If Key = 3 Then
                strSQL += " , lib_ptuser u"
            End If

            strSQL += " WHERE m.prefixid = f.prefixid "
            If Key = 3 Then
                strSQL += " and m.memberid = u.memberid "
            End If
            ' The condition fragment is appended after " and ". GetSearhCondition also fills prms
            ' with the bind values that fragment refers to, so prms must be passed before it is
            ' used in GetRows.
            strSQL = strSQL + " and " + GetSearhCondition(Key, val1, val2, prms)
            Dim db As New DbExecute
            dt = db.GetRows(strSQL, prms.ToArray)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 6, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 6, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Maps Key to a WHERE fragment and adds its bind values to the caller's list as a side effect.
    ''' Key 1 matches idenid exactly, 3 matches a user barcode exactly, and 4, 5 and 6 match a name
    ''' containing val1.
    ''' </summary>
    Private Shared Function GetSearhCondition(Key As Integer, val1 As String, val2 As String, prms As List(Of SQLParam)) As String
        Dim cnd As String = ""
        Select Case Key
            Case 1
                cnd = " m.idenid     = :val1"
                prms.Add(New SQLParam(":val1", val1, OracleDbType.Varchar2, 100))
            Case 3
                cnd = " u.barcode    = :val1"
                prms.Add(New SQLParam(":val1", val1, OracleDbType.Varchar2, 100))
            Case 4
                cnd = " m.lnamethai like '%' || :val1 || '%'"
                prms.Add(New SQLParam(":val1", val1, OracleDbType.Varchar2, 100))
            Case 5
                ' UPPER on both sides makes the English name search case-insensitive, so val1
                ' "som" matches "Somchai". The Thai name searches compare text as stored.
                cnd = " UPPER(m.fnameeng) like UPPER('%' || :val1 || '%')"
                prms.Add(New SQLParam(":val1", val1, OracleDbType.Varchar2, 100))
            Case 6
                cnd = " UPPER(m.lnameeng) like UPPER('%' || :val1 || '%')"
                prms.Add(New SQLParam(":val1", val1, OracleDbType.Varchar2, 100))
            ' Key 2 searches Thai first and last names together. The three checks overwrite cnd in
            ' turn, so val1 only gives a first-name match, val2 only gives a last-name match, and
            ' both give both conditions. Each non-empty value is bound under its own name.
            Case 2
                If val1 <> "" Then
                    cnd = " m.fnamethai like '%' || :val1 || '%'"
                End If
                If val2 <> "" Then
                    cnd = "  m.lnamethai like '%' || :val2 || '%'"
                End If
                If val1 <> "" And val2 <> "" Then
                    cnd = " m.fnamethai like '%' || :val1 || '%' and  m.lnamethai like '%' || :val2 || '%'"
                End If
                If val1 <> "" Then
                    prms.Add(New SQLParam(":val1", val1, OracleDbType.Varchar2, 100))
                End If
                If val2 <> "" Then
                    prms.Add(New SQLParam(":val2", val2, OracleDbType.Varchar2, 100))
                End If
        End Select
        Return cnd
    End Function
End Class
