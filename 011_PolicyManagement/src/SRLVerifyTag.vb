''' <summary>
''' Checks a field's tag, indicators and subfield codes against lookup tables loaded from the
''' database. setVerify must run first. For Holding or Indexing it queries a set of lib_srl tables
''' into the shared SRLGlobalVar.dsVerify DataSet. It then caches that DataSet's tag, subfield and
''' indicator tables in the shared fields that Verify and isRepeatableTag read. Verify stops at the
''' first failing check, shows a warning whose code starts with 01.16, and returns False. Tables are
''' added as Subfield and Indicator but fetched as subfield and indicator, which resolves through
''' DataSet's case-insensitive fallback lookup.
''' </summary>
Public Class SRLVerifyTag
    Enum MarcType
        Holding = 1
        Indexing
        Bib
    End Enum
    ''' <summary>
    ''' Second part of every message code this class shows. The third part tells the source: 1 for
    ''' Verify, 2 for the holding loader, 3 for the index loader.
    ''' </summary>
    Private Const formID As Integer = 16
    Private Shared dtTag As DataTable
    Private Shared dtSubfield As DataTable
    Private Shared dtIndicator As DataTable
    ''' <summary>
    ''' Read once, when the class is first used. Verify takes the character after it as the subfield
    ''' code, so it is expected to be a single character.
    ''' </summary>
    Private Shared SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode


    ''' <summary>
    ''' Bib matches no case, so nothing is loaded for it. The fields then point at whatever tables
    ''' dsVerify already holds under these names.
    ''' </summary>
    Public Shared Sub setVerify(ByVal marctype As MarcType)
        Select Case marctype
            Case MarcType.Holding
                getHoldingVerify()
            Case MarcType.Indexing
                getIndexVerify()
        End Select

        ' Assigned after loading so later calls read the tables of the last selected type. A table
        ' that failed to load leaves its field Nothing.
        dtTag = SRLGlobalVar.dsVerify.Tables("tag")
        dtSubfield = SRLGlobalVar.dsVerify.Tables("subfield")
        dtIndicator = SRLGlobalVar.dsVerify.Tables("indicator")
    End Sub
    ''' <summary>
    ''' Returns True only when the tag exists, each non-blank indicator is defined for that tag, and
    ''' every subfield code is defined, is not empty, and repeats only if allowed.
    ''' </summary>
    Public Shared Function Verify(ByVal tag As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String) As Boolean
        ' Matches the delimiter followed by a digit or lowercase letter. Uppercase codes are not
        ' matched and so are never checked.
        Dim sf As New System.Text.RegularExpressions.Regex("\" & SubfieldCode & "[0-9a-z]")
        Dim sfa As New System.Text.RegularExpressions.Regex("\" & SubfieldCode & "[a]")
        Dim arrString() As String = sfa.Split(data)
        Dim mc As System.Text.RegularExpressions.MatchCollection = sf.Matches(data)
        Dim listsf As New System.Collections.Generic.List(Of String)

        ' Single quotes are doubled because the value is embedded in a DataTable.Select filter
        ' expression.
        If dtTag.Select("tagid='" & tag.Replace("'", "''") & "'").Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & _
                            BelsaVik.MessageLanguage.getMessage(GetType(SRLVerifyTag), "เขตข้อมูล {0} ไม่ได้กำหนดให้ใช้ในระบบ", _
                                                            tag), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' An indicator that is blank after Trim is accepted without lookup. Otherwise a row with
        ' indicatorno 1 and this exact code must exist.
        If Not ind1.Trim = "" AndAlso dtIndicator.Select("tagid='" & tag.Replace("'", "''") & "' and indicatorno='1' and indicatorcode='" & ind1.Replace("'", "''") & "'").Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & _
                            BelsaVik.MessageLanguage.getMessage(GetType(SRLVerifyTag), "indicator ตำแหน่งที่ 1 ในขตข้อมูล {0} ไม่ถูกต้อง", _
                                                            tag), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Same rule for the second indicator, using indicatorno 2.
        If Not ind2.Trim = "" AndAlso dtIndicator.Select("tagid='" & tag.Replace("'", "''") & "' and indicatorno='2' and indicatorcode='" & ind2.Replace("'", "''") & "'").Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & _
                            BelsaVik.MessageLanguage.getMessage(GetType(SRLVerifyTag), "indicator ตำแหน่งที่ 2 ในขตข้อมูล {0} ไม่ถูกต้อง", _
                                                            tag), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        For Each match As Object In mc
            ' Mid is 1-based, so Index+3 is the character right after the code letter. Example:
            ' with delimiter $, data "$a$bX" gives a match at Index 0. Mid(data, 3, 1) is "$", so
            ' the empty subfield a is rejected.
            If Mid(data, CType(match, System.Text.RegularExpressions.Match).Index + 3, 1) = SubfieldCode Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & _
                      BelsaVik.MessageLanguage.getMessage(GetType(SRLVerifyTag), "กรุณาเว้นวรรคระหว่างเขตข้อมูลย่อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                ' Mid(match, 2, 1) is the code letter following the delimiter. The code must be
                ' listed for this tag in the subfield table.
                If dtSubfield.Select("tagid='" & tag & "' and subfield='" & Mid(match.ToString, 2, 1) & "'").Length = 0 Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & _
                                    BelsaVik.MessageLanguage.getMessage(GetType(SRLVerifyTag), "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่ได้กำหนดให้ใช้ในระบบ", _
                                                                    Mid(match.ToString, 2, 1), tag), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                ' listsf holds the codes already seen in this field. Example: "$ax $ay" finds a
                ' again on the second match, which then needs repeatable='1' for that tag and
                ' code.
                If listsf.Contains(Mid(match.ToString, 2, 1)) Then
                    If dtSubfield.Select("tagid='" & tag & "' and subfield='" & Mid(match.ToString, 2, 1) & "' and repeatable='1'").Length = 0 Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & _
                                    BelsaVik.MessageLanguage.getMessage(GetType(SRLVerifyTag), "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่สามารถซ้ำได้", _
                                                                    Mid(match.ToString, 2, 1), tag), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Else
                    listsf.Add(Mid(match.ToString, 2, 1))
                End If
            End If
        Next
        ' Data containing no subfield codes also reaches here, so only the tag and indicator
        ' checks apply to it.
        Return True
    End Function
    Public Shared Function isRepeatableTag(ByVal tagid As String) As Boolean
        ' An unknown tag, or one not flagged repeatable='1', gives False.
        Return dtTag.Select("tagid='" & tagid & "' and repeatable='1'").Length > 0


    End Function

    ''' <summary>
    ''' Runs four queries in a fixed order, reusing one DbExecute and adding a copy of each result
    ''' to dsVerify under the name setVerify and other readers expect.
    ''' </summary>
    Private Shared Sub getHoldingVerify()
        Dim sql As String = ""

        sql = "select tagid, repeatable from lib_srltag order by tagid"
        Dim verifydt As DataTable
        Dim db As New BelsaVik.Database.DbExecute
        verifydt = db.GetRows(sql)
        ' A Nothing result with an error message shows the error and stops, so later tables are
        ' not loaded. A Nothing result with an empty message skips only this table and continues.
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            verifydt.TableName = "tag"
            ' Copy gives dsVerify its own table, separate from the one GetRows returned.
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
        sql = "select tagid, subfield, repeatable from lib_srlsubfield order by tagid, subfield"
        verifydt = db.GetRows(sql)
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            verifydt.TableName = "Subfield"
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
        sql = "select tagid, indicatorno, indicatorcode, description from lib_srlindicator order by tagid, indicatorno, indicatorcode"
        verifydt = db.GetRows(sql)
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            verifydt.TableName = "Indicator"
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
        ' Each code is padded with # and cut to three characters. substr from position 0 starts at
        ' the first character, so "th" becomes "th#". A row coded ### with a blank name is added.
        sql = "select substr(langcode||'#', 0, 3) langcode, langnameeng from lib_language union select '###' langcode, ' ' langname from dual"
        verifydt = db.GetRows(sql)
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Unlike the earlier steps, this one exits whenever the result is Nothing. Since it is
            ' the last step, that changes nothing further.
            Exit Sub
        Else
            verifydt.TableName = "language"
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
    End Sub

    ''' <summary>
    ''' Same load-and-copy pattern as the holding loader, using the lib_srlj tables and adding a
    ''' country table before the language table. The same rules apply when a query returns Nothing.
    ''' </summary>
    Private Shared Sub getIndexVerify()
        Dim sql As String = ""
        Dim verifydt As DataTable
        Dim db As New BelsaVik.Database.DbExecute

        '-----------------6 ตุลาคม 2558-------------------------------
        sql = "select tagid, repeatable from lib_srljtag order by tagid"
        verifydt = db.GetRows(sql)
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            verifydt.TableName = "tag"
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
        '-----------------------------------------------------------

        sql = "select tagid, subfield, repeatable from lib_srljsubfield order by tagid, subfield"
        verifydt = db.GetRows(sql)
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "2") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            verifydt.TableName = "Subfield"
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
        sql = "select tagid, indicatorno, indicatorcode, description from lib_srljindicator order by tagid, indicatorno, indicatorcode"
        verifydt = db.GetRows(sql)
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "3") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            verifydt.TableName = "Indicator"
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
        ' Country codes are padded the same way as language codes: "us" becomes "us#". A ### row
        ' with a blank name is also included.
        sql = "select substr(cntycode||'#', 0, 3) cntycode, cntynameeng from lib_country union select '###' cntycode, ' ' cntynameeng from dual"
        verifydt = db.GetRows(sql)
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "4") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            verifydt.TableName = "country"
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
        sql = "select substr(langcode||'#', 0, 3) langcode, langnameeng from lib_language union select '###' langcode, ' ' langname from dual"
        verifydt = db.GetRows(sql)
        If verifydt Is Nothing Then
            Dim errMsg As String = db.GetError
            If Not errMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "5") & vbCrLf & _
                            errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Last step, so exiting on a Nothing result ends the load either way.
            Exit Sub
        Else
            verifydt.TableName = "language"
            SRLGlobalVar.dsVerify.Tables.Add(verifydt.Copy)
        End If
    End Sub
End Class
