Module POMod
    Public Enum status As Integer
        close = 0
        open = 1
        view = 2
    End Enum

    Public UserOfficer As String = BelsaVik.Member.Users.UserID
    Public Lang As String = "TH"
    Public Const ModuleID As String = "01"

    ''' <summary>
    ''' Trims, then doubles single quotes so the text can sit inside a quoted SQL literal, e.g. "
    ''' O'Neil " becomes O''Neil.
    ''' </summary>
    Public Function cleanstr(ByVal str As String) As String
        Return Replace(Trim(str), "'", "''")
    End Function

    ''' <summary>
    ''' Makes typed text match as typed inside a DataTable LIKE filter: [, ], * and % are
    ''' bracketed and single quotes doubled, e.g. "50%" becomes 50[%] and O'Neil becomes O''Neil.
    ''' </summary>
    Public Function escapeLike(ByVal str As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(str, "[\[\]*%]", "[$0]").Replace("'", "''")
    End Function

    ''' <summary>
    ''' True when the mouse is over a data row of the grid, so a click on the header or on the
    ''' empty area below the rows does not count as a click on the current row.
    ''' </summary>
    Public Function isMouseOnRow(ByVal dgv As System.Windows.Forms.DataGridView) As Boolean
        Dim pt As System.Drawing.Point = dgv.PointToClient(System.Windows.Forms.Control.MousePosition)
        Return dgv.HitTest(pt.X, pt.Y).RowIndex >= 0
    End Function

    ''' <summary>
    ''' Flag 1 makes the loaded layout active.
    ''' </summary>
    Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" (ByVal pwszKLID As String, ByVal flags As Integer) As Integer
    Public Sub ChangeKeyBoard(ByVal PressKey As String)
        '*****************************************************************
        'Pass a language code to switch the keyboard layout
        'English US = 0x00000409, German = 0x00000407,
        'French - France = 0x0000040C, Spanish = 0x00000C0A;
        'Thai = 0x0000041e
        '*****************************************************************
        Dim lngreturn As Integer
        Dim strKeyName As String
        ' Only T or E, in any case, switch the layout; other codes change nothing.
        If UCase(PressKey) = "T" Then
            strKeyName = "0000041e"
            lngreturn = LoadKeyboardLayout(strKeyName, 1)
        ElseIf UCase(PressKey) = "E" Then
            strKeyName = "00000409"
            lngreturn = LoadKeyboardLayout(strKeyName, 1)
        End If
    End Sub
    Public Function getLocationIDName() As String
        Dim StrSql As String = ""
        StrSql = "select locationid , locationinitial,"
        ' Both branches alias to locationname so callers read one column; any culture other than
        ' en gets Thai names.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            StrSql &= " locationnameeng as locationname"
        Else
            StrSql &= " locationnamethai as locationname"
        End If
        StrSql &= " from lib_location "
        StrSql &= " where locationstatus = '1'"
        StrSql &= " and locationid <> 99"
        Return StrSql
    End Function

    Public Function getSystemControl(sysid As String) As Boolean
        Dim Ret As Integer = 0
        Try
            Dim Sql = "select count(*) from lib_systemcontrol"
            Sql &= " where useflag=1 and sysid = :sysid "
            ' Any failure leaves Ret at 0, so the switch reads as off.
            Ret = (New BelsaVik.Database.DbExecute).ExecuteScalar(Sql, {New BelsaVik.Database.SQLParam(":sysid", sysid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        Catch ex As Exception
        End Try
        Return Ret > 0
    End Function
    ''' <summary>
    ''' The error code shown above a database message: module, form and error number, kind 1 (the
    ''' same module.form.action.kind code the forms write out in full).
    ''' </summary>
    Public Function getMsgErrorString(ByVal formID As Integer, ByVal errorNo As Integer) As String
        Return String.Format("{0}.{1}.{2}.{3}", ModuleID, formID, errorNo, "1")
    End Function
End Module
