Imports System.Text.RegularExpressions
Imports System.Data.SqlClient

Partial Public Class libAnalyze
    Private Sub checkMarcStandard(ByVal marc As String, ByRef recType As RecordType, ByRef errors As List(Of String))
        Try
            errors = New List(Of String)
            If marc.Contains("&#x") OrElse marc.Contains(ChrW(27)) Then
                errors.Add("ระเบียนบรรณานุกรมเข้ารหัสไม่ถูกต้อง")
                Exit Sub
            End If

            ' Keep the untouched record, because marc is cut down and loses every char 29, and the
            ' terminator check below needs the original ending.
            Dim sourceMarc As String = marc

            '#### LEADER #######
            ' ตัดเอา Label ออกมา (24 ตัวอักษรแรก) 
            Dim Leader As String = marc.Substring(0, 24)
            '**ตัด Leader ทิ้งออกมา เหลือทั้ง Directory และ Data Field
            marc = marc.Remove(0, 24)

            '#### DIRETORY ####
            '**ตัดเฉพาะ Directory ออกมา
            Dim Directory As String
            ' หาตำแหน่ง Is Sep ตัวแรก (หลังสิ้นสุด Field Directory)
            Directory = marc.Substring(0, marc.IndexOf(ChrW(30)))

            '### DATA FIELDS ####
            '**ตัดเฉพาะ Directory และ Is Sep ตัวแรกออก เหลือแต่ Data Fields
            marc = marc.Remove(0, marc.IndexOf(ChrW(30)) + 1).Replace(ChrW(29), "")

            'ตรวจสอบว่าความยาว Directory ถูกต้อง
            If Directory.Length Mod 12 <> 0 Then
                recType = RecordType.Reject
                errors.Add("Directory ความยาวไม่ถูกต้อง")
                Exit Sub
            End If

            ' ตรวจสอบจำนวน Tag ใน Directory ต้องเท่ากับจำนวน Data Fields

            'แยกเอา  Directory ออกเป็น 12 หลัก
            Dim matches As MatchCollection = Regex.Matches(Directory, ".{12}")

            'แยกเอา Data Field ทั้งหมดออก
            Dim vDataFields() As String = marc.Trim(ChrW(30)).Split(ChrW(30))

            ' Each 12-character directory entry must match one field split on char 30. For
            ' example, 36 directory characters give 3 entries and need 3 fields. Trimming first
            ' stops a trailing separator from adding an empty field.
            If matches.Count <> vDataFields.Length Then
                recType = RecordType.Reject
                errors.Add("จำนวน Directory และ Tag ไม่เท่ากัน")
                Exit Sub
            End If

            'ตรวจสอบ อักขระปิดบรรณานุกรม	
            If Not sourceMarc.EndsWith(ChrW(29)) Then
                ' Reject checks run first, so only a record with a sound structure can be marked
                ' Repair.
                recType = RecordType.Repair
                errors.Add("อักขระปิดท้ายระเบียนไม่ถูกต้อง")
                Exit Sub
            End If

            ' ตรวจสอบว่า Directory ต้องไม่มีตัวอักษร
            If Regex.IsMatch(Directory, "[^0-9]") Then
                recType = RecordType.Repair
                errors.Add("Directory รูปแบบไม่ถูกต้อง")
                Exit Sub
            End If
        Catch ex As Exception
            ' A record shorter than 24 characters, or one with no char 30, throws above and its
            ' message becomes the error.
            errors.Add(ex.Message)
        End Try
    End Sub
End Class
