' Validates MARC bibliographic and holdings records one at a time, marking each as Master, Repair,
' Reject or Repeat and returning messages through a by-reference error list. Each string overload
' parses the raw MARC into a data table and hands it to the matching table overload. It rebuilds
' the MARC text only when the result is Master. The table overloads pull out the local record ID
' and run warning checks before critical checks. Unless isOneRecord is set, they then compare the
' record's derived element with existElement, so earlier accepted records on the same instance,
' bibliographic or holdings, decide what later counts as a duplicate.
Imports System.Text.RegularExpressions
Partial Public Class libAnalyze
    ''' <summary>
    ''' Elements of records accepted as Master by this instance, shared by both processes; it only
    ''' grows here, so duplicate results depend on the order records are processed.
    ''' </summary>
    Private existElement As New List(Of BibElement)

    Public Function workingProcess(ByRef marc As String, ByRef recType As RecordType, ByRef errors As List(Of String), ByVal isOneRecord As Boolean _
                          , Optional ByRef bibid As String = "", Optional ByRef repeatbib As String = "") As Boolean
        ' Outputs are reset on entry so reused caller variables never carry results from a
        ' previous record; errors gets a new list rather than clearing the caller's one.
        recType = RecordType.Master
        errors = New List(Of String)
        bibid = ""
        repeatbib = ""

        ' Because marc is ByRef, the caller's string keeps this tab-to-space change even if the
        ' record is later rejected.
        marc = marc.Replace(vbTab, " ")

        checkMarcStandard(marc, recType, errors)

        If errors.Count > 0 Then
            recType = RecordType.Reject
            Return False
        End If

        Dim marcDictx As dsCatalog.MARCDataTable = extractMarc(marc, errors)
        If errors.Count > 0 Then
            recType = RecordType.Reject
            Return False
        End If

        ' The table overload resets the outputs again and does all content and duplicate checks;
        ' only a Master result replaces marc with text rebuilt from the table, so other outcomes
        ' leave the tab-normalised input.
        If workingProcess(marcDictx, recType, errors, isOneRecord, bibid, repeatbib) Then
            If recType = RecordType.Master Then
                marc = regenMarc(marcDictx)
            End If
        Else

        End If
        Return errors.Count = 0
    End Function

    Public Function workingProcess(ByRef marcDict As dsCatalog.MARCDataTable, ByRef recType As RecordType, ByRef errors As List(Of String), ByVal isOneRecord As Boolean _
                          , Optional ByRef bibid As String = "", Optional ByRef repeatbib As String = "") As Boolean
        recType = RecordType.Master
        errors = New List(Of String)
        bibid = ""
        repeatbib = ""

        'หาหมายเลขบรรณนิทัศน์
        Dim idrow = (From o As dsCatalog.MARCRow In marcDict Where o.TagID = libConfig.LocalBibTag).FirstOrDefault
        ' A record without the configured ID tag is rejected before any other content check.
        If idrow IsNot Nothing Then
            bibid = idrow.Subfield
            ' Tags up to "009" are control fields, so their whole value is the ID; the string
            ' comparison works because tags are three-character codes.
            If libConfig.LocalBibTag > "009" Then
                ' The lookbehind takes the text after a 0x1F delimiter and one of the configured
                ' subfield codes, up to the next control character; e.g. "\x1Fa12-34 5\x1Fb" with
                ' code a gives "12-34 5", which the Replace reduces to "12345".
                bibid = Regex.Match(bibid, "(?<=\x1F[" & libConfig.LocalBibSubfield & "])[^\p{C}]+").ToString()
                If bibid <> "" Then
                    bibid = Regex.Replace(bibid, "[\p{P}\p{S}\s]", "")
                Else
                    errors.Add("ไม่พบเขตข้อมูลย่อย " & libConfig.LocalBibSubfield & " ในเขตข้อมูล " & libConfig.LocalBibTag)
                    recType = RecordType.Reject
                    Return False
                End If
            End If
        Else
            errors.Add("ไม่พบเขตข้อมูล " & libConfig.LocalBibTag)
            recType = RecordType.Reject
            Return False
        End If

        '========================== 1. แปลง MARC เป็น Dictionary ========================== 
        Dim _matType As MaterialType = MaterialType.Unknown
        Dim ldrTag = (From o As dsCatalog.MARCRow In marcDict Where o.TagID = "ldr").FirstOrDefault
        If ldrTag IsNot Nothing Then
            ' Mid is 1-based, so this reads leader offset 7, the bibliographic level; "a" there
            ' rejects the record only when libConfig.UCProject is set.
            If Mid(ldrTag.Subfield, 8, 1) = "a" AndAlso libConfig.UCProject Then
                errors.Add("ระเบียนบทความวารสารไม่สามารถนำเข้าสู่ระบบได้")
                recType = RecordType.Reject
                Return False
            End If
            ' Without a leader the type stays Unknown for the checks and duplicate matching below.
            _matType = getMaterialType(ldrTag.Subfield)
        End If

        '========================== 2. ตรวจสอบข้อมูลภายใน ========================== 
        'warning
        checkWarning(marcDict, errors, _matType)

        ' Warnings give Repair and return before critical checks, so a record with both kinds of
        ' problem is reported as Repair, not Reject.
        If errors.Count > 0 Then
            recType = RecordType.Repair
            Return False
        End If

        'critical
        checkCritical(marcDict, errors, _matType)

        If errors.Count > 0 Then
            recType = RecordType.Reject
            Return False
        End If

        ' A single-record run validates only: nothing is compared with or added to existElement,
        ' so repeatbib stays empty.
        If isOneRecord Then Return errors.Count = 0
        '========================== 3. สร้างชุดข้อมูลมาตรฐาน ========================== 
        Dim bibElement As BibElement = getElement(marcDict, errors)
        bibElement.MaterialType = _matType

        If errors.Count > 0 Then
            recType = RecordType.Reject
            Return False
        End If

        '========================== 4. ตรวจสอบระเบียนซ้ำ ========================== 
        recType = RecordType.Master
        '4.1) ตรวจหมายเลขบรรณานุกรม		
        If bibid <> "" Then
            ' A ByRef parameter cannot be used inside a query expression, so the ID is copied to a
            ' local first.
            Dim _bibid As String = bibid
            Dim existBibId = (From o As BibElement In existElement Where o.BibID = _bibid).FirstOrDefault
            If existBibId IsNot Nothing Then
                repeatbib = existBibId.BibID
                recType = RecordType.Repeat
            End If
        End If

        ' Order of matching: ID first, then ISBN, then ISSN, each only while still Master; title
        ' and author are compared only when the record has neither ISBN nor ISSN.
        If bibElement.Isbn.Count > 0 OrElse bibElement.Issn.Count > 0 Then
            If recType = RecordType.Master AndAlso bibElement.Isbn.Count > 0 Then
                '4.2) ตรวจเลขมาตรฐาน + ที่พิมพ์
                For Each _tisbn As IsnFormat In bibElement.Isbn
                    Dim _pubLst = bibElement.Publication
                    ' For serials the publication list becomes a one-entry list, so the inner loop
                    ' runs once; for other types an empty Publication list means the loop never
                    ' runs and no ISBN match is possible.
                    If _matType = MaterialType.Serial Then _pubLst = {""}.ToList

                    For Each _tpub As String In _pubLst
                        ' Example: a book with ISBN X and publication P is a Repeat only if an
                        ' existing element has X and is a serial or also lists P; the same ISBN
                        ' with another publication stays Master.
                        Dim existBibIsbn = (From o As BibElement In existElement Where o.Isbn.Contains(_tisbn) AndAlso _
                                                (o.MaterialType = MaterialType.Serial OrElse o.Publication.Contains(_tpub))).FirstOrDefault

                        If existBibIsbn IsNot Nothing Then
                            repeatbib = existBibIsbn.BibID
                            recType = RecordType.Repeat
                            Exit For
                        End If
                    Next
                    ' Stops at the first match, so repeatbib holds the earliest matching element
                    ' found.
                    If recType <> RecordType.Master Then Exit For
                Next

            End If

            ' ISSN matching is skipped when the ID or ISBN step already found a duplicate.
            If recType = RecordType.Master AndAlso bibElement.Issn.Count > 0 Then
                For Each _tissn As IsnFormat In bibElement.Issn
                    Dim _pubLst = bibElement.Publication
                    If _matType = MaterialType.Serial Then _pubLst = {""}.ToList

                    For Each _tpub As String In _pubLst

                        Dim existBibissn = (From o As BibElement In existElement Where o.Issn.Contains(_tissn) AndAlso _
                                                (o.MaterialType = MaterialType.Serial OrElse o.Publication.Contains(_tpub))).FirstOrDefault
                        If existBibissn IsNot Nothing Then
                            repeatbib = existBibissn.BibID
                            recType = RecordType.Repeat
                            Exit For
                        End If
                    Next
                    If recType <> RecordType.Master Then Exit For
                Next
            End If
        Else
            '4.3) ตรวจรวม
            If recType = RecordType.Master Then
                Dim _pubLst = bibElement.Publication
                If _matType = MaterialType.Serial Then _pubLst = {""}.ToList

                For Each _tpub As String In _pubLst
                    ' Title and Author are compared as exact strings, so any spelling or spacing
                    ' difference means no match.
                    Dim existSerial = (From o As BibElement In existElement Where o.Title = bibElement.Title AndAlso o.Author = bibElement.Author AndAlso (o.MaterialType = MaterialType.Serial OrElse o.Publication.Contains(_tpub))).FirstOrDefault
                    If existSerial IsNot Nothing Then
                        repeatbib = existSerial.BibID
                        recType = RecordType.Repeat
                        Exit For
                    End If
                Next
            End If

        End If

        '========================== 5. สรุปผล ========================== 
        If recType = RecordType.Master Then
            ' Only Master elements are stored, so the first occurrence stays the reference for
            ' later duplicates.
            existElement.Add(bibElement)
        ElseIf recType = RecordType.Repeat Then
            ' The duplicate message is added once, which makes a Repeat return False.
            If Not errors.Contains("ระเบียนซ้ำ") Then
                errors.Add("ระเบียนซ้ำ")
            End If
        End If

        Return errors.Count = 0
    End Function

    Public Function holdingProcess(ByRef marc As String, ByRef recType As RecordType, ByRef errors As List(Of String), ByVal isOneRecord As Boolean _
                          , Optional ByRef holdingid As String = "", Optional ByRef repeathold As String = "") As Boolean
        recType = RecordType.Master
        errors = New List(Of String)


        ' Unlike the bibliographic path, tabs are not replaced before this check.
        checkMarcStandard(marc, recType, errors)
        If errors.Count > 0 Then
            Return False
        End If

        Dim marcDict As dsSerial.MARCDataTable = extractHoldMarc(marc, errors)

        If errors.Count > 0 Then
            recType = RecordType.Reject
            Return False
        End If

        If holdingProcess(marcDict, recType, errors, isOneRecord, holdingid, repeathold) Then
            ' Holdings text is rebuilt with regenMarcH, and only for a Master result.
            If recType = RecordType.Master Then marc = regenMarcH(marcDict)
        End If

        Return errors.Count = 0
    End Function

    Public Function holdingProcess(ByRef marcDict As dsSerial.MARCDataTable, ByRef recType As RecordType, ByRef errors As List(Of String), ByVal isOneRecord As Boolean _
                          , Optional ByRef holdingid As String = "", Optional ByRef repeathold As String = "") As Boolean
        recType = RecordType.Master
        errors = New List(Of String)
        holdingid = ""
        repeathold = ""

        '========================== 0. แปลง MARC เป็น Dictionary ========================== 

        'หาหมายเลขบรรณนิทัศน์
        Dim idrow = (From o As dsSerial.MARCRow In marcDict Where o.TagID = libConfig.LocalHoldTag).FirstOrDefault
        ' The holdings ID is always read from subfield a, not from a configured subfield code.
        If idrow IsNot Nothing Then
            holdingid = idrow.Subfield
            If libConfig.LocalHoldTag > "009" Then
                holdingid = Regex.Match(holdingid, "(?<=\x1F[a])[^\p{C}]+").ToString()
                If holdingid <> "" Then
                    holdingid = Regex.Replace(holdingid, "[\p{P}\p{S}\s]", "")
                Else
                    errors.Add("ไม่พบเขตข้อมูลย่อย a ในเขตข้อมูล " & libConfig.LocalHoldTag)
                    recType = RecordType.Reject
                    Return False
                End If
            End If
        Else
            errors.Add("ไม่พบเขตข้อมูล " & libConfig.LocalHoldTag)
            recType = RecordType.Reject
            Return False
        End If

        '========================== 1. แปลง MARC เป็น Dictionary ========================== 
        Dim _matType As MaterialType = MaterialType.Unknown
        Dim ldrTag = (From o As dsSerial.MARCRow In marcDict Where o.TagID = "ldr").FirstOrDefault
        If ldrTag IsNot Nothing Then _matType = getMaterialType(ldrTag.Subfield)

        '========================== 2. ตรวจสอบข้อมูลภายใน ========================== 
        'warning
        checkWarningH(marcDict, errors)

        ' Same order as the bibliographic path: holdings warnings give Repair before critical
        ' checks can give Reject.
        If errors.Count > 0 Then
            recType = RecordType.Repair
            Return False
        End If

        'critical
        checkCriticalH(marcDict, errors)

        If errors.Count > 0 Then
            recType = RecordType.Reject
            Return False
        End If

        ' As with bibliographic records, a single-record run skips element building and duplicate
        ' checks.
        If isOneRecord Then Return errors.Count = 0
        '========================== 3. สร้างชุดข้อมูลมาตรฐาน ========================== 
        Dim bibElement As BibElement = getElementH(marcDict, errors)

        If errors.Count > 0 Then
            recType = RecordType.Reject
            Return False
        End If

        '========================== 4. ตรวจสอบระเบียนซ้ำ ========================== 
        recType = RecordType.Master
        '4.1) ตรวจหมายเลขบรรณานุกรม		
        If holdingid <> "" Then
            ' Copied to a local because the ByRef parameter cannot appear in the query.
            Dim _holdingid As String = holdingid
            ' Holdings IDs are checked against the same list as bibliographic IDs, and this ID
            ' match is the only duplicate test for holdings.
            Dim existBibId = (From o As BibElement In existElement Where o.BibID = _holdingid).FirstOrDefault
            If existBibId IsNot Nothing Then
                repeathold = existBibId.BibID
                recType = RecordType.Repeat
            End If
        End If

        If recType = RecordType.Master Then
            ' Accepted holdings elements join the shared list, so later bibliographic or holdings
            ' records with the same ID are reported as Repeat.
            existElement.Add(bibElement)
        ElseIf recType = RecordType.Repeat Then
            ' As in the bibliographic path, the duplicate message is added once and the call
            ' returns False.
            If Not errors.Contains("ระเบียนซ้ำ") Then
                errors.Add("ระเบียนซ้ำ")
            End If
        End If

        Return errors.Count = 0
    End Function

End Class
