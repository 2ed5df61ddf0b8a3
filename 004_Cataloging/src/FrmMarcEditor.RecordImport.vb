' Imports MARC records into the cataloguing editor from Dublin Core files, given either as XML or
' as "element: value" text lines. openNorvilorDC first rebuilds an XSLT stylesheet from the
' database crosswalk through NorvilorDC2MARC21slim. It then either transforms the XML through that
' stylesheet into MARCXML and deserialises it, or parses the text lines into a dictionary, and
' converts either result into MARC strings. selectMARC lets the user pick one record and open it
' in a new editor, replace the current worksheet, or append its fields to the worksheet. The
' dcXslBuilt flag ties the builder to the XML path, so the stylesheet must be rebuilt successfully
' before any transform runs.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports BelsaVik
Imports BelsaVik.Database

Partial Public NotInheritable Class FrmMarcEditor
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfMarcEditor

#Region "Private Variable"
    ''' <summary>
    ''' Cleared at the start of each stylesheet rebuild and set only after the file is fully written
    ''' and closed, so openNorvilorDC skips the XML transform whenever the rebuild stopped early.
    ''' </summary>
    Private dcXslBuilt As Boolean = False
#End Region
#Region "Private Method"
    ''' <summary>
    ''' With one record it is used directly; with several, FrmMarcList picks one, and cancelling
    ''' that dialog ends the import with nothing changed. The chosen string is then opened new,
    ''' replaces the worksheet, or is annexed into it, as the user picks.
    ''' </summary>
    Private Sub selectMARC(marclist As List(Of String), Optional fromDraftFile As Boolean = False)
        If marclist.Count = 0 Then
            Return
        End If

        ' Stays 0 when only one record is offered, so a draft import then takes the first draft
        ' file.
        Dim SelectID As Integer = 0
        Dim select_marc As String = marclist(0)
        If marclist.Count > 1 Then
            Dim frmmarclist As New FrmMarcList(marclist)
            If frmmarclist.ShowDialog = Windows.Forms.DialogResult.OK Then
                select_marc = frmmarclist.SelectRecord
                SelectID = frmmarclist.RecordID
            Else
                Exit Sub
            End If
        End If

        Dim frm As New FrmInputBox("เปิดระเบียนบรรณานุกรม", "โปรดเลือก")
        frm.addRadioButton("สร้างระเบียนใหม่", True)
        frm.addRadioButton("แทนที่ระเบียนเดิม", False)
        frm.addRadioButton("ผนวกระเบียน", False)

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Collect filename that be selected
            If fromDraftFile Then
                Try
                    ' SelectID from the list dialog is used as an index into this file list, so
                    ' draft files and listed records must be in the same order; a bad index is
                    ' reported and the import goes on.
                    Dim files = (From f In Directory.GetFiles(My.Application.Info.DirectoryPath + "/Draft", "*.draft")
                                 Where f.Length > 0).ToList
                    draftFilename = Path.GetFileNameWithoutExtension(files(SelectID))
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If

            Dim ctrls As List(Of Control) = frm.getResultControl
            ' Select Case True runs the first branch whose radio button is checked, in the order
            ' the buttons were added: new, replace, annex.
            Select Case True
                Case CType(ctrls(0), RadioButton).Checked 'New
                    ' The record opens in a separate maximised MDI child marked as a DC source,
                    ' and this form is left untouched.
                    Dim editor As New FrmMarcEditor(BelsaVik.RecordSource.DC)
                    editor.getForm(System.Text.Encoding.UTF8.GetBytes(select_marc), OpenBibMode.RemoteMARC)
                    editor.MdiParent = BelsaVik.PublicVar.MainForm
                    editor.WindowState = FormWindowState.Maximized
                    editor.Show()
                    editor.BringToFront()
                Case CType(ctrls(1), RadioButton).Checked 'Update
                    ' The source is switched to Internal before reloading, and the form's current
                    ' mode is kept.
                    _source = RecordSource.Internal
                    getForm(System.Text.Encoding.UTF8.GetBytes(select_marc), _mode)
                Case CType(ctrls(2), RadioButton).Checked 'Annex
                    ' Commits any pending cell edit so its tag is counted in taglistInSheet below.
                    dgvWorkSheet.EndEdit()

                    Dim taglistRepeat = (From t In mngfile.Data.BibTag
                                         Where t.Repeatable Select t.TagID).ToList 'taglist that be repeatable
                    Dim taglistInSheet = (From r In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)
                                         Select CType(r.Cells(ColTag.Name).Value, String)).Distinct.ToList
                    Dim ds As Dictionary(Of String, List(Of String)) = MARCConverter.MARC2Dictionary(select_marc)
                    ds.Remove("leader")

                    ' A tag already present in the sheet is added only if it is repeatable; a
                    ' non-repeatable tag that already exists is skipped with all its occurrences.
                    ' Tags not in the sheet are always added.
                    For Each item In ds
                        If Not taglistInSheet.Contains(item.Key) OrElse (taglistInSheet.Contains(item.Key) AndAlso _
                                                                         taglistRepeat.Contains(item.Key)) Then
                            ' Recomputed for each tag from the current row count and raised before
                            ' each add, so with 5 rows the first new line gets 7 and the next 8.
                            Dim index As Integer = dgvWorkSheet.Rows.Count + 1
                            For Each sen In item.Value
                                Dim text As String = sen.Replace(ChrW(30), "")
                                ' Pulls out the value of a subfield coded "_" (the non-control run
                                ' after U+001F and "_"), removes it from the field text and passes
                                ' it separately. For "10" & ChrW(31) & "aTitle" & ChrW(31) &
                                ' "_abc", valPos is "abc" and text becomes "10" & ChrW(31) &
                                ' "aTitle".
                                Dim valPos As String = Regex.Match(text, "(?<=\x1F[_])[^\p{C}]+").ToString
                                If valPos <> "" Then
                                    text = Regex.Replace(text, "\x1F_" & Regex.Escape(valPos), "")
                                End If

                                ' Subfield delimiters are shown with the library's configured
                                ' subfield code in the worksheet.
                                text = text.Replace(ChrW(31), Library.LibConfig.SubfieldCode)
                                Dim ind1 As String, ind2 As String
                                ' String comparison on three-digit tags: "001" to "009" are
                                ' control fields with no indicators; from "010" on, the first two
                                ' characters are the indicators. In the example above, tag 245
                                ' gets ind1 "1", ind2 "0" and text SubfieldCode & "aTitle".
                                If item.Key <= "009" Then
                                    ind1 = "" : ind2 = ""
                                Else
                                    ind1 = Mid(text, 1, 1) : ind2 = Mid(text, 2, 1)
                                    text = Mid(text, 3)
                                End If

                                index += 1
                                performAddTag(item.Key, ind1, ind2, text.Trim, valPos.Trim, index)
                            Next
                        End If
                    Next

                    ' Appended rows sit at the end of the grid, so the sheet is re-sorted by tag
                    ' and then by line to merge them with the existing fields.
                    dgvWorkSheet.Sort(New TagCompare _
                        ({New TagCompare.ColumnType(ColTag.Name, True), New TagCompare.ColumnType(ColLine.Name, True)}.ToList))
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Reads a Dublin Core file, converts it to one or more MARC strings and hands them to
    ''' selectMARC. An empty file is reported with a dotted error code and nothing is imported.
    ''' </summary>
    Private Sub openNorvilorDC(filename As String)
        Dim fi As New FileInfo(filename)
        If fi.Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 23, "1") & ControlChars.CrLf & getMessage("ไม่ระเบียนในเอกสาร") _
                            , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The stylesheet is rebuilt from the crosswalk tables on every import, text files
        ' included, so crosswalk edits take effect on the next import.
        NorvilorDC2MARC21slim()
        Dim marclist As New List(Of String)

        ' The extension test is case-sensitive; any other extension is read as colon-separated
        ' text.
        If Path.GetExtension(filename) = ".xml" Then
            ' When the rebuild failed, the import stops here without another message; the builder
            ' reports any database error itself.
            If Not dcXslBuilt Then
                Exit Sub
            End If
            Dim tmp As String = My.Application.Info.DirectoryPath & "\_tmp_"
            Dim xslt As New System.Xml.Xsl.XslCompiledTransform
            xslt.Load(My.Application.Info.DirectoryPath & "\Cataloging\XSL\NorvilorDC2MARC21slim.xsl")
            ' The MARCXML output goes to a temporary file in the application folder, which is
            ' deserialised and then deleted.
            xslt.Transform(filename, tmp)

            Dim sr As New StreamReader(tmp, System.Text.Encoding.UTF8)
            Dim collect As New collectionType
            Try
                Dim xmls As New Serialization.XmlSerializer(collect.GetType)
                collect = xmls.Deserialize(sr)
            Finally
                sr.Close()
                File.Delete(tmp)
            End Try

            marclist = MARCConverter.XML2MARC(collect)
        Else
            ' Values are grouped by lower-cased element name in file order, so repeated elements
            ' keep their sequence.
            Dim list As New Dictionary(Of String, List(Of String))
            Dim rec As String, tag As String, value As String

            Dim fs As New FileStream(filename, FileMode.Open, FileAccess.Read, FileShare.Read)
            Dim sr As New StreamReader(fs, System.Text.Encoding.UTF8)
            While sr.Peek >= 0
                rec = sr.ReadLine
                ' Lines without a colon, such as blanks or wrapped text, are ignored.
                If rec.IndexOf(":") = -1 Then
                    Continue While
                End If

                ' Only the first colon splits, so "Title: A: B" gives key "title" and value "A: B"
                ' after LTrim.
                tag = rec.Substring(0, rec.IndexOf(":")).ToLower
                value = rec.Substring(rec.IndexOf(":") + 1)

                If Not list.ContainsKey(tag) Then
                    list.Add(tag, New List(Of String))
                End If
                list(tag).Add(LTrim(value))
            End While
            sr.Close()
            fs.Close()

            ' The whole text file always becomes a single MARC record.
            marclist.Add(MARCConverter.WALAIDC2MARC(list))
        End If

        selectMARC(marclist, False)
    End Sub
    ''' <summary>
    ''' Writes the XSLT stylesheet that turns a Dublin Core XML document into a single MARCXML
    ''' record. It builds the leader from dc:type, composes 008 from fixed defaults and mapped
    ''' elements, adds 042 "dc", and then writes one block per Dublin Core element from the
    ''' crosswalk rows.
    ''' </summary>
    Private Sub NorvilorDC2MARC21slim()
        dcXslBuilt = False
        Dim db As New DbExecute
        Dim sql As String = "select a.tagid, subfield, mainconvert, dcelname, repeatable "
        ' The ordering puts each element's rows together with its main-conversion row first, which
        ' the grouping below relies on to treat Group(0) as the primary tag and Group(1) as the
        ' overflow tag.
        sql &= "from lib_dccrosswalk a left join lib_bibtag c on a.tagid=c.tagid, lib_dcelement b " & _
               "where a.dcelid=b.dcelid and (mainconvert='1' or priority='2') " & _
               "order by dcelname, mainconvert desc, priority, a.tagid"

        Dim dt As DataTable = db.GetRows(sql)
        ' A Nothing result ends the rebuild with dcXslBuilt still False; the message appears only
        ' when the database reports an error text.
        If dt Is Nothing Then
            Dim ex = db.GetError
            If ex <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 24, "1") & ControlChars.CrLf & ex _
                                , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If

        ' Subfield holds a comma list, stripped of spaces and split, so "a, b" becomes {"a","b"};
        ' for tag 008 the entries are character position ranges such as "07-10".
        Dim map = (From r As DataRow In dt.AsEnumerable
                   Select New _
                       With {.TagID = r("tagid").ToString _
                            , .Subfield = r("subfield").ToString.Replace(" ", "").Split(","c) _
                            , .MainConv = r("mainconvert").ToString _
                            , .EleName = r("dcelname").ToString.ToLower _
                            , .Repeat = r("repeatable").ToString})

        ' FileMode.Create overwrites the stylesheet that openNorvilorDC loads.
        Dim fs As New FileStream(My.Application.Info.DirectoryPath & "\Cataloging\XSL\NorvilorDC2MARC21slim.xsl", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As New StreamWriter(fs, System.Text.Encoding.UTF8)
        sw.WriteLine("<?xml version=""1.0"" encoding=""UTF-8"" ?>")
        sw.WriteLine("<xsl:stylesheet version=""1.0"" xmlns:dc=""http://purl.org/dc/elements/1.1/"" xmlns=""http://www.loc.gov/MARC21/slim"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform"" exclude-result-prefixes=""dc"">")
        sw.WriteLine(" <xsl:output method=""xml"" indent=""yes"" />")
        sw.WriteLine("")
        sw.WriteLine(" <xsl:template match=""/"">")
        sw.WriteLine("  <collection xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:schemaLocation=""http://www.loc.gov/MARC21/slim http://www.loc.gov/standards/marcxml/schema/MARC21slim.xsd"">")
        sw.WriteLine("   <record xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:schemaLocation=""http://www.loc.gov/MARC21/slim http://www.loc.gov/standards/marcxml/schema/MARC21slim.xsd"">")
        sw.WriteLine("    <xsl:element name=""leader"">")
        sw.WriteLine("     <xsl:variable name=""type"" select=""dc:type"" />")
        sw.WriteLine("     <xsl:variable name=""leader06"">")
        sw.WriteLine("      <xsl:choose>")
        sw.WriteLine("       <xsl:when test=""$type='collection'"">p</xsl:when>")
        sw.WriteLine("       <xsl:when test=""$type='text'"">a</xsl:when>")
        sw.WriteLine("       <xsl:when test=""$type='image'"">e</xsl:when>")
        sw.WriteLine("       <xsl:when test=""$type='sound'"">i</xsl:when>")
        sw.WriteLine("       <xsl:otherwise>m</xsl:otherwise>")
        sw.WriteLine("      </xsl:choose>")
        sw.WriteLine("     </xsl:variable>")
        sw.WriteLine("     <xsl:variable name=""leader07"">")
        sw.WriteLine("      <xsl:choose>")
        sw.WriteLine("       <xsl:when test=""$type='collection'"">c</xsl:when>")
        sw.WriteLine("       <xsl:otherwise>m</xsl:otherwise>")
        sw.WriteLine("      </xsl:choose>")
        sw.WriteLine("     </xsl:variable>")
        ' Builds the 24-character leader: 6 spaces, positions 06 and 07 from dc:type, 9 spaces,
        ' "3u", then 5 spaces.
        sw.WriteLine("     <xsl:value-of select=""concat('      ',$leader06,$leader07,'         3u     ')"" />")
        sw.WriteLine("    </xsl:element>")
        sw.WriteLine("")
        ' Each 008 range is filled from the first element of the first crosswalk row listing that
        ' exact range, or from a fixed default. Mapped text is inserted as is, so the 40-character
        ' layout holds only when each value has its range's width.
        Dim q = From o In map Where o.TagID = "008"
        sw.WriteLine("   <controlfield tag=""008"">")
        sw.WriteLine("    <xsl:text>      </xsl:text>")
        ' Array Contains matches a whole entry, so "06" does not match "07-10".
        Dim repCheck = q.FirstOrDefault(Function(o) o.Subfield.Contains("06"))
        If repCheck IsNot Nothing Then
            sw.WriteLine("    <xsl:for-each select=""//dc:" & repCheck.EleName & "[1]"">")
            sw.WriteLine("     <xsl:value-of select=""."" />")
            sw.WriteLine("    </xsl:for-each>")
        Else
            sw.WriteLine("    <xsl:text>b</xsl:text>")
        End If
        repCheck = q.FirstOrDefault(Function(o) o.Subfield.Contains("07-10"))
        If repCheck IsNot Nothing Then
            sw.WriteLine("    <xsl:for-each select=""//dc:" & repCheck.EleName & "[1]"">")
            sw.WriteLine("     <xsl:value-of select=""."" />")
            sw.WriteLine("    </xsl:for-each>")
        Else
            sw.WriteLine("    <xsl:text>    </xsl:text>")
        End If
        repCheck = q.FirstOrDefault(Function(o) o.Subfield.Contains("11-14"))
        If repCheck IsNot Nothing Then
            sw.WriteLine("    <xsl:for-each select=""//dc:" & repCheck.EleName & "[1]"">")
            sw.WriteLine("     <xsl:value-of select=""."" />")
            sw.WriteLine("    </xsl:for-each>")
        Else
            sw.WriteLine("    <xsl:text>    </xsl:text>")
        End If
        repCheck = q.FirstOrDefault(Function(o) o.Subfield.Contains("15-17"))
        If repCheck IsNot Nothing Then
            sw.WriteLine("    <xsl:for-each select=""//dc:" & repCheck.EleName & "[1]"">")
            sw.WriteLine("     <xsl:value-of select=""."" />")
            sw.WriteLine("    </xsl:for-each>")
        Else
            sw.WriteLine("    <xsl:text>th </xsl:text>")
        End If
        ' Fixed filler for positions 18 to 34 (17 characters), making 6+1+4+4+3+17+3+1+1 = 40
        ' characters with the remaining defaults.
        sw.WriteLine("    <xsl:text>    ##    #000 0#</xsl:text>")
        repCheck = q.FirstOrDefault(Function(o) o.Subfield.Contains("35-37"))
        If repCheck IsNot Nothing Then
            sw.WriteLine("    <xsl:for-each select=""//dc:" & repCheck.EleName & "[1]"">")
            sw.WriteLine("     <xsl:value-of select=""."" />")
            sw.WriteLine("    </xsl:for-each>")
        Else
            sw.WriteLine("    <xsl:text>tha</xsl:text>")
        End If
        repCheck = q.FirstOrDefault(Function(o) o.Subfield.Contains("38"))
        If repCheck IsNot Nothing Then
            sw.WriteLine("    <xsl:for-each select=""//dc:" & repCheck.EleName & "[1]"">")
            sw.WriteLine("     <xsl:value-of select=""."" />")
            sw.WriteLine("    </xsl:for-each>")
        Else
            sw.WriteLine("    <xsl:text>#</xsl:text>")
        End If
        repCheck = q.FirstOrDefault(Function(o) o.Subfield.Contains("39"))
        If repCheck IsNot Nothing Then
            sw.WriteLine("    <xsl:for-each select=""//dc:" & repCheck.EleName & "[1]"">")
            sw.WriteLine("     <xsl:value-of select=""."" />")
            sw.WriteLine("    </xsl:for-each>")
        Else
            sw.WriteLine("    <xsl:text>#</xsl:text>")
        End If
        sw.WriteLine("   </controlfield>")
        sw.WriteLine("")
        sw.WriteLine("   <datafield tag=""042"" ind1="" "" ind2="" "">")
        sw.WriteLine("    <subfield code=""a"">dc</subfield>")
        sw.WriteLine("   </datafield>")
        sw.WriteLine("")

        ' One block is written per element name; the first row's tag is skipped when it is LDR or
        ' 008, since those are written above.
        For Each g In (From map1 In map Group By map1.EleName Into Group)
            If Not Regex.IsMatch(g.Group(0).TagID, "(LDR)|(008)", RegexOptions.IgnoreCase) Then
                ' A repeatable primary tag takes every occurrence of the element, each as its own
                ' datafield using the first subfield code.
                If g.Group(0).Repeat = "1" Then
                    sw.WriteLine("<xsl:for-each select=""//dc:" & g.EleName & """>")
                    sw.WriteLine(" <datafield tag=""" & g.Group(0).TagID & """ ind1="" "" ind2="" "">")
                    sw.WriteLine("  <subfield code=""" & g.Group(0).Subfield(0) & """>")
                    sw.WriteLine("   <xsl:value-of select=""."" />")
                    sw.WriteLine("  </subfield>")
                    sw.WriteLine(" </datafield>")
                    sw.WriteLine("</xsl:for-each>")
                Else
                    sw.WriteLine("<xsl:for-each select=""//dc:" & g.EleName & "[1]"">")
                    ' Non-repeatable primary tags take only the first occurrence; tags up to "009"
                    ' become controlfields with no subfield.
                    If g.Group(0).TagID <= "009" Then
                        sw.WriteLine(" <controlfield tag=""" & g.Group(0).TagID & """>")
                        sw.WriteLine("   <xsl:value-of select=""."" />")
                        sw.WriteLine(" </controlfield>")
                    Else
                        sw.WriteLine(" <datafield tag=""" & g.Group(0).TagID & """ ind1="" "" ind2="" "">")
                        sw.WriteLine("  <subfield code=""" & g.Group(0).Subfield(0) & """>")
                        sw.WriteLine("   <xsl:value-of select=""."" />")
                        sw.WriteLine("  </subfield>")
                        sw.WriteLine(" </datafield>")
                    End If
                    sw.WriteLine("</xsl:for-each>")
                End If
            End If
            ' Later occurrences of a non-repeatable element spill into the second crosswalk row's
            ' tag. For example, if an element's rows are 100 then 700, the first occurrence
            ' becomes 100 and the rest 700. Third and later rows of a group are never used.
            If g.Group(0).Repeat <> "1" AndAlso g.Group.Count > 1 AndAlso
               Regex.IsMatch(g.Group(1).TagID, "(LDR)|(008)", RegexOptions.IgnoreCase) = False Then

                sw.WriteLine("<xsl:for-each select=""//dc:" & g.EleName & "[position()>1]"">")
                If g.Group(1).TagID <= "009" Then
                    sw.WriteLine(" <controlfield tag=""" & g.Group(1).TagID & """>")
                    sw.WriteLine("  <xsl:value-of select=""."" />")
                    sw.WriteLine(" </controlfield>")
                Else
                    sw.WriteLine(" <datafield tag=""" & g.Group(1).TagID & """ ind1="" "" ind2="" "">")
                    sw.WriteLine("  <subfield code=""" & g.Group(1).Subfield(0) & """>")
                    sw.WriteLine("   <xsl:value-of select=""."" />")
                    sw.WriteLine("  </subfield>")
                    sw.WriteLine(" </datafield>")
                End If
                sw.WriteLine("</xsl:for-each>")
            End If
            sw.WriteLine("")
        Next

        sw.WriteLine("   </record>")
        sw.WriteLine("  </collection>")
        sw.WriteLine(" </xsl:template>")
        sw.WriteLine("</xsl:stylesheet>")
        sw.Close()
        fs.Close()
        ' Set only after the writer and stream are closed, so the XML import loads a complete
        ' file.
        dcXslBuilt = True
    End Sub
#End Region

End Class
