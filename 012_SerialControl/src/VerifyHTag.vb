Imports BelsaVik
''' <summary>
''' Checks a MARC holdings field against the holdings format (lib_srltag, lib_srlsubfield,
''' lib_srlindicator, loaded into InitialLoadData.dsHold), as VerifyJTag does for article records:
''' a numeric three-digit tag the format defines, indicators and subfields it allows, no empty or
''' unallowed repeated subfield. A failed check is shown to the user and gives False.
''' </summary>
Public Class VerifyHTag
    Private Const formID As Integer = 133

    Public Sub New()
        If InitialLoadData.dsHold.Tag.Rows.Count = 0 Then initialMARCLoad.loadMarcHold()
    End Sub

    Public Function isRepeatableTag(ByVal tagid As String) As Boolean
        Return InitialLoadData.dsHold.Tag.Any(Function(r) r.TagID = tagid AndAlso r.Repeatable)
    End Function

    Public Function Verify(ByVal tagid As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String) As Boolean
        Dim msg As String = VerifyData(tagid, If(ind1, " "), If(ind2, " "), If(data, ""))
        If msg = "" Then Return True
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    ''' <summary>The first failing rule's message, or "" when the field passes.</summary>
    Public Function VerifyData(ByVal tagid As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String) As String
        If Not (IsNumeric(tagid) AndAlso tagid.Length = 3) Then
            Return MessageLanguage.getMessage([GetType], "เขตข้อมูลต้องเป็นตัวเลข 3 หลักเท่านั้น")
        End If
        If Not InitialLoadData.dsHold.Tag.Any(Function(r) r.TagID = tagid) Then
            Return MessageLanguage.getMessage([GetType], "เขตข้อมูล {0} ไม่ได้กำหนดให้ใช้ในระบบ", tagid)
        End If
        ' Control fields (001-009) carry no indicators or subfields.
        If tagid <= "009" OrElse data.Trim = "" Then Return ""
        For Each ind In {New With {.No = 1, .Code = ind1}, New With {.No = 2, .Code = ind2}}
            Dim code As String = If(ind.Code.Trim = "" OrElse ind.Code = "#", " ", ind.Code)
            Dim allowed = InitialLoadData.dsHold.Indicator.Where(Function(r) r.TagID = tagid AndAlso r.IndicatorNo = ind.No).ToList
            ' A blank indicator is always allowed; a coded one must be defined for the tag.
            If code <> " " AndAlso Not allowed.Any(Function(r) r.IndicatorCode = code) Then
                Return MessageLanguage.getMessage([GetType], "indicator ตำแหน่งที่ {1} ในเขตข้อมูล {0} ไม่ถูกต้อง", tagid, ind.No)
            End If
        Next
        data = data.Replace(Library.LibConfig.SubfieldCode, ChrW(31))
        If Not data.StartsWith(ChrW(31)) Then data = ChrW(31) & "a" & data
        Dim datasub() As String = data.Split(ChrW(31))
        For Each item As String In datasub
            If item.Trim.Length = 0 Then Continue For
            Dim code As String = item.Substring(0, 1)
            If Not InitialLoadData.dsHold.Subfield.Any(Function(r) r.TagID = tagid AndAlso r.Subfield = code) Then
                Return MessageLanguage.getMessage([GetType], "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่ได้กำหนดให้ใช้ในระบบ", code, tagid)
            End If
            If item.Trim.Length < 2 Then
                Return MessageLanguage.getMessage([GetType], "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} เป็นค่าว่าง", code, tagid)
            End If
            If datasub.Count(Function(s) s.StartsWith(code)) > 1 AndAlso
                InitialLoadData.dsHold.Subfield.Any(Function(r) r.TagID = tagid AndAlso r.Subfield = code AndAlso Not r.Repeatable) Then
                Return MessageLanguage.getMessage([GetType], "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่สามารถซ้ำได้", code, tagid)
            End If
        Next
        Return ""
    End Function
End Class
