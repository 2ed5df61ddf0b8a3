' Builds MARC exchange-format record strings in three ways: from a tag-keyed dictionary, or from a
' DataGridView worksheet whose columns hold tag, indicators, data and an optional authority value.
' Every builder appends each field's content and a field terminator to one data buffer, and adds a
' 12-character directory entry per field (tag, 4-digit length, 5-digit start offset). It then
' splices the record length and data start offset into the leader and concatenates leader,
' directory, data and the record terminator. Disp2Marc turns the display subfield marker from
' LibConfig.SubfieldCode into the US delimiter. getMatType maps leader positions 06/07 to a
' MatType.
Imports System.Text.RegularExpressions
Imports BelsaVik
Imports BelsaVik.Library

''' <summary>
''' Tag numbers of the 1XX, 6XX, 7XX and 8XX heading fields, held as strings so they compare
''' directly with tag cell text.
''' </summary>
Module GlobalVar
    Public AuthorityTag() As String = {"100", "110", "111", "130", _
        "600", "610", "611", "630", "648", "650", "651", "655", "700", _
        "710", "711", "730", "800", "810", "811", "830"}
End Module

''' <summary>
''' MARC control characters: RT (29) ends the record, FT (30) ends each field and the directory, US
''' (31) starts each subfield, and BLANK is the space character.
''' </summary>
Public Class Constants
    Public Const RT As Integer = 29
    Public Const FT As Integer = 30
    Public Const US As Integer = 31
    Public Const BLANK As Integer = 32

    Public Const MARCXML_NS_URI As String = "http://www.loc.gov/MARC21/slim"

End Class

Module SrlGlobalFuction

    ''' <summary>
    ''' 將Dictionary格式的資料轉成Marc字串
    ''' </summary>
    ''' <param name="marcDict"></param>
    ''' <returns></returns>
    Public Function dict2Marc(marcDict As Dictionary(Of String, List(Of String))) As String
        Dim type As String = ""

        ' The dictionary must contain a "leader" entry whose first string is at least 17
        ' characters long, because its positions 5–11 and 17 onward are copied into the result.
        Dim marc As String = marcDict("leader")(0)
        ' 放LEADER + DIR 字串
        Dim ret As New Text.StringBuilder()
        ' 放長度及欄位字串
        Dim dirBuf As New Text.StringBuilder()
        ' 放資料字串
        Dim dataBuf As New Text.StringBuilder()
        Dim dataTag As String
        Dim baseAddress As Integer = 0
        Dim dataLen As Integer

        ' The keys are copied and sorted so that fields come out in tag order whatever order they
        ' were added in; the "leader" key sorts among them but is skipped in the loop.
        Dim keys(marcDict.Keys.Count - 1) As String
        marcDict.Keys.CopyTo(keys, 0)
        Array.Sort(keys)
        For Each key As String In keys
            ' 略過Leader
            If key = "leader" Then
                Continue For
            End If

            For Each data As String In marcDict(key)
                ' 略過空白資料
                If data.Trim().Length = 0 Then
                    Continue For
                End If

                ' This is a string comparison, so "010" and above count as data fields. Their
                ' first two characters are the indicators, and the remainder has null characters
                ' removed and is trimmed. Control fields are copied verbatim.
                If key > "009" Then
                    dataBuf.Append(data.Substring(0, 2))
                    type = data.Substring(2).Replace(vbNullChar, "").Trim()
                Else
                    type = data
                End If

                dataBuf.Append(type)
                dataBuf.Append(Chr(Constants.FT))

                dataTag = key
                ' dataLen is the running total of the buffer, so the field's length is the
                ' difference from the previous total. Example: a first field "ABC" gives a
                ' 4-character buffer (including FT) and the entry tag+"0004"+"00000"; the next
                ' field then starts at offset 4.
                dataLen = dataBuf.ToString().Length
                dirBuf.Append(dataTag + Format(dataLen - baseAddress, "0000") + Format(baseAddress, "00000"))
                baseAddress = dataLen
            Next
        Next

        dirBuf.Append(Chr(Constants.FT))
        ' 更改資料起始位置
        Dim dataPos As Integer = 24 + dirBuf.Length
        Dim recLen2 As Integer = dataPos + dataLen + 1
        marc = Format(recLen2, "00000") + marc.Substring(5, 7) + Format(dataPos, "00000") + marc.Substring(17)

        ret.Append(marc)
        ret.Append(dirBuf.ToString())
        ret.Append(dataBuf.ToString())

        ret.Append(Chr(Constants.RT))
        Return ret.ToString()
    End Function
    ''' <summary>
    ''' 製作透明圖片
    ''' </summary>
    ''' <returns></returns>
    Public Function createTransparentImage() As Bitmap
        ''產生透明圖片
        Dim emptyImg As New Bitmap(16, 16)
        ' Fills a 16×16 bitmap with a transparent brush; the Graphics object is released before
        ' the bitmap is returned.
        Dim g As Graphics = Graphics.FromImage(emptyImg)
        g.FillRectangle(Brushes.Transparent, 0, 0, 16, 16)
        g.Dispose()
        Return emptyImg
    End Function
    ''' <summary>
    ''' Each IsMatch succeeds if any character of the argument falls in the class, ignoring case,
    ''' and the first branch that succeeds wins. Example: leader06 "a" with leader07 "s" gives
    ''' SERIAL. Leader06 "a" with a leader07 outside both sets, or an unlisted leader06 code, keeps
    ''' the BOOK default.
    ''' </summary>
    Public Function getMatType(leader06 As String, leader07 As String) As BelsaVik.MatType
        Dim ret As MatType = MatType.BOOK
        If Regex.IsMatch(leader06, "[cdij]", RegexOptions.IgnoreCase) = True Then
            '樂譜
            ret = MatType.SCORE
        ElseIf Regex.IsMatch(leader06, "[ef]", RegexOptions.IgnoreCase) = True Then
            '地圖
            ret = MatType.MAP
        ElseIf Regex.IsMatch(leader06, "[gkor]", RegexOptions.IgnoreCase) = True Then
            '視聽
            ret = MatType.AV
        ElseIf Regex.IsMatch(leader06, "[m]", RegexOptions.IgnoreCase) = True Then
            '電子
            ret = MatType.COMPFILE
        ElseIf Regex.IsMatch(leader06, "[p]", RegexOptions.IgnoreCase) = True Then
            '合集
            ret = MatType.MIXED
        ElseIf Regex.IsMatch(leader06, "[t]", RegexOptions.IgnoreCase) = True Then
            '手稿
            ret = MatType.MANUS
        ElseIf Regex.IsMatch(leader06, "[a]", RegexOptions.IgnoreCase) = True AndAlso Regex.IsMatch(leader07, "[acdm]", RegexOptions.IgnoreCase) = True Then
            '圖書
            ret = MatType.BOOK
        ElseIf Regex.IsMatch(leader06, "[a]", RegexOptions.IgnoreCase) = True AndAlso Regex.IsMatch(leader07, "[bis]", RegexOptions.IgnoreCase) = True Then
            '期刊
            ret = MatType.SERIAL
        End If

        Return ret
    End Function

    ''' <summary>
    ''' 該函數只適用於建檔序時轉換MARC用
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <param name="coltag"></param>
    ''' <param name="colind1"></param>
    ''' <param name="colind2"></param>
    ''' <param name="coldata"></param>
    ''' <param name="colauth"></param>
    ''' <returns></returns>
    Public Function ExportWorksheet2Marc(ByVal dgv As DataGridView, ByVal coltag As DataGridViewColumn, ByVal colind1 As DataGridViewColumn, ByVal colind2 As DataGridViewColumn, ByVal coldata As DataGridViewColumn, Optional ByVal colauth As DataGridViewColumn = Nothing) As String
        ' The first row whose tag cell is not numeric (such as a leader row) supplies the leader
        ' from its data cell. If there is no such row, 40 spaces are used.
        Dim r = (From ro In dgv.Rows.Cast(Of DataGridViewRow) Where Not IsNumeric(ro.Cells(coltag.Name).Value)).FirstOrDefault()
        If r Is Nothing Then
            Return ExportWorksheet2Marc(New String(" "c, 40), dgv, coltag, colind1, colind2, coldata, colauth)
        Else
            Return ExportWorksheet2Marc(CStr(r.Cells(coldata.Name).Value), dgv, coltag, colind1, colind2, coldata, colauth)
        End If
    End Function

    Public Function ExportWorksheet2Marc(ByVal leader As String, ByVal dgv As DataGridView, ByVal coltag As DataGridViewColumn, ByVal colind1 As DataGridViewColumn, ByVal colind2 As DataGridViewColumn, ByVal coldata As DataGridViewColumn, Optional ByVal colauth As DataGridViewColumn = Nothing) As String
        Dim tag As String = ""
        Dim ind1 As String = ""
        Dim ind2 As String = ""
        Dim data As String = ""

        Dim ret As New Text.StringBuilder()
        Dim dataBuf As New Text.StringBuilder()
        Dim dir As New Text.StringBuilder()

        Dim baseAddress As Integer = 0

        ' EndEdit commits any cell still being edited, so its value is included in the export.
        dgv.EndEdit()

        For Each row As DataGridViewRow In dgv.Rows   '讀出每一行的內容
            '標識號欄假如為空白列就略過
            If Len(CStr(row.Cells(coltag.Name).Value)) <> 3 OrElse Len(CStr(row.Cells(coldata.Name).Value)) = 0 OrElse CStr(row.Cells(coldata.Name).Value).StartsWith(LibConfig.SubfieldCode) AndAlso CStr(row.Cells(coldata.Name).Value).Length < 3 Then
                Continue For
            End If

            '只匯入開頭為數字的標識號
            If Not IsNumeric(row.Cells(coltag.Name).Value) Then
                Continue For
            End If

            ' If a row throws, it is passed over and the remaining rows are still exported.
            Try
                tag = CStr(row.Cells(coltag.Name).Value)
                Dim dataLen As Integer
                Select Case tag
                    ' Select Case compares strings here. Because these tags are not above "009",
                    ' Disp2Marc leaves their content unconverted.
                    Case "001" To "009"   '如果是001到009的控製段字段唯執行以下語句
                        data = Disp2Marc(tag, CStr(row.Cells(coldata.Name).Value), False)
                        dataBuf.Append(data)
                        dataBuf.Append(Chr(Constants.FT))
                        dataLen = dataBuf.ToString().Length
                        dir.Append(tag + Format(dataLen - baseAddress, "0000") + Format(baseAddress, "00000"))
                        baseAddress = dataLen
                    Case Else  '選擇執行其餘非控製段字段的轉換語句
                        ' Appending a space before taking one character means an empty indicator
                        ' cell becomes a blank, and a longer value contributes only its first
                        ' character.
                        ind1 = Mid(CStr(row.Cells(colind1.Name).Value) + " ", 1, 1)
                        ind2 = Mid(CStr(row.Cells(colind2.Name).Value) + " ", 1, 1)
                        data = Disp2Marc(tag, CStr(row.Cells(coldata.Name).Value), False)
                        ' A non-blank authority cell is appended as subfield 0 after the converted
                        ' data.
                        If colauth IsNot Nothing AndAlso Trim(CStr(row.Cells(colauth.Name).Value)) <> "" Then
                            data &= Chr(Constants.US) & "0" & CStr(row.Cells(colauth.Name).Value).Trim()

                        End If
                        dataBuf.Append(ind1)
                        dataBuf.Append(ind2)
                        dataBuf.Append(data)
                        dataBuf.Append(Chr(Constants.FT))
                        dataLen = dataBuf.ToString().Length
                        dir.Append(tag + Format(dataLen - baseAddress, "0000") + Format(baseAddress, "00000"))
                        baseAddress = dataLen
                End Select
            Catch ex As Exception

            End Try

        Next

        dir.Append(Chr(Constants.FT))
        Dim dataPos As Integer = 24 + dir.Length
        ' After the loop, baseAddress equals the total data length; the extra 1 accounts for the
        ' record terminator.
        Dim recLen2 As Integer = dataPos + baseAddress + 1
        ' Leader characters 0–4 become the record length and 12–16 become the data start offset;
        ' all other leader characters are kept.
        leader = Format(recLen2, "00000") + leader.Substring(5, 7) + Format(dataPos, "00000") + leader.Substring(17)
        ret.Append(leader)
        ret.Append(dir.ToString())
        ret.Append(dataBuf.ToString())
        ret.Append(Chr(Constants.RT))

        Return ret.ToString()
    End Function

    ''' <summary>
    ''' 將顯示資料中的資料行取出轉換為MARC資料格式
    ''' </summary>
    ''' <param name="tag"></param>
    ''' <param name="str"></param>
    ''' <returns></returns>
    Public Function Disp2Marc(tag As String, str As String, Optional ByVal addRS As Boolean = True) As String
        Dim data As String = str
        ' Only data fields are converted. Writing the marker as M, "MaTitleMbSub" becomes
        ' US+"aTitle"+US+"bSub". A marker whose code has no following content is not matched and
        ' stays as it is.
        If tag > "009" Then
            data = Regex.Replace(data, "(\" & LibConfig.SubfieldCode & ")([0-9a-z][^\" & LibConfig.SubfieldCode & "]+)", Chr(Constants.US) & "$2", RegexOptions.IgnoreCase)
        End If
        ' addRS appends the field terminator (30). The worksheet builders pass False and append it
        ' themselves.
        If addRS Then data += Chr(Constants.FT)
        Return data
    End Function

    ''' <summary>
    ''' 只轉換子字段代碼
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    Public Function Disp2Marc(str As String) As String
        ' Unlike the overload above, this applies the replacement regardless of tag and adds no
        ' terminator.
        Return Regex.Replace(str, "(\" & LibConfig.SubfieldCode & ")([0-9a-z][^\" & LibConfig.SubfieldCode & "]+)", Chr(Constants.US) & "$2", RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' 輸出MARC字符串
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <param name="coltag"></param>
    ''' <param name="colind1"></param>
    ''' <param name="colind2"></param>
    ''' <param name="coldata"></param>
    ''' <param name="colauth"></param>
    ''' <returns></returns>
    Public Function worksheet2Marc(ByVal dgv As DataGridView, ByVal coltag As DataGridViewColumn, ByVal colind1 As DataGridViewColumn, ByVal colind2 As DataGridViewColumn, ByVal coldata As DataGridViewColumn, Optional ByVal colauth As DataGridViewColumn = Nothing) As String
        ' Chooses the leader exactly as ExportWorksheet2Marc does.
        Dim r = (From ro In dgv.Rows.Cast(Of DataGridViewRow) Where Not IsNumeric(ro.Cells(coltag.Name).Value)).FirstOrDefault()
        If r Is Nothing Then
            Return worksheet2Marc(New String(" "c, 40), dgv, coltag, colind1, colind2, coldata, colauth)
        Else
            Return worksheet2Marc(CStr(r.Cells(coldata.Name).Value), dgv, coltag, colind1, colind2, coldata, colauth)
        End If
    End Function

    ''' <summary>
    ''' Builds the record exactly like the leader overload of ExportWorksheet2Marc, except that "#",
    ''' used on screen for an undefined or blank position, becomes a space in 008, in the indicators
    ''' and in the leader.
    ''' </summary>
    Public Function worksheet2Marc(ByVal leader As String, ByVal dgv As DataGridView, ByVal coltag As DataGridViewColumn, ByVal colind1 As DataGridViewColumn, ByVal colind2 As DataGridViewColumn, ByVal coldata As DataGridViewColumn, Optional ByVal colauth As DataGridViewColumn = Nothing) As String
        Dim tag As String = ""
        Dim ind1 As String = ""
        Dim ind2 As String = ""
        Dim data As String = ""

        Dim ret As New Text.StringBuilder()
        Dim dataBuf As New Text.StringBuilder()
        Dim dir As New Text.StringBuilder()

        Dim baseAddress As Integer = 0

        dgv.EndEdit()

        For Each row As DataGridViewRow In dgv.Rows   '讀出每一行的內容
            '標識號欄假如為空白列就略過
            If Len(CStr(row.Cells(coltag.Name).Value)) <> 3 OrElse Len(CStr(row.Cells(coldata.Name).Value)) = 0 OrElse CStr(row.Cells(coldata.Name).Value).StartsWith(LibConfig.SubfieldCode) AndAlso CStr(row.Cells(coldata.Name).Value).Length < 3 Then
                Continue For
            End If

            '只匯入開頭為數字的標識號
            If Not IsNumeric(row.Cells(coltag.Name).Value) Then
                Continue For
            End If

            Try
                tag = CStr(row.Cells(coltag.Name).Value)
                Dim dataLen As Integer
                Select Case tag
                    Case "001" To "009"   '如果是001到009的控製段字段唯執行以下語句
                        data = Disp2Marc(tag, CStr(row.Cells(coldata.Name).Value), False)
                        ' Only 008's fixed-position content gets the "#" conversion; other control
                        ' fields are copied as converted by Disp2Marc.
                        If tag = "008" Then
                            data = data.Replace("#", " ")
                        End If

                        dataBuf.Append(data)
                        dataBuf.Append(Chr(Constants.FT))
                        dataLen = dataBuf.ToString().Length
                        dir.Append(tag + Format(dataLen - baseAddress, "0000") + Format(baseAddress, "00000"))
                        baseAddress = dataLen
                    Case Else  '選擇執行其餘非控製段字段的轉換語句
                        ind1 = Mid(CStr(row.Cells(colind1.Name).Value) + " ", 1, 1).Replace("#", " ")  ' 使用#取代不定義的指示符號,故在此轉換為空白
                        ind2 = Mid(CStr(row.Cells(colind2.Name).Value) + " ", 1, 1).Replace("#", " ") ' 使用#取代不定義的指示符號,故在此轉換為空白
                        data = Disp2Marc(tag, CStr(row.Cells(coldata.Name).Value), False)
                        If colauth IsNot Nothing AndAlso Trim(CStr(row.Cells(colauth.Name).Value)) <> "" Then
                            data &= Chr(Constants.US) & "0" & CStr(row.Cells(colauth.Name).Value).Trim()

                        End If
                        dataBuf.Append(ind1)
                        dataBuf.Append(ind2)
                        dataBuf.Append(data)
                        dataBuf.Append(Chr(Constants.FT))
                        dataLen = dataBuf.ToString().Length
                        dir.Append(tag + Format(dataLen - baseAddress, "0000") + Format(baseAddress, "00000"))
                        baseAddress = dataLen
                End Select
            Catch ex As Exception

            End Try

        Next

        dir.Append(Chr(Constants.FT))

        Dim dataPos As Integer = 24 + dir.Length
        Dim recLen2 As Integer = dataPos + baseAddress + 1
        ' The conversion happens before splicing, so the kept leader positions 5–11 and 17 onward
        ' hold spaces rather than "#".
        leader = leader.Replace("#", " ")
        leader = Format(recLen2, "00000") + leader.Substring(5, 7) + Format(dataPos, "00000") + leader.Substring(17)

        ret.Append(leader)
        ret.Append(dir.ToString())
        ret.Append(dataBuf.ToString())
        ret.Append(Chr(Constants.RT))

        Return ret.ToString()
    End Function
End Module
