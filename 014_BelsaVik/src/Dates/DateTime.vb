Imports BelsaVik.Database
Imports System.Globalization


Namespace Dates

    Public Class DateTime

        ''' <summary>
        ''' The same format string is used as a .NET format when offline and as an Oracle to_char
        ''' mask when online. The two syntaxes differ, so a given string may only work in one mode.
        ''' Without arguments it gives the Gregorian date and time as "yyyyMMdd hh24miss".
        ''' </summary>
        Public Shared Function GetServerDateTime(Optional ByVal format As String = "yyyyMMdd hh24miss", Optional ByVal isThai As Boolean = False) As String

            If PublicVar.OfflineMode Then
                If isThai Then
                    ' th-TH uses the Buddhist calendar, so years are 543 above the Gregorian year.
                    Return Now.ToString(format, New CultureInfo("th-TH"))
                Else
                    Return Now.ToString(format, New CultureInfo("en"))
                End If

            End If
            Dim proc As New DbExecute

            If isThai Then
                ' On a database failure GetResult returns "", so this does too.
                Return proc.GetResult("select to_char(systimestamp, :fmt, 'NLS_CALENDAR=''THAI BUDDHA''') datetime from dual", New SQLParam("fmt", format))
            Else
                Return proc.GetResult("select to_char(systimestamp, :fmt, 'NLS_DATE_LANGUAGE=AMERICAN') datetime from dual", New SQLParam("fmt", format))
            End If

        End Function

        ''' <summary>
        ''' Expects at least 8 characters, otherwise Substring throws. "19991231" with "-" gives
        ''' "31-12-1999".
        ''' </summary>
        Public Shared Function Format(ByVal yyyyMMdd As String, ByVal separator As String) As String
            Return yyyyMMdd.Substring(6, 2) & separator & yyyyMMdd.Substring(4, 2) & separator & yyyyMMdd.Substring(0, 4)
        End Function

        Public Shared Function to_ShortDate(ByVal YYYYMMDD As String) As String
            ' In VB, Nothing = "" is True, so Nothing also gets the placeholder.
            Return If(YYYYMMDD = "", "--/--/----", YYYYMMDD.Substring(6, 2) & "/" & YYYYMMDD.Substring(4, 2) & "/" & YYYYMMDD.Substring(0, 4))
        End Function
        Public Shared Function to_LongTime(ByVal HHMMSS As String) As String

            ' "134501" gives "13:45:01". Input shorter than 6 characters throws.
            Return If(HHMMSS = "", "00:00:00", HHMMSS.Substring(0, 2) & ":" & HHMMSS.Substring(2, 2) & ":" & HHMMSS.Substring(4, 2))
        End Function

    End Class


End Namespace
