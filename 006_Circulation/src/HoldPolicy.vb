' Loads hold and circulation limits for one combination of patron type, patron location, item
' class and item location from Oracle policy tables. An instance gets those four keys through the
' constructor or the properties. getRule then runs five lookups in sequence and writes the results
' into its public Integer fields, which callers read afterwards. The two shared functions fetch
' single day counts from lib_ptdefinition without needing an instance. Database errors and
' exceptions are shown in a warning box tagged with a dotted code built from FormID, and the
' caller only receives 0 or False.
Imports Oracle.ManagedDataAccess.Client

Public Class HoldPolicy
    ''' <summary>
    ''' Second part of every dotted message code, so the first lookup error in getHoldDay appears as
    ''' 03.4.1.1.
    ''' </summary>
    Private Const FormID As Integer = 4
    ''' <summary>
    ''' Query text used by every step of getRule; each step overwrites it before running.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Lookup keys behind the four properties below, bound as query parameters in getRule. They
    ''' stay Nothing after the parameterless constructor until set.
    ''' </summary>
    Dim pttypeid As String
    Dim PatronLocationid As String
    Dim itemclassid As String
    Dim itemLocationid As String
    ''' <summary>
    ''' Results of getRule. All seven are zeroed at its start, so after a call each holds either a
    ''' value read in that call or 0.
    ''' </summary>
    Public maxrepeatItemhold As Integer
    Public maxhold As Integer
    Public maxbibhold As Integer
    Public holdday As Integer
    Public requestday As Integer
    Public holdflag As Integer
    Public cirperiod As Integer
    Public Property pttype() As String
        Get
            Return pttypeid
        End Get
        Set(ByVal value As String)
            pttypeid = value
        End Set
    End Property
    Public Property patronLocation() As String
        Get
            Return PatronLocationid
        End Get
        Set(ByVal value As String)
            PatronLocationid = value
        End Set
    End Property
    Public Property itemclass() As String
        Get
            Return itemclassid
        End Get
        Set(ByVal value As String)
            itemclassid = value
        End Set
    End Property
    Public Property ItemLocation() As String
        Get
            Return itemLocationid
        End Get
        Set(ByVal value As String)
            itemLocationid = value
        End Set
    End Property
    ''' <summary>
    ''' Leaves all four keys unset; assign the properties before calling getRule.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(ByVal _pttypeid As String, ByVal _patronlocationid As String, ByVal _itemclassid As String, ByVal _itemlocationid As String)
        pttypeid = _pttypeid
        PatronLocationid = _patronlocationid
        itemclassid = _itemclassid
        itemLocationid = _itemlocationid
    End Sub
    ''' <summary>
    ''' Reads holdday for a patron type at the given location. The location comes from the argument
    ''' rather than an instance field, so this can be called without building a HoldPolicy. A
    ''' database error or an exception shows a warning and returns 0, which callers cannot tell
    ''' apart from a stored value of 0.
    ''' </summary>
    Public Shared Function getHoldDay(ByVal pttypeid As String, ByVal _conflocationid As String) As Integer
        Dim strSQLt As String
        Dim ch As String
        Try
            strSQLt = "select nvl(holdday,0) as holdday from lib_ptdefinition"
            strSQLt &= " where pttypeid = :pttypeid"
            strSQLt &= " and locationid = :locationid"
            Dim param As BelsaVik.Database.SQLParam() = _
                {New BelsaVik.Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                 New BelsaVik.Database.SQLParam(":locationID", _conflocationid, OracleDbType.Varchar2, 100)}
            Dim getRow As New BelsaVik.Database.DbExecute
            ' GetResult yields a single value as a string; nvl in the query turns a NULL column
            ' into 0, and an empty result is mapped to 0 at the return.
            ch = getRow.GetResult(strSQLt, param)
            If getRow.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, "1", "1") + vbCrLf + getRow.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, "1", "2") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 0
        End Try
        ' Example: a result of "14" returns 14, and "" returns 0.
        Return CInt(If(ch = "", "0", (ch)))
    End Function
    Public Shared Function getRequestDay(ByVal pttypeid As String, ByVal _conflocationid As String) As Integer
        Dim strSQL As String
        Dim ch As String
        Try
            strSQL = "select nvl(requestday,0) as requestday from lib_ptdefinition "
            strSQL &= " where pttypeid = :pttypeid "
            strSQL &= " and locationid = :locationid "
            Dim param As BelsaVik.Database.SQLParam() = _
                {New BelsaVik.Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                 New BelsaVik.Database.SQLParam(":locationid", _conflocationid, OracleDbType.Varchar2, 100)}
            Dim getRow As New BelsaVik.Database.DbExecute
            ch = getRow.GetResult(strSQL, param)
            If getRow.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, "2", "1") + vbCrLf + getRow.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, "2", "2") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 0
        End Try
        Return CInt(If(ch = "", "0", (ch)))
    End Function
    ''' <summary>
    ''' Fills the result fields from five lookups run in a fixed order: patron limits, cirperiod,
    ''' day counts, maxbibhold, then the item class hold flag. A database error or exception in any
    ''' step shows a warning and returns False at once, leaving the later fields at 0. A step that
    ''' finds no row only warns and moves on, so True means every query ran, not that every rule was
    ''' found.
    ''' </summary>
    Public Function getRule() As Boolean
        Dim dt As DataTable
        Dim dt1 As DataTable
        Dim dt2 As DataTable
        ' Reset so a missing row yields 0 rather than a value from an earlier call.
        ' maxrepeatItemhold is in this list as well.
        maxrepeatItemhold = 0
        maxhold = 0
        maxbibhold = 0
        holdday = 0
        requestday = 0
        holdflag = 0
        cirperiod = 0
        Try
            ' lib_ptpolicy is matched on patron type, location and item class; in this step the
            ' location is the patron's.
            strSQL = "select nvl(maxhold,0) as maxhold ,nvl(maxrepeatitemhold,0) maxrepeatitemhold from lib_ptpolicy "
            strSQL &= " where pttypeid = :pttypeid "
            strSQL &= " and locationid = :Locationid "
            strSQL &= " and itemclassid = :itemclassid "
            Dim param As BelsaVik.Database.SQLParam() = _
                {New BelsaVik.Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                 New BelsaVik.Database.SQLParam(":Locationid", PatronLocationid, OracleDbType.Varchar2, 100), _
                 New BelsaVik.Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100)}

            Dim getRow As New BelsaVik.Database.DbExecute
            dt = getRow.GetRows(strSQL, param)
            ' Nothing with an empty GetError falls through with no message and leaves maxhold and
            ' maxrepeatItemhold at 0.
            If dt Is Nothing Then
                If getRow.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "1") + vbCrLf + getRow.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "2") + BelsaVik.MessageLanguage.getMessage(Me.GetType(), " ไม่พบกฎการยืมคืน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf dt.Rows.Count > 0 Then
                ' nvl already replaces NULL with 0, so the empty-string test only catches a
                ' DBNull, whose ToString is empty. CInt then converts the object, e.g. a stored 5
                ' gives maxhold 5. DataRow column lookup ignores case, so the lowercase name on
                ' the next line also finds the column.
                maxhold = CInt(If(dt.Rows(0)("MAXHOLD").ToString = "", "0", dt.Rows(0)("MAXHOLD")))
                maxrepeatItemhold = CInt(If(dt.Rows(0)("maxrepeatitemhold").ToString = "", "0", dt.Rows(0)("maxrepeatitemhold")))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "3") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Try
            ' Same table as the first step, but matched on the item location, so cirperiod can
            ' come from a different row than maxhold.
            strSQL = "select nvl(cirperiod,0) as cirperiod from lib_ptpolicy "
            strSQL &= " where pttypeid = :pttypeid "
            strSQL &= " and locationid = :itemlocationid "
            strSQL &= " and itemclassid = :itemclassid "
            Dim param As BelsaVik.Database.SQLParam() = _
                {New BelsaVik.Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                 New BelsaVik.Database.SQLParam(":itemLocationid", itemLocationid, OracleDbType.Varchar2, 100), _
                 New BelsaVik.Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100)}

            Dim getRow As New BelsaVik.Database.DbExecute
            dt = getRow.GetRows(strSQL, param)
            If dt Is Nothing Then
                If getRow.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "1") + vbCrLf + getRow.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "2") + BelsaVik.MessageLanguage.getMessage(Me.GetType(), " ไม่พบกฎการยืมคืน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf dt.Rows.Count > 0 Then
                cirperiod = CInt(If(dt.Rows(0)("CIRPERIOD").ToString = "", "0", dt.Rows(0)("CIRPERIOD")))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "3") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try


        Try
            ' The location here is LibConfig.LocationID, not either instance key, so holdday and
            ' requestday follow the configured location whatever the instance was built with.
            strSQL = "select nvl(holdday,0) as holdday , nvl(requestday,0) as requestday from lib_ptdefinition "
            strSQL &= " where pttypeid = :pttypeid "
            strSQL &= " and locationid = :locationid "
            Dim param() As BelsaVik.Database.SQLParam = _
                {New BelsaVik.Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                 New BelsaVik.Database.SQLParam(":locationid", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)}

            Dim getRow As New BelsaVik.Database.DbExecute
            dt1 = getRow.GetRows(strSQL, param)

            If dt1 Is Nothing Then
                If getRow.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "4") + vbCrLf + getRow.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt1.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "5") + BelsaVik.MessageLanguage.getMessage(Me.GetType(), " ไม่พบกฎการยืมคืน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf dt1.Rows.Count > 0 Then
                holdday = CInt(If(dt1.Rows(0)("HOLDDAY").ToString = "", "0", dt1.Rows(0)("HOLDDAY")))
                requestday = CInt(If(dt1.Rows(0)("REQUESTDAY").ToString = "", "0", dt1.Rows(0)("REQUESTDAY")))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "6") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Try
            strSQL = "select nvl(maxbibhold,0) as maxbibhold  from lib_ptdefinition "
            strSQL &= " where pttypeid = :pttypeid "
            strSQL &= " and locationid = :locationid "
            Dim param() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100), _
                                                      New BelsaVik.Database.SQLParam(":locationid", PatronLocationid, OracleDbType.Varchar2, 100)}
            Dim getRow As New BelsaVik.Database.DbExecute
            dt1 = getRow.GetRows(strSQL, param)
            If dt1 Is Nothing Then
                If getRow.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "4") + vbCrLf + getRow.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt1.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "5") + BelsaVik.MessageLanguage.getMessage(Me.GetType(), " ไม่พบกฎการยืมคืน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf dt1.Rows.Count > 0 Then
                maxbibhold = CInt(If(dt1.Rows(0)("MAXBIBHOLD").ToString = "", "0", dt1.Rows(0)("MAXBIBHOLD")))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "6") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Try
            ' holdflag depends only on the item class, so patron type and locations play no part
            ' here.
            strSQL = "select nvl(holdflag,0) as holdflag from lib_itemclass "
            strSQL &= " where itemclassid = :itemclassid "
            Dim param() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100)}
            Dim getRow As New BelsaVik.Database.DbExecute
            dt2 = getRow.GetRows(strSQL, param)
            If dt2 Is Nothing Then
                If getRow.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "7") + vbCrLf + getRow.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt2.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "8") + BelsaVik.MessageLanguage.getMessage(Me.GetType(), " ไม่พบกฎการยืมคืน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf dt2.Rows.Count > 0 Then
                ' There is no empty-string check here, unlike the other reads. nvl keeps the
                ' column non-null; a DBNull would make CInt throw into the Catch below and return
                ' False.
                holdflag = CInt(dt2.Rows(0)("HOLDFLAG").ToString)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Global.Circulation.HoldPolicy.FormID, 3, "9") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        ' Reached only when no step hit a database error or exception.
        Return True
    End Function

End Class
