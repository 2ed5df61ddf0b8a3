' Validates MARC-style field entries against the tag, indicator and subfield definitions in
' BelsaVik.InitialLoadData.dsArticle. An empty string means the entry is valid; otherwise the
' result is a localized message from MessageLanguage for the first rule broken. VerifyTag checks
' the tag number and, through caller-supplied delegates, how it relates to the record's other
' rows. VerifyData then checks the indicators and subfields of one field. The constructor loads
' the MARC index before any check runs.
Option Strict On
Imports System.Windows.Forms
Public Class VerifyJTag
    Private Const formID As Integer = 16
    ''' <summary>
    ''' These delegates let the caller test its own rows; exceptrow receives the row being checked
    ''' so that row is not counted against itself.
    ''' </summary>
    Public Delegate Function CheckExistTag(ByVal tagid As String, ByVal exceptrow As Integer) As Boolean
    Public Delegate Function CheckMainEntry(ByVal exceptrow As Integer) As Boolean
    Public Delegate Function CheckSeries(ByVal exceptrow As Integer) As Boolean
    Public Sub New()
        BelsaVik.initialMARCLoad.loadMarcIndex()
    End Sub
    ''' <summary>
    ''' ตรวจสอบความถูกต้องของ Tag
    ''' </summary>
    Public Function VerifyTag(ByVal tagid As String, ByVal rowid As Integer, ByVal existFunc As CheckExistTag, ByVal mainentryFunc As CheckMainEntry, ByVal seriesFunc As CheckSeries) As String
        Dim str As String = ""
        ' Only exactly three characters that IsNumeric accepts pass, e.g. "245"; "24" or "24a"
        ' fail before any table lookup.
        If Not (IsNumeric(tagid) And Len(tagid) = 3) Then
            Return BelsaVik.MessageLanguage.getMessage([GetType], "เขตข้อมูลต้องเป็นตัวเลข 3 หลักเท่านั้น")
        End If
        If Not BelsaVik.InitialLoadData.dsArticle.Tag.Any(Function(r) r.TagID = tagid) Then
            Return BelsaVik.MessageLanguage.getMessage([GetType], "เขตข้อมูล {0} ไม่ได้กำหนดให้ใช้ในระบบ", tagid)
        Else
            ' The duplicate test applies only to tags marked non-repeatable, and existFunc decides
            ' whether another row already holds the tag.
            If BelsaVik.InitialLoadData.dsArticle.Tag.Any(Function(r) r.TagID = tagid AndAlso r.Repeatable = False) Then
                If existFunc(tagid, rowid) Then
                    Return BelsaVik.MessageLanguage.getMessage([GetType], "เขตข้อมูล {0} ไม่สามารถซ้ำได้", tagid)
                End If
            End If
        End If
        ' Any 1xx tag is rejected when mainentryFunc reports another such row, whatever the tag's
        ' repeatable setting.
        If tagid.StartsWith("1") Then
            If mainentryFunc(rowid) Then
                Return BelsaVik.MessageLanguage.getMessage([GetType], "ไม่อนุญาตให้เขตข้อมูล 1xx มีมากกว่าหนึ่งได้")
            End If
        End If
        If tagid = "130" OrElse tagid = "240" Then
            If seriesFunc(rowid) Then
                Return BelsaVik.MessageLanguage.getMessage([GetType], "เขตข้อมูล 130 และ 240 มีได้ อย่างใดอย่างหนึ่ง")
            End If
        End If
        Return str
    End Function

    Public Function VerifyData(ByVal tagid As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String) As String
        Dim str As String = ""
        ' This is a string comparison, so tags "001" to "009" skip all checks while "010" and
        ' above continue.
        If tagid <= "009" Then
            Return str
        End If
        If data = "" Then 'ต้องการลบเขตข้อมูลง่อย
            Return str
        End If
        ' An indicator of "#" is accepted without lookup; any other value must be listed for this
        ' tag and indicator position.
        If ind1.Trim <> "#" Then
            If Not BelsaVik.InitialLoadData.dsArticle.Indicator.Any(Function(r) r.TagID = tagid AndAlso r.IndicatorNo = 1 AndAlso r.IndicatorCode = ind1) Then
                Return BelsaVik.MessageLanguage.getMessage([GetType], "indicator ตำแหน่งที่ 1 ในเขตข้อมูล {0} ไม่ถูกต้อง", tagid)
            End If
        End If
        If ind2.Trim <> "#" Then
            If Not BelsaVik.InitialLoadData.dsArticle.Indicator.Any(Function(r) r.TagID = tagid AndAlso r.IndicatorNo = 2 AndAlso r.IndicatorCode = ind2) Then
                Return BelsaVik.MessageLanguage.getMessage([GetType], "indicator ตำแหน่งที่ 2 ในเขตข้อมูล {0} ไม่ถูกต้อง", tagid)
            End If
        End If
        ' After conversion, data without a leading ChrW(31) delimiter is treated as subfield a,
        ' e.g. "Smith" becomes delimiter + "aSmith".
        data = SrlGlobalFuction.Disp2Marc(data)
        If Not data.StartsWith(ChrW(31)) Then
            data = ChrW(31) & "a" & data
        End If
        ' Each piece's first character is its subfield code; a leading delimiter yields an empty
        ' first piece, which the loop skips.
        Dim datasub() As String = data.Split(ChrW(31))
        For Each item As String In datasub
            If item.Trim.Length = 0 Then Continue For
            If Mid(item, 1, 1) = "0" Then Continue For 'ไม่ตรวจ subfield "0" เพราะระบบแยกข้อมูลออกจากเลขมาตรฐาน

            If Not BelsaVik.InitialLoadData.dsArticle.Subfield.Any(Function(r) r.TagID = tagid AndAlso r.Subfield.ToLower = Mid(item, 1, 1).ToLower) Then
                Return BelsaVik.MessageLanguage.getMessage([GetType], "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่ได้กำหนดให้ใช้ในระบบ", Mid(item, 1, 1), tagid)
            Else
                ' A piece holding only its code, e.g. "a", has no value and is rejected.
                If item.Trim.Length < 2 Then
                    Return BelsaVik.MessageLanguage.getMessage([GetType], "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} เป็นค่าว่าง", Mid(item, 1, 1), tagid)
                End If

                ' This counts the pieces that share this code; more than one is an error only for
                ' a non-repeatable subfield, and the first offending subfield ends the scan.
                If datasub.Count(Function(s) Mid(s, 1, 1) = Mid(item, 1, 1)) > 1 Then
                    If BelsaVik.InitialLoadData.dsArticle.Subfield.Any(Function(r) r.TagID = tagid AndAlso r.Subfield.ToLower = Mid(item, 1, 1).ToLower AndAlso r.Repeatable = False) Then
                        Return BelsaVik.MessageLanguage.getMessage([GetType], "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่สามารถซ้ำได้", Mid(item, 1, 1), tagid)
                    End If
                End If
            End If
        Next
        Return str
    End Function

End Class
