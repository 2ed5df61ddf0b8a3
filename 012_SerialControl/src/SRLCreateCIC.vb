' Finds which chronology and enumeration subfields a line of a serial holding record carries and
' works out a frequency type for it. It then builds an SRLCreateCheckin_1 from the holding, the
' line number, that frequency and the mode. When subfield w is numeric, the frequency comes from
' the record itself. Otherwise the w code is looked up in the LIB_SRLFREQ table.
Imports BelsaVik
Imports BelsaVik.Database
Public Class SRLCreateCIC
    ''' <summary>
    ''' The configured subfield delimiter, which is swapped for ChrW(31) so that every later search
    ''' can use one fixed marker.
    ''' </summary>
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    Dim currentMode As SerialMode
    Dim Holding As String
    Dim line As Integer
    Dim isPrecat As Boolean = False


#Region "連接資料庫相關變數宣告"
    Dim strSQL As String
    Dim DS As New DataSet
    Dim DR As Oracle.ManagedDataAccess.Client.OracleDataReader
    Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand
#End Region

#Region "連接其他物件宣告"
    Dim FC As New SRLFunction
    Dim DispChro As SRLCreateCheckin_1
#End Region

    Dim subfield As String
    Dim time() As String

#Region "連結853用變數"
    Dim sub853 As String
    Dim i1 As String 'indicator 1
    Dim i2 As String
    Dim yeartype As String
    Dim checkCk As Integer = 0
#End Region

    Dim editFlag As String = "0"


    ''' <summary>
    ''' Returns True on every path that does not throw. The numType argument is not read here.
    ''' </summary>
    Public Function createCIC(ByVal Hold As String, ByVal linenumber As Integer, _
                              ByVal mode As BelsaVik.SerialMode, ByVal numType As Integer) As Boolean
        currentMode = mode
        Dim Chron As Integer
        Dim [Enum] As Integer 'TAG:22 數字 1-5 ex:15087 |22,1:qq.3 v.4(1973:Aug.)


#Region "確認有無年月日標記"

        ' Element 2 of the SearchSubfield result is taken as the subfield text of the chosen line.
        ' Its delimiter is then normalized to ChrW(31).
        Dim splitSub() As String = FC.SearchSubfield(Hold, linenumber)
        subfield = splitSub(2).Replace(SubfieldCode, ChrW(31))

        ' The highest chronology letter present wins, from h as 8 down to a as 1, or 0 if none is
        ' present. For example, a line holding a, b and c gives Chron = 3.
        If subfield.IndexOf(ChrW(31) & "h") <> -1 Then
            Chron = 8
        ElseIf subfield.IndexOf(ChrW(31) & "g") <> -1 Then
            Chron = 7
        ElseIf subfield.IndexOf(ChrW(31) & "f") <> -1 Then
            Chron = 6
        ElseIf subfield.IndexOf(ChrW(31) & "e") <> -1 Then
            Chron = 5
        ElseIf subfield.IndexOf(ChrW(31) & "d") <> -1 Then
            Chron = 4
        ElseIf subfield.IndexOf(ChrW(31) & "c") <> -1 Then
            Chron = 3
        ElseIf subfield.IndexOf(ChrW(31) & "b") <> -1 Then
            Chron = 2
        ElseIf subfield.IndexOf(ChrW(31) & "a") <> -1 Then
            Chron = 1
        Else : Chron = 0
        End If

        ' Enumeration uses the same rule: m is 5 down to i as 1, or 0 if none is present.
        If subfield.IndexOf(ChrW(31) & "m") <> -1 Then
            [Enum] = 5
        ElseIf subfield.IndexOf(ChrW(31) & "l") <> -1 Then
            [Enum] = 4
        ElseIf subfield.IndexOf(ChrW(31) & "k") <> -1 Then
            [Enum] = 3
        ElseIf subfield.IndexOf(ChrW(31) & "j") <> -1 Then
            [Enum] = 2
        ElseIf subfield.IndexOf(ChrW(31) & "i") <> -1 Then
            [Enum] = 1
        Else : [Enum] = 0
        End If

#End Region

        Dim freq As Integer
        If IsNumeric(FC.SplitSubF(subfield, "w", 2)) = True Then

            If subfield.IndexOf(ChrW(31) & "y") <> -1 Then

                ' Substring(0, 1) throws if the y value returned is empty. Its first character
                ' picks the frequency: d is 1, w is 2, m or s is 3, and anything else is 4.
                Dim dy As String = FC.SplitSubF(subfield, "y", 3).Substring(0, 1)
                Select Case dy
                    Case "d"
                        freq = 1
                    Case "w"
                        freq = 2
                    Case "m", "s"
                        freq = 3
                    Case Else
                        freq = 4
                End Select
            Else
                Dim freqCode As String = FC.SplitSubF(subfield, "w", 2)
                ' Only "1" (giving 4) and "12" (giving 3) are mapped. Any other numeric code
                ' leaves freq at 0.
                Select Case freqCode
                    Case "1"
                        freq = 4
                    Case "12"
                        freq = 3
                End Select
            End If
        Else
            strSQL = "select freqtype from LIB_SRLFREQ where freqid=:freqid"
            Dim db As New BelsaVik.Database.DbExecute
            db.OpenConn(Nothing)
            Try
                Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)  '建立command物件
                Comm.Parameters.Add("freqid", FC.SplitSubF(subfield, "w", 2))
                DR = Comm.ExecuteReader()
                ' When no row matches the w code, freq keeps its default of 0.
                If DR.Read() Then
                    freq = DR("freqtype")
                End If
            Finally
                ' The Finally block closes the reader and the connection even when the query
                ' throws.
                If DR IsNot Nothing Then DR.Close()
                db.CloseConn(Nothing)
            End Try
        End If

        Dim checkin As New SRLCreateCheckin_1(Hold, linenumber, freq, mode)

        '顯示連續性
        Return True
    End Function

End Class
