' Fills the MARC editor's worksheet grid from the database, from raw MARC bytes or from a file,
' and keeps the cataloging lookup tables current. setMARCData refreshes each reference table
' through mngfile when TableVersion reports a changed version, or on the session's first load, and
' copies the rows into libConfig. The two loadMARC overloads set the leader text and its two combo
' boxes, then send every field through performAddTag. performAddTag normalizes control fields and
' indicators before adding a grid row. openMARCFile turns a file into record strings for
' selectMARC, and AddTag runs verify rules, which call back into the three Check functions, before
' adding a row.
Option Strict On
Imports BelsaVik
Imports BelsaVik.Database
Imports LibAnalyzer
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Partial Public NotInheritable Class FrmMarcEditor
    Inherits _inheritForm
    Implements ItfMarcEditor
    Private Sub setMARCData()
        ' The verify level comes from the user's stored application setting, defaulting to "1"
        ' when none exists, and is cast straight to the VerifyLevel enum.
        libConfig.UCLevel = CType(GetSetting(My.Application.Info.ProductName, "verify", "level", "1"), VerifyLevel)
        libConfig.UCProject = False
        libConfig.ServerDate = Dates.DateTime.GetServerDateTime("yyyyMMdd", False)
        Dim canWrite As Boolean = False
        ' Each table follows one pattern: diffVersion reports whether the local copy is stale; if
        ' so mngfile rewrites it and updVersion records the new version, so the next call skips
        ' the rewrite. The libConfig copy is rebuilt only when that table was rewritten or on the
        ' session's first MARC load.
        canWrite = TableVersion.diffVersion("lib_parameter")
        If canWrite Then
            mngfile.WriteParameter()
            Call TableVersion.updVersion("lib_parameter")
        End If
        If canWrite OrElse GlobalVar.FirstMarc Then
            For Each data As CatData.ParameterRow In mngfile.Data.Parameter
                ' Keys match case-insensitively, and only these three are read; any other
                ' parameter row is ignored.
                Select Case data.Key.ToLower
                    Case "localidtag"
                        libConfig.LocalBibTag = data.Value
                    Case "subfieldcode"
                        libConfig.SubfieldCode = data.Value
                    Case "orgcode"
                        libConfig.LocationPrefix = data.Value
                End Select
            Next
        End If
        canWrite = TableVersion.diffVersion("lib_bibtag")
        If canWrite Then
            mngfile.WriteBibTag()
            Call TableVersion.updVersion("lib_bibtag")
        End If
        If canWrite OrElse GlobalVar.FirstMarc Then
            ' Clearing before refilling keeps a second rebuild from duplicating every tag row; the
            ' other tables below clear for the same reason.
            libConfig.DsCat.Tag.Clear()
            For Each data As CatData.BibTagRow In mngfile.Data.BibTag
                libConfig.DsCat.Tag.AddTagRow(data.TagID, data.TagName, data.Repeatable, data.Description)
            Next
        End If
        canWrite = TableVersion.diffVersion("lib_bibsubfield")
        If canWrite Then
            mngfile.WriteSubfield()
            Call TableVersion.updVersion("lib_bibsubfield")
        End If
        If canWrite OrElse GlobalVar.FirstMarc Then
            libConfig.DsCat.Subfield.Clear()
            For Each data As CatData.BibSubfieldRow In mngfile.Data.BibSubfield
                libConfig.DsCat.Subfield.AddSubfieldRow(data.TagID, data.Subfield, data.Repeatable, data.Description)
            Next
        End If
        canWrite = TableVersion.diffVersion("lib_bibindicator")
        If canWrite Then
            mngfile.WriteIndicator()
            Call TableVersion.updVersion("lib_bibindicator")
        End If
        If canWrite OrElse GlobalVar.FirstMarc Then
            libConfig.DsCat.Indicator.Clear()
            For Each data As CatData.BibIndicatorRow In mngfile.Data.BibIndicator
                libConfig.DsCat.Indicator.AddIndicatorRow(data.TagID, data.IndicatorNo, data.IndicatorCode, data.Description)
            Next
        End If
        canWrite = TableVersion.diffVersion("lib_language")
        If canWrite Then
            mngfile.WriteLanguage()
            Call TableVersion.updVersion("lib_language")
        End If
        If canWrite OrElse GlobalVar.FirstMarc Then
            libConfig.DsCat.Language.Clear()
            For Each data As CatData.LanguageRow In mngfile.Data.Language
                libConfig.DsCat.Language.AddLanguageRow(data.LangCode, data.LangNameThai, data.LangNameEng)
            Next
        End If
        canWrite = TableVersion.diffVersion("lib_country")
        If canWrite Then
            mngfile.WriteCountry()
            Call TableVersion.updVersion("lib_country")
        End If
        If canWrite OrElse GlobalVar.FirstMarc Then
            libConfig.DsCat.Country.Clear()
            For Each data As CatData.CountryRow In mngfile.Data.Country
                libConfig.DsCat.Country.AddCountryRow(data.CntyCode, data.CntyNameThai, data.CntyNameEng)
            Next
        End If
        ' From here on only tables whose version changed are rebuilt; unchanged ones keep the rows
        ' copied by an earlier call.
        GlobalVar.FirstMarc = False
    End Sub
    Private Sub AddTag(ByVal tagid As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String, ByVal authid As String, ByVal line As Integer)
        ' Passing -1 as the excepted line matches no grid row, because loaded rows get lines from
        ' 2 upward, so every existing row counts when the callbacks look for duplicate tags, main
        ' entries or series.
        Dim strMsg = verify.ip(tagid, -1, AddressOf CheckExistTag, AddressOf CheckMainEntry, AddressOf CheckSeries)
        If strMsg <> "" Then
            Call MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 11, "1") & vbNewLine & strMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        strMsg = verify.VerifyData(tagid, ind1, ind2, data)
        If strMsg <> "" Then
            Call MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 11, "2") & vbNewLine & strMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Reached only when both checks return empty text, so a tag that verify rejects never
        ' reaches the grid.
        Call performAddTag(tagid, ind1, ind2, data, authid, line)
    End Sub

    Public Function CheckExistTag(ByVal tagid As String, ByVal exceptrow As Integer) As Boolean Implements ItfMarcEditor.CheckExistTag
        ' Lines are compared as text against ColLine, so exceptrow 5 leaves out only the row whose
        ' line reads "5".
        Return (From dr As DataGridViewRow In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)()
                Where dr.Cells("ColTag").Value.ToString = tagid AndAlso dr.Cells("ColLine").Value.ToString <> exceptrow.ToString).Any
    End Function

    Public Function CheckMainEntry(ByVal exceptrow As Integer) As Boolean Implements ItfMarcEditor.CheckMainEntry
        ' The range is a string comparison, so any tag from "100" to "10z" matches, such as "100"
        ' or "10a", while "110" sorts after "10z" and does not.
        Return (From dr As DataGridViewRow In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)()
                Where (dr.Cells("ColTag").Value.ToString >= "100" AndAlso dr.Cells("ColTag").Value.ToString <= "10z") AndAlso dr.Cells("ColLine").Value.ToString <> exceptrow.ToString).Any
    End Function

    Public Function CheckSeries(ByVal exceptrow As Integer) As Boolean Implements ItfMarcEditor.CheckSeries
        ' Same string-range test for series entries: tags from "800" through "899" match, along
        ' with "80a"-style tags inside that range.
        Return (From dr As DataGridViewRow In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)()
                Where (dr.Cells("ColTag").Value.ToString >= "800" AndAlso dr.Cells("ColTag").Value.ToString <= "89z") AndAlso dr.Cells("ColLine").Value.ToString <> exceptrow.ToString).Any
    End Function

    Private Sub performAddTag(ByVal tagid As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String, ByVal authid As String, ByVal line As Integer)
        ' Chr(30) and Chr(31) are the MARC field terminator and subfield delimiter; the terminator
        ' is dropped and each delimiter becomes the configured display subfield code, so database,
        ' file and typed data look the same in the grid.
        data = data.Replace(Chr(30), "").Replace(Chr(31), Library.LibConfig.SubfieldCode)
        Select Case tagid
            ' For the local ID tag a new record gets the fixed "b#######" value, and an opened
            ' record gets the _BibID that loadMARC read from that same field.
            Case Library.LibConfig.LocalTagID
                If _mode = OpenBibMode.New_RecordMode OrElse _mode = OpenBibMode.New_RequestMode Then
                    data = "b#######"
                Else
                    data = _BibID
                End If
            Case "003"
                ' Tags 003 and 005 never keep incoming data: 003 takes the configured organization
                ' code and 005 the server timestamp.
                data = Library.LibConfig.OrgCode
            Case "005"
                data = Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
            Case "008"
                ' An 008 of six characters or fewer, including an empty one, is replaced by the
                ' server date in yyMMdd form plus a fixed default remainder; any 008 then has its
                ' blanks turned into "#", the grid's blank marker.
                If data.Length <= 6 Then
                    data = Dates.DateTime.GetServerDateTime("yyMMdd", False) & "b        th     ##    #000 0#tha##"
                End If
                data = data.Replace(" ", "#")
        End Select
        ind1 = ind1.Trim
        ' Tags that sort at or below "009" are control fields and get no indicators; for others an
        ' empty indicator becomes "#" and spaces become "#", so an indicator of " " trims to ""
        ' and ends up "#".
        ind1 = If(tagid <= "009", "", If(ind1 = "", "#", ind1.Replace(" ", "#")))
        ind2 = ind2.Trim
        ind2 = If(tagid <= "009", "", If(ind2 = "", "#", ind2.Replace(" ", "#")))
        ' The line value goes into ColLine, which the Check functions use to leave out the row
        ' being edited.
        ' Mono begins the edit (EditOnEnter) of a focused grid's first new row before the row holds
        ' its values, and EndEdit wrote that empty editor into the tag: the row is added unedited.
        Dim editMode As DataGridViewEditMode = dgvWorkSheet.EditMode
        dgvWorkSheet.EditMode = DataGridViewEditMode.EditProgrammatically
        dgvWorkSheet.Rows.Add(tagid, ind1, ind2, data, authid, line)
        dgvWorkSheet.EndEdit()
        dgvWorkSheet.EditMode = editMode

        ' With the WorksheetSort setting on, the grid is re-sorted after each added row, keyed
        ' first on the tag column and then on the line column.
        If LocalSettings.Default.WorksheetSort Then
            Dim order As New List(Of TagCompare.ColumnType)( _
            { _
                New TagCompare.ColumnType(ColTag.Name, True), _
                New TagCompare.ColumnType(ColLine.Name, True) _
            })
            Dim tagcomp As New TagCompare(order)
            Me.dgvWorkSheet.Sort(tagcomp)
        End If
    End Sub

    Private Sub txtLeader_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeader.TextChanged
        ' Mid is 1-based, so positions 7 and 8 are leader/06 and leader/07, which pick the
        ' material type; its Description attribute is shown when present, otherwise the enum name.
        Dim mat As MatType = getMatType(Mid(txtLeader.Text, 7, 1), Mid(txtLeader.Text, 8, 1))
        Dim cls = From att As DescriptionAttribute In GetType(MatType).GetField(mat.ToString()).GetCustomAttributes(GetType(DescriptionAttribute), False).Cast(Of DescriptionAttribute)()
        Dim attr = cls.FirstOrDefault
        If attr IsNot Nothing Then
            lblMatType.Text = attr.Description
        Else
            lblMatType.Text = mat.ToString
        End If
    End Sub
    Private Sub cmbLeader06_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLeader06.SelectedIndexChanged
        ' Remove and Insert use 0-based index 6, so leader/06 becomes the first character of the
        ' combo text; the new text raises TextChanged, which refreshes the material label. The
        ' leader needs at least seven characters here, and the combo text must not be empty.
        txtLeader.Text = txtLeader.Text.Remove(6, 1).Insert(6, CStr(cmbLeader06.Text.First))
    End Sub
    Private Sub cmbLeader07_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLeader07.SelectedIndexChanged
        txtLeader.Text = txtLeader.Text.Remove(7, 1).Insert(7, CStr(cmbLeader07.Text.First))
    End Sub
    Private Sub txtLeader_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeader.DoubleClick
        Dim frm As New FrmLeader
        frm.getForm(txtLeader.Text)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLeader.Text = frm.getValue
            ' FindString returns -1 when no item starts with the leader character, and Math.Max
            ' then selects the first item; when the index changes, the combo's handler writes that
            ' item's first character back into the leader.
            cmbLeader06.SelectedIndex = Math.Max(cmbLeader06.FindString(Mid(txtLeader.Text, 7, 1)), 0)
            cmbLeader07.SelectedIndex = Math.Max(cmbLeader07.FindString(Mid(txtLeader.Text, 8, 1)), 0)
        End If
    End Sub
    Private Sub loadMARC(ByVal bibid As String, ByVal m As OpenBibMode)
        Dim db As New DbExecute
        Dim sql = "select tagid, indicator1, indicator2, subfield, authlink from ("
        sql &= "select 'Leader' tagid, '' indicator1, '' indicator2, to_clob(leader) subfield, '' authlink, 0 linenumber from lib_bibleader where bibid=:LBibID "
        sql &= "union all "
        sql &= "select tagid, indicator1, indicator2, subfield, authlink, linenumber from lib_bibdirdf where bibid=:TBibID "
        sql &= ") order by decode(tagid, 'Leader', '000', tagid), linenumber"

        Dim dtWork As DataTable = db.GetRows(sql, New SQLParam(":LBibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                             New SQLParam(":TBibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' An empty or failed result shows db.GetError and returns before the grid is cleared, so
        ' the current worksheet stays as it was.
        If dtWork Is Nothing OrElse dtWork.Rows.Count = 0 Then
            Dim strError = db.GetError
            Call MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 20, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        chkRDA.Checked = False
        _BibID = ""
        dgvWorkSheet.Rows.Clear()

        Dim tagid, d, authid, ind1, ind2 As String
        ' Row 0 is always the leader because of the query's ordering; its blanks become "#", and
        ' it is removed so the loop sees only fields.
        txtLeader.Text = dtWork.Rows(0).Item("subfield").ToString.Replace(" ", "#")
        cmbLeader06.SelectedIndex = Math.Max(cmbLeader06.FindString(Mid(txtLeader.Text, 7, 1)), 0)
        cmbLeader07.SelectedIndex = Math.Max(cmbLeader07.FindString(Mid(txtLeader.Text, 8, 1)), 0)
        dtWork.Rows.RemoveAt(0)

        Dim running As Integer = 1
        dgvWorkSheet.SuspendLayout()
        For Each dr As DataRow In dtWork.Rows
            tagid = dr.Item("tagid").ToString
            ind1 = dr.Item("indicator1").ToString
            ind2 = dr.Item("indicator2").ToString
            d = dr.Item("subfield").ToString.Replace(Chr(30), "")
            authid = dr.Item("authlink").ToString.Replace(Chr(30), "")

            ' The bib ID is read only in view or edit modes for a CAT-sourced record: a control
            ' tag gives its whole data, otherwise the text after the first "a" subfield up to the
            ' next control character, so data Chr(31)"ab123"Chr(31)"c..." gives "b123".
            If tagid = Library.LibConfig.LocalTagID Then
                Select Case m
                    Case OpenBibMode.View_Mode, OpenBibMode.Edit_Mode, OpenBibMode.Edit_RequestMode
                        If (_source = RecordSource.CAT) Then
                            If tagid <= "009" Then
                                _BibID = d
                            Else
                                _BibID = Regex.Match(d, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                            End If
                        End If
                End Select
            ElseIf Mid(txtLeader.Text, 19, 1) = "i" Then
                If tagid = "040" Then
                    If Regex.Match(d, "(?<=\x1F[e])[^\p{C}]+").ToString.Trim.ToLower = "rda" Then
                        chkRDA.Checked = True
                    End If
                End If
            End If


            ' This swap has to follow the regex reads above, which look for the Chr(31) delimiter.
            d = d.Replace(Chr(31), Library.LibConfig.SubfieldCode)
            running += 1
            Call performAddTag(tagid, ind1, ind2, d, authid.Trim, running)
        Next
        ' Layout is suspended during the bulk add and recalculated once at the end, not once per
        ' row.
        dgvWorkSheet.ResumeLayout(False)
        dgvWorkSheet.PerformLayout()
    End Sub

    Private Sub loadMARC(ByVal marc As Byte(), ByVal m As OpenBibMode)
        ' The bytes are decoded as UTF-8, and the converter returns the fields grouped by tag,
        ' with the leader under the "leader" key as its first item.
        Dim s As String = System.Text.Encoding.UTF8.GetString(marc)
        Dim errorMsg As New List(Of String)
        Dim dict = MARCConverter.MARC2Dictionary(s)
        If errorMsg.Count > 0 Then
            Call MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 21, "1") & vbNewLine & String.Join(vbNewLine, errorMsg), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        chkRDA.Checked = False
        _BibID = ""
        dgvWorkSheet.Rows.Clear()

        Dim d, authid, ind1, ind2 As String
        txtLeader.Text = dict("leader").Item(0)
        cmbLeader06.SelectedIndex = Math.Max(cmbLeader06.FindString(Mid(txtLeader.Text, 7, 1)), 0)
        cmbLeader07.SelectedIndex = Math.Max(cmbLeader07.FindString(Mid(txtLeader.Text, 8, 1)), 0)
        dict.Remove("leader")

        Dim running As Integer = 1
        dgvWorkSheet.SuspendLayout()
        ' Tags are added in key order, and the fields within one tag keep their list order.
        For Each de In (From entry In dict Order By entry.Key)
            For Each data As String In de.Value
                d = data.Replace(Chr(30), "")
                ' A subfield "_" carries the authority link: its value becomes authid and the
                ' whole subfield is cut from the data, so Chr(31)"aabc"Chr(31)"_A123" yields
                ' authid "A123" and data Chr(31)"aabc".
                authid = Regex.Match(d, "(?<=\x1F[_])[^\p{C}]+").ToString
                If authid <> "" Then
                    d = Regex.Replace(d, "\x1F_" & Regex.Escape(authid), "")
                End If

                If de.Key = Library.LibConfig.LocalTagID Then
                    Select Case m
                        Case OpenBibMode.View_Mode, OpenBibMode.Edit_Mode, OpenBibMode.Edit_RequestMode
                            If (_source = RecordSource.CAT) Then
                                If de.Key <= "009" Then
                                    _BibID = d
                                Else
                                    _BibID = Regex.Match(d, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                                End If
                            End If
                    End Select
                ElseIf Mid(txtLeader.Text, 19, 1) = "i" Then
                    If de.Key = "040" Then
                        If Regex.Match(d, "(?<=\x1F[e])[^\p{C}]+").ToString.Trim.ToLower = "rda" Then
                            chkRDA.Checked = True
                        End If
                    End If
                End If

                d = d.Replace(Chr(31), Library.LibConfig.SubfieldCode)
                ' In a data field the first two characters are the indicators and the rest is
                ' subfield data, so "1 $aTitle" gives ind1 "1", ind2 " " (later turned into "#")
                ' and data "$aTitle".
                If de.Key <= "009" Then
                    ind1 = ""
                    ind2 = ""
                Else
                    ind1 = Mid(d, 1, 1)
                    ind2 = Mid(d, 2, 1)
                    d = Mid(d, 3)
                End If
                running += 1
                ' A control field keeps its blanks: the 008's positions count from its first character.
                Call performAddTag(de.Key, ind1, ind2, If(de.Key <= "009", d, d.Trim), authid.Trim, running)
            Next
        Next
        dgvWorkSheet.ResumeLayout(False)
        dgvWorkSheet.PerformLayout()
    End Sub

    Private Sub openMARCFile(ByVal filename As String)
        Try
            Dim fi As New IO.FileInfo(filename)
            ' An empty file is rejected before any reading or transforming.
            If (fi.Length = 0) Then
                Call MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 22, "1") & vbNewLine & getMessage("ไม่ระเบียนในเอกสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim sr As StreamReader
            Dim txtInput As String
            Dim lst As New List(Of String)

            ' Files ending in .xml go through XSLT and deserialization; any other file is read as
            ' a raw MARC stream.
            If Path.GetExtension(filename).ToLower = ".xml" Then
                Dim tmp = "_tmp_"
                Dim xslt As New XslCompiledTransform()

                sr = New StreamReader(filename, System.Text.Encoding.UTF8)
                Try
                    ' The first line is skipped as the XML declaration, and the second line,
                    ' trimmed and lowered, must start with the root element that picks the
                    ' conversion.
                    sr.ReadLine() 'xml format
                    txtInput = If(sr.ReadLine(), "").Trim.ToLower
                Finally
                    sr.Close()
                End Try

                ' Select Case True takes the first Case whose test is true, so the order of these
                ' tests sets their priority.
                Select Case True
                    Case txtInput.StartsWith("<modscollection")
                        xslt.Load(My.Application.Info.DirectoryPath & "/Cataloging/XSL/MODS2MARC21slim.xsl")
                        xslt.Transform(filename, tmp)
                    Case txtInput.StartsWith("<oai_dc") OrElse txtInput.StartsWith("<rdf") OrElse txtInput.StartsWith("<srw_dc")
                        xslt.Load(My.Application.Info.DirectoryPath & "/Cataloging/XSL/DC2MARC21slim.xsl")
                        xslt.Transform(filename, tmp)
                    ' "mrcbfile" may appear anywhere in the second line; this stylesheet loads
                    ' with a resolver carrying the default credentials, and the input is read with
                    ' DTDs ignored.
                    Case txtInput.IndexOf("mrcbfile") > -1
                        Dim resolver As New XmlUrlResolver()
                        resolver.Credentials = System.Net.CredentialCache.DefaultCredentials
                        xslt.Load(My.Application.Info.DirectoryPath & "/Cataloging/XSL/MARCBIG2MARC21slim.xsl", XsltSettings.Default, resolver)

                        Dim settings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore, .XmlResolver = Nothing}
                        Dim reader = XmlReader.Create(filename, settings)

                        Try
                            Dim wtr As New StreamWriter(tmp)
                            Try
                                xslt.Transform(reader, Nothing, wtr)
                            Finally
                                wtr.Close()
                            End Try
                        Finally
                            reader.Close()
                        End Try
                    Case Else
                        ' Anything else is taken to be MARCXML already and is deserialized
                        ' straight from the original file.
                        tmp = filename
                End Select

                Dim srM = New StreamReader(tmp, System.Text.Encoding.UTF8)
                ' The XML, converted or original, is deserialized into collectionType, and
                ' XML2MARC turns it into one string per record.
                Dim bib As New collectionType
                Dim reader2 = New XmlSerializer(bib.GetType)
                Dim xmlRdr = XmlReader.Create(srM, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore, .XmlResolver = Nothing})
                Try
                    bib = CType(reader2.Deserialize(xmlRdr), collectionType)
                Finally
                    srM.Close()
                    If IO.File.Exists("_tmp_") Then IO.File.Delete("_tmp_")
                End Try
                lst = MARCConverter.XML2MARC(bib)
            Else
                sr = New StreamReader(filename, System.Text.Encoding.UTF8)
                txtInput = sr.ReadToEnd()
                sr.Close()

                ' Line breaks are removed first so that a stream wrapped onto several lines still
                ' parses, then Chr(29), the record terminator, splits it into records.
                lst.AddRange(txtInput.Replace(vbNewLine, "").Split(Chr(29)))
            End If

            selectMARC(lst, False)

        Catch ex As Exception
            ' Any exception, including file, XSLT and deserialization errors, is reported with its
            ' full text under code suffix 22.2.
            Call MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 22, "2") & vbNewLine & getMessage("ไม่สามารถเปิดระเบียนได้ เนื่องจาก: {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


End Class
