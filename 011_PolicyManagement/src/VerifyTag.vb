' Checks one field's tag, two indicators and subfield data against the tag, indicator and subfield
' tables chosen by template type. It stops at the first broken rule, shows a coded message box and
' returns False. The constructor picks the tables that Verify and isRepeatableTag read, and most
' filter values pass through QuoteValue before going into DataTable.Select.
Imports BelsaVik
Imports BelsaVik.Library

Public Class VerifyTag
    Private Const formID = 73
    Public dtTag As DataTable
    Public dtSubfield As DataTable
    Public dtIndicator As DataTable

    Private SubfieldCode As String = LibConfig.SubfieldCode

    Public Sub New(templateType As BelsaVik.TemplateType)
        Select Case templateType
            Case BelsaVik.TemplateType.Catalog
                dtTag = BelsaVik.InitialLoadData.dsCat.Tag
                dtSubfield = BelsaVik.InitialLoadData.dsCat.Subfield
                dtIndicator = BelsaVik.InitialLoadData.dsCat.Indicator
            Case BelsaVik.TemplateType.Hold
                dtTag = BelsaVik.InitialLoadData.dsHold.Tag
                dtSubfield = BelsaVik.InitialLoadData.dsHold.Subfield
                dtIndicator = BelsaVik.InitialLoadData.dsHold.Indicator
            Case BelsaVik.TemplateType.Article
                dtTag = BelsaVik.InitialLoadData.dsArticle.Tag
                dtSubfield = BelsaVik.InitialLoadData.dsArticle.Subfield
                dtIndicator = BelsaVik.InitialLoadData.dsArticle.Indicator
            Case BelsaVik.TemplateType.Auth
                dtTag = BelsaVik.InitialLoadData.dsAuth.Tag
                dtSubfield = BelsaVik.InitialLoadData.dsAuth.Subfield
                dtIndicator = BelsaVik.InitialLoadData.dsAuth.Indicator
        End Select
        ' Makes every Select below match tag, indicator and subfield codes regardless of letter
        ' case.
        dtTag.CaseSensitive = False
        dtSubfield.CaseSensitive = False
        dtIndicator.CaseSensitive = False
    End Sub

    Public Function Verify(tag As String, ind1 As String, ind2 As String, data As String) As Boolean

        Dim subfieldErr As New List(Of String)

        If dtTag.Select("tagid='" & QuoteValue(tag) & "'").Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + _
                            MessageLanguage.getMessage(Me.GetType, "เขตข้อมูล {0} ไม่ได้กำหนดให้ใช้ในระบบ", tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Tags compare as text, so "001" to "009" pass once the tag exists and skip the indicator
        ' and subfield checks, while "010" goes on to them.
        If tag <= "009" Then Return True

        ' A blank indicator is not checked; a non-blank one needs a row for this tag, position and
        ' code.
        If ind1.Trim <> "" AndAlso dtIndicator.Select("tagid='" & QuoteValue(tag) & "' and indicatorno='1' and indicatorcode='" & QuoteValue(ind1) & "'").Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") + vbCrLf + _
                            MessageLanguage.getMessage(Me.GetType, "indicator ตำแหน่งที่ 1 ในขตข้อมูล {0} ไม่ถูกต้อง", tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If ind2.Trim <> "" AndAlso dtIndicator.Select("tagid='" & QuoteValue(tag) & "' and indicatorno='2' and indicatorcode='" & QuoteValue(ind2) & "'").Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "3") + vbCrLf + _
                            MessageLanguage.getMessage(Me.GetType, "indicator ตำแหน่งที่ 2 ในขตข้อมูล {0} ไม่ถูกต้อง", tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Each piece after a delimiter is one subfield, with its first character as the code and
        ' the rest as the value; the empty piece before a leading delimiter is skipped.
        Dim arr() As String = data.Split(SubfieldCode)
        For Each str As String In arr
            If str.Trim.Length = 0 Then Continue For
            ' A code with no row for this tag fails before its value is looked at.
            If dtSubfield.Select("tagid='" & QuoteValue(tag) & "' and subfield='" & QuoteValue(str.Substring(0, 1)) & "'").Length = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "5") + vbCrLf + _
                                MessageLanguage.getMessage(Me.GetType, "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่ได้กำหนดให้ใช้ในระบบ", str.Substring(0, 1), tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' A piece holding only a code, such as "a", has no value and fails.
            If str.Trim.Length < 2 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "6") + vbCrLf + _
                                MessageLanguage.getMessage(Me.GetType, "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} เป็นค่าว่าง", str.Substring(0, 1), tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' subfieldErr holds the codes already seen in this field, so a second "a" passes only
            ' if subfield a of this tag is marked repeatable.
            If subfieldErr.Contains(str.Substring(0, 1)) Then
                If dtSubfield.Select("tagid='" & QuoteValue(tag) & "' and subfield='" & QuoteValue(str.Substring(0, 1)) & "' and repeatable=true").Length = 0 Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "7") + vbCrLf + _
                                    MessageLanguage.getMessage(Me.GetType, "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่สามารถซ้ำได้", str.Substring(0, 1), tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End If

            subfieldErr.Add(str.Substring(0, 1))
        Next

        Return True
    End Function

    Public Function isRepeatableTag(tagid As String) As Boolean
        ' True only when the tag's row is marked repeatable.
        Return dtTag.Select("tagid='" & tagid & "' and repeatable=true").Length > 0
    End Function

    Private Function QuoteValue(value As String) As String
        ' Doubles single quotes for DataTable.Select literals, so O'Neil becomes O''Neil, and
        ' turns Nothing into an empty string.
        Return If(value, "").Replace("'", "''")
    End Function

End Class
