' Moves a date forward to the first day the location is open by checking, in turn, yearly fixed
' holidays, one-off holidays and weekly closing days. CirCheckHoliday is the entry point, and a
' date that passes one check falls through to the next. Each check that finds the date closed adds
' a day and restarts from CirCheckHoliday, so the later date is checked against all three again.
' The location used by every query is fixed in the constructor.
Option Explicit On
Imports System.Data
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client

Public Class Holiday

    Const Formid As Integer = 52
    Dim locationid As String

    ''' <summary>
    ''' With the FineHolidaybyItemLoc parameter on, the given item location is used; otherwise the
    ''' library's configured location is used.
    ''' </summary>
    Sub New(ByVal locationid As String)
        If BelsaVik.Parameters.getParamBool("FineHolidaybyItemLoc") Then
            Me.locationid = locationid
        Else
            Me.locationid = BelsaVik.Library.LibConfig.LocationID
        End If
    End Sub

   
    Function CirCheckHoliday(ByVal Gettmpdayholiday As Date) As Date
        Dim strsql As String = ""
        Dim holtable As DataTable = New DataTable
        Dim gethoDay As String = Gettmpdayholiday.ToString("MMdd")
        Dim getyear As String = DateTime.GetServerDateTime("yyyy", True)
        Dim oSqlPara() As BelsaVik.Database.SQLParam
        strsql = "select l.locationid, h.* from lib_holiday h,lib_locholiday l "
        ' Matching holdate on its MMdd ending lets one fixed holiday row apply in every year.
        strsql &= " where(h.holdate like '%'||:holdate )"
        strsql &= " and(l.locationid= :locationid )"
        strsql &= " and h.holdate = l.holdate "
        strsql &= " and h.holfixflag = 1 "
        oSqlPara = New BelsaVik.Database.SQLParam() { _
            New BelsaVik.Database.SQLParam(":holdate", gethoDay, OracleDbType.Varchar2, 100), _
            New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100) _
        }

        Dim oDb As New BelsaVik.Database.DbExecute
        holtable = oDb.GetRows(strsql, oSqlPara)

        ' On a query error the message is shown and the date is returned unchanged.
        If holtable Is Nothing Then
            If oDb.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 2, "1") & vbCrLf & oDb.GetError)
            End If
        Else
            If (holtable.Rows.Count > 0) Then '' check day fix false เช็คที่ ”วัน” นั้นๆตรงกับวันตรงกับวันหยุดประจำหรือไม่ 
                ' Example: if 0105 is a fixed holiday, 5 January becomes the 6th, which is then
                ' checked from the start.
                Gettmpdayholiday = Gettmpdayholiday.AddDays(1)
                Gettmpdayholiday = CirCheckHoliday(Gettmpdayholiday)
            ElseIf (holtable.Rows.Count = 0) Then
                Gettmpdayholiday = CirCheckholidayNofix(Gettmpdayholiday)
            End If
        End If
        Return Gettmpdayholiday
    End Function

    Function CirCheckholidayNofix(ByVal GettmpdayNofix As Date) As Date
        Dim strsql As String = ""
        Dim holtable As DataTable = New DataTable
        Dim gethoDay As String = GettmpdayNofix.ToString("yyyyMMdd")
        Dim oSqlPara() As BelsaVik.Database.SQLParam
        strsql = "select l.locationid, h.*  from lib_holiday h,lib_locholiday l "
        ' One-off holidays are matched on the full yyyyMMdd date.
        strsql &= " where(h.holdate= :holdate)"
        strsql &= " and(l.locationid= :locationid )"
        strsql &= " and h.holdate = l.holdate "

        oSqlPara = New BelsaVik.Database.SQLParam() { _
            New BelsaVik.Database.SQLParam(":holdate", gethoDay, OracleDbType.Varchar2, 100), _
            New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100) _
        }
        Dim oDb As New BelsaVik.Database.DbExecute
        holtable = oDb.GetRows(strsql, oSqlPara)

        If holtable Is Nothing Then
            If oDb.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 3, "1") & vbCrLf & oDb.GetError)
            End If
        Else
            If (holtable.Rows.Count > 0) Then '' check day NOT fix false เช็คที่ ”วัน” นั้นๆที่ ไม่ fix  ็checkใน holiday table อีกทีว่าวัน นั้น มั้ย
                GettmpdayNofix = GettmpdayNofix.AddDays(1)
                GettmpdayNofix = CirCheckHoliday(GettmpdayNofix)
            ElseIf (holtable.Rows.Count = 0) Then
                GettmpdayNofix = CirCheckopenday(GettmpdayNofix)
            End If
        End If

        Return GettmpdayNofix
    End Function

    Function CirCheckopenday(ByVal Gettmpdayopenday As Date) As Date
        Dim strsql As String = ""
        Dim holtable As DataTable = New DataTable
        Dim getopenflag As String
        ' DayOfWeek counts Sunday as 0 through Saturday as 6, and that digit is sent to the query
        ' as a string.
        Dim getdowday As Integer = Gettmpdayopenday.DayOfWeek()

        strsql = "select holflag from lib_locationpolicy "
        strsql &= " where(locationid= :locationid )"
        strsql &= " and(dayofweek= :dayofweek )"

        Dim oSqlPara() As BelsaVik.Database.SQLParam = {
            New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":dayofweek", getdowday.ToString, OracleDbType.Varchar2, 100)
        }

        Dim oDb As New BelsaVik.Database.DbExecute
        holtable = oDb.GetRows(strsql, oSqlPara)
        If holtable Is Nothing Then
            If oDb.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 4, "1") & vbCrLf & oDb.GetError)
            End If
        ElseIf (holtable.Rows.Count > 0) Then
            getopenflag = holtable.Rows(0).Item("Holflag")
            ' Holflag 1 marks the weekday as closed; with no policy row or any other flag the date
            ' is accepted.
            If (getopenflag = "1") Then '' is holiday
                Gettmpdayopenday = Gettmpdayopenday.AddDays(1)
                Gettmpdayopenday = CirCheckHoliday(Gettmpdayopenday)
            End If
        End If
        Return Gettmpdayopenday
    End Function
End Class
