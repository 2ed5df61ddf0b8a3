' Loads the checkout, renewal, fine-block and return rules for one patron type, location and item
' class from Oracle tables into public fields that callers read after construction. The
' constructors run GetMaxFineRFineBlock, then returnpolicy, then (only the three-argument form)
' getRule, each step only if the one before returned True, and store the outcome in NoError. Each
' loader builds parameterized SQL, runs it through Database.DbExecute, and on a database error or
' exception may show a coded message box, sets NoCir and returns False. A missing row is only
' reported and leaves the reset defaults, so the load still counts as successful.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik


Public Class CheckoutPolicy
    Private Const FormID As Integer = 2
    ' 1 = module
    ' 2 = form
    ' 3 = message no

    '#############Variable#############
    Private strSQL As String
    ''' <summary>
    ''' When False every message box is suppressed and failures show only through NoError and NoCir;
    ''' the parameterless constructor leaves it False.
    ''' </summary>
    Private ShowMsgBox As Boolean

    ''' <summary>
    ''' Backing fields for pttype, location and itemclass; itemclassid stays Nothing when the
    ''' two-argument constructor is used.
    ''' </summary>
    Private pttypeid As String
    Private itemlocationid As String
    Private itemclassid As String

    ''' <summary>
    ''' Taken from the item class group limit when the grpsumcir parameter is on, otherwise from
    ''' lib_ptpolicy.maxoccup.
    ''' </summary>
    Public maxoccupied As Integer
    Public maxrenew As Integer
    Public maxdayblock As Integer
    Public renewdaybefdue As Integer
    Public maxfineblock As Double
    Public maxrfineblock As Double
    ''' <summary>
    ''' Rebuilt by each returnpolicy call with one entry per lib_returnPolicy row for the configured
    ''' location; empty when none exist.
    ''' </summary>
    Public returnLocLst As List(Of String)
    Public cirperiodtype As Integer
    Public cirperiod As Integer
    ''' <summary>
    ''' Holds the column text as is; a database null becomes an empty string, while getRule resets
    ''' it to "0" before querying.
    ''' </summary>
    Public Defaultduedate As String
    Public maxDayItemclassCheckout As String

#Region "######### Property #########"

    Public Property pttype As String
        Get
            Return pttypeid
        End Get
        Set(value As String)
            pttypeid = value
        End Set
    End Property

    Public Property location As String
        Get
            Return itemlocationid
        End Get
        Set(value As String)
            itemlocationid = value
        End Set
    End Property

    Public Property itemclass As String
        Get
            Return itemclassid
        End Get
        Set(value As String)
            itemclassid = value
        End Set
    End Property

    Private grpsumcir_ As Boolean
    ''' <summary>
    ''' Copy of the grpsumcir parameter read at the start of getRule; False until getRule has run.
    ''' </summary>
    Public ReadOnly Property GrpSumCir As Boolean
        Get
            Return grpsumcir_
        End Get
    End Property

    Private grpsumcirdetail_ As String
    ''' <summary>
    ''' Comma-separated names of the item classes sharing the current item class's group; filled
    ''' only when grouping is on, and empty after a failed lookup.
    ''' </summary>
    Public ReadOnly Property GrpSumCirDetail As String
        Get
            Return grpsumcirdetail_
        End Get
    End Property

    ''' <summary>
    ''' Set True by any loader on a database error or exception; this class never sets it back to
    ''' False.
    ''' </summary>
    Public NoCir As Boolean = False

    Private readruleresult As Boolean
    ''' <summary>
    ''' True only when every loader the constructor ran returned True; the parameterless constructor
    ''' runs none, so it stays False.
    ''' </summary>
    Public ReadOnly Property NoError As Boolean
        Get
            Return readruleresult
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Loads nothing; a caller must set the properties and call the loaders itself, with message
    ''' boxes off.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Skips getRule, so the item-class limits, periods and due-date fields keep their initial
    ''' values.
    ''' </summary>
    Sub New(ByVal _pttypeid As String, ByVal _itemlocationid As String, Optional ByVal _ShowMsgBox As Boolean = True)
        pttypeid = _pttypeid
        itemlocationid = _itemlocationid
        ShowMsgBox = _ShowMsgBox
        Dim completed As Boolean

        ' Fine blocks first, then return locations; a False result stops the chain so later
        ' lookups never run against a failed state.
        completed = GetMaxFineRFineBlock()
        If completed Then
            completed = returnpolicy()
        End If

        readruleresult = completed
    End Sub


    Sub New(ByVal _pttypeid As String, ByVal _itemlocationid As String, ByVal _itemclassid As String, Optional ByVal _ShowMsgBox As Boolean = True)
        pttypeid = _pttypeid
        itemlocationid = _itemlocationid
        itemclassid = _itemclassid
        ShowMsgBox = _ShowMsgBox
        Dim completed As Boolean

        completed = GetMaxFineRFineBlock()
        If completed Then
            completed = returnpolicy()
        End If
        If completed Then
            completed = getRule()
        End If

        readruleresult = completed
    End Sub

    ''' <summary>
    ''' Fills the item-class-specific limits from up to five queries in sequence, returning False at
    ''' the first database error or exception and leaving values loaded so far in place.
    ''' </summary>
    Function getRule() As Boolean
        'get rule of check out based on pttype & location & itemclass code

        'initialize variable
        maxoccupied = 0
        ' The resets, together with maxoccupied above, ensure a missing policy row yields zeros
        ' rather than values from an earlier call.
        maxrenew = 0
        maxdayblock = 0
        renewdaybefdue = 0
        cirperiodtype = 0
        cirperiod = 0
        Defaultduedate = "0"
        maxDayItemclassCheckout = "0"

        '2020-03-22
        '1. ถ้าเปิดใช้การกำหนดจำนวนยืมจัดเป็นกลุ่ม ให้ดูค่าจำนวนยืมสูงสุดตามกลุ่ม
        '2. ถ้าปิด ให้ดูจำนวนยืมสูงสุดตามประเภท Item=pttype,location,itemclass
        grpsumcir_ = Parameters.getParamBool("grpsumcir")
        'getMaxCirbyGrp
        If (grpsumcir_) Then
            ' Group mode: the borrowing limit comes from the item class's group for this patron
            ' type, replacing the per-class limit read later.
            Try
                '2019-04-23 แก้ไขให้ดูจำนวนยืมตามกลุ่ม
                strSQL = "select nvl(ig.maxcirnum,0) from lib_itemclass i, lib_itemclassgrpoccup ig"
                strSQL += " where i.grpid = ig.grpid and i.itemclassid = :itemclassid"
                strSQL += " and ig.pttypeid = :pttypeid and ig.locationid = :locationid"
                ' The location is bound from Library.LibConfig.LocationID, not from the location
                ' passed to the constructor.
                Dim param() As Database.SQLParam = _
                            {
                                New Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100), _
                                New Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                                New Database.SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)
                            }

                Dim db As New Database.DbExecute()
                Dim result As DataTable = db.GetRows(strSQL, param)
                ' No group limit row gives a limit of 0 and processing continues; only the message
                ' tells the user.
                If result.Rows.Count = 0 Then
                    maxoccupied = 0
                    If ShowMsgBox Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "1", "4") + vbNewLine + MessageLanguage.getMessage(Me.GetType(), "ไม่พบจำนวนให้ยืมสูงสุดตามการจัดกลุ่มให้ยืม" + vbNewLine + "สาขา {0}" + vbNewLine + "ประเภททรัพยากร {1}" + vbNewLine + "ประเภทสมาชิก {2}", Global.Circulation.CirUtil.GetLocationName(Library.LibConfig.LocationID), getItemClassName(itemclassid), getPatrontypeName(pttypeid)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                ElseIf result.Rows.Count > 0 Then
                    ' Only the first row is used; the string is converted implicitly to Integer,
                    ' and a non-numeric value would throw into the Catch below.
                    maxoccupied = result.Rows(0)(0).ToString()

                End If
                ' The error text is checked after the row count, so a failed query resets
                ' maxoccupied and aborts even if rows were read.
                If db.GetError <> "" Then
                    If ShowMsgBox Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "1", "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    maxoccupied = 0
                    NoCir = True
                    Return False
                End If

                '2020-05-21
                'show พวก item class detail ที่อยู่ในกลุ่ม sum ยืมด้วย
                'เด็ก 2 เล่ม
                'ผู้ใหญ่ 2 เล่ม
                strSQL = " select a.grpname"
                strSQL += " from lib_itemclass v,"
                strSQL += "    (select grpid as grpid "
                strSQL += ",listagg(itemclassname, ', ') within group (order by grpid) as grpname "
                strSQL += " from"
                strSQL += " (select nvl(g.grpid,0) as grpid , c.itemclassname "
                strSQL += " from lib_itemclass c "
                strSQL += " left join lib_itemclassgrp g on c.grpid = g.grpid "
                strSQL += " where c.itemclassid <> 0  and c.grpid <> 0 "
                strSQL += " order by g.grpid)x "
                strSQL += " group by grpid )a "
                strSQL += " where  v.grpid = a.grpid "
                strSQL += " and v.itemclassid = :itemclassid "

                Dim db1 As New Database.DbExecute()
                ' A failure here only clears the detail text and does not fail getRule.
                grpsumcirdetail_ = db1.GetResult(strSQL, New Database.SQLParam() {New Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100)})
                If db1.GetError <> "" Then
                    If ShowMsgBox Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "1", "2") + vbNewLine + db1.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    grpsumcirdetail_ = ""
                End If

            Catch ex As Exception
                If ShowMsgBox Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                  "03", FormID, "1", "3") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' Any exception in group mode aborts the whole rule load.
                NoCir = True
                Return False
            End Try
        End If


        Try
            ' nvl turns null limits into 0; defaultduedate is not wrapped, so null reaches
            ' Defaultduedate as an empty string.
            strSQL = "select nvl(maxoccup,0) as maxoccup,nvl(maxrenewalborrowing,0) as maxrenewalborrowing, nvl(maxdayblock,0) as maxdayblock, nvl(renewdaybeforedue,0) as renewdaybeforedue "
            strSQL += " ,defaultduedate from lib_ptpolicy "
            strSQL += " where pttypeid = :pttypeid"
            strSQL += " and locationid = :locationid"
            strSQL += " and itemclassid = :itemclassid"

            ' This query also binds the configured location, while the missing-rule message below
            ' names itemlocationid.
            Dim param() As Database.SQLParam = New Database.SQLParam() _
            {
                New Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                New Database.SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100), _
                New Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100)
            }

            Dim db As New Database.DbExecute()
            Dim result As DataTable = db.GetRows(strSQL, param)
            ' A Nothing result with no error text falls through silently and the method continues.
            If result Is Nothing Then
                If db.GetError <> "" Then
                    If ShowMsgBox Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "1", "4") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    NoCir = True
                    Return False
                End If
            ElseIf result.Rows.Count = 0 Then
                ' A missing rule is only reported; the fields stay zero and the method can still
                ' return True.
                If ShowMsgBox Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ไม่พบกฎการยืม สำหรับประเภทสมาชิก {0}" + vbNewLine + "สาขา {1}" + vbNewLine + "ประเภททรัพยากร {2}", getPatrontypeName(pttypeid), Global.Circulation.CirUtil.GetLocationName(itemlocationid), getItemClassName(itemclassid)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf result.Rows.Count > 0 Then

                '2019-04-23 แก้ไขให้ดูจำนวนยืมตามกลุ่ม แล้วให้ code decode กดดูเรียก function นี้
                If Not grpsumcir_ Then
                    ' In group mode the group limit read above is kept.
                    maxoccupied = result.Rows(0)("MAXOCCUP")
                End If

                maxrenew = result.Rows(0)("MAXRENEWALBORROWING")
                maxdayblock = result.Rows(0)("MAXDAYBLOCK")
                renewdaybefdue = result.Rows(0)("RENEWDAYBEFOREDUE")
                Defaultduedate = result.Rows(0)("DEFAULTDUEDATE").ToString()
            End If

        Catch ex As Exception
            If ShowMsgBox Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                              "03", FormID, "1", "5") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            NoCir = True
            Return False
        End Try

        Try
            ' Reads the same policy table again, this time keyed by itemlocationid for the
            ' location.
            strSQL = "select nvl(cirperiod,0) as cirperiod,  nvl(cirperiodtype,0) as cirperiodtype"
            strSQL += " from lib_ptpolicy"
            strSQL += " where pttypeid = :pttypeid"
            strSQL += " and locationid = :locationid"
            strSQL += " and itemclassid = :itemclassid"

            Dim param() As Database.SQLParam = New Database.SQLParam() _
            {
                New Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                New Database.SQLParam(":locationid", itemlocationid, OracleDbType.Varchar2, 100), _
                New Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100)
            }

            Dim db As New Database.DbExecute()
            Dim result As DataTable = db.GetRows(strSQL, param)
            If result Is Nothing Then
                If db.GetError <> "" Then
                    If ShowMsgBox Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "1", "6") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    NoCir = True
                    Return False
                End If
            ElseIf result.Rows.Count = 0 Then
                If ShowMsgBox Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ไม่พบกฎการยืม สำหรับประเภทสมาชิก {0}" + vbNewLine + "สาขา {1}" + vbNewLine + "ประเภททรัพยากร {2}", getPatrontypeName(pttypeid), Global.Circulation.CirUtil.GetLocationName(itemlocationid), getItemClassName(itemclassid)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf result.Rows.Count > 0 Then

                ' Implicit conversion to Integer; both columns are already 0 when null because of
                ' nvl.
                cirperiodtype = result.Rows(0)("CIRPERIODTYPE")
                cirperiod = result.Rows(0)("CIRPERIOD")
            End If


        Catch ex As Exception
            If ShowMsgBox Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                              "03", FormID, "1", "7") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            NoCir = True
            Return False
        End Try

        Try
            ' Per-class maximum checkout days, independent of patron type and location.
            strSQL = "select cirmaxdaycheckout from lib_itemclass "
            strSQL += " where itemclassid = :itemclassid"

            Dim param() As Database.SQLParam = New Database.SQLParam() _
            {
                New Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100)
            }

            Dim db As New Database.DbExecute()
            Dim result As DataTable = db.GetRows(strSQL, param)
            If result Is Nothing Then
                If db.GetError <> "" Then
                    If ShowMsgBox Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "1", "8") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    NoCir = True
                    Return False
                End If
            ElseIf result.Rows.Count = 0 Then
                If ShowMsgBox Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "1", "9") + MessageLanguage.getMessage(Me.GetType(), "ไม่พบกฎจำนวนวันสูงสุดที่ให้ยืม สำหรับประเภททรัพยากร {0}", itemclass), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf result.Rows.Count > 0 Then
                ' Kept as text; a null column gives an empty string, overwriting the "0" reset.
                maxDayItemclassCheckout = result.Rows(0)("CIRMAXDAYCHECKOUT").ToString
            End If


        Catch ex As Exception
            If ShowMsgBox Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                              "03", FormID, "1", "10") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            NoCir = True
            Return False
        End Try

        ' True means no database error or exception occurred, not that every rule row was found.
        Return True
    End Function

    ''' <summary>
    ''' Lists the locations from which items may be returned for the configured location; the list
    ''' is recreated first, so repeated calls do not accumulate entries.
    ''' </summary>
    Function returnpolicy() As Boolean

        returnLocLst = New List(Of String)
        Try
            strSQL = "select returnfrom from lib_returnPolicy "
            strSQL += " where locationid = :locationid "
            Dim param() As Database.SQLParam = New Database.SQLParam() _
                {
                    New Database.SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)
                }

            Dim db As New Database.DbExecute()
            Dim result As DataTable = db.GetRows(strSQL, param)
            ' As in getRule, a Nothing result without error text is treated as success with an
            ' empty list.
            If result Is Nothing Then
                If db.GetError <> "" Then
                    If ShowMsgBox Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "2", "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    NoCir = True
                    Return False
                End If
            ElseIf result.Rows.Count = 0 Then
                'Do Nothing
            ElseIf result.Rows.Count > 0 Then
                ' Each row adds its returnfrom value as text; duplicate rows produce duplicate
                ' entries.
                For Each row As DataRow In result.Rows
                    returnLocLst.Add(row("returnfrom").ToString())
                Next
            End If


        Catch ex As Exception
            If ShowMsgBox Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                              "03", FormID, "2", "2") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            NoCir = True
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Reads the two fine thresholds for the patron type at the configured location; both are reset
    ''' to 0 first so a missing row leaves zeros.
    ''' </summary>
    Function GetMaxFineRFineBlock() As Boolean
        maxfineblock = 0
        maxrfineblock = 0
        Try
            strSQL = "select nvl(maxfineblock,0) as maxfineblock , nvl(maxrfineblock,0) as maxrfineblock from lib_ptdefinition "
            strSQL += " where pttypeid = :pttypeid "
            strSQL += " and locationid = :locationid "
            Dim param() As Database.SQLParam = New Database.SQLParam() _
                {
                    New Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                    New Database.SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)
                }

            Dim db As New Database.DbExecute()
            Dim result As DataTable = db.GetRows(strSQL, param)
            If result Is Nothing Then
                If db.GetError <> "" Then
                    If ShowMsgBox Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                                      "03", FormID, "3", "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    NoCir = True
                    Return False
                End If
            ElseIf result.Rows.Count = 0 Then
                If ShowMsgBox Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ไม่พบกฎการยืมคืน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf result.Rows.Count > 0 Then
                ' The value is converted to text and then implicitly back to Double, so a value
                ' that does not parse throws into the Catch below.
                maxfineblock = result.Rows(0)("MAXFINEBLOCK").ToString()
                maxrfineblock = result.Rows(0)("MAXRFINEBLOCK").ToString()
            End If


        Catch ex As Exception
            If ShowMsgBox Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", _
                                              "03", FormID, "3", "2") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            NoCir = True
            Return False
        End Try


        ' Reached when no error occurred, whether or not a row was found.
        Return True

    End Function
End Class
